' Builds WPF 3D geometry for a lattice plane (hkl) and a lattice direction [uvw] inside the unit
' cell of the current phase. Each routine turns la_phase_courante's a, b, c, alpha, beta and gamma
' into Cartesian edge vectors, with a along x and b in the xy plane, scaled so the longest edge is
' X_tole/1.5, and centres the drawing on half of the cell diagonal. The plane routine writes cell
' corners into the module array PP, picks three or four of them from the signs of the indices, and
' adds triangles to plan_cryst(nb_plan_cryst - 1). The direction routine stores a shaft and a tip
' in dir_cryst and pdir_cryst at nb_dir_cryst - 1 and gives both one shared transform. Callers
' must therefore already have raised the matching count, and the target slot must exist, before
' either routine runs.
Imports System.Object
Imports System.Math

Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows

Partial Public Module EDUCATION_Miller_indices_3D
    ''' <summary>
    ''' Draws one (hkl) plane as a triangle or a two-triangle quad, with colour couleur and opacity
    ''' 1 - transparence. It needs two cells: one shrunk per axis by 1/|index|, whose corners carry
    ''' the plane's intercepts, and one full-size cell, whose centre and corners place the plane.
    ''' hh, kk and ll are compared only by sign, by zero and against -1. Fractional values still
    ''' scale the intercepts.
    ''' </summary>
    Private Sub trace_un_plan_cryst(hh As Single, kk As Single, ll As Single, couleur As System.Drawing.Color, transparence As Single)
        'couleur (Drawing.Color)
        'hh (Single) entrée
        'kk (Single) entrée
        'll (Single) entrée
        'transparence (Single) entrée
        Dim vect_1(2), vect_2(2) As Single
        Dim pt_O, pt_A, pt_B, pt_C As Point3D
        Dim pt_AC, pt_AB, pt_ABC, pt_BC As Point3D
        Dim ptp_O, ptp_A, ptp_B, ptp_C As Point3D
        Dim ptp_AC, ptp_AB, ptp_ABC, ptp_BC As Point3D
        Dim X_centre As Point3D
        Dim aa, b, c, alpha_ As Single
        Dim beta_, gamma_, cos_alpha_, cos_beta_, cos_gamma_, sin_alpha_, sin_beta_, sin_gamma_ As Single
        Dim OA1x, OA1y, OA1z As Single
        Dim OB1x, OB1y, OB1z As Single
        Dim OC1x, OC1y, OC1z As Single
        Dim OA1px, OA1py, OA1pz As Single
        Dim OBCpx, OBCpy, OBCpz As Single
        Dim Long_max As Single

        ' The angles are read in degrees and converted below. gamma must not be 0 or 180, because
        ' sin_gamma_ divides the y and z terms of the c vector.
        aa = la_phase_courante.latt_a
        b = la_phase_courante.Latt_b
        c = la_phase_courante.latt_c
        alpha_ = la_phase_courante.latt_al
        beta_ = la_phase_courante.latt_be
        gamma_ = la_phase_courante.latt_ga


        cos_alpha_ = Cos(alpha_ * PI / 180)
        cos_beta_ = Cos(beta_ * PI / 180)
        cos_gamma_ = Cos(gamma_ * PI / 180)

        sin_alpha_ = Sin(alpha_ * PI / 180)
        sin_beta_ = Sin(beta_ * PI / 180)
        sin_gamma_ = Sin(gamma_ * PI / 180)

        'Les dimensions sont calculées en fonction de la valeur maximun des paramètres de maille
        'on rapproche X_tole de la valeur maximum de la maille.
        Long_max = Math.Max(aa, b)
        ' Long_max is the largest of a, b and c, so the longest cell edge maps to X_tole/1.5 and
        ' the others keep their ratio to it.
        Long_max = Math.Max(Long_max, c)
        Dim c_h, c_k, c_l As Single
        ' Each intercept is the scaled edge divided by |index|, as in a/h. For a cubic cell with
        ' h=2, k=1, l=1, c_h is half of c_k and c_l. A zero index leaves the full edge, so a plane
        ' parallel to that axis spans the whole cell along it.
        If Abs(hh) > 0 Then
            c_h = X_tole / Long_max * aa / 1.5 / Abs(hh)
        Else
            c_h = X_tole / Long_max * aa / 1.5
        End If
        If Abs(kk) > 0 Then
            c_k = X_tole / Long_max * b / 1.5 / Abs(kk)
        Else
            c_k = X_tole / Long_max * b / 1.5
        End If
        If Abs(ll) > 0 Then
            c_l = X_tole / Long_max * c / 1.5 / Abs(ll)
        Else
            c_l = X_tole / Long_max * c / 1.5
        End If

        ' This is the standard triclinic-to-Cartesian conversion: A lies on x, and B lies in the
        ' xy plane at angle gamma from A. C takes its x from cos beta and its y from the
        ' alpha/beta/gamma relation. Its z comes from the square root of the remaining squared
        ' length.
        OA1x = c_h
        OA1y = 0
        OA1z = 0
        OB1x = c_k * cos_gamma_
        OB1y = c_k * sin_gamma_
        OB1z = 0
        OC1x = c_l * cos_beta_
        OC1y = c_l * (cos_alpha_ - cos_beta_ * cos_gamma_) / sin_gamma_
        ' The root term equals 1 - cos²alpha - cos²beta - cos²gamma + 2cosalpha·cosbeta·cosgamma,
        ' written with sin²gamma. For alpha = beta = gamma = 90 it gives C = (0, 0, c_l).
        OC1z = c_l * Sqrt(sin_gamma_ * sin_gamma_ - cos_alpha_ * cos_alpha_ - cos_beta_ * cos_beta_ + 2 * cos_alpha_ * cos_beta_ * cos_gamma_) / sin_gamma_

        pt_O = New Point3D(0, 0, 0)
        pt_A = New Point3D(OA1x, OA1y, OA1z)
        pt_B = New Point3D(OB1x, OB1y, OB1z)
        pt_C = New Point3D(OC1x, OC1y, OC1z)
        ' The eight corners of the shrunk parallelepiped are O, A, B, C, A+B, A+C, B+C and A+B+C.
        ' They go into PP with indices 0 O, 1 A, 2 A+C, 3 C, 4 B, 5 A+B, 6 A+B+C and 7 B+C, and
        ' the vertex choices below rely on that numbering.
        pt_AC = pt_A + pt_C
        pt_AB = pt_A + pt_B
        pt_ABC = pt_A + pt_C + pt_B
        pt_BC = pt_B + pt_C
        ' Centre de gravité
        X_centre = pt_A + pt_B + pt_C
        ' Half of A+B+C is the midpoint of the cell diagonal, the centre of the parallelepiped.
        ' This value is overwritten below by the centre of the full-size cell.
        X_centre.X = X_centre.X / 2
        X_centre.Y = X_centre.Y / 2
        X_centre.Z = X_centre.Z / 2
        ' sommets
        PP(0).X = pt_O.X : PP(0).Y = pt_O.Y : PP(0).Z = pt_O.Z
        PP(1).X = pt_A.X : PP(1).Y = pt_A.Y : PP(1).Z = pt_A.Z
        PP(2).X = pt_AC.X : PP(2).Y = pt_AC.Y : PP(2).Z = pt_AC.Z
        PP(3).X = pt_C.X : PP(3).Y = pt_C.Y : PP(3).Z = pt_C.Z

        PP(4).X = pt_B.X : PP(4).Y = pt_B.Y : PP(4).Z = pt_B.Z
        PP(5).X = pt_AB.X : PP(5).Y = pt_AB.Y : PP(5).Z = pt_AB.Z
        PP(6).X = pt_ABC.X : PP(6).Y = pt_ABC.Y : PP(6).Z = pt_ABC.Z
        PP(7).X = pt_BC.X : PP(7).Y = pt_BC.Y : PP(7).Z = pt_BC.Z

        Dim c_x, c_y, c_z As Single
        Dim Long_max_projete As Single

        ' A second cell is built with no 1/|index| factor. Its corners (ptp_*) mark the full unit
        ' cell that the plane is drawn inside.
        Long_max_projete = Math.Max(aa, b)
        Long_max_projete = Math.Max(Long_max_projete, c)

        'les longueurs des axes sont calculées en fonction du paramètres de mailles maximal

        c_x = X_tole / Long_max_projete * aa / 1.5
        ' c_x, c_y and c_z match c_h, c_k and c_l for an index of zero, so with all three indices
        ' 0 or ±1 the two cells coincide.
        c_y = X_tole / Long_max_projete * b / 1.5
        c_z = X_tole / Long_max_projete * c / 1.5

        ' Les coordonnées dans le plan 3D des sommets (OA1)
        OA1px = c_x
        OA1py = 0
        OA1pz = 0
        ' Les coordonnées dans le plan 3D des sommets (OBC)
        OBCpx = c_y * cos_gamma_
        OBCpy = c_y * sin_gamma_
        OBCpz = 0
        OC1x = c_z * cos_beta_
        OC1y = c_z * (cos_alpha_ - cos_beta_ * cos_gamma_) / sin_gamma_
        OC1z = c_z * Sqrt(sin_gamma_ * sin_gamma_ - cos_alpha_ * cos_alpha_ - cos_beta_ * cos_beta_ + 2 * cos_alpha_ * cos_beta_ * cos_gamma_) / sin_gamma_
        ' forme du parallélépipède
        ptp_O = New Point3D(0, 0, 0)
        ptp_A = New Point3D(OA1px, OA1py, OA1pz)
        ptp_B = New Point3D(OBCpx, OBCpy, OBCpz)
        ptp_C = New Point3D(OC1x, OC1y, OC1z)
        ptp_AC = ptp_A + ptp_C
        ptp_AB = ptp_A + ptp_B
        ptp_ABC = ptp_A + ptp_C + ptp_B
        ptp_BC = ptp_B + ptp_C
        ' Centre de gravité
        X_centre = ptp_A + ptp_B + ptp_C
        X_centre.X = X_centre.X / 2
        X_centre.Y = X_centre.Y / 2
        X_centre.Z = X_centre.Z / 2

        Dim PPP(11) As Point3D
        ' sommets du plan projeté
        PPP(0).X = ptp_O.X : PPP(0).Y = ptp_O.Y : PPP(0).Z = ptp_O.Z
        PPP(1).X = ptp_A.X : PPP(1).Y = ptp_A.Y : PPP(1).Z = ptp_A.Z
        PPP(2).X = ptp_AC.X : PPP(2).Y = ptp_AC.Y : PPP(2).Z = ptp_AC.Z
        PPP(3).X = ptp_C.X : PPP(3).Y = ptp_C.Y : PPP(3).Z = ptp_C.Z

        PPP(4).X = ptp_B.X : PPP(4).Y = ptp_B.Y : PPP(4).Z = ptp_B.Z
        PPP(5).X = ptp_AB.X : PPP(5).Y = ptp_AB.Y : PPP(5).Z = ptp_AB.Z
        PPP(6).X = ptp_ABC.X : PPP(6).Y = ptp_ABC.Y : PPP(6).Z = ptp_ABC.Z
        PPP(7).X = ptp_BC.X : PPP(7).Y = ptp_BC.Y : PPP(7).Z = ptp_BC.Z

        ' After this shift, ptp_AC.X - pt_AC.X - X_centre.X in the corrections below reduces to
        ' (full AC).X - (shrunk AC).X. The same holds for BC in y and C in z.
        pt_O = pt_O - X_centre
        pt_A = pt_A - X_centre
        pt_AC = pt_AC - X_centre
        pt_C = pt_C - X_centre
        pt_B = pt_B - X_centre
        pt_AB = pt_AB - X_centre
        pt_ABC = pt_ABC - X_centre
        pt_BC = pt_BC - X_centre

        Dim sommetA, sommetB, sommetC, sommetAB As Media3D.Point3D
        ' The plane is built only when the show-plane checkbox is ticked. The identity rotation at
        ' the end is applied to plan_cryst(nb_plan_cryst - 1) either way.
        If EDUCATION_Miller_indices.CB_show_plan.Checked Then
            Dim rgbColor As Media.Color ' It can be any color you want
            Dim Col_3D As System.Drawing.Color
            Col_3D = couleur
            ' transparence must stay within 0 to 1, or the alpha leaves the byte range. For
            ' example 0.3 gives an alpha of about 178.
            rgbColor = Media.Color.FromArgb((1 - transparence) * 255, Col_3D.R, Col_3D.G, Col_3D.B)

            ' With no zero index the plane cuts all three axes inside the cell, and a single
            ' triangle through three corners of the shrunk cell is enough.
            If Abs(hh) > 0 And Abs(kk) > 0 And Abs(ll) > 0 Then

                ' For (1 1 1) the triangle joins the three axis intercepts A, B and C. Each sign
                ' pattern below picks the three corners whose intercept signs match, and only one
                ' pattern can hold at a time.
                If hh > 0 And kk > 0 And ll > 0 Then
                    sommetA = PP(1)
                    sommetB = PP(4)
                    sommetC = PP(3)
                End If

                If hh > 0 And kk > 0 And ll < 0 Then
                    sommetA = PP(1)
                    sommetB = PP(4)
                    sommetC = PP(6)
                End If

                If hh > 0 And kk < 0 And ll > 0 Then
                    sommetA = PP(0)
                    sommetB = PP(5)
                    sommetC = PP(7)
                End If

                If hh > 0 And kk < 0 And ll < 0 Then
                    sommetA = PP(4)
                    sommetB = PP(6)
                    sommetC = PP(3)
                End If

                ' For (-1 1 1) in a cubic cell with unit intercepts, O, A+B and A+C all satisfy -x
                ' + y + z = 0, so the triangle stays inside the cell instead of crossing the
                ' negative x side.
                If hh < 0 And kk > 0 And ll > 0 Then
                    sommetA = PP(0)
                    sommetB = PP(5)
                    sommetC = PP(2)
                End If

                If hh < 0 And kk > 0 And ll < 0 Then
                    sommetA = PP(1)
                    sommetB = PP(6)
                    sommetC = PP(3)
                End If

                If hh < 0 And kk < 0 And ll > 0 Then
                    sommetA = PP(1)
                    sommetB = PP(4)
                    sommetC = PP(6)
                End If

                If hh < 0 And kk < 0 And ll < 0 Then
                    sommetA = PP(2)
                    sommetB = PP(5)
                    sommetC = PP(7)
                End If

                'sommets corrigés par rapport au trièdre de référence
                If hh < -1 Then
                    ' For an index below -1 the shrunk cell no longer reaches the far side, so the
                    ' triangle moves by the gap between the full and shrunk corners. For cubic
                    ' edge s and (-2 1 1), the x gap is s - s/2 = s/2 and the y and z gaps are 0.
                    sommetA.X = sommetA.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetB.X = sommetB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetC.X = sommetC.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetAB.X = sommetAB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetA.Y = sommetA.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetB.Y = sommetB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetC.Y = sommetC.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetAB.Y = sommetAB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetA.Z = sommetA.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetB.Z = sommetB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetC.Z = sommetC.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetAB.Z = sommetAB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                End If
                ' This test is independent of the hh test. When two or three indices are below -1,
                ' the same whole-vector offset is added once for each of them.
                If kk < -1 Then
                    sommetA.X = sommetA.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetB.X = sommetB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetC.X = sommetC.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetAB.X = sommetAB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetA.Y = sommetA.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetB.Y = sommetB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetC.Y = sommetC.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetAB.Y = sommetAB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetA.Z = sommetA.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetB.Z = sommetB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetC.Z = sommetC.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetAB.Z = sommetAB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                End If
                If ll < -1 Then
                    sommetA.X = sommetA.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetB.X = sommetB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetC.X = sommetC.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetAB.X = sommetAB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                    sommetA.Y = sommetA.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetB.Y = sommetB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetC.Y = sommetC.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetAB.Y = sommetAB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                    sommetA.Z = sommetA.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetB.Z = sommetB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetC.Z = sommetC.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    sommetAB.Z = sommetAB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                End If

                ' Subtracting the full-cell centre places the triangle in the same centred frame
                ' as the directions, which use translation_centre.
                sommetA = sommetA - X_centre
                sommetB = sommetB - X_centre
                sommetC = sommetC - X_centre

                ' The triangle goes into the last plane group, so nb_plan_cryst must already count
                ' this plane and its Model3DGroup must exist.
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetA, sommetB, sommetC, rgbColor))
            Else
                ' With exactly one zero index the plane is parallel to that axis and meets the
                ' cell in a quadrilateral. Its four corners are chosen by the two remaining signs,
                ' and opposite sign pairs share the same corners.
                If hh = 0 And Abs(kk) > 0 And Abs(ll) > 0 Then
                    If kk > 0 And ll > 0 Then
                        sommetA = PP(2) : sommetB = PP(3) : sommetC = PP(4) : sommetAB = PP(5)
                    End If
                    If kk < 0 And ll > 0 Then
                        sommetA = PP(0) : sommetB = PP(1) : sommetC = PP(6) : sommetAB = PP(7)
                    End If
                    If kk > 0 And ll < 0 Then
                        sommetA = PP(0) : sommetB = PP(1) : sommetC = PP(6) : sommetAB = PP(7)
                    End If
                    If kk < 0 And ll < 0 Then
                        sommetA = PP(2) : sommetB = PP(3) : sommetC = PP(4) : sommetAB = PP(5)
                    End If
                    'sommets corrigés par rapport au trièdre de référence
                    If kk < -1 Or ll < -1 Then
                        ' The offset is applied once if either nonzero index is below -1. This
                        ' differs from the three-nonzero branch, where each such index adds it
                        ' again.
                        sommetA.X = sommetA.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetB.X = sommetB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetC.X = sommetC.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetAB.X = sommetAB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetA.Y = sommetA.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetB.Y = sommetB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetC.Y = sommetC.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetAB.Y = sommetAB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetA.Z = sommetA.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetB.Z = sommetB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetC.Z = sommetC.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetAB.Z = sommetAB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    End If
                    sommetA = sommetA - X_centre
                    sommetB = sommetB - X_centre
                    sommetC = sommetC - X_centre
                    sommetAB = sommetAB - X_centre
                    ' The quad is drawn as two triangles sharing the edge from sommetAB to
                    ' sommetB.
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetC, rgbColor))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetA, rgbColor))
                End If
                ' The zero index is k here, so the plane is parallel to b. Mixed signs for h and l
                ' select the diagonal through O and A+B+C, while equal signs select the one
                ' through A and C.
                If Abs(hh) > 0 And kk = 0 And Abs(ll) > 0 Then
                    If hh > 0 And ll > 0 Then
                        sommetA = PP(1) : sommetB = PP(5) : sommetC = PP(7) : sommetAB = PP(3)
                    End If
                    If hh > 0 And ll < 0 Then
                        sommetA = PP(2) : sommetB = PP(6) : sommetC = PP(4) : sommetAB = PP(0)
                    End If
                    If hh < 0 And ll > 0 Then
                        sommetA = PP(2) : sommetB = PP(6) : sommetC = PP(4) : sommetAB = PP(0)
                    End If
                    If hh < 0 And ll < 0 Then
                        sommetA = PP(1) : sommetB = PP(5) : sommetC = PP(7) : sommetAB = PP(3)
                    End If
                    'sommets corrigés par rapport au trièdre de référence
                    If hh < -1 Or ll < -1 Then
                        sommetA.X = sommetA.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetB.X = sommetB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetC.X = sommetC.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetAB.X = sommetAB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetA.Y = sommetA.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetB.Y = sommetB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetC.Y = sommetC.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetAB.Y = sommetAB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetA.Z = sommetA.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetB.Z = sommetB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetC.Z = sommetC.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetAB.Z = sommetAB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    End If

                    sommetA = sommetA - X_centre
                    sommetB = sommetB - X_centre
                    sommetC = sommetC - X_centre
                    sommetAB = sommetAB - X_centre
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetC, rgbColor))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetA, rgbColor))
                End If
                ' The zero index is l here, so the plane is parallel to c. The corners are picked
                ' from the signs of h and k.
                If Abs(hh) > 0 And Abs(kk) > 0 And ll = 0 Then
                    If hh > 0 And kk > 0 Then
                        sommetA = PP(1) : sommetB = PP(2) : sommetC = PP(7) : sommetAB = PP(4)
                    End If
                    If hh > 0 And kk < 0 Then
                        sommetA = PP(0) : sommetB = PP(5) : sommetC = PP(6) : sommetAB = PP(3)
                    End If
                    If hh < 0 And kk > 0 Then
                        sommetA = PP(0) : sommetB = PP(5) : sommetC = PP(6) : sommetAB = PP(3)
                    End If
                    If hh < 0 And kk < 0 Then
                        sommetA = PP(1) : sommetB = PP(2) : sommetC = PP(7) : sommetAB = PP(4)
                    End If
                    'sommets corrigés par rapport au trièdre de référence
                    If hh < -1 Or kk < -1 Then
                        sommetA.X = sommetA.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetB.X = sommetB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetC.X = sommetC.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetAB.X = sommetAB.X + (ptp_AC.X - pt_AC.X) - X_centre.X
                        sommetA.Y = sommetA.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetB.Y = sommetB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetC.Y = sommetC.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetAB.Y = sommetAB.Y + (ptp_BC.Y - pt_BC.Y) - X_centre.Y
                        sommetA.Z = sommetA.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetB.Z = sommetB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetC.Z = sommetC.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                        sommetAB.Z = sommetAB.Z + (ptp_C.Z - pt_C.Z) - X_centre.Z
                    End If

                    sommetA = sommetA - X_centre
                    sommetB = sommetB - X_centre
                    sommetC = sommetC - X_centre
                    sommetAB = sommetAB - X_centre
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetC, rgbColor))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetA, rgbColor))
                End If
                ' With only h nonzero the plane is a face of the shrunk cell: x at c_h for h > 0
                ' (corners A, A+C, A+B+C, A+B) and the face through O for h < 0. No offset is
                ' applied here even for h < -1.
                If Abs(hh) > 0 And kk = 0 And ll = 0 Then

                    If hh > 0 Then
                        sommetA = PP(1) : sommetB = PP(2) : sommetC = PP(6) : sommetAB = PP(5)
                    End If
                    If hh < 0 Then
                        sommetA = PP(0) : sommetB = PP(3) : sommetC = PP(7) : sommetAB = PP(4)
                    End If
                    sommetA = sommetA - X_centre
                    sommetB = sommetB - X_centre
                    sommetC = sommetC - X_centre
                    sommetAB = sommetAB - X_centre
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetC, rgbColor))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetA, rgbColor))
                End If
                ' With only k nonzero the quad is the face B, A+B, A+B+C, B+C for k > 0, or the
                ' face O, A, A+C, C for k < 0.
                If hh = 0 And Abs(kk) > 0 And ll = 0 Then
                    If kk > 0 Then
                        sommetA = PP(4) : sommetB = PP(5) : sommetC = PP(6) : sommetAB = PP(7)
                    End If
                    If kk < 0 Then
                        sommetA = PP(0) : sommetB = PP(1) : sommetC = PP(2) : sommetAB = PP(3)
                    End If
                    sommetA = sommetA - X_centre
                    sommetB = sommetB - X_centre
                    sommetC = sommetC - X_centre
                    sommetAB = sommetAB - X_centre
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetC, rgbColor))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetA, rgbColor))
                End If
                ' With only l nonzero the quad is the face at C for l > 0, or the face O, A, A+B,
                ' B for l < 0. When all three indices are zero, no branch matches and no geometry
                ' is added.
                If hh = 0 And kk = 0 And Abs(ll) > 0 Then
                    If ll > 0 Then
                        sommetA = PP(2) : sommetB = PP(3) : sommetC = PP(7) : sommetAB = PP(6)
                    End If
                    If ll < 0 Then
                        sommetA = PP(0) : sommetB = PP(1) : sommetC = PP(5) : sommetAB = PP(4)
                    End If
                    sommetA = sommetA - X_centre
                    sommetB = sommetB - X_centre
                    sommetC = sommetC - X_centre
                    sommetAB = sommetAB - X_centre
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetC, rgbColor))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(sommetAB, sommetB, sommetA, rgbColor))
                End If
            End If
        End If

        ' nouvelles rotations pour les plans (hkl)

        myRotateTransform3D = New RotateTransform3D
        ' A fresh zero-degree rotation about z is stored in the module-level transform fields and
        ' set on the plane group, so the plane keeps its centred coordinates unchanged.
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        plan_cryst(nb_plan_cryst - 1).Transform = myRotateTransform3D
    End Sub
    '***********************************************************************************************************************************
    Private Sub trace_une_dir_cryst(uu As Single, vv As Single, ww As Single, couleur As System.Drawing.Color, length As Single, shift_X As Single, shift_Y As Single, shift_Z As Single)
        ' Projection de la direction sur les 3 axes du repere
        If uu = 0 And vv = 0 Then ww = Abs(ww)
        ' Draws one [uvw] direction as an arrow from a shaft and a tip. When two indices are zero,
        ' the remaining one is made positive, so [-1 0 0] draws the same arrow as [1 0 0].
        ' shift_X, shift_Y and shift_Z are in full-cell units and are rescaled below. uu, vv and
        ' ww must not all be zero, because the normalisation divides by their length.
        If uu = 0 And ww = 0 Then vv = Abs(vv)
        If ww = 0 And vv = 0 Then uu = Abs(uu)

        Dim vect_1(2), vect_2(2) As Single
        Dim pt_O, pt_A, pt_B, pt_C As Point3D
        Dim pt_AC, pt_AB, pt_ABC, pt_BC As Point3D
        Dim X_centre As Point3D
        Dim aa, b, c, alpha_ As Single
        Dim beta_, gamma_, cos_alpha_, cos_beta_, cos_gamma_, sin_alpha_, sin_beta_, sin_gamma_ As Single
        Dim OA1x, OA1y, OA1z As Single
        Dim OB1x, OB1y, OB1z As Single
        Dim OC1x, OC1y, OC1z As Single
        Dim Long_max As Single

        ' The cell is rebuilt from the same lattice parameters as in the plane routine, but with
        ' no 1/|index| scaling, so c_1, c_2 and c_3 equal c_x, c_y and c_z there.
        aa = la_phase_courante.latt_a
        b = la_phase_courante.Latt_b
        c = la_phase_courante.latt_c
        alpha_ = la_phase_courante.latt_al
        beta_ = la_phase_courante.latt_be
        gamma_ = la_phase_courante.latt_ga


        ' Les dimensions sont calculées en fonction de la valeur maximun des paramètres de maille
        ' rapprochent X_tole de la valeur maximum de la maille.
        Long_max = Math.Max(aa, b)
        Long_max = Math.Max(Long_max, c)
        Dim c_1, c_2, c_3 As Single
        c_1 = X_tole / Long_max * aa / 1.5
        c_2 = X_tole / Long_max * b / 1.5
        c_3 = X_tole / Long_max * c / 1.5

        cos_alpha_ = Cos(alpha_ * PI / 180)
        cos_beta_ = Cos(beta_ * PI / 180)
        cos_gamma_ = Cos(gamma_ * PI / 180)

        sin_alpha_ = Sin(alpha_ * PI / 180)
        sin_beta_ = Sin(beta_ * PI / 180)
        sin_gamma_ = Sin(gamma_ * PI / 180)


        ' déplacement pour le cryst_3D


        OA1x = c_1
        OA1y = 0
        OA1z = 0
        ' b lies in the xy plane at angle gamma, and c follows the same triclinic formula as in
        ' trace_un_plan_cryst. Both routines therefore share one Cartesian frame, and sin_gamma_
        ' must not be zero.
        OB1x = c_2 * cos_gamma_
        OB1y = c_2 * sin_gamma_
        OB1z = 0
        OC1x = c_3 * cos_beta_
        OC1y = c_3 * (cos_alpha_ - cos_beta_ * cos_gamma_) / sin_gamma_
        OC1z = c_3 * Sqrt(sin_gamma_ * sin_gamma_ - cos_alpha_ * cos_alpha_ - cos_beta_ * cos_beta_ + 2 * cos_alpha_ * cos_beta_ * cos_gamma_) / sin_gamma_

        pt_O = New Point3D(0, 0, 0)
        pt_A = New Point3D(OA1x, OA1y, OA1z)
        pt_B = New Point3D(OB1x, OB1y, OB1z)
        pt_C = New Point3D(OC1x, OC1y, OC1z)
        pt_AC = pt_A + pt_C
        pt_AB = pt_A + pt_B
        pt_ABC = pt_A + pt_C + pt_B
        pt_BC = pt_B + pt_C
        ' Centre de gravité
        X_centre = pt_A + pt_B + pt_C
        ' X_centre is half of the cell diagonal. It is used in translation_centre, so the arrow
        ' sits in the same centred frame as the planes.
        X_centre.X = X_centre.X / 2
        X_centre.Y = X_centre.Y / 2
        X_centre.Z = X_centre.Z / 2
        ' 2 * X_centre is the diagonal A+B+C, so a shift of 1 moves the arrow by the diagonal's
        ' full extent along that axis. In a cubic cell of edge s, shift_X = 1 becomes s.
        shift_X = 2 * X_centre.X * (shift_X)
        shift_Y = 2 * X_centre.Y * (shift_Y)
        shift_Z = 2 * X_centre.Z * (shift_Z)

        Dim rgbColor As Media.Color ' It can be any color you want
        Dim Col_3D As System.Drawing.Color
        Col_3D = couleur
        ' Directions are always drawn fully opaque, with alpha 255.
        rgbColor = Media.Color.FromArgb(255, Col_3D.R, Col_3D.G, Col_3D.B)

        '************************************** direction dans le vecteur

        ' calculs de la projection de la direction sur les axes x,y,z

        Dim hB, hB_x, hB_y, hB_z As Single
        Dim mod_hB As Single

        ' Each hB component is the cell's extent along x, y or z divided by |index|, or zero for a
        ' zero index. For cubic edge s and [1 1 1], hB = (s, s, s) and mod_hB = s√3, which sets
        ' the arrow length below.
        If uu = 0 Then hB_x = 0 Else hB_x = (pt_A.X - pt_O.X) / Abs(uu)
        If vv = 0 Then hB_y = 0 Else hB_y = (pt_B.Y - pt_O.Y) / Abs(vv)
        If ww = 0 Then hB_z = 0 Else hB_z = (pt_C.Z - pt_O.Z) / Abs(ww)
        '
        mod_hB = Math.Sqrt(hB_x ^ 2 + hB_y ^ 2 + hB_z ^ 2)
        ' Reforcement du repere si B est selon -z
        If ww < 0 Then
            ' A negative w flips the whole direction, so the arrow always points towards +c. [1 1
            ' -1] becomes [-1 -1 1], which is the same line in the opposite sense.
            uu = -uu
            vv = -vv
            ww = -ww
        End If
        '
        ' calcul de la direction affine
        Dim uu_aff, vv_aff, ww_aff As Single
        ' The Cartesian direction is u·A + v·B + w·C, built from the scaled cell edges. For a
        ' cubic cell of edge s, [-1 -1 1] becomes (-s, -s, s).
        uu_aff = uu * OA1x + vv * OB1x + ww * OC1x
        vv_aff = uu * OA1y + vv * OB1y + ww * OC1y
        ww_aff = uu * OA1z + vv * OB1z + ww * OC1z
        uu = uu_aff
        vv = vv_aff
        ww = ww_aff
        '
        ' valeur de la direction au signe pres, ccorrigee par rapoort au deplacement 
        Dim uu1, vv1, ww1 As Single
        uu1 = 0
        ' A negative x component starts the arrow at A.X instead of 0, and likewise for y and z,
        ' so an arrow pointing backwards still starts inside the cell. In the cubic [-1 -1 1]
        ' example the start moves by (s, s, 0).
        If uu < 0 Then uu1 = pt_A.X
        vv1 = 0
        If vv < 0 Then vv1 = pt_B.Y
        ww1 = 0
        If ww < 0 Then ww1 = pt_C.Z
        '
        ' normalisation de la direction  uvw
        Dim mod_vec As Single
        ' After this step (uu, vv, ww) is a unit vector. Its x component is the cosine of the
        ' angle between the arrow and the x axis, which the rotation below uses.
        mod_vec = Math.Sqrt(uu * uu + vv * vv + ww * ww)
        uu = uu / mod_vec
        vv = vv / mod_vec
        ww = ww / mod_vec
        '
        ' allongement de la flèche
        Dim h As Single
        ' length multiplies mod_hB, so 1 draws the arrow at the hB length and larger values
        ' stretch it.
        h = 1 * length
        ' dessin de la droite ou de la fleche dans le vecteur
        dir_cryst(nb_dir_cryst - 1) = Public_Functions_3D.cylindre("X", 0, 0, 0, mod_hB * h, 0.1, 0.1, 15, 255, rgbColor.R, rgbColor.G, rgbColor.B) ' dessin du vecteur direction
        ' The shaft and the tip are both built along X from the origin. The shaft gets the length
        ' mod_hB*h, and the tip starts where the shaft ends with one tenth of mod_hB. The rotation
        ' then turns them both onto the direction at once.
        pdir_cryst(nb_dir_cryst - 1) = Public_Functions_3D.cylindre("X", 0 + mod_hB * h, 0, 0, mod_hB * (0.1), 0.25, 0, 15, 255, rgbColor.R, rgbColor.G, rgbColor.B) ' dessin de la pointe du vecteur direction
        'Les rotations pour la direction cryst sont calculées automatiquement

        ' Rotation de la direction uu, vv, ww

        Dim angle_rot As Single
        ' The angle between X and the unit direction is acos(uu) in degrees. For a cubic [1 1 1],
        ' uu = 1/√3, which gives about 54.7 degrees.
        angle_rot = (Math.Acos(1 * uu + 0 * vv + 0 * ww)) * 180 / Math.PI
        ' An exact zero x component sets the angle to 90 directly.
        If 1 * uu + 0 * vv + 0 * ww = 0 Then
            angle_rot = 90
        End If

        ' These locals hide the module-level fields of the same names, so the plane transform is
        ' not touched.
        Dim myRotateTransform3D As New RotateTransform3D()
        Dim myAxisAngleRotation3d As New AxisAngleRotation3D()
        ' (0, -ww, vv) is X × (uu, vv, ww), the axis that turns X towards the direction. For [u 0
        ' 0] the axis is zero, but u is forced positive above, so the angle is then 0.
        myAxisAngleRotation3d.Axis = New Vector3D(0, -ww, vv)
        myAxisAngleRotation3d.Angle = angle_rot
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        '====================================================================
        Dim translation_centre As New TranslateTransform3D(New Vector3D(-X_centre.X, -X_centre.Y, -X_centre.Z))
        ' The arrow is first moved into the centred frame, then by its start-corner offset (uu1,
        ' vv1, ww1) plus the user shift scaled to cell units.
        Dim translation_shift As New TranslateTransform3D(New Vector3D(uu1 + shift_X, vv1 + shift_Y, ww1 + shift_Z))

        ' The group applies its children in order: rotate about the origin, then centre, then
        ' shift. Rotating after translating would swing the arrow away from its start point.
        Dim TransformGroup3d As New Transform3DGroup()
        TransformGroup3d.Children.Add(myRotateTransform3D)
        TransformGroup3d.Children.Add(translation_centre)
        TransformGroup3d.Children.Add(translation_shift)

        ' The shaft and the tip share one Transform3DGroup, so changing it later moves both
        ' together.
        dir_cryst(nb_dir_cryst - 1).Transform = TransformGroup3d
        pdir_cryst(nb_dir_cryst - 1).Transform = TransformGroup3d
    End Sub

End Module

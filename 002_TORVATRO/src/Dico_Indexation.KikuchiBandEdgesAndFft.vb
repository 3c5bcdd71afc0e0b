' Simulates a Kikuchi-style band pattern and draws it into PB_pattern_sim, and also holds a
' radix-2 FFT with a 2D wrapper and a routine that fills the EBSD information labels.
' Tra_kikuchi_pelretra turns the class-level hkl plane lists into Cartesian vectors for the
' phase's crystal system. It then rotates them by rini, tini and the Euler angles, keeps planes
' whose normals lie near the xy plane, and compacts the shared tous_plan_* arrays to those planes.
' Finally it turns each kept plane into two edge segments, scales them about the pattern centre
' and swaps the new bitmap into the picture box. FFT2D calls FFT on every row and then on every
' column of the same array, in place, so both passes share one power-of-two length.
Imports System.Math

Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs in order: pattern centre, parameters, reciprocal vectors, three rotations, angular
    ''' filter, compaction, edge geometry, drawing. Every per-plane local array holds 5001 rows, so
    ''' tous_nbplan_to_plot must not exceed 5001. Calling this changes the class arrays
    ''' tous_plan_h/k/l, tous_plan_dhkl and tous_plan_Fact_Struct, plus the field lambda.
    ''' </summary>
    Public Sub Tra_kikuchi_pelretra()
        Dim grsy As Single
        Dim indice As Integer
        'Data in "Real space"
        Dim petite_matrice(3, 3) As Single
        ' Columns 1 to 3 hold the x, y, z components of each plane's vector; column 0 is never
        ' written.
        Dim Girac_convention(5000, 3) As Single
        Dim anglehkl(5000), Gdhkl(5000) As Single
        Dim ai, bi, ci, ga, gb, Gc As Single
        ' For each plane, lx/ly and H_PosX/V_PosY are the two ends of one band edge, and Nx/Ny and
        ' B_PosX/B_PosY are the two ends of the other. tir_num holds the original indices of the
        ' kept planes.
        Dim lx(5000), ly(5000), H_PosX(5000), V_PosY(5000), Nx(5000), Ny(5000), B_PosX(5000), B_PosY(5000), tir_num(5000) As Single
        Dim Compt_cliche, i_max As Integer
        Dim Hauteur_Phosphore_mu, Px, Py, diff_angulaire_avec_plan1, X2, X, Xsc, Ysc As Single
        Dim Xcentre, Ycentre, rot_spots_y, rot_spots_z, ErrorAngle_source, In_Mk As Single
        Dim cr_b As Long
        Dim Word_Pos_X, Word_Pos_Y, facteur_zoom As Single
        Dim kv, ir, iv As Byte
        Dim ValueAxe(5000) As Boolean
        Dim demi_angle_bragg As Single
        Dim unhkl_visible As Boolean
        Dim prable, X1, Y1, alpha_r, beta_r, gamma_r, distcbAB, distcbBC, distcbCA, Lmga, Lmgb As Double
        Dim Volmaille, demi_longueur_pseudoKikuchi, KIKU_largeurZoom, KIKU_hauteurZoom As Single
        Dim texte_hkl As String
        Dim pp As Integer
        ' pp is 1, so the Until test of the Do loop is already true after its first pass, and the
        ' loop body runs exactly once.
        pp = 1

        'READ EXP. PARAMETERS
        Ycentre = PB_pattern_sim.Height * (1.0F - PCY)
        Xcentre = PB_pattern_sim.Width * PCX
        ' Only the last two assignments stand: KIKU_largeurZoom ends up as Xcentre and
        ' KIKU_hauteurZoom as Ycentre. They later bound the label positions and size the centre
        ' cross.
        KIKU_largeurZoom = Ycentre
        KIKU_hauteurZoom = Xcentre
        KIKU_largeurZoom = Xcentre
        KIKU_hauteurZoom = Ycentre
        read_donnees()

        ' The Euler angles and dd are copied after read_donnees has run, so they reflect whatever
        ' state that call leaves.
        Dim e1 = phi1
        Dim e2 = phi
        Dim e3 = phi2

        Dim d_detector = dd

        'READ PHASE CRYSTAL STRUCTURE
        Call les_phases(0).rempli_structure_phase_from_space_groupe(les_phases(0).Spatial_Grp)

        ' For tension 20 this gives 1.23 / Sqrt(20 + 400) ≈ 0.0600. The field lambda is reused for
        ' the Bragg angles further down.
        lambda = 1.23 / Sqrt(tension + (tension) * (tension)) 'ANGSTROEM

        'calcul du nombre de pixels affichés par micron = compteur pour le pythagore
        'du calcul phyto/calcul theta et des distances dans le plan image phyto
        grsy = d_detector / Taille_Pixel_Camera
        indice = 2


        'Create bitmaps for drawing
        Dim drawbitmap As Bitmap
        Dim drawgraphic1 As Graphics

        Do
            ' Each case fills Girac_convention with Cartesian reciprocal components. Triclinic,
            ' monoclinic and orthorhombic/tetragonal read plan_h/k/l; the other cases read
            ' tous_plan_h/k/l. The angles are passed straight to Cos/Sin, so they must be in
            ' radians.
            Select Case les_phases(0).SystemCrist
                Case "Triclinic"
                    ai = asy
                    bi = bsy
                    ci = csy
                    alpha_r = alphasy
                    beta_r = betasy
                    gamma_r = gammasy

                    ' Each line gives one reciprocal-lattice angle from the direct cell angles.
                    ' With all angles π/2 the numerator is 0, so every result is Acos(0) = π/2.
                    distcbAB = Acos((Cos(gamma_r) * Cos(beta_r) - Cos(alpha_r)) / Sin(gamma_r) / Sin(beta_r))
                    distcbBC = Acos((Cos(alpha_r) * Cos(gamma_r) - Cos(beta_r)) / Sin(alpha_r) / Sin(gamma_r))
                    distcbCA = Acos((Cos(beta_r) * Cos(alpha_r) - Cos(gamma_r)) / Sin(beta_r) / Sin(alpha_r))

                    ' Reciprocal axis lengths. When all angles are right angles the sines are 1,
                    ' and these reduce to 1/a, 1/b and 1/c.
                    ga = 1.0F / ai / Sin(beta_r) / Sin(distcbCA)
                    gb = 1.0F / bi / Sin(gamma_r) / Sin(distcbAB)
                    Gc = 1.0F / ci / Sin(alpha_r) / Sin(distcbBC)
                    For i = 0 To tous_nbplan_to_plot - 1
                        ' These systems read plan_h/k/l, while Trigonal, Cubic and Hexagonal read
                        ' tous_plan_h/k/l. Whichever arrays are read must hold tous_nbplan_to_plot
                        ' entries.
                        Girac_convention(i, 1) = CSng(plan_h(i) * ga + plan_k(i) * gb * Cos(distcbCA) + plan_l(i) * Gc * Cos(distcbBC))
                        ' For a cell with right angles the cosine terms vanish, and the vector
                        ' reduces to (h/a, k/b, l/c), the same as the orthorhombic case.
                        Girac_convention(i, 2) = CSng(plan_k(i) * gb * Sin(distcbCA) + plan_l(i) * Gc * (Cos(distcbAB) - Cos(distcbBC) * Cos(distcbCA)) / Sin(distcbCA))
                        Girac_convention(i, 3) = CSng(plan_l(i) * Gc * Sqrt(1 - Cos(distcbBC) ^ 2 - ((Cos(distcbAB) - Cos(distcbBC) * Cos(distcbCA)) / Sin(distcbCA)) ^ 2))
                    Next i


                    ' Squared cell-volume factor. Below 1e-6 a message is shown and the volume
                    ' falls back to a·b·c instead of taking the root of a near-zero or negative
                    ' value.
                    prable = 1 - Cos(alpha_r) * Cos(alpha_r) - Cos(beta_r) * Cos(beta_r) -
                        Cos(gamma_r) * Cos(gamma_r) +
                    2.0 * Cos(alpha_r) * Cos(beta_r) * Cos(gamma_r)

                    If prable < 0.000001 Then
                        MsgBox("Pb calcul volume maille : " & prable)
                        Volmaille = ai * bi * ci
                    Else
                        Volmaille = ai * bi * ci * Sqrt(prable)
                    End If

                    Volmaille = CSng(Volmaille * PI / lambda)


                ' The axes are orthogonal, so each component is simply the index divided by its
                ' cell length.
                Case "Orthorhombic", "Tetragonal"
                    ai = asy
                    bi = bsy
                    ci = csy

                    For i = 0 To tous_nbplan_to_plot - 1
                        Girac_convention(i, 1) = CSng(plan_h(i) / ai)
                        Girac_convention(i, 2) = CSng(plan_k(i) / bi)
                        Girac_convention(i, 3) = CSng(plan_l(i) / ci)
                    Next i

                    Volmaille = ai * bi * ci
                    Volmaille = CSng(Volmaille * PI / lambda)

                Case "Monoclinic"
                    ai = asy
                    bi = bsy
                    ci = csy
                    beta_r = betasy

                    For i = 0 To tous_nbplan_to_plot - 1
                        Girac_convention(i, 1) = CSng(plan_h(i) / ai)
                        Girac_convention(i, 2) = CSng(plan_k(i) / bi)
                        ' Only z is corrected for the β angle. At β = π/2, Tan is huge, so the
                        ' correction term is close to 0.
                        Girac_convention(i, 3) = CSng(-plan_h(i) / ai / Tan(beta_r) + plan_l(i) / ci)
                    Next i

                    Volmaille = CSng(ai * bi * ci * Sin(beta_r))
                    Volmaille = CSng(Volmaille * PI / lambda)

                Case "Trigonal"
                    '       DEFINITION AXIS BASAL PLAN 'Z' ORTHO TO OXY PLAN
                    ai = asy
                    bi = bsy
                    ci = csy
                    gamma_r = gammasy

                    ' The same reciprocal-angle formula as the triclinic case, with every cell
                    ' angle taken as gamma_r.
                    distcbCA = Acos((Cos(gamma_r) * Cos(gamma_r) - Cos(gamma_r)) /
                    Sin(gamma_r) / Sin(gamma_r))

                    ga = 1.0F / ai / Sin(gamma_r) / Sin(distcbCA)
                    For i = 0 To tous_nbplan_to_plot - 1
                        Girac_convention(i, 1) = CSng(tous_plan_h(i) / ai)
                        Girac_convention(i, 2) = CSng(-tous_plan_h(i) / ai / Tan(gamma_r) +
                        tous_plan_k(i) / bi / Sin(gamma_r))
                        Girac_convention(i, 3) = CSng(ga * ((tous_plan_h(i) + tous_plan_k(i)) *
                        Cos(distcbCA) +
                        tous_plan_l(i)))
                    Next i

                    ' Volume factor 1 - 3cos²γ + 2cos³γ, where all three rhombohedral angles are
                    ' taken as gamma_r.
                    Volmaille = CSng(ai * bi * ci * Sqrt(1 - 3 * Cos(gamma_r) ^ 2 + 2 *
                                                    Cos(gamma_r) ^ 3))


                    Volmaille = CSng(Volmaille * PI / lambda)


                Case "Cubic"
                    ai = asy

                    For i = 0 To tous_nbplan_to_plot - 1
                        Girac_convention(i, 1) = CSng(tous_plan_h(i) / ai)
                        Girac_convention(i, 2) = CSng(tous_plan_k(i) / ai)
                        Girac_convention(i, 3) = CSng(tous_plan_l(i) / ai)
                    Next i

                    Volmaille = ai * ai * ai
                    Volmaille = CSng(Volmaille * PI / lambda)

                ' For γ = 2π/3 and a = b, Tan(γ) = -√3 and Sin(γ) = √3/2. This gives y = (h +
                ' 2k)/(a√3), while x and z stay h/a and l/c.
                Case "Hexagonal"
                    ai = asy
                    bi = bsy
                    ci = csy
                    gamma_r = gammasy

                    For i = 0 To tous_nbplan_to_plot - 1
                        Girac_convention(i, 1) = CSng(tous_plan_h(i) / ai)
                        Girac_convention(i, 2) = CSng(-tous_plan_h(i) / ai / Tan(gamma_r) +
                        tous_plan_k(i) / bi / Sin(gamma_r))
                        Girac_convention(i, 3) = CSng(tous_plan_l(i) / ci)
                    Next i

                    Volmaille = CSng(ai * bi * ci * Sin(gamma_r))
                    Volmaille = CSng(Volmaille * PI / lambda)

                ' This exit happens before any compaction or drawing, so the picture box keeps its
                ' previous image. lambda has already been updated at this point.
                Case Else
                    MsgBox(" Symmetry not supported, stop in TRA_Cliche_Pnt_New")
                    Exit Sub
            End Select

            'TILT AND PAN
            Dim rotcpltw(2, 2) As Single

            ' The matrix from ROTW is applied transposed: each new component j is the sum over k
            ' of M(k, j)·v_k. The temporaries are needed because the components are overwritten in
            ' place. The rini rotation comes first, then tini, then the Euler matrix; changing
            ' this order changes the result.
            rotcpltw = ROTW(0.0F, 0.0F, 1.0F, rini)
            For i = 0 To tous_nbplan_to_plot - 1
                Dim tempX, tempY, tempZ As Single
                tempX = Girac_convention(i, 1)
                tempY = Girac_convention(i, 2)
                tempZ = Girac_convention(i, 3)
                Girac_convention(i, 1) = rotcpltw(0, 0) * tempX + rotcpltw(1, 0) * tempY + rotcpltw(2, 0) * tempZ
                Girac_convention(i, 2) = rotcpltw(0, 1) * tempX + rotcpltw(1, 1) * tempY + rotcpltw(2, 1) * tempZ
                Girac_convention(i, 3) = rotcpltw(0, 2) * tempX + rotcpltw(1, 2) * tempY + rotcpltw(2, 2) * tempZ
            Next i

            Dim petite_matriceb(2, 2) As Single

            petite_matriceb = ROTW(1.0F, 0.0F, 0.0F, tini)
            For i = 0 To tous_nbplan_to_plot - 1
                Dim tempX, tempY, tempZ As Single
                tempX = Girac_convention(i, 1)
                tempY = Girac_convention(i, 2)
                tempZ = Girac_convention(i, 3)
                Girac_convention(i, 1) = petite_matriceb(0, 0) * tempX + petite_matriceb(1, 0) * tempY + petite_matriceb(2, 0) * tempZ
                Girac_convention(i, 2) = petite_matriceb(0, 1) * tempX + petite_matriceb(1, 1) * tempY + petite_matriceb(2, 1) * tempZ
                Girac_convention(i, 3) = petite_matriceb(0, 2) * tempX + petite_matriceb(1, 2) * tempY + petite_matriceb(2, 2) * tempZ
            Next i

            'ROT 3 EULER ANGLES
            petite_matrice = EULER(e1, e2, e3)
            ' The Euler matrix is applied with the same transposed indexing as the two rotations
            ' above.
            For i = 0 To tous_nbplan_to_plot - 1
                Dim tempX, tempY, tempZ As Single
                tempX = Girac_convention(i, 1)
                tempY = Girac_convention(i, 2)
                tempZ = Girac_convention(i, 3)
                Girac_convention(i, 1) = petite_matrice(0, 0) * tempX + petite_matrice(1, 0) * tempY + petite_matrice(2, 0) * tempZ
                Girac_convention(i, 2) = petite_matrice(0, 1) * tempX + petite_matrice(1, 1) * tempY + petite_matrice(2, 1) * tempZ
                Girac_convention(i, 3) = petite_matrice(0, 2) * tempX + petite_matrice(1, 2) * tempY + petite_matrice(2, 2) * tempZ
            Next i

            ' The acceptance band is the smaller of 4·atan(width·pixel/d) and π/4. For example,
            ' 640 × 50 / 15000 ≈ 2.13 gives 4·atan ≈ 4.53, which is capped to π/4.
            If 4.0 * Atan(PB_pattern_sim.Width * Taille_Pixel_Camera / d_detector) > PI / 4 Then
                demi_longueur_pseudoKikuchi = PI / 4
            Else
                demi_longueur_pseudoKikuchi = 4.0 * Atan(PB_pattern_sim.Width * Taille_Pixel_Camera / d_detector)
            End If

            'calcul angle polaire theta des plans 
            Compt_cliche = 0
            ' anglehkl is the angle between each vector and the z axis. A zero-length vector gives
            ' NaN, the test below is then false, and that plane is kept.
            For plane_dhkl = 0 To tous_nbplan_to_plot - 1
                anglehkl(plane_dhkl) = Acos(Girac_convention(plane_dhkl, 3) /
                Sqrt(Girac_convention(plane_dhkl, 1) * Girac_convention(plane_dhkl, 1) +
                Girac_convention(plane_dhkl, 2) * Girac_convention(plane_dhkl, 2) +
                Girac_convention(plane_dhkl, 3) * Girac_convention(plane_dhkl, 3)))
                ' A plane is kept only when its normal lies within the band limit of the xy plane.
                ' Kept indices are appended to tir_num in increasing order, and rejected planes
                ' get Gdhkl 0.
                If Abs(anglehkl(plane_dhkl) - PI / 2) > demi_longueur_pseudoKikuchi Then
                    Gdhkl(plane_dhkl) = 0
                Else
                    tir_num(Compt_cliche) = plane_dhkl
                    Compt_cliche = Compt_cliche + 1
                    Gdhkl(plane_dhkl) = lambda / tous_plan_dhkl(plane_dhkl) / Sin(anglehkl(plane_dhkl))
                End If
            Next plane_dhkl

        Loop Until (pp = 1) Or Compt_cliche >= 40 Or indice >= 20

        ' In-place compaction. tir_num is increasing and tir_num(k) ≥ k, so every source entry is
        ' read before its slot is overwritten. For example, keeping planes 2, 5 and 9 moves them
        ' to slots 0, 1 and 2. Slots from i_max on are left untouched, and tous_nbplan_to_plot is
        ' not changed.
        i_max = Compt_cliche
        For plane_dhkl = 0 To i_max - 1
            tous_plan_dhkl(plane_dhkl) = tous_plan_dhkl(tir_num(plane_dhkl))
            Gdhkl(plane_dhkl) = Gdhkl(tir_num(plane_dhkl))
            anglehkl(plane_dhkl) = anglehkl(tir_num(plane_dhkl))
            Girac_convention(plane_dhkl, 1) = Girac_convention(tir_num(plane_dhkl), 1)
            Girac_convention(plane_dhkl, 2) = Girac_convention(tir_num(plane_dhkl), 2)
            Girac_convention(plane_dhkl, 3) = Girac_convention(tir_num(plane_dhkl), 3)
            tous_plan_h(plane_dhkl) = tous_plan_h(tir_num(plane_dhkl))
            tous_plan_k(plane_dhkl) = tous_plan_k(tir_num(plane_dhkl))
            tous_plan_l(plane_dhkl) = tous_plan_l(tir_num(plane_dhkl))
            tous_plan_Fact_Struct(plane_dhkl) = tous_plan_Fact_Struct(tir_num(plane_dhkl))
        Next plane_dhkl

        ' Half-length of every edge segment, ten times Xcentre, for example 3200 when Xcentre is
        ' 320.
        Hauteur_Phosphore_mu = KIKU_largeurZoom * 10.0F

        ' Calcul de la position des points 
        For plane_dhkl = 0 To i_max - 1
            ' (Px, Py) becomes the unit direction of the normal's projection onto the xy plane. A
            ' normal along z makes prable 0, and then Px and Py are not finite.
            Px = Girac_convention(plane_dhkl, 1)
            Py = Girac_convention(plane_dhkl, 2)
            prable = Sqrt(Px * Px + Py * Py)
            Px = Px / prable
            Py = Py / prable
            ' The elevation of the normal above the xy plane; it is positive when anglehkl is
            ' below π/2.
            diff_angulaire_avec_plan1 = PI / 2 - anglehkl(plane_dhkl)
            ' Bragg half-angle. If lambda/d exceeds 2, Asin returns NaN, and that plane's edges
            ' become NaN.
            demi_angle_bragg = Asin(lambda / tous_plan_dhkl(plane_dhkl) / 2.0F)
            ' X2 is always the edge further from the centre line. For diff 0.1, half-angle 0.02
            ' and grsy 300: X2 = 300·tan(0.12) ≈ 36.2 and X = 300·tan(0.08) ≈ 24.1. ValueAxe marks
            ' negative elevations so the label signs can be flipped.
            If diff_angulaire_avec_plan1 >= 0.0 Then
                X2 = grsy * Tan(diff_angulaire_avec_plan1 + demi_angle_bragg)
                X = grsy * Tan(diff_angulaire_avec_plan1 - demi_angle_bragg)
                ValueAxe(plane_dhkl) = False
            Else
                X2 = grsy * Tan(diff_angulaire_avec_plan1 - demi_angle_bragg)
                X = grsy * Tan(diff_angulaire_avec_plan1 + demi_angle_bragg)
                ValueAxe(plane_dhkl) = True
            End If
            'PLAN DE GAUCHE
            Xsc = X2 * Px + Hauteur_Phosphore_mu * Py
            Ysc = X2 * Py - Hauteur_Phosphore_mu * Px
            lx(plane_dhkl) = Xsc
            ly(plane_dhkl) = Ysc
            'PLAN DE DROITE
            Xsc = X * Px + Hauteur_Phosphore_mu * Py
            Ysc = X * Py - Hauteur_Phosphore_mu * Px
            Nx(plane_dhkl) = Xsc
            Ny(plane_dhkl) = Ysc
            'PLAN DE HAUT
            Xsc = X2 * Px - Hauteur_Phosphore_mu * Py
            Ysc = X2 * Py + Hauteur_Phosphore_mu * Px
            H_PosX(plane_dhkl) = Xsc
            V_PosY(plane_dhkl) = Ysc
            'PLAN DE BAS
            Xsc = X * Px - Hauteur_Phosphore_mu * Py
            Ysc = X * Py + Hauteur_Phosphore_mu * Px
            B_PosX(plane_dhkl) = Xsc
            B_PosY(plane_dhkl) = Ysc
        Next plane_dhkl

        ' ROTATION SELON OZ (SENS HORAIRE) de l'angle de pan droit (par rapport à Ox)
        ErrorAngle_source = 0.0F
        ' With ErrorAngle_source at 0, the cosine is 1 and the sine is 0. The loop then simply
        ' swaps the x and y of every endpoint, for example (10, 3) becomes (3, 10).
        rot_spots_y = Cos(ErrorAngle_source)
        rot_spots_z = Sin(ErrorAngle_source)
        For plane_dhkl = 0 To i_max - 1
            X1 = lx(plane_dhkl)
            Y1 = ly(plane_dhkl)
            'PLAN DE GAUCHE
            ly(plane_dhkl) = rot_spots_y * X1 + rot_spots_z * Y1
            lx(plane_dhkl) = -rot_spots_z * X1 + rot_spots_y * Y1
            'PLAN DE HAUT
            X1 = H_PosX(plane_dhkl)
            Y1 = V_PosY(plane_dhkl)
            V_PosY(plane_dhkl) = rot_spots_y * X1 + rot_spots_z * Y1
            H_PosX(plane_dhkl) = -rot_spots_z * X1 + rot_spots_y * Y1
            'PLAN DE DROITE
            X1 = Nx(plane_dhkl)
            Y1 = Ny(plane_dhkl)
            Ny(plane_dhkl) = rot_spots_y * X1 + rot_spots_z * Y1
            Nx(plane_dhkl) = -rot_spots_z * X1 + rot_spots_y * Y1
            'PLAN DE BAS
            X1 = B_PosX(plane_dhkl)
            Y1 = B_PosY(plane_dhkl)
            B_PosY(plane_dhkl) = rot_spots_y * X1 + rot_spots_z * Y1
            B_PosX(plane_dhkl) = -rot_spots_z * X1 + rot_spots_y * Y1
            'Fin BOUCLE
        Next plane_dhkl

        drawbitmap = New Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        drawgraphic1 = Graphics.FromImage(drawbitmap)

        'Pour pinceau
        Dim linethickness As Single
        linethickness = 2.0F
        Dim pen_geoma As Pen
        pen_geoma = New Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255), linethickness)

        Dim colorbar_effective() As Color
        Dim colorbar_intervals() As Single

        ' The colour map settings are read from the Colorbars form controls. They are passed again
        ' to Get_Colorbars_Structure to get its colours and its intervals separately.
        colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", My.Forms.Colorbars.CB_colorbar_reverse.Checked, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")

        With colorbar_bouton
            colorbar_effective = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            colorbar_intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With

        ' distance du phosphore
        facteur_zoom = KIKU_largeurZoom * 2 / 1.23
        facteur_zoom = 0.4
        Dim max_angle_tested As Single = 180

        For plane_dhkl = 0 To i_max - 1
            ' Asin returns radians. A NaN from lambda/2d above 1 fails this comparison, so such
            ' planes are not drawn.
            If Asin(lambda / 2.0 / tous_plan_dhkl(plane_dhkl)) < max_angle_tested / Modulepublicfunction.rad Then

                In_Mk = CSng((V_PosY(plane_dhkl) - ly(plane_dhkl)) /
                Sqrt((H_PosX(plane_dhkl) - lx(plane_dhkl)) ^ 2 + (V_PosY(plane_dhkl) - ly(plane_dhkl)) ^ 2))
                cr_b = CLng(Acos(In_Mk) * Modulepublicfunction.rad * 10.0) - 900
                If H_PosX(plane_dhkl) - lx(plane_dhkl) < 0.0 Then
                    cr_b = -cr_b
                End If
                ' The indices are concatenated with no separators, and negated when ValueAxe is
                ' set. For example, h = 1, k = -1, l = 2 gives "-11-2".
                If ValueAxe(plane_dhkl) = True Then
                    texte_hkl = CStr(-1.0F * tous_plan_h(plane_dhkl)) & CStr(-1.0F * tous_plan_k(plane_dhkl)) & CStr(-1.0F * tous_plan_l(plane_dhkl))
                Else
                    texte_hkl = CStr(tous_plan_h(plane_dhkl)) & CStr(tous_plan_k(plane_dhkl)) & CStr(tous_plan_l(plane_dhkl))
                End If

                ' Si le texte est hors fenetre, on prend l'autre point comme ancrage
                Word_Pos_X = CSng(Xcentre + (H_PosX(plane_dhkl) * facteur_zoom) + 0.6 * (lx(plane_dhkl) - H_PosX(plane_dhkl)))
                Word_Pos_Y = CSng(Ycentre + (V_PosY(plane_dhkl) * facteur_zoom) + 0.6 * (ly(plane_dhkl) - V_PosY(plane_dhkl)))
                ' The code switches to the other edge's anchor and the opposite sign only when
                ' both coordinates fall outside the box. The box spans 0 to Xcentre and 0 to
                ' Ycentre.
                If (Word_Pos_X < 0.0F Or Word_Pos_X > KIKU_largeurZoom) And
                    (Word_Pos_Y < 0.0F Or Word_Pos_Y > KIKU_hauteurZoom) Then
                    Word_Pos_X = CSng(Xcentre + (B_PosX(plane_dhkl) * facteur_zoom) + 0.6 * (Nx(plane_dhkl) - B_PosX(plane_dhkl)))
                    Word_Pos_Y = CSng(Ycentre + (B_PosY(plane_dhkl) * facteur_zoom) + 0.6 * (Ny(plane_dhkl) - B_PosY(plane_dhkl)))
                    If ValueAxe(plane_dhkl) = True Then
                        texte_hkl = CStr(tous_plan_h(plane_dhkl)) & CStr(tous_plan_k(plane_dhkl)) & CStr(tous_plan_l(plane_dhkl))
                    Else
                        texte_hkl = CStr(-1.0F * tous_plan_h(plane_dhkl)) & CStr(-1.0F * tous_plan_k(plane_dhkl)) & CStr(-1.0F * tous_plan_l(plane_dhkl))
                    End If
                End If

                'Si le texte ainsi créé est peut-être redondant avec un autre texte existant déjà
                unhkl_visible = True
                Lmga = Sqrt(tous_plan_h(plane_dhkl) * tous_plan_h(plane_dhkl) + tous_plan_k(plane_dhkl) * tous_plan_k(plane_dhkl) + tous_plan_l(plane_dhkl) * tous_plan_l(plane_dhkl))
                For plan_prec = plane_dhkl To 0 Step -1
                    Lmgb = Sqrt(tous_plan_h(plan_prec) * tous_plan_h(plan_prec) + tous_plan_k(plan_prec) * tous_plan_k(plan_prec) + tous_plan_l(plan_prec) * tous_plan_l(plan_prec))
                    If Abs(tous_plan_h(plan_prec) * tous_plan_h(plan_prec) + tous_plan_k(plan_prec) * tous_plan_k(plan_prec) + tous_plan_l(plan_prec) * tous_plan_l(plan_prec)) / Lmga / Lmgb > 0.9999 Then
                        unhkl_visible = False
                    End If
                Next plan_prec
                If tous_plan_Fact_Struct(plane_dhkl) > 0.2 Then
                    kv = 0
                    ir = 255
                    iv = 0
                Else
                    kv = 0
                    ir = 90
                    iv = 0
                End If

                ' The second assignment replaces the first. The drawn colour is Map_colorbar's
                ' value for the structure factor on a 0 to 1 scale.
                pen_geoma.Color = Color.FromArgb(255, kv, ir, iv)
                pen_geoma.Color = Map_colorbar(0.0F, 1.0F, tous_plan_Fact_Struct(plane_dhkl), colorbar_effective, colorbar_intervals, colorbar_bouton.progression_type)

                ' Two segments per plane, one for each edge, each end scaled by facteur_zoom about
                ' the pattern centre.
                drawgraphic1.DrawLine(pen_geoma, Xcentre + lx(plane_dhkl) * facteur_zoom, Ycentre + ly(plane_dhkl) * facteur_zoom, Xcentre + H_PosX(plane_dhkl) * facteur_zoom, Ycentre + V_PosY(plane_dhkl) * facteur_zoom)
                drawgraphic1.DrawLine(pen_geoma, Xcentre + Nx(plane_dhkl) * facteur_zoom, Ycentre + Ny(plane_dhkl) * facteur_zoom, Xcentre + B_PosX(plane_dhkl) * facteur_zoom, Ycentre + B_PosY(plane_dhkl) * facteur_zoom)

            End If

        Next plane_dhkl

        'Dessine le centre de la direction d'arrivée des electrons
        Dim pen_cs As Pen
        pen_cs = New Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255), linethickness)

        ' A white cross marks the pattern centre, with arms of 2.5% of Xcentre and Ycentre. For
        ' example, Xcentre 320 gives 8 pixels.
        drawgraphic1.DrawLine(pen_cs, CSng(Xcentre - (KIKU_largeurZoom * 0.025)), Ycentre, CSng(Xcentre + KIKU_largeurZoom * 0.025), Ycentre)
        drawgraphic1.DrawLine(pen_cs, Xcentre, CSng(Ycentre - (KIKU_hauteurZoom * 0.025)), Xcentre, CSng(Ycentre + KIKU_hauteurZoom * 0.025))

        drawgraphic1.Dispose()
        pen_geoma.Dispose()
        pen_cs.Dispose()
        ' The old image is disposed only after the picture box points to the new bitmap.
        Dim ancienne_image As Image = PB_pattern_sim.Image
        PB_pattern_sim.Image = drawbitmap
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()

    End Sub
    ''' <summary>
    ''' Both passes use m = PD2, and FFT touches 2^PD2 elements, so nx and ny must both equal 2^PD2.
    ''' c is changed in place and the same array is returned. With dir 1 the result is scaled by
    ''' 1/(nx·ny) overall.
    ''' </summary>
    Private Function FFT2D(ByVal c(,) As Complex, ByVal nx As Integer, ByVal ny As Integer, ByVal dir As Integer) As System.Array
        Dim x#()
        Dim y#()

        Dim i, j As Integer
        Dim m As Long
        ' PD2 is the log2 transform length passed to FFT for the rows and for the columns alike.
        m = PD2
        ReDim x(nx - 1)
        ReDim y(nx - 1)
        ' First pass: each row j is copied out, transformed and written back.
        For j = 0 To ny - 1
            For i = 0 To nx - 1
                x(i) = c(i, j).reel
                y(i) = c(i, j).imag
            Next i
            FFT(dir, m, x, y)
            For i = 0 To nx - 1
                c(i, j).reel = x(i)
                c(i, j).imag = y(i)
            Next i
        Next j
        ' Second pass: each column i goes through the same buffers. The buffers are sized nx but
        ' indexed up to ny - 1, so ny must not exceed nx.
        ReDim x(nx - 1)
        ReDim y(nx - 1)

        For i = 0 To nx - 1
            For j = 0 To ny - 1
                x(j) = c(i, j).reel
                y(j) = c(i, j).imag
            Next j
            FFT(dir, m, x, y)
            For j = 0 To ny - 1
                c(i, j).reel = x(j)
                c(i, j).imag = y(j)
            Next j
        Next i

        Return c
    End Function

    ''' <summary>
    ''' An iterative radix-2 FFT in place on x (real) and y (imaginary). Both arrays need at least
    ''' 2^m elements. dir 1 uses a negative sine and divides by n; any other value leaves the result
    ''' unscaled. It always returns -1.
    ''' </summary>
    Private Function FFT(ByVal dir As Integer, ByVal m As Long, ByRef x#(), ByRef y#()) As Integer
        Dim n, i, i1, j, k, i2, l, l1, l2 As Long
        Dim c1, c2, tx, TY, t1, t2, u1, u2, z As Double

        'Calculate the number of points
        n = 1
        ' n = 2^m, for example m = 3 gives 8.
        For i = 0 To m - 1
            n *= 2
        Next i
        'Do the bit reversal
        i2 = n >> 1
        ' Bit-reversal permutation: j tracks the reversed index of i. For n = 8, 1 swaps with 4
        ' and 3 with 6. Swapping only when i < j avoids undoing a swap, and the last index maps to
        ' itself.
        j = 0

        For i = 0 To n - 2

            If (i < j) Then
                tx = x(i)
                TY = y(i)
                x(i) = x(j)
                y(i) = y(j)
                x(j) = tx
                y(j) = TY
            End If
            k = i2
            Do While (k <= j)
                j -= k
                k >>= 1
            Loop
            j += k
        Next i
        ' Compute the FFT 
        c1 = -1.0
        ' c1 and c2 start at the cosine and sine of π, the twiddle step of the first stage.
        c2 = 0.0
        l2 = 1
        ' Stage l combines blocks of l1 = 2^l into blocks of l2. In stage 0 the pairs (0,1), (2,3)
        ' and so on are joined with twiddle 1.
        For l = 0 To m - 1
            l1 = l2
            l2 <<= 1
            u1 = 1.0
            u2 = 0.0
            ' u is multiplied by (c1, c2) after each j, so it steps through the powers of the
            ' stage's root of unity.
            For j = 0 To l1 - 1
                For i = j To n - 1 Step l2
                    i1 = i + l1
                    t1 = u1 * x(i1) - u2 * y(i1)
                    t2 = u1 * y(i1) + u2 * x(i1)
                    x(i1) = x(i) - t1
                    y(i1) = y(i) - t2
                    x(i) += t1
                    y(i) += t2
                Next i
                z = u1 * c1 - u2 * c2
                u2 = u1 * c2 + u2 * c1
                u1 = z
            Next j
            ' Half-angle recurrence for the next stage: from (cos π, 0) it gives (0, ∓1), the
            ' quarter turn. The sign chosen by dir sets the transform direction.
            c2 = Sqrt((1.0 - c1) / 2.0)
            If (dir = 1) Then
                c2 = -c2
            End If
            c1 = Sqrt((1.0 + c1) / 2.0)
        Next l
        ' Scaling for forward transform 
        If (dir = 1) Then
            ' Only dir 1 is normalised by 1/n.
            For i = 0 To n - 1
                x(i) /= n
                y(i) /= n
            Next i
        End If
        Return (-1)
    End Function

    ''' <summary>
    ''' Fills the read-only information labels from the fields of lo_EBSD. The two code lookups
    ''' below reset text first, so an unknown code leaves its label empty.
    ''' </summary>
    Private Sub init_panel_data_info()
        Dim text As String
        ' The map extent is pixel count times step, rounded to 3 decimals. For example, 200 pixels
        ' at 0.5 µm gives 100 µm.
        lbl_Map_size_X.Text = (lo_EBSD.NbpixX.ToString + " pixels every " + lo_EBSD.stepX.ToString + " µm = " + (Math.Round(lo_EBSD.NbpixX * lo_EBSD.stepX, 3)).ToString + " µm")
        lbl_Map_size_Y.Text = (lo_EBSD.NbpixY.ToString + " pixels every " + lo_EBSD.stepY.ToString + " µm = " + (Math.Round(lo_EBSD.NbpixY * lo_EBSD.stepY, 3)).ToString + " µm")
        lbl_Magnification.Text = lo_EBSD.Magnification.ToString + " X"
        lbl_Tension.Text = lo_EBSD.Tension.ToString + " KV"
        lbl_Tilt.Text = lo_EBSD.TiltAngle.ToString + "° around X"
        lbl_Euler_Sample.Text = lo_EBSD.DataRotation_EUL1.ToString + "°, " + lo_EBSD.DataRotation_EUL2.ToString + "°, " + lo_EBSD.DataRotation_EUL3.ToString + "°"
        lbl_Euler_detector.Text = lo_EBSD.DetectorOrientationE1.ToString + "°, " + lo_EBSD.DetectorOrientationE2.ToString + "°, " + lo_EBSD.DetectorOrientationE3.ToString + "°"
        lbl_Woring_Distance.Text = lo_EBSD.WorkingDistance.ToString + " mm"
        lbl_Insertion_distance.Text = lo_EBSD.InsertionDistance.ToString + " mm"
        lbl_Pattern_Resolution.Text = (lo_EBSD.KIKU_largeur.ToString + " x " + lo_EBSD.KIKU_hauteur.ToString + " pixels")
        ' KIKU_pixoct is multiplied by 8, so 2 shows as "16 bits".
        lbl_Pattern_Depth.Text = (lo_EBSD.KIKU_pixoct * 8).ToString() + " bits"

        text = ""
        ' The system and configuration codes are fixed-width strings padded with underscores. They
        ' are mapped to display text without the padding.
        Select Case lo_EBSD.Constructeur_cliches
            Case "SELBEVEL__"
                text = "SELBEVEL"
            Case "BRUKER"
                text = "BRUKER"
            Case "OXFORD"
                text = "OXFORD"
            Case "EDAX__"
                text = "EDAX"
            Case "NTNU__"
                text = "NTNU"
        End Select
        lbl_EBSD_System.Text = text

        text = ""

        Select Case lo_EBSD.Configuration_cliches
            Case "EBSD__"
                text = "EBSD"
            Case "TKDOA_"
                text = "TKD on axis"
            Case "TKD___"
                text = "TKD"
        End Select
        lbl_Configuration.Text = text
    End Sub
End Class

' Draws simulated patterns into the PB_pattern_sim picture box from the Euler angles and the dd
' value set on the form. vazy_simul_pattern moves a fixed (1,1,1) direction through the crystal
' symmetry table and the orientation matrix, then plots a line of small dots whose distance from
' the centre follows dd times the cotangent of 15° to 30°. Tra_kikuchi scales plane indices by the
' reciprocal lattice of the current crystal system and rotates them by the transposed orientation
' matrix. It keeps the planes whose normals lie near the image plane, turns each Bragg angle into
' two band-edge segments, and draws a centre cross with at most two bands. Both methods read and
' write shared phase data. Tra_kikuchi also compacts the form-level tous_plan_* arrays in place,
' and each method replaces the picture box background with a new bitmap.
Imports System.Drawing.Drawing2D

Partial Public Class ECCI_Diffraction_Condition
    Inherits System.Windows.Forms.Form

    ' Mailles en [m]
    ' Angles en [rad]
    ' Indices de Miller des plans

    Private Sub vazy_simul_pattern()
        ' NumericUpDown values are Decimal and are narrowed to Single here; PHI1, PHI and PHI2 go
        ' straight to EULERtrans below.
        Dim PHI1, PHI, PHI2, dd As Single
        PHI1 = NUD_phi1.Value
        PHI = NUD_phi0.Value
        PHI2 = NUD_phi2.Value
        dd = NUD_dd.Value

        Dim norme_direction(2) As Single
        Dim Vsamplevar2(2) As Single

        ' coordonnees de la direction de reference en coordonnees cristallo
        norme_direction(0) = 1.0 : norme_direction(1) = 1.0 : norme_direction(2) = 1.0

        ' For the fixed (1,1,1) the length is √3 ≈ 1.732, so each component becomes about 0.577;
        ' the guard stops the method before any drawing if the direction ever had zero length.
        Dim norme As Single
        norme = Math.Sqrt(norme_direction(0) * norme_direction(0) + norme_direction(1) * norme_direction(1) + norme_direction(2) * norme_direction(2))
        If norme <= 0 Then
            Exit Sub
        End If

        norme_direction(0) = norme_direction(0) / norme
        norme_direction(1) = norme_direction(1) / norme
        norme_direction(2) = norme_direction(2) / norme

        Dim Vsample(2) As Single
        Dim la_Matrice_passageb(2, 2), Ma(2, 2) As Single

        ' The matrix is only used in the symmetry loop, where row k of it gives component k of
        ' Vsample.
        la_Matrice_passageb = Public_Functions.EULERtrans(PHI1, PHI, PHI2)

        ' norme_direction contient la normale au plan de gillis
        ' on exprime cette normale en coord echant
        ' connaissant les coordonnees de norme_direction en ref crist
        Dim icc As Integer = 2
        Dim le_groupe As Space_groupe
        ' Group numbers 1 to 230 index les_spaces_groupes directly at number − 1; Math.Max keeps
        ' the index at 0 even if the lookup returns 0, and writing Numero back means the next call
        ' takes the Else branch.
        If la_phase_courante.Spatial_Grp = 0 Or la_phase_courante.Spatial_Grp >= 231 Then
            'When the space group given by the user is not existing we automaticly give the first space_group of the corresponding system in order to avoid crashes
            Dim num_groupe As Integer = Public_Functions.space_group_from_crystal_sym(detectsym(la_phase_courante.latt_a, la_phase_courante.Latt_b, la_phase_courante.latt_c, la_phase_courante.latt_al, la_phase_courante.latt_be, la_phase_courante.latt_ga))
            le_groupe = les_spaces_groupes(Math.Max(num_groupe, 1) - 1)
            la_phase_courante.Spatial_Grp = le_groupe.Numero
        Else
            le_groupe = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1)
        End If
        ' SystemCrist is refreshed from the chosen group before calculnormal and matrices_de_sym
        ' read the phase.
        la_phase_courante.SystemCrist = le_groupe.Reseau

        Dim u As vecteur
        ' u replaces the unit direction as is; nothing here normalises it again, so later angles
        ' rely on angle_from_scalar_product_radian to handle its length.
        u = Public_Functions.calculnormal(norme_direction(0), norme_direction(1), norme_direction(2), la_phase_courante, icc)

        norme_direction(0) = u.X
        norme_direction(1) = u.Y
        norme_direction(2) = u.Z

        ' exprime norme_direction en coordonnees spatiales
        ' mais la normale au plan de gillis n est pas orientee
        ' the normal can be obtained with the ref vector (001) 

        ReDim la_phase_courante.LesMatSyms(0)
        ' The table is rebuilt on every call, and the ReDim drops whatever symmetry table the
        ' phase held before.
        la_phase_courante.LesMatSyms(0) = Public_Functions.matrices_de_sym(la_phase_courante)
        ' Boucle sur les symetries
        For isym As Integer = 0 To la_phase_courante.LesMatSyms(0).Rows.Count - 1
            ' MULTVECtable applies symmetry row isym to the same starting normal on each pass.
            Vsamplevar2 = Public_Functions.MULTVECtable(norme_direction, la_phase_courante.LesMatSyms(0), isym)
            ' on a calcule le vecteur transforme par symetrie (Vsample)
            For k As Integer = 0 To 2
                ' Vsample is rewritten on every pass, so the values read after the loop come from
                ' the last row of the table only.
                Vsample(k) = Vsamplevar2(0) * la_Matrice_passageb(k, 0) + Vsamplevar2(1) * la_Matrice_passageb(k, 1) + Vsamplevar2(2) * la_Matrice_passageb(k, 2)
            Next
        Next

        Dim Vref, uz, ux As vecteur
        Dim thetaref, angle_elev, phiref, angle_azim As Single

        Vref.X = Vsample(0) : Vref.Y = Vsample(1) : Vref.Z = Vsample(2)

        uz.X = 0 : uz.Y = 0 : uz.Z = 1 ' Vecteur unitaire de l axe Z de l echantillon

        ' Elevation is 90° minus the angle to sample Z: a Vref along Z gives thetaref = 0 and
        ' angle_elev = π/2.
        thetaref = Public_Functions.angle_from_scalar_product_radian(Vref, uz)

        angle_elev = Math.PI / 2 - thetaref
        ux.X = 1 : ux.Y = 0 : ux.Z = 0
        phiref = Public_Functions.angle_from_scalar_product_radian(Vref, ux)
        ' Worked case: Vref = (1,0,0) gives thetaref = π/2, angle_elev = 0 and phiref = 0, so
        ' angle_azim = π/2, sin = 1 and cos = 0, and every dot lies on the negative x side of the
        ' centre.
        angle_azim = Math.PI / 2 - phiref - angle_elev

        Dim thetamin_rad, thetamax_rad, theta_rad As Single
        ' These bounds are in degrees and are converted at each step of the loop; the loop runs
        ' over whole degrees from 15 to 30.
        thetamin_rad = 15
        thetamax_rad = 30

        ' With bounds 15 and 30 the upper index is 15, giving 16 slots, one per degree from 15 to
        ' 30.
        Dim x((thetamax_rad - thetamin_rad)) As Single
        Dim y((thetamax_rad - thetamin_rad)) As Single
        Dim ix As Integer = -1
        For i As Single = thetamin_rad To thetamax_rad
            ix = ix + 1
            theta_rad = i * Math.PI / 180
            ' The radius is dd·cot θ, which is about 3.732·dd at 15° and 1.732·dd at 30°; since
            ' the azimuth is fixed, the 16 points fall on one straight ray from the centre.
            x(ix) = -Math.Cos(theta_rad) * Math.Sin(angle_azim) / Math.Sin(theta_rad) * dd
            y(ix) = -Math.Cos(theta_rad) * Math.Cos(angle_azim) / Math.Sin(theta_rad) * dd
        Next

        ' A fresh bitmap the size of the picture box is made on each call, so earlier dots are not
        ' kept.
        Dim bmp As Bitmap = New Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim k_circle_width As Single = 2.0
        Dim pen_cercle As New Pen(Color.FromArgb(255, 255, 255, 255), k_circle_width)

        Dim elpt As New RectangleF
        elpt.Width = 2.0
        elpt.Height = 2.0
        ix = -1
        For i As Single = thetamin_rad To thetamax_rad
            ix = ix + 1
            ' The computed point becomes the top-left corner of a 2×2 ellipse, not its centre.
            elpt.X = PB_pattern_sim.Width / 2 + x(ix)
            elpt.Y = PB_pattern_sim.Height / 2 + y(ix)

            g.DrawEllipse(pen_cercle, elpt)
        Next

        ' The picture box keeps the bitmap; only the Graphics object is flushed and disposed
        ' afterwards.
        PB_pattern_sim.BackgroundImage = bmp
        g.Flush()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the reciprocal-lattice normals, rotates them, filters them by image reach, derives
    ''' band edges from the Bragg angle and draws them. It replaces PB_pattern_sim.BackgroundImage
    ''' and leaves only the kept planes at the front of the tous_plan_* arrays.
    ''' </summary>
    Public Sub Tra_kikuchi()
        Dim colorbar1 As une_colorbar
        ' rotations
        Dim matee(3, 3), matee_eger(3, 3), mateecel(3, 3), alambda(3, 3), matpasOVER(3, 3) As Single
        ' elements de la table des indices auxiliaire (operation sur les symetries)
        Dim DCPS(5000, 3), WW(5000), thetaMILLER(5000), phi_eger(5000), psi_eger(5000) As Single
        ' parametres de maille
        Dim a, b, c, ia, ib, ic As Single
        ' extremites des lignes de bande
        Dim x_bord1(5000), y_bord1(5000), x_bord2(5000), y_bord2(5000), x_bord3(5000), y_bord3(5000), x_bord4(5000), y_bord4(5000), phiMILLER(5000) As Single
        Dim MATRICE_PASS_F1F2_eger(3, 3) As Single
        ' jeu de variables muettes
        Dim xr, yr, zr As Single
        Dim nb_plans, aupsmaxi As Integer
        Dim object_sample_distance, cote, XCCL, YCCL, AvBr, lalagamm, xalal, synorS, beabbb, wcliche, ljcliche, cos_rot, sin_rot As Single
        Dim lni As Long
        Dim xx, yy, dphiok As Single
        Dim face, vert, ble As Byte
        ' True for a kept plane whose normal points below the image plane (AvBr < 0); it flips the
        ' sign of the printed indices.
        Dim LesSens(5000) As Boolean
        Dim theta_bragg As Single
        Dim k_iter As Integer
        Dim YES As Boolean
        Dim tmp_a, tmp_b, alpha_rad, beta_rad, gamma_rad, c1z, c1x, c2z As Double
        Dim volume_maille, bound_phi, halfhauteurimage, halflargeurimage As Single
        Dim k_phando As Integer = 1
        Dim i As Integer

        ' taille image de cliche
        ljcliche = Me.PB_pattern_sim.Height / 2
        wcliche = Me.PB_pattern_sim.Width / 2
        ' The image centre is (wcliche, ljcliche); halfhauteurimage is half the height and
        ' halflargeurimage half the width.
        halfhauteurimage = ljcliche
        halflargeurimage = wcliche

        Dim phi1 As Single = Me.NUD_phi1.Value
        Dim phi0 As Single = Me.NUD_phi0.Value
        Dim phi2 As Single = Me.NUD_phi2.Value
        Dim dd As Single = Me.NUD_dd.Value

        ' read_donnees is called before any lattice value, voltage or plane array is read below.
        read_donnees()

        ' computation of the reciprocal lattice parameters as a function of the cristallographic system
        les_phases(0).rempli_structure_phase_from_space_groupe(les_phases(0).Spatial_Grp)

        ' Relativistic wavelength form 1.23/√(V + 10⁻⁶V²): V = 20000 gives √20400 ≈ 142.8 and
        ' lambda ≈ 0.00861.
        lambda = 1.23 / (Math.Sqrt(tension + tension * tension * 0.000001))

        Dim dept As Double = 0.01
        ' With dept = 0.01 this is 100·dd, e.g. dd = 20 gives 2000; the band offsets below are
        ' this distance times a tangent.
        object_sample_distance = dd / dept
        k_iter = 2

        Dim g_Camera_length_pattern As Graphics
        Dim hscope1 As Bitmap
        Dim pen_ligne As Pen
        Dim k_circle_width, bilam As Single

        ' k_phando is 1 and never changes, so the loop condition is false after the first pass and
        ' the body runs once.
        Do
            Select Case les_phases(0).SystemCrist
                Case "Triclinic"
                    a = asy
                    b = bsy
                    c = csy
                    alpha_rad = alphasy
                    beta_rad = betasy
                    gamma_rad = gammasy

                    ' These are the reciprocal angles from cos α* = (cos β cos γ − cos α)/(sin β
                    ' sin γ) and its cyclic forms: c1z is α*, c1x is β* and c2z is γ*.
                    c1z = Math.Acos((Math.Cos(gamma_rad) * Math.Cos(beta_rad) - Math.Cos(alpha_rad)) / Math.Sin(gamma_rad) / Math.Sin(beta_rad))
                    c1x = Math.Acos((Math.Cos(alpha_rad) * Math.Cos(gamma_rad) - Math.Cos(beta_rad)) / Math.Sin(alpha_rad) / Math.Sin(gamma_rad))
                    c2z = Math.Acos((Math.Cos(beta_rad) * Math.Cos(alpha_rad) - Math.Cos(gamma_rad)) / Math.Sin(beta_rad) / Math.Sin(alpha_rad))
                    ' Reciprocal lengths a* = 1/(a sin β sin γ*) and the cyclic forms, used to
                    ' scale h, k and l one axis at a time.
                    ia = 1 / a / Math.Sin(beta_rad) / Math.Sin(c2z)
                    ib = 1 / b / Math.Sin(gamma_rad) / Math.Sin(c1z)
                    ic = 1 / c / Math.Sin(alpha_rad) / Math.Sin(c1x)

                    ' Components go in columns 1 to 3 of DCPS; the arrays stop at index 5000, so
                    ' tous_nbplan_to_plot must not exceed 5001.
                    For i = 0 To tous_nbplan_to_plot - 1
                        DCPS(i, 1) = tous_plan_h(i) * ia
                        DCPS(i, 2) = tous_plan_k(i) * ib
                        DCPS(i, 3) = tous_plan_l(i) * ic
                    Next

                    ' tmp_a is the squared volume factor 1 − cos²α − cos²β − cos²γ + 2 cos α cos β
                    ' cos γ.
                    tmp_a = 1 - Math.Cos(alpha_rad) * Math.Cos(alpha_rad) - Math.Cos(beta_rad) * Math.Cos(beta_rad) - Math.Cos(gamma_rad) * Math.Cos(gamma_rad) + 2 * Math.Cos(alpha_rad) * Math.Cos(beta_rad) _
                * Math.Cos(gamma_rad)
                    ' A nearly flat cell (factor under 10⁻⁶) shows its value and falls back to
                    ' a·b·c rather than taking a root of a tiny or negative number.
                    If tmp_a < 0.000001 Then
                        MsgBox("Pb calcul volume maille : " & tmp_a)
                        volume_maille = a * b * c
                    Else
                        volume_maille = a * b * c * Math.Sqrt(tmp_a)
                    End If
                    volume_maille = volume_maille * Math.PI / lambda

                Case "Orthorhombic", "Tetragonal"
                    a = asy
                    b = bsy
                    c = csy
                    For i = 0 To tous_nbplan_to_plot - 1
                        DCPS(i, 1) = tous_plan_h(i) / a
                        DCPS(i, 2) = tous_plan_k(i) / b
                        DCPS(i, 3) = tous_plan_l(i) / c
                    Next

                    volume_maille = a * b * c
                    volume_maille = volume_maille * Math.PI / lambda

                Case "Monoclinic"
                    a = asy
                    b = bsy
                    c = csy
                    beta_rad = betasy
                    For i = 0 To tous_nbplan_to_plot - 1
                        DCPS(i, 1) = tous_plan_h(i) / a
                        DCPS(i, 2) = tous_plan_k(i) / b
                        ' The c-axis component mixes h and l through −h/(a·tan β), which is 0 when
                        ' β = 90°.
                        DCPS(i, 3) = -tous_plan_h(i) / a / Math.Tan(beta_rad) + tous_plan_l(i) / c
                    Next

                    volume_maille = a * b * c * Math.Sin(beta_rad)
                    volume_maille = volume_maille * Math.PI / lambda

                Case "Trigonal"
                    a = asy
                    b = bsy
                    c = csy
                    gamma_rad = gammasy
                    ' With α = β = γ the reciprocal angle reduces to cos γ* = (cos²γ − cos
                    ' γ)/sin²γ.
                    c2z = Math.Acos((Math.Cos(gamma_rad) * Math.Cos(gamma_rad) - Math.Cos(gamma_rad)) / Math.Sin(gamma_rad) / Math.Sin(gamma_rad))
                    ia = 1 / a / Math.Sin(gamma_rad) / Math.Sin(c2z)

                    For i = 0 To tous_nbplan_to_plot - 1
                        DCPS(i, 1) = tous_plan_h(i) / a
                        DCPS(i, 2) = -tous_plan_h(i) / a / Math.Tan(gamma_rad) + tous_plan_k(i) / b / Math.Sin(gamma_rad)
                        DCPS(i, 3) = ia * ((tous_plan_h(i) + tous_plan_k(i)) * Math.Cos(c2z) + tous_plan_l(i))
                    Next
                    ' Rhombohedral volume factor √(1 − 3cos²γ + 2cos³γ); at γ = 90° it is 1 and
                    ' the volume is a·b·c.
                    volume_maille = a * b * c * Math.Sqrt(1 - 3 * Math.Cos(gamma_rad) ^ 2 + 2 * Math.Cos(gamma_rad) ^ 3)
                    volume_maille = volume_maille * Math.PI / lambda

                Case "Cubic"
                    a = asy
                    For i = 0 To tous_nbplan_to_plot - 1
                        DCPS(i, 1) = tous_plan_h(i) / a
                        DCPS(i, 2) = tous_plan_k(i) / a
                        DCPS(i, 3) = tous_plan_l(i) / a
                    Next
                    volume_maille = a * a * a
                    volume_maille = volume_maille * Math.PI / lambda

                Case "Hexagonal"
                    a = asy
                    b = bsy
                    c = csy
                    gamma_rad = gammasy
                    For i = 0 To tous_nbplan_to_plot - 1
                        DCPS(i, 1) = tous_plan_h(i) / a
                        ' At γ = 120°, tan γ ≈ −1.732 and sin γ ≈ 0.866, so the y component is
                        ' about 0.577·h/a + 1.155·k/b.
                        DCPS(i, 2) = -tous_plan_h(i) / a / Math.Tan(gamma_rad) + tous_plan_k(i) / b / Math.Sin(gamma_rad)
                        DCPS(i, 3) = tous_plan_l(i) / c
                    Next
                    volume_maille = a * b * c * Math.Sin(gamma_rad)
                    volume_maille = volume_maille * Math.PI / lambda
                Case Else
                    ' An unknown system stops here, before any bitmap is made, so the displayed
                    ' image is left as it was.
                    MsgBox(" Symmetry not supported, stop in TRA_Cliche_Pnt_New")
                    Exit Sub
            End Select

            ' rotations of the sample
            matee = Public_Functions.EULERtrans(phi1, phi0, phi2)
            For i = 0 To tous_nbplan_to_plot - 1
                xr = DCPS(i, 1)
                yr = DCPS(i, 2)
                zr = DCPS(i, 3)
                ' The sums run over the first index of matee, so each vector is multiplied by the
                ' transpose of the EULERtrans matrix.
                DCPS(i, 1) = matee(0, 0) * xr + matee(1, 0) * yr + matee(2, 0) * zr
                DCPS(i, 2) = matee(0, 1) * xr + matee(1, 1) * yr + matee(2, 1) * zr
                DCPS(i, 3) = matee(0, 2) * xr + matee(1, 2) * yr + matee(2, 2) * zr
            Next

            ' Worked case: width 400 and dd = 20 give 4·atan(0.2) ≈ 0.790 > π/4, so π/4 is used;
            ' dd = 40 gives 4·atan(0.1) ≈ 0.399 rad.
            If 4.0 * Math.Atan(PB_pattern_sim.Width * dept / dd) > Math.PI / 4.0 Then
                ' angle max to reach the corner
                bound_phi = Math.PI / 4
            Else
                bound_phi = 4.0 * Math.Atan(PB_pattern_sim.Width * dept / dd)
            End If

            nb_plans = 0
            For i = 0 To tous_nbplan_to_plot - 1
                ' WW is the angle between the rotated normal and the Z axis; an all-zero (h,k,l)
                ' gives NaN, the comparison below is then false, and that plane is kept.
                WW(i) = Math.Acos(DCPS(i, 3) / Math.Sqrt(DCPS(i, 1) * DCPS(i, 1) + DCPS(i, 2) * DCPS(i, 2) + DCPS(i, 3) * DCPS(i, 3)))
                ' A plane is kept only if its normal is within bound_phi of the image plane, so
                ' its band can reach the picture.
                If Math.Abs(WW(i) - Math.PI / 2) > bound_phi Then
                    thetaMILLER(i) = 0
                Else
                    ' phiMILLER stores the original index of each kept plane in order, so nb_plans
                    ' ends as the kept count.
                    phiMILLER(nb_plans) = i
                    nb_plans = nb_plans + 1
                    thetaMILLER(i) = lambda / tous_plan_dhkl(i) / Math.Sin(WW(i))
                End If
            Next
        Loop While Not (k_phando = 1) And nb_plans < 40 And k_iter < 20

        aupsmaxi = nb_plans
        For i = 0 To aupsmaxi - 1
            ' In-place compaction is done front to back; each source index phiMILLER(i) is at
            ' least i, so it has not been overwritten yet. Entries past aupsmaxi keep their old
            ' values.
            tous_plan_dhkl(i) = tous_plan_dhkl(phiMILLER(i))
            thetaMILLER(i) = thetaMILLER(phiMILLER(i))
            WW(i) = WW(phiMILLER(i))
            DCPS(i, 1) = DCPS(phiMILLER(i), 1)
            DCPS(i, 2) = DCPS(phiMILLER(i), 2)
            DCPS(i, 3) = DCPS(phiMILLER(i), 3)
            tous_plan_h(i) = tous_plan_h(phiMILLER(i))
            tous_plan_k(i) = tous_plan_k(phiMILLER(i))
            tous_plan_l(i) = tous_plan_l(phiMILLER(i))
            tous_plan_Fact_Struct(i) = tous_plan_Fact_Struct(phiMILLER(i))
        Next

        ' cote is the full image height, and each edge segment below runs cote to either side of
        ' its foot point.
        cote = halfhauteurimage * 2

        For i = 0 To aupsmaxi - 1
            XCCL = DCPS(i, 1)
            YCCL = DCPS(i, 2)
            ' Kept normals lie within π/4 of the image plane, so their in-plane length is at least
            ' sin(π/4) of the full length and this divisor is not zero.
            tmp_a = Math.Sqrt(XCCL * XCCL + YCCL * YCCL)
            XCCL = XCCL / tmp_a
            YCCL = YCCL / tmp_a
            AvBr = Math.PI / 2.0 - WW(i)
            ' This needs lambda ≤ 2·d; a larger ratio makes Asin return NaN and the band edges
            ' become NaN.
            theta_bragg = Math.Asin(lambda / tous_plan_dhkl(i) / 2)
            If AvBr >= 0.0 Then
                ' Worked case: distance 2000, AvBr = 0.1 and θB = 0.02 give lalagamm = 2000·tan
                ' 0.12 ≈ 241.2 and xalal = 2000·tan 0.08 ≈ 160.3, so lalagamm is always the edge
                ' farther from the centre.
                lalagamm = object_sample_distance * Math.Tan(AvBr + theta_bragg)
                xalal = object_sample_distance * Math.Tan(AvBr - theta_bragg)
                LesSens(i) = False
            Else
                lalagamm = object_sample_distance * Math.Tan(AvBr - theta_bragg)
                xalal = object_sample_distance * Math.Tan(AvBr + theta_bragg)
                LesSens(i) = True
            End If
            ' Each end is offset·(XCCL,YCCL) ± cote·(YCCL,−XCCL). bord1–bord2 is the far edge at
            ' lalagamm and bord3–bord4 the near edge at xalal, both perpendicular to the projected
            ' normal.
            synorS = lalagamm * XCCL + cote * YCCL
            beabbb = lalagamm * YCCL - cote * XCCL
            x_bord1(i) = synorS
            y_bord1(i) = beabbb
            synorS = xalal * XCCL + cote * YCCL
            beabbb = xalal * YCCL - cote * XCCL
            x_bord3(i) = synorS
            y_bord3(i) = beabbb
            synorS = lalagamm * XCCL - cote * YCCL
            beabbb = lalagamm * YCCL + cote * XCCL
            x_bord2(i) = synorS
            y_bord2(i) = beabbb
            synorS = xalal * XCCL - cote * YCCL
            beabbb = xalal * YCCL + cote * XCCL
            x_bord4(i) = synorS
            y_bord4(i) = beabbb
        Next

        ' angle de rotation en radians
        Dim deuxrota As Single = 0
        ' With deuxrota = 0, cos is 1 and sin is 0, so the loop below just swaps the x and y of
        ' every endpoint.
        cos_rot = Math.Cos(deuxrota)
        sin_rot = Math.Sin(deuxrota)

        For i = 0 To aupsmaxi - 1
            tmp_a = x_bord1(i)
            tmp_b = y_bord1(i)
            y_bord1(i) = cos_rot * tmp_a + sin_rot * tmp_b
            x_bord1(i) = -sin_rot * tmp_a + cos_rot * tmp_b

            tmp_a = x_bord2(i)
            tmp_b = y_bord2(i)
            y_bord2(i) = cos_rot * tmp_a + sin_rot * tmp_b
            x_bord2(i) = -sin_rot * tmp_a + cos_rot * tmp_b

            tmp_a = x_bord3(i)
            tmp_b = y_bord3(i)
            y_bord3(i) = cos_rot * tmp_a + sin_rot * tmp_b
            x_bord3(i) = -sin_rot * tmp_a + cos_rot * tmp_b

            tmp_a = x_bord4(i)
            tmp_b = y_bord4(i)
            y_bord4(i) = cos_rot * tmp_a + sin_rot * tmp_b
            x_bord4(i) = -sin_rot * tmp_a + cos_rot * tmp_b
        Next

        hscope1 = New Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, Imaging.PixelFormat.Format32bppArgb)
        g_Camera_length_pattern = Graphics.FromImage(hscope1)
        k_circle_width = 2.0
        pen_ligne = New Pen(Color.FromArgb(255, 255, 255, 255), k_circle_width)
        ' Centre cross: with a 400×300 box the horizontal arm reaches 150·0.025 = 3.75 px each
        ' side of the centre.
        g_Camera_length_pattern.DrawLine(pen_ligne, CSng(wcliche - halfhauteurimage * 0.025), CSng(ljcliche), CSng(wcliche + halfhauteurimage * 0.025), ljcliche)
        g_Camera_length_pattern.DrawLine(pen_ligne, CSng(wcliche), CSng(ljcliche - halflargeurimage * 0.025), CSng(wcliche), CSng(ljcliche + halflargeurimage * 0.025))

        dphiok = halfhauteurimage * 2 / 1.23
        ' Only the second assignment counts, so band coordinates are scaled by 0.4 into pixels.
        dphiok = 0.4

        ' At most the first two kept planes, 0 and 1, are drawn.
        bilam = 180
        ' When no plane was kept, aupsmaxi − 1 is −1 and the loop does not run, leaving only the
        ' cross.
        For iplan As Integer = 0 To Math.Min(1, aupsmaxi - 1)
            ' The plane is drawn only when its Bragg angle is below bilam divided by
            ' Modulepublicfunction.rad.
            If Math.Asin(lambda / 2.0 / tous_plan_dhkl(iplan)) < bilam / Modulepublicfunction.rad Then
                cos_rot = (y_bord2(iplan) - y_bord1(iplan)) / Math.Sqrt((x_bord2(iplan) - x_bord1(iplan)) ^ 2 + (y_bord2(iplan) - y_bord1(iplan)) ^ 2)
                ' lni comes from the direction of the far edge bord1–bord2, and its sign follows
                ' the sign of the x difference.
                lni = CLng(Math.Acos(cos_rot) * Modulepublicfunction.rad * 10) - 900
                If x_bord2(iplan) - x_bord1(iplan) < 0.0 Then
                    lni = -lni
                End If

                Dim indices_plan As String
                If LesSens(iplan) Then
                    ' Indices are joined without separators: h = 1, k = −1, l = 0 gives "1-10",
                    ' and the sign-flipped form gives "-110".
                    indices_plan = CStr(-1 * tous_plan_h(iplan)) & CStr(-1 * tous_plan_k(iplan)) & CStr(-1 * tous_plan_l(iplan))
                Else
                    indices_plan = CStr(tous_plan_h(iplan)) & CStr(tous_plan_k(iplan)) & CStr(tous_plan_l(iplan))
                End If

                ' The label point starts at the bord2 end and moves 0.6 of the way toward bord1.
                xx = wcliche + x_bord2(iplan) * dphiok + 0.6 * (x_bord1(iplan) - x_bord2(iplan))
                yy = ljcliche + y_bord2(iplan) * dphiok + 0.6 * (y_bord1(iplan) - y_bord2(iplan))

                ' If the point lies outside both ranges, it moves to the near edge and the index
                ' signs are flipped relative to the first choice.
                If (xx < 0 Or xx > halfhauteurimage) And (yy < 0 Or yy > halflargeurimage) Then
                    xx = wcliche + x_bord4(iplan) * dphiok + 0.6 * (x_bord3(iplan) - x_bord4(iplan))
                    yy = ljcliche + y_bord4(iplan) * dphiok + 0.6 * (y_bord3(iplan) - y_bord4(iplan))
                    If LesSens(iplan) Then
                        indices_plan = CStr(tous_plan_h(iplan)) & CStr(tous_plan_k(iplan)) & CStr(tous_plan_l(iplan))
                    Else
                        indices_plan = CStr(-1 * tous_plan_h(iplan)) & CStr(-1 * tous_plan_k(iplan)) & CStr(-1 * tous_plan_l(iplan))
                    End If
                End If

                YES = True
                tmp_a = Math.Sqrt(tous_plan_h(iplan) * tous_plan_h(iplan) + tous_plan_k(iplan) * tous_plan_k(iplan) + tous_plan_l(iplan) * tous_plan_l(iplan))

                Dim colorblender As ColorBlend
                Dim iuiu As Integer
                Dim newcouleurs() As Color
                Dim newintervals() As Single
                Dim bmp_degrade As Bitmap
                Dim g_sphere As Graphics
                Dim rt As Rectangle
                Dim texete As TextureBrush
                Dim textput As Pen

                For jplan As Integer = iplan To 0 Step -1
                    tmp_b = Math.Sqrt(tous_plan_h(jplan) * tous_plan_h(jplan) + tous_plan_k(jplan) * tous_plan_k(jplan) + tous_plan_l(jplan) * tous_plan_l(jplan))
                    ' The ratio equals |jplan|/|iplan|, which is 1 when jplan = iplan, so for any
                    ' nonzero (h,k,l) YES ends False.
                    If Math.Abs(tous_plan_h(jplan) * tous_plan_h(jplan) + tous_plan_k(jplan) * tous_plan_k(jplan) + tous_plan_l(jplan) * tous_plan_l(jplan)) / tmp_a / tmp_b > 0.9999 Then
                        YES = False
                    End If
                Next

                face = 255
                vert = 0
                ble = 0
                Dim fasd As Double
                fasd = tous_plan_Fact_Struct(iplan)
                ' Both edges use the red set here on the 2 px pen that drew the cross.
                pen_ligne.Color = Color.FromArgb(255, face, vert, ble)
                g_Camera_length_pattern.DrawLine(pen_ligne, wcliche + x_bord1(iplan) * dphiok, ljcliche + y_bord1(iplan) * dphiok, wcliche + x_bord2(iplan) * dphiok, ljcliche + y_bord2(iplan) * dphiok)
                g_Camera_length_pattern.DrawLine(pen_ligne, wcliche + x_bord3(iplan) * dphiok, ljcliche + y_bord3(iplan) * dphiok, wcliche + x_bord4(iplan) * dphiok, ljcliche + y_bord4(iplan) * dphiok)

                colorblender = New ColorBlend()

                ReDim colorbar1.couleurs(6)
                colorbar1.couleurs(0) = Color.FromArgb(255, 48, 56, 64)                 ' -  chocolat fonce
                colorbar1.couleurs(1) = Color.FromArgb(255, 255, 255, 255)              ' -  blanc
                colorbar1.couleurs(2) = Color.FromArgb(255, 0, 0, 255)                  ' -  bleu
                colorbar1.couleurs(3) = Color.FromArgb(255, 0, 255, 255)                ' -  cyan
                colorbar1.couleurs(4) = Color.FromArgb(255, 255, 255, 0)                ' -  yellow
                colorbar1.couleurs(5) = Color.FromArgb(255, 255, 0, 0)                  ' -  rouge
                colorbar1.couleurs(6) = Color.FromArgb(255, 128, 0, 0)                  ' -  rouge fonce

                ReDim colorbar1.intervals(6)
                ' Seven positions i/6 give 0, 1/6, …, 1, one for each colour.
                For i = 0 To 6
                    colorbar1.intervals(i) = i / 6
                Next i
                ' invert color
                iuiu = colorbar1.couleurs.Length - 1
                ReDim newcouleurs(iuiu)
                ReDim newintervals(iuiu)
                For i = 0 To iuiu
                    newcouleurs(i) = colorbar1.couleurs(iuiu - i)
                Next
                For i = 0 To iuiu
                    colorbar1.couleurs(i) = newcouleurs(i)
                Next
                For i = 0 To iuiu
                    ' Mirroring maps i/6 to 1 − (6 − i)/6 = i/6, so the positions are unchanged
                    ' and only the colour order is reversed, starting at dark red.
                    newintervals(i) = 1 - colorbar1.intervals(iuiu - i)
                Next
                For i = 0 To iuiu
                    colorbar1.intervals(i) = newintervals(i)
                Next

                ' ColorBlend needs as many positions as colours, with the first at 0 and the last
                ' at 1, which the seven-entry arrays meet.
                colorblender.Colors = colorbar1.couleurs
                colorblender.Positions = colorbar1.intervals

                bmp_degrade = New Bitmap(300, 300, Imaging.PixelFormat.Format32bppArgb)
                Dim hscope2 As Bitmap = New Bitmap(300, 300, Imaging.PixelFormat.Format32bppArgb)
                g_sphere = Graphics.FromImage(bmp_degrade)
                Dim g_sphere2 As Graphics = Graphics.FromImage(hscope2)
                g_sphere.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g_sphere2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                ' The gradient spans 2000 px, but the bitmap is 300 px wide, so only positions 0
                ' to 0.15 appear: dark red (128,0,0) shading toward red, which sits at 1/6.
                rt = New Rectangle(0, 0, 2000, 2000)

                'color space interpolation
                Using myLinearGradientBrush As New LinearGradientBrush(rt, Color.GhostWhite, Color.Black, 0.0F)
                    myLinearGradientBrush.InterpolationColors = colorblender
                    g_sphere.FillRectangle(myLinearGradientBrush, rt)
                End Using

                ' The brush tiles the 300×300 gradient across the whole pattern.
                texete = New TextureBrush(bmp_degrade)

                ' The ellipse is at fixed pixel coordinates and is the same for every drawn plane.
                g_Camera_length_pattern.FillEllipse(texete, 70, 70, 140, 70)
                textput = New Pen(texete, 15)
                ' A 15 px textured stroke is laid over the far edge drawn in red above.
                g_Camera_length_pattern.DrawLine(textput, wcliche + x_bord1(iplan) * dphiok, ljcliche + y_bord1(iplan) * dphiok, wcliche + x_bord2(iplan) * dphiok, ljcliche + y_bord2(iplan) * dphiok)
                textput.Dispose()
                texete.Dispose()
                g_sphere2.Dispose()
                g_sphere.Dispose()
                hscope2.Dispose()
                bmp_degrade.Dispose()
            End If
        Next iplan

        pen_ligne.Dispose()
        g_Camera_length_pattern.Dispose()

        ' The old image is disposed only after the picture box points to the new bitmap, so the
        ' box never shows a disposed image.
        Dim old_image As Image = Me.PB_pattern_sim.BackgroundImage
        Me.PB_pattern_sim.BackgroundImage = hscope1
        If old_image IsNot Nothing Then
            old_image.Dispose()
        End If

    End Sub

End Class

' Estimates how much of the orientation distribution lies near user-defined fibres and writes the
' results back into the component table Composante_Fract_Vol. Components typed "e"/"E" are fibres
' given as Euler-angle ranges. For each one, the series over orders lmin to Lmaxp is summed on a
' 1° grid inside a ±tolerance window around the fibre, and points that are positive and within the
' tolerance misorientation are integrated with the sin(Φ) measure; a second pass samples the
' density exactly on the fibre to fill fgt_fibre. Components typed "f"/"F" are a sample axis plus
' a crystal direction or plane: the axis goes to Calcul_IPF through Xn_inv, and vfpp is then
' integrated over cells within the tolerance of any symmetry equivalent of the crystal vector.
' Both routines read the tolerance from column 7, write a percentage to column 8 and a density to
' column 9, and call active_PGB as they step.
Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Handles only the three cases where exactly one Euler range spans more than 1/1000 degree and
    ''' the other two agree within 1e-7. Any other combination, such as two open ranges or a width
    ''' between 1e-7 and 1e-3, matches none of the If blocks, so columns 8 and 9 of that component
    ''' and its fgt_fibre slot are left unchanged. Each case runs a windowed integration pass and
    ''' then an on-fibre profile pass, and both passes share the locals declared here.
    ''' </summary>
    Private Sub Cvol_fibre_Euler_num()
        Dim Nbfdp(0 To 360, 0 To 90) As Integer
        Dim mat_calc(3, 3) As Double
        Dim g1(3, 3) As Double
        Dim g2(3, 3) As Double
        Dim I_0 As Integer
        Dim I_1 As Integer
        Dim I_2 As Integer
        Dim I_3 As Integer
        Dim I_j As Integer
        Dim I__0 As Integer
        Dim nb_pas_phi1 As Integer
        Dim nb_pas_phi As Integer
        Dim nb_pas_phi2 As Integer
        Dim reste2 As Integer
        Dim ordre_l As Integer
        Dim Pas_PF As Double
        Dim D_Phi1 As Double
        Dim D_Phi As Double
        Dim D_Phi_2 As Double
        Dim miller_phi_1 As Double
        Dim miller_phi As Double
        Dim miller_phi_2 As Double
        Dim miller_phi_1_m1 As Double
        Dim miller_phi_m1 As Double
        Dim miller_phi_2_m1 As Double
        Dim PDNFP As Double
        Dim pas_euler_1 As Double
        Dim pas_euler_2 As Double
        Dim pas_euler As Double
        Dim volume_courant As Double
        Dim somme_vol_calcul As Double
        Dim nb_points_calcul As Double
        Dim somme_vol_normalise As Double
        Dim nb_points_normalise As Double
        Dim mat_Miller(0 To Me.Lmaxm + 1) As Double
        Dim vol_Miller As Double
        Dim somme_pas_PHI1 As Double
        Dim somme_pas_vol As Double
        Dim angle As Double
        Dim Coef_r_ax As Double
        Dim Coef_i_ax As Double
        Dim Coef_i_ax_plus As Double
        Dim Coef_i_ax_moins As Double
        Dim Esnr As Double
        Dim Esni As Double
        Dim Cos_Positif As Double
        Dim Esnm_Positif As Double
        Dim Somme_quater_Real As Double
        Dim Somme_quater_Ind As Double
        Dim Produit_quater_Real As Double
        Dim Produit_quater_Ind As Double
        Dim coef_racine As Double
        Dim ang_desor As Double
        Dim nk As Integer
        Dim nl As Integer
        Dim n_m As Integer
        Dim nz As Integer
        Dim num_fibre As Integer
        Dim facteur As Double
        Dim char_euler As Integer
        ' Grid step in degrees for every axis; each angular increment below is Pas_PF * rad. It
        ' also sets the step counts, for example a 0 to 90 range gives Int(90 / 1) + 1 = 91
        ' points, and it sizes the second dimension of fgt_fibre.
        Pas_PF = 1 'modif
        '
        Rem integrale
        Dim column_type_current As Integer
        ' Counts the Euler fibres first, because the count sizes fgt_fibre and Nb_Points_Fibre
        ' before any fibre is processed; I_j later numbers the same components in the same order,
        ' from 1 to this count.
        Me.Nb_Fibre_Euler = 0
        For I_0 = 1 To Me.Nb_Fract_Vol
            If Type_composante(I_0) = "e" Or Type_composante(I_0) = "E" Then
                Me.Nb_Fibre_Euler = Me.Nb_Fibre_Euler + 1
            End If
        Next
        ' With no Euler fibre nothing is reallocated, and fin_PGB is not called either.
        If Me.Nb_Fibre_Euler > 0 Then
            ' Every branch stores its profile by step index in the second dimension, so a fibre's
            ' step count must not exceed Int of the largest of the three limits / Pas_PF, plus 1.
            ' This routine writes only slot 1 of the first dimension.
            ReDim fgt_fibre(4, Int(Math.Max(Phi1_limite, Math.Max(Phi_limite, Phi2_limite)) / Pas_PF) + 1, Me.Nb_Fibre_Euler)
            ' Indexed by I_j from 1, so slot 0 stays unused; it receives the number of profile
            ' points written for each fibre.
            ReDim Nb_Points_Fibre(Me.Nb_Fibre_Euler)
            ' Passed as the first argument of every Angle_Desorientation_2 call below.
            column_type_current = 6
            ' Fills every weight with two_d, then overrides slot 1 so that the nk = 0 term (nl =
            ' 1) is weighted by one_d while all higher nk terms get two_d.
            For I__0 = 0 To mat_Miller.GetLength(0) - 1
                mat_Miller(I__0) = two_d
            Next
            mat_Miller(1) = one_d
            ' Measure of the complete Euler space: 2π for φ1 times 2 (the integral of sin Φ over 0
            ' to π) times 2π for φ2, which gives 8π² ≈ 78.96.
            vol_Miller = 8 * Math.PI ^ 2
            ' Ratio between the full Euler ranges and the reduced ranges actually scanned, so that
            ' an integral over the reduced region can be scaled to full space. Example: limits of
            ' 90, 90 and 90 give 4 * 2 * 4 = 32.
            somme_vol_normalise = 360.0 / Me.Phi1_limite * 180 / Me.Phi_limite * 360 / Me.Phi2_limite
            ' Index handed to active_PGB for this routine; the Miller routine uses 2.
            I_Step_G = 3
            ' Running Euler-fibre number, matched to the allocation count above.
            I_j = 0
            For I_0 = 1 To Me.Nb_Fract_Vol
                ' Called for every component, including the non-Euler ones, with the current and
                ' last zero-based indices.
                Call active_PGB(I_0 - 1, Me.Nb_Fract_Vol - 1, I_Step_G, N_Step_G)
                If Type_composante(I_0) = "e" Or Type_composante(I_0) = "E" Then
                    I_j = I_j + 1

                    Dim p1 As Double
                    Dim p2 As Double
                    Dim p3 As Double
                    Dim p4 As Double
                    Dim p5 As Double
                    Dim p6 As Double
                    Dim pax As Double

                    ' Column 7 holds the tolerance in degrees. In radians it serves both as the
                    ' half-width of the search window and as the misorientation cutoff.
                    pax = Composante_Fract_Vol(I_0, 7) * rad '
                    ' Columns 1 to 6 are the min/max pairs for φ1, Φ and φ2, in degrees.
                    p1 = Composante_Fract_Vol(I_0, 1)
                    p2 = Composante_Fract_Vol(I_0, 2)
                    p3 = Composante_Fract_Vol(I_0, 3)
                    p4 = Composante_Fract_Vol(I_0, 4)
                    p5 = Composante_Fract_Vol(I_0, 5)
                    p6 = Composante_Fract_Vol(I_0, 6)
                    '---------------------------
                    'feb/2018 ajout
                    '------------------------------
                    Dim phi1_min As Double
                    Dim phi1_max As Double
                    Dim phi_min As Double
                    Dim phi_max As Double
                    Dim phi2_min As Double
                    Dim phi2_max As Double
                    ' These radian bounds keep the raw column values; the later Math.Min clamping
                    ' of p1 to p6 affects only the step counts.
                    phi1_min = p1 * rad
                    phi1_max = p2 * rad
                    phi_min = p3 * rad
                    phi_max = p4 * rad
                    phi2_min = p5 * rad
                    phi2_max = p6 * rad
                    '
                    If Math.Abs(p1 - p2) < 0.0000001 And Math.Abs(p3 - p4) < 0.0000001 And Math.Abs(p5 - p6) < 0.0000001 Then
                        MsgBox(" *** at least one fibre is not well defined (check Euler angles range) ***")
                    End If
                    ' cas 1 seule rotation euler possible
                    If Math.Abs(p1 - p2) > 1 / 1000 And Math.Abs(p3 - p4) < 0.0000001 And Math.Abs(p5 - p6) < 0.0000001 Then
                        ' Clamped to the reduced φ1 range so that the step count cannot exceed the
                        ' second dimension of fgt_fibre.
                        p1 = Math.Min(p1, Phi1_limite)
                        p2 = Math.Min(p2, Phi1_limite)
                        ' Example: p1 = 0 and p2 = 90 with a 1° step give Int(90) + 1 = 91 fibre
                        ' points.
                        nb_pas_phi1 = Int(Math.Abs(p2 - p1) / Pas_PF) + 1
                        ' Window length in steps. Example: a tolerance of 10° gives Int(20) + 1 =
                        ' 21 points, running from max − 10° to max + 10°.
                        reste2 = Int(2 * pax / rad / Pas_PF) + 1
                        somme_vol_calcul = 0.0
                        nb_points_calcul = 0.0
                        nb_points_normalise = 0.0
                        For I_1 = 1 To nb_pas_phi1

                            ' Steps through the fibre points, with the fibre step and its count as
                            ' arguments.
                            Call active_PGB(I_1 - 1, nb_pas_phi1 - 1, I_Step_G, N_Step_G)

                            ' Starts from the unclamped phi1_min but stops after the clamped
                            ' count.
                            D_Phi1 = phi1_min + (I_1 - 1) * Pas_PF * rad
                            pas_euler_1 = Pas_PF * rad
                            ' The series below reads CS1, CS2 and PL without recomputing them, so
                            ' the angle-dependent preparation calls sit at the loop level where
                            ' their angle changes, and each runs before the series sum that
                            ' follows it.
                            PreCalCos_Phi1(D_Phi1)
                            For I_2 = 1 To reste2
                                D_Phi = phi_max - pax + (I_2 - 1) * Pas_PF * rad
                                ' The sin Φ factor makes the product of the three steps the
                                ' invariant Euler-space cell volume, sin Φ dφ1 dΦ dφ2.
                                pas_euler = Math.Sin(D_Phi) * Pas_PF * rad
                                PreCalCos_Phi(D_Phi)
                                ' Follows PreCalCos_Phi and is repeated only when Φ changes, which
                                ' here happens once per Φ step of the window.
                                PLMN1()
                                For I_3 = 1 To reste2
                                    D_Phi_2 = phi2_max - pax + (I_3 - 1) * Pas_PF * rad
                                    pas_euler_2 = Pas_PF * rad
                                    PreCalCos_Phi2(D_Phi_2)
                                    ' Window points outside the reduced Euler region get a huge
                                    ' negative value, which fails the PDNFP > 0 test below, so
                                    ' they add nothing. φ1 is not tested because it runs along the
                                    ' clamped range.
                                    If D_Phi < 0 Or D_Phi / rad > Phi_limite Or D_Phi_2 < 0 Or D_Phi_2 / rad > Phi2_limite Then
                                        PDNFP = -1.0E+125
                                    Else
                                        ' The sum starts from 1.0 as the constant term and adds
                                        ' one term per (ordre_l, nz, nk) triple.
                                        PDNFP = 1.0
                                        For ordre_l = lmin To Lmaxp 'modif 2019 'Modif 11/2023
                                            ' VB "/" divides in floating point and Int floors the
                                            ' result. Example: ordre_l = 5 with MulZ = 2 gives
                                            ' Int(2.5) + 1 = 3 values of nz.
                                            n_m = Int(ordre_l / MulZ) + 1
                                            For nz = 1 To n_m  'modif 2019 'Modif 11/2023
                                                num_fibre = MulZ
                                                facteur = -1.0
                                                ' The first nz index takes un_sur_deux and every
                                                ' later one takes un_sur_RAC2.
                                                If nz = 1 Then
                                                    coef_racine = un_sur_deux
                                                Else
                                                    coef_racine = un_sur_RAC2
                                                End If
                                                ' facteur is set to −1 and flipped at the top of
                                                ' each pass, so it is +1 for even nk and −1 for odd
                                                ' nk.
                                                For nk = 0 To ordre_l
                                                    facteur = -facteur
                                                    nl = nk + 1
                                                    'Real and imag axis (modif 11/2023)
                                                    If (nk Mod 2) = 0 Then
                                                        Coef_r_ax = PL(ordre_l, nz, nl, 1)
                                                        Coef_i_ax = zero_d
                                                        Coef_i_ax_plus = PL(ordre_l, nz, nl, 2)
                                                        Coef_i_ax_moins = zero_d
                                                    Else
                                                        Coef_r_ax = zero_d
                                                        Coef_i_ax = PL(ordre_l, nz, nl, 1)
                                                        Coef_i_ax_plus = zero_d
                                                        Coef_i_ax_moins = PL(ordre_l, nz, nl, 2)
                                                    End If

                                                    '****** end of modif 11/2023
                                                    Esnr = Coef_r_ax + facteur * Coef_i_ax_plus
                                                    ' With the zeroing above, each of these four values
                                                    ' reduces to ±PL(...,1) ± PL(...,2) or a single PL
                                                    ' entry, depending on whether nk is even and on
                                                    ' facteur.
                                                    Esni = Coef_i_ax - facteur * Coef_i_ax_moins
                                                    Cos_Positif = Coef_i_ax + facteur * Coef_i_ax_moins
                                                    Esnm_Positif = Coef_r_ax - facteur * Coef_i_ax_plus
                                                    'ajout 01/08/2016
                                                    Somme_quater_Real = CS2(nz, 1) * Esnr - CS2(nz, 2) * Esni
                                                    ' Mixes the nz-dependent pair CS2(nz, 1) and CS2(nz,
                                                    ' 2) into a real and an imaginary part.
                                                    Somme_quater_Ind = CS2(nz, 1) * Cos_Positif + CS2(nz, 2) * Esnm_Positif
                                                    ' Complex product of (CS1(nl,1) + i CS1(nl,2)) and
                                                    ' (Somme_quater_Real + i Somme_quater_Ind), scaled
                                                    ' by coef_racine and the mat_Miller weight of this
                                                    ' nl.
                                                    Produit_quater_Real = coef_racine * mat_Miller(nl) * (CS1(nl, 1) * Somme_quater_Real - CS1(nl, 2) * Somme_quater_Ind)
                                                    Produit_quater_Ind = coef_racine * mat_Miller(nl) * (CS1(nl, 2) * Somme_quater_Real + CS1(nl, 1) * Somme_quater_Ind)
                                                    ' Adds the real part of that product times (Coef_C +
                                                    ' i Coef_CI), which is P_r * C − P_i * CI.
                                                    PDNFP = PDNFP + Produit_quater_Real * Coef_C(ordre_l, nz, nl) - Produit_quater_Ind * Coef_CI(ordre_l, nz, nl)
                                                Next
                                            Next
                                        Next
                                    End If
                                    ' The reference orientation is the fibre point at the same φ1
                                    ' and the fixed Φ and φ2; the trial orientation is the current
                                    ' window point. In this case phi_min and phi_max agree within
                                    ' 1e-7, so the reference sits at the window centre.
                                    miller_phi_1 = D_Phi1 / rad
                                    miller_phi = phi_min / rad
                                    miller_phi_2 = phi2_min / rad
                                    miller_phi_1_m1 = D_Phi1 / rad
                                    miller_phi_m1 = D_Phi / rad
                                    miller_phi_2_m1 = D_Phi_2 / rad
                                    ' Called for every window point, including out-of-region
                                    ' points, and ang_desor comes back in degrees and is converted
                                    ' to radians on the next line.
                                    Call Angle_Desorientation_2(column_type_current, miller_phi_1, miller_phi, miller_phi_2, miller_phi_1_m1, miller_phi_m1, miller_phi_2_m1, ang_desor, char_euler)
                                    angle = ang_desor * rad
                                    ' A point counts only if the series is positive there and its
                                    ' misorientation to the fibre point is below the tolerance;
                                    ' out-of-region points always fail the first test.
                                    If (PDNFP > 0 And angle < pax) Then
                                        ' Density times cell volume, so the sum approximates the
                                        ' integral of the density over the tube around the fibre.
                                        volume_courant = PDNFP * pas_euler_1 * pas_euler * pas_euler_2
                                        somme_vol_calcul = somme_vol_calcul + volume_courant
                                        nb_points_calcul = nb_points_calcul + PDNFP
                                        nb_points_normalise = nb_points_normalise + pas_euler_1 * pas_euler * pas_euler_2
                                    End If
                                Next
                            Next
                        Next
                        ' Scales the reduced-region integral to full Euler space and divides by
                        ' its measure. Example: a sum of 0.01 with a ratio of 32 gives 0.01 * 32 /
                        ' 78.96 ≈ 0.00405, stored below as 0.405 %.
                        somme_vol_calcul = somme_vol_calcul * somme_vol_normalise / vol_Miller
                        nb_points_normalise = nb_points_normalise * somme_vol_normalise / vol_Miller
                        ' Column 8 receives the fraction as a percentage.
                        Composante_Fract_Vol(I_0, 8) = somme_vol_calcul * 100
                        ' Records how many profile entries of fgt_fibre are valid for this fibre.
                        Nb_Points_Fibre(I_j) = nb_pas_phi1
                        I_1 = MulZ
                        somme_pas_vol = 0
                        somme_pas_PHI1 = 0
                        ' Second pass: evaluates the density exactly on the fibre line, with no
                        ' window and no misorientation test.
                        For I_1 = 1 To nb_pas_phi1
                            D_Phi1 = phi1_min + (I_1 - 1) * Pas_PF * rad
                            pas_euler_1 = Pas_PF * rad
                            PreCalCos_Phi1(D_Phi1)
                            ' The preparation calls are made again because the window pass left
                            ' them set for its last window point; PreCalCos_Phi still has to
                            ' precede PLMN1.
                            PreCalCos_Phi(phi_min)
                            PLMN1()
                            PreCalCos_Phi2(phi2_min)
                            PDNFP = 1.0
                            For ordre_l = lmin To Lmaxp 'modif 2019
                                n_m = Int(ordre_l / MulZ) + 1
                                For nz = 1 To n_m 'modif 2019
                                    num_fibre = MulZ
                                    facteur = -1.0
                                    If nz = 1 Then
                                        coef_racine = un_sur_deux
                                    Else
                                        coef_racine = un_sur_RAC2
                                    End If

                                    For nk = 0 To ordre_l
                                        facteur = -facteur
                                        nl = nk + 1

                                        If (nk Mod 2) = 0 Then
                                            Coef_r_ax = PL(ordre_l, nz, nl, 1)
                                            Coef_i_ax = zero_d
                                            Coef_i_ax_plus = PL(ordre_l, nz, nl, 2)
                                            Coef_i_ax_moins = zero_d
                                        Else

                                            Coef_r_ax = zero_d
                                            Coef_i_ax = PL(ordre_l, nz, nl, 1)
                                            Coef_i_ax_plus = zero_d
                                            Coef_i_ax_moins = PL(ordre_l, nz, nl, 2)
                                        End If
                                        Esnr = Coef_r_ax + facteur * Coef_i_ax_plus
                                        Esni = Coef_i_ax - facteur * Coef_i_ax_moins
                                        'ajout 01/08/2016
                                        Cos_Positif = Coef_i_ax + facteur * Coef_i_ax_moins
                                        Esnm_Positif = Coef_r_ax - facteur * Coef_i_ax_plus
                                        Somme_quater_Real = CS2(nz, 1) * Esnr - CS2(nz, 2) * Esni
                                        Somme_quater_Ind = CS2(nz, 1) * Cos_Positif + CS2(nz, 2) * Esnm_Positif
                                        Produit_quater_Real = coef_racine * mat_Miller(nl) * (CS1(nl, 1) * Somme_quater_Real - CS1(nl, 2) * Somme_quater_Ind)
                                        Produit_quater_Ind = coef_racine * mat_Miller(nl) * (CS1(nl, 2) * Somme_quater_Real + CS1(nl, 1) * Somme_quater_Ind)
                                        PDNFP = PDNFP + Produit_quater_Real * Coef_C(ordre_l, nz, nl) - Produit_quater_Ind * Coef_CI(ordre_l, nz, nl)
                                    Next
                                Next
                            Next
                            ' Negative series values are stored as 0 in the profile.
                            fgt_fibre(1, I_1, I_j) = Math.Max(PDNFP, 0)
                            If PDNFP > 0.0 Then
                                somme_pas_PHI1 = somme_pas_PHI1 + PDNFP
                            End If
                        Next
                        ' Mean over all fibre points, with non-positive points contributing zero
                        ' but still counted. Example: 91 points whose positive values sum to 182
                        ' give 2.0.
                        Composante_Fract_Vol(I_0, 9) = somme_pas_PHI1 / nb_pas_phi1
                    End If  'p1 p2
                    ' cas 1 seule rotation euler possible
                    If Math.Abs(p1 - p2) < 0.0000001 And Math.Abs(p3 - p4) > 1 / 1000 And Math.Abs(p5 - p6) < 0.0000001 Then
                        p3 = Math.Min(p3, Phi_limite)
                        p4 = Math.Min(p4, Phi_limite)
                        ' Counts are taken from the clamped range, while D_Phi below starts from
                        ' the unclamped phi_min.
                        nb_pas_phi = Int(Math.Abs(p4 - p3) / Pas_PF) + 1
                        reste2 = Int(2 * pax / rad / Pas_PF) + 1
                        somme_vol_calcul = 0
                        nb_points_calcul = 0
                        nb_points_normalise = 0
                        ' With Φ in the outermost loop, PLMN1 runs once per fibre step.
                        For I_2 = 1 To nb_pas_phi
                            Call active_PGB(I_2 - 1, nb_pas_phi - 1, I_Step_G, N_Step_G)
                            D_Phi = phi_min + (I_2 - 1) * Pas_PF * rad
                            ' sin Φ is computed for the fibre's own Φ, which is constant across
                            ' the window.
                            pas_euler = Math.Sin(D_Phi) * Pas_PF * rad
                            PreCalCos_Phi(D_Phi)
                            PLMN1()
                            For I_1 = 1 To reste2
                                ' The window starts at phi1_max − pax, so with a 10° tolerance and
                                ' φ1 fixed at 0 the first ten points are negative and are rejected
                                ' by the region test.
                                D_Phi1 = (I_1 - 1) * Pas_PF * rad + phi1_max - pax
                                pas_euler_1 = Pas_PF * rad
                                PreCalCos_Phi1(D_Phi1)
                                For I_3 = 1 To reste2
                                    D_Phi_2 = (I_3 - 1) * Pas_PF * rad + phi2_max - pax
                                    pas_euler_2 = Pas_PF * rad
                                    PreCalCos_Phi2(D_Phi_2)
                                    ' Only φ1 and φ2 are checked here, because Φ follows the
                                    ' clamped fibre range.
                                    If D_Phi1 < 0 Or D_Phi1 / rad > Phi1_limite Or D_Phi_2 < 0 Or D_Phi_2 / rad > Phi2_limite Then
                                        PDNFP = -1.0E+125
                                    Else
                                        PDNFP = 1.0
                                        For ordre_l = lmin To Lmaxp  'modif 2019
                                            n_m = Int(ordre_l / MulZ) + 1
                                            For nz = 1 To n_m 'modif 2019
                                                num_fibre = MulZ
                                                facteur = -1.0
                                                If nz = 1 Then
                                                    coef_racine = un_sur_deux
                                                Else
                                                    coef_racine = un_sur_RAC2
                                                End If
                                                For nk = 0 To ordre_l
                                                    facteur = -facteur
                                                    nl = nk + 1

                                                    If (nk Mod 2) = 0 Then
                                                        Coef_r_ax = PL(ordre_l, nz, nl, 1)
                                                        Coef_i_ax = zero_d
                                                        Coef_i_ax_plus = PL(ordre_l, nz, nl, 2)
                                                        Coef_i_ax_moins = zero_d
                                                    Else
                                                        Coef_r_ax = zero_d
                                                        Coef_i_ax = PL(ordre_l, nz, nl, 1)
                                                        Coef_i_ax_plus = zero_d
                                                        Coef_i_ax_moins = PL(ordre_l, nz, nl, 2)
                                                    End If
                                                    Esnr = Coef_r_ax + facteur * Coef_i_ax_plus
                                                    Esni = Coef_i_ax - facteur * Coef_i_ax_moins
                                                    Cos_Positif = Coef_i_ax + facteur * Coef_i_ax_moins
                                                    Esnm_Positif = Coef_r_ax - facteur * Coef_i_ax_plus
                                                    'ajout 01/08/2016
                                                    Somme_quater_Real = CS2(nz, 1) * Esnr - CS2(nz, 2) * Esni
                                                    Somme_quater_Ind = CS2(nz, 1) * Cos_Positif + CS2(nz, 2) * Esnm_Positif
                                                    Produit_quater_Real = coef_racine * mat_Miller(nl) * (CS1(nl, 1) * Somme_quater_Real - CS1(nl, 2) * Somme_quater_Ind)
                                                    Produit_quater_Ind = coef_racine * mat_Miller(nl) * (CS1(nl, 2) * Somme_quater_Real + CS1(nl, 1) * Somme_quater_Ind)
                                                    PDNFP = PDNFP + Produit_quater_Real * Coef_C(ordre_l, nz, nl) - Produit_quater_Ind * Coef_CI(ordre_l, nz, nl)
                                                Next
                                            Next
                                        Next
                                    End If
                                    ' The reference is the fibre point at the same Φ, built from
                                    ' phi1_max and phi2_max; these agree with the min values
                                    ' within 1e-7 in this case.
                                    Call Angle_Desorientation_2(column_type_current, phi1_max / rad, D_Phi / rad, phi2_max / rad, D_Phi1 / rad, D_Phi / rad, D_Phi_2 / rad, ang_desor, char_euler)
                                    angle = ang_desor * rad
                                    If (PDNFP > 0 And angle < pax) Then
                                        volume_courant = PDNFP * pas_euler_1 * pas_euler * pas_euler_2
                                        somme_vol_calcul = somme_vol_calcul + volume_courant
                                        nb_points_calcul = nb_points_calcul + PDNFP
                                        nb_points_normalise = nb_points_normalise + pas_euler_1 * pas_euler * pas_euler_2
                                    End If
                                Next
                            Next
                        Next
                        ' Same scaling to full Euler space as in the φ1 case.
                        somme_vol_calcul = somme_vol_calcul * somme_vol_normalise / vol_Miller
                        nb_points_normalise = nb_points_normalise * somme_vol_normalise / vol_Miller
                        Composante_Fract_Vol(I_0, 8) = somme_vol_calcul * 100
                        ' Profile length for this fibre is its number of Φ steps.
                        Nb_Points_Fibre(I_j) = nb_pas_phi
                        somme_pas_vol = 0
                        somme_pas_PHI1 = 0
                        ' On-fibre pass along Φ, with φ1 and φ2 held at their min values.
                        For I_2 = 1 To nb_pas_phi
                            D_Phi = phi_min + (I_2 - 1) * Pas_PF * rad
                            pas_euler = Math.Sin(D_Phi) * Pas_PF * rad
                            somme_pas_vol = somme_pas_vol + pas_euler
                            ' All three preparation calls are repeated every step, and PLMN1 is
                            ' kept after PreCalCos_Phi.
                            PreCalCos_Phi1(phi1_min)
                            PreCalCos_Phi(D_Phi)
                            PLMN1()
                            PreCalCos_Phi2(phi2_min)
                            PDNFP = 1.0
                            For ordre_l = lmin To Lmaxp  'modif 2019
                                n_m = Int(ordre_l / MulZ) + 1
                                For nz = 1 To n_m 'modif 2019
                                    num_fibre = MulZ
                                    facteur = -1.0
                                    If nz = 1 Then
                                        coef_racine = un_sur_deux
                                    Else
                                        coef_racine = un_sur_RAC2
                                    End If
                                    For nk = 0 To ordre_l
                                        facteur = -facteur
                                        nl = nk + 1

                                        If (nk Mod 2) = 0 Then
                                            Coef_r_ax = PL(ordre_l, nz, nl, 1)
                                            Coef_i_ax = zero_d
                                            Coef_i_ax_plus = PL(ordre_l, nz, nl, 2)
                                            Coef_i_ax_moins = zero_d
                                        Else
                                            Coef_r_ax = zero_d
                                            Coef_i_ax = PL(ordre_l, nz, nl, 1)
                                            Coef_i_ax_plus = zero_d
                                            Coef_i_ax_moins = PL(ordre_l, nz, nl, 2)
                                        End If
                                        Esnr = Coef_r_ax + facteur * Coef_i_ax_plus
                                        Esni = Coef_i_ax - facteur * Coef_i_ax_moins
                                        'ajout 01/08/2016
                                        Cos_Positif = Coef_i_ax + facteur * Coef_i_ax_moins
                                        Esnm_Positif = Coef_r_ax - facteur * Coef_i_ax_plus
                                        Somme_quater_Real = CS2(nz, 1) * Esnr - CS2(nz, 2) * Esni
                                        Somme_quater_Ind = CS2(nz, 1) * Cos_Positif + CS2(nz, 2) * Esnm_Positif
                                        Produit_quater_Real = coef_racine * mat_Miller(nl) * (CS1(nl, 1) * Somme_quater_Real - CS1(nl, 2) * Somme_quater_Ind)
                                        Produit_quater_Ind = coef_racine * mat_Miller(nl) * (CS1(nl, 2) * Somme_quater_Real + CS1(nl, 1) * Somme_quater_Ind)
                                        PDNFP = PDNFP + Produit_quater_Real * Coef_C(ordre_l, nz, nl) - Produit_quater_Ind * Coef_CI(ordre_l, nz, nl)
                                    Next
                                Next
                            Next
                            ' Profile indexed by Φ step, clipped at 0 like the other cases.
                            fgt_fibre(1, I_2, I_j) = Math.Max(PDNFP, 0)
                            If PDNFP > 0.0 Then
                                somme_pas_PHI1 = somme_pas_PHI1 + PDNFP
                            End If
                        Next
                        ' Mean over every Φ step, zero or negative points included in the count.
                        Composante_Fract_Vol(I_0, 9) = somme_pas_PHI1 / nb_pas_phi
                    End If
                    ' cas 1 seule rotation euler possible
                    If Math.Abs(p1 - p2) < 0.0000001 And Math.Abs(p3 - p4) < 0.0000001 And Math.Abs(p5 - p6) > 1 / 1000 Then
                        p5 = Math.Min(p5, Phi2_limite)
                        p6 = Math.Min(p6, Phi2_limite)
                        nb_pas_phi2 = Int(Math.Abs(p6 - p5) / Pas_PF) + 1
                        reste2 = Int(2 * pax / rad / Pas_PF) + 1
                        somme_vol_calcul = 0.0
                        nb_points_calcul = 0.0
                        nb_points_normalise = 0.0
                        ' Progress index follows the φ2 steps.
                        For I_3 = 1 To nb_pas_phi2
                            Call active_PGB(I_3 - 1, nb_pas_phi2 - 1, I_Step_G, N_Step_G)
                            D_Phi_2 = phi2_min + (I_3 - 1) * Pas_PF * rad
                            pas_euler_2 = Pas_PF * rad
                            PreCalCos_Phi2(D_Phi_2)
                            ' Here Φ varies in the innermost loop, so PreCalCos_Phi and PLMN1 run
                            ' reste2² times per fibre step, for example 441 times with a 10°
                            ' tolerance.
                            For I_1 = 1 To reste2
                                D_Phi1 = phi1_max - pax + (I_1 - 1) * Pas_PF * rad
                                pas_euler_1 = Pas_PF * rad
                                PreCalCos_Phi1(D_Phi1)
                                For I_2 = 1 To reste2
                                    D_Phi = phi_max - pax + (I_2 - 1) * Pas_PF * rad
                                    pas_euler = Math.Sin(D_Phi) * Pas_PF * rad
                                    PreCalCos_Phi(D_Phi)
                                    PLMN1()
                                    ' Region test on Φ and φ1; φ2 follows the clamped fibre range.
                                    If D_Phi < 0 Or D_Phi / rad > Phi_limite Or D_Phi1 < 0 Or D_Phi1 / rad > Phi1_limite Then
                                        PDNFP = -1.0E+125
                                    Else
                                        PDNFP = 1.0
                                        For ordre_l = lmin To Lmaxp  'modif 2019
                                            n_m = Int(ordre_l / MulZ) + 1
                                            For nz = 1 To n_m 'modif 2019
                                                num_fibre = MulZ
                                                facteur = -1.0
                                                If nz = 1 Then
                                                    coef_racine = un_sur_deux
                                                Else
                                                    coef_racine = un_sur_RAC2
                                                End If
                                                For nk = 0 To ordre_l
                                                    facteur = -facteur
                                                    nl = nk + 1
                                                    If (nk Mod 2) = 0 Then
                                                        Coef_r_ax = PL(ordre_l, nz, nl, 1)
                                                        Coef_i_ax = zero_d
                                                        Coef_i_ax_plus = PL(ordre_l, nz, nl, 2)
                                                        Coef_i_ax_moins = zero_d
                                                    Else
                                                        Coef_r_ax = zero_d
                                                        Coef_i_ax = PL(ordre_l, nz, nl, 1)
                                                        Coef_i_ax_plus = zero_d
                                                        Coef_i_ax_moins = PL(ordre_l, nz, nl, 2)
                                                    End If
                                                    Esnr = Coef_r_ax + facteur * Coef_i_ax_plus
                                                    Esni = Coef_i_ax - facteur * Coef_i_ax_moins

                                                    'ajout 01/08/2016
                                                    Cos_Positif = Coef_i_ax + facteur * Coef_i_ax_moins
                                                    Esnm_Positif = Coef_r_ax - facteur * Coef_i_ax_plus
                                                    Somme_quater_Real = CS2(nz, 1) * Esnr - CS2(nz, 2) * Esni
                                                    Somme_quater_Ind = CS2(nz, 1) * Cos_Positif + CS2(nz, 2) * Esnm_Positif
                                                    Produit_quater_Real = coef_racine * mat_Miller(nl) * (CS1(nl, 1) * Somme_quater_Real - CS1(nl, 2) * Somme_quater_Ind)
                                                    Produit_quater_Ind = coef_racine * mat_Miller(nl) * (CS1(nl, 2) * Somme_quater_Real + CS1(nl, 1) * Somme_quater_Ind)
                                                    PDNFP = PDNFP + Produit_quater_Real * Coef_C(ordre_l, nz, nl) - Produit_quater_Ind * Coef_CI(ordre_l, nz, nl)
                                                Next
                                            Next
                                        Next
                                    End If
                                    ' The reference is the fibre point at the same φ2, with φ1 and
                                    ' Φ fixed at their max values.
                                    Call Angle_Desorientation_2(column_type_current, phi1_max / rad, phi_max / rad, D_Phi_2 / rad, D_Phi1 / rad, D_Phi / rad, D_Phi_2 / rad, ang_desor, char_euler)
                                    angle = ang_desor * rad
                                    If (PDNFP > 0 And angle < pax) Then
                                        volume_courant = PDNFP * pas_euler_1 * pas_euler * pas_euler_2
                                        somme_vol_calcul = somme_vol_calcul + volume_courant
                                        nb_points_calcul = nb_points_calcul + PDNFP
                                        nb_points_normalise = nb_points_normalise + pas_euler_1 * pas_euler * pas_euler_2
                                    End If
                                Next
                            Next
                        Next
                        ' Same scaling to full Euler space as the other cases.
                        somme_vol_calcul = somme_vol_calcul * somme_vol_normalise / vol_Miller
                        nb_points_normalise = nb_points_normalise * somme_vol_normalise / vol_Miller
                        Composante_Fract_Vol(I_0, 8) = somme_vol_calcul * 100
                        Nb_Points_Fibre(I_j) = nb_pas_phi2
                        somme_pas_vol = 0
                        somme_pas_PHI1 = 0
                        ' On-fibre pass along φ2, with φ1 and Φ held at their min values.
                        For I_3 = 1 To nb_pas_phi2
                            D_Phi_2 = phi2_min + (I_3 - 1) * Pas_PF * rad
                            pas_euler_1 = Pas_PF * rad
                            ' φ1 and Φ stay constant here, but the calls are still repeated each
                            ' step ahead of PreCalCos_Phi2.
                            PreCalCos_Phi1(phi1_min)
                            PreCalCos_Phi(phi_min)
                            PLMN1()
                            PreCalCos_Phi2(D_Phi_2)
                            PDNFP = 1.0
                            For ordre_l = lmin To Lmaxp 'modif 2019
                                n_m = Int(ordre_l / MulZ) + 1
                                For nz = 1 To n_m  'modif 2019
                                    num_fibre = MulZ
                                    facteur = -1.0
                                    If nz = 1 Then
                                        coef_racine = un_sur_deux
                                    Else
                                        coef_racine = un_sur_RAC2
                                    End If
                                    For nk = 0 To ordre_l
                                        facteur = -facteur
                                        nl = nk + 1
                                        If (nk Mod 2) = 0 Then
                                            Coef_r_ax = PL(ordre_l, nz, nl, 1)
                                            Coef_i_ax = zero_d
                                            Coef_i_ax_plus = PL(ordre_l, nz, nl, 2)
                                            Coef_i_ax_moins = zero_d
                                        Else
                                            Coef_r_ax = zero_d
                                            Coef_i_ax = PL(ordre_l, nz, nl, 1)
                                            Coef_i_ax_plus = zero_d
                                            Coef_i_ax_moins = PL(ordre_l, nz, nl, 2)
                                        End If
                                        Esnr = Coef_r_ax + facteur * Coef_i_ax_plus
                                        Esni = Coef_i_ax - facteur * Coef_i_ax_moins
                                        Cos_Positif = Coef_i_ax + facteur * Coef_i_ax_moins
                                        Esnm_Positif = Coef_r_ax - facteur * Coef_i_ax_plus
                                        Somme_quater_Real = CS2(nz, 1) * Esnr - CS2(nz, 2) * Esni
                                        Somme_quater_Ind = CS2(nz, 1) * Cos_Positif + CS2(nz, 2) * Esnm_Positif
                                        Produit_quater_Real = coef_racine * mat_Miller(nl) * (CS1(nl, 1) * Somme_quater_Real - CS1(nl, 2) * Somme_quater_Ind)
                                        Produit_quater_Ind = coef_racine * mat_Miller(nl) * (CS1(nl, 2) * Somme_quater_Real + CS1(nl, 1) * Somme_quater_Ind)
                                        PDNFP = PDNFP + Produit_quater_Real * Coef_C(ordre_l, nz, nl) - Produit_quater_Ind * Coef_CI(ordre_l, nz, nl)
                                    Next
                                Next
                            Next
                            ' Profile indexed by φ2 step, clipped at 0.
                            fgt_fibre(1, I_3, I_j) = Math.Max(PDNFP, 0)
                            If PDNFP > 0.0 Then
                                somme_pas_PHI1 = somme_pas_PHI1 + PDNFP
                            End If

                        Next
                        ' Mean over all φ2 steps.
                        Composante_Fract_Vol(I_0, 9) = somme_pas_PHI1 / nb_pas_phi2
                    End If
                End If
            Next

            ' Called once, after every component has been processed.
            fin_PGB()
        End If
    End Sub
    ''' <summary>
    ''' For each "f"/"F" component, it normalises the sample axis and passes it to Calcul_IPF
    ''' through Xn_inv slot 1. It then converts the normalised (h,k,l) to a Cartesian crystal vector
    ''' and integrates vfpp over the 1° declination/azimuth grid wherever a cell lies within the
    ''' tolerance of any symmetry equivalent of that vector. Column 8 gets that integral as a
    ''' percentage of the total grid area, and column 9 gets the vfpp value of the cell holding the
    ''' vector itself.
    ''' </summary>
    Private Sub Cvol_fibre_Miller_num() 'modif 2019
        Dim I_0 As Integer
        Dim I_1 As Integer
        Dim I_2 As Integer
        Dim j As Integer
        Dim I_5 As Integer
        Dim I_4 As Integer
        ' Marks grid cells already counted, so a cell close to several symmetry equivalents is
        ' added once. Its bounds assume Nb_Case ≤ 360 and Nb_Couronne ≤ 90, the same limits
        ' applied to the final cell lookup.
        Dim Etoile(0 To 360, 0 To 90) As Integer
        Dim pax As Double
        Dim axe_1 As Double
        Dim axe_2 As Double
        Dim axe_3 As Double
        Dim somme_vol_calcul As Double
        Dim cdis As Double
        Dim calc_sin_dist As Double
        Dim somme_vol_Int_VF As Double
        Dim somme_vol_normalise As Double
        Dim somme_pas_decli As Double
        Dim dist As Double
        Dim sin_azim As Double
        Dim decli As Double
        Dim rf1 As Double
        Dim rf2 As Double
        Dim rf3 As Double
        Dim ibv As Double
        Dim ia As Double
        Dim id As Double
        Dim rfsina As Double
        Dim rfsinb As Double
        Dim rfcos As Double
        Dim rf1_rad As Double
        Dim rf2_rad As Double
        Dim latticepara(6) As Double
        Dim vecddistor(3) As Double
        Dim placehor As vecteur

        ' Index handed to active_PGB for this routine.
        I_Step_G = 2
        '
        'demarrage de la procedure
        For I_0 = 1 To Nb_Fract_Vol
            Call active_PGB(I_0 - 1, Nb_Fract_Vol - 1, I_Step_G, N_Step_G)
            If Type_composante(I_0) = "f" Or Type_composante(I_0) = "F" Then
                ' Exactly one axis is evaluated per fibre, always in slot I_1 = 1 of Xn_inv and of
                ' the third vfpp index.
                Nbfdpinv = 1   '02/2016 sans compteur de boucle we donne le nbre d'itération max.......
                I_1 = 1  'compteur boucle ajout 14/02
                'normalisation de la fibre
                I_4 = I_4 + 1 'compteur int_vf a normaliser si besoin
                ' Tolerance from column 7, in radians, compared below with the angle to each
                ' symmetry equivalent.
                pax = Composante_Fract_Vol(I_0, 7) * rad
                axe_1 = Composante_Fract_Vol(I_0, 1)
                axe_2 = Composante_Fract_Vol(I_0, 2)
                axe_3 = Composante_Fract_Vol(I_0, 3)
                ' When the norm is near zero a warning is shown, but processing continues with the
                ' unnormalised values.
                cdis = Math.Sqrt(axe_1 * axe_1 + axe_2 * axe_2 + axe_3 * axe_3)
                If (cdis > 0.0000001) Then
                    axe_1 = axe_1 / cdis
                    axe_2 = axe_2 / cdis
                    axe_3 = axe_3 / cdis
                Else
                    MsgBox(" *** at least one fibre Is Not well defined (norme of (x,y,z) Is close to zero) ***")
                End If
                ' Stored as integers scaled by 10000; Int floors, so 0.70711 becomes 7071 and
                ' −0.70711 becomes −7072.
                Xn_inv(1, I_1) = CInt(Int(axe_1 * 10000))
                Xn_inv(2, I_1) = CInt(Int(axe_2 * 10000))
                Xn_inv(3, I_1) = CInt(Int(axe_3 * 10000))
                ' The 1° grid settings are global and must be set before Calcul_IPF; the loops
                ' below reuse them to locate cell centres. The first ring centre sits half a step
                ' in, at 0.5°, and azimuth starts at 0.
                Pas_Azimuth_deg = 1
                Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                Pas_Decli_deg = 1
                Pas_Decli_rad = Pas_Decli_deg * rad
                ' Half a step, which makes decli below the centre of each declination ring.
                Decli_ini = Pas_Decli_rad / 2
                Azimuth_ini = 0
                ' vfpp is read only after this call.
                Calcul_IPF()
                'fin ipf
                rf1 = Composante_Fract_Vol(I_0, 4)
                rf2 = Composante_Fract_Vol(I_0, 5)
                rf3 = Composante_Fract_Vol(I_0, 6)
                cdis = Math.Sqrt(rf1 * rf1 + rf2 * rf2 + rf3 * rf3)
                If (cdis > 0.0000001) Then
                    rf1 = rf1 / cdis
                    rf2 = rf2 / cdis
                    rf3 = rf3 / cdis
                Else
                    MsgBox(" *** at least one fibre Is Not well defined (norme of (h,k,l) Is close to zero) ***")
                End If
                '
                latticepara(1) = la_Phase.latt_a
                latticepara(2) = la_Phase.Latt_b
                latticepara(3) = la_Phase.latt_c
                latticepara(4) = la_Phase.latt_al
                latticepara(5) = la_Phase.latt_be
                latticepara(6) = la_Phase.latt_ga
                'mise sous une forme qui va évoluer avec le redimentionnement du vecteur hkl
                vecddistor(1) = rf1
                vecddistor(2) = rf2
                vecddistor(3) = rf3
                ' The per-component flag chooses between a direction conversion
                ' (Miller_To_Ortho_DIRECTION) and a plane normal (calculnormal). hexa_conv then
                ' selects the last argument: 1 or 2 for directions, and 0 or 1 for normals.
                If Miller_Fibre_Direction(I_0) Then
                    If la_Phase.hexa_conv = "X_in_A" Then
                        placehor = Miller_To_Ortho_DIRECTION(rf1, rf2, rf3, la_Phase, 1)
                    Else
                        placehor = Miller_To_Ortho_DIRECTION(rf1, rf2, rf3, la_Phase, 2)
                    End If
                Else
                    If la_Phase.hexa_conv = "X_in_A" Then
                        placehor = calculnormal(rf1, rf2, rf3, la_Phase, 0) 'added 07/12/2015
                    Else
                        placehor = calculnormal(rf1, rf2, rf3, la_Phase, 1)
                    End If
                End If
                ' The Cartesian vector replaces rf1 to rf3. Acos(rf3) further down reads it as a
                ' unit vector.
                rf1 = placehor.X
                rf2 = placehor.Y
                rf3 = placehor.Z
                ' Reset for each fibre over the part of the grid in use.
                For j = 1 To Nb_Couronne
                    For I_2 = 1 To Nb_Case
                        Etoile(I_2, j) = -1
                    Next
                Next
                ' Accumulators restart for each fibre.
                somme_vol_calcul = 0
                somme_vol_Int_VF = 0
                somme_vol_normalise = 0
                somme_pas_decli = 0
                For j = 1 To Nb_Couronne
                    ' Declination of the ring centre; for j = 1 this is 0.5°.
                    decli = (j - 1) * Pas_Decli_rad + Decli_ini
                    ' Spherical area element sin δ dδ dα. Example: ring 1 gives sin(0.5°) *
                    ' (π/180)² ≈ 0.008727 * 3.046e-4 ≈ 2.66e-6.
                    calc_sin_dist = Math.Sin(decli) * Pas_Decli_rad * Pas_Azimuth_rad
                    For I_2 = 1 To Nb_Case
                        ' sin_azim holds the azimuth angle itself, which Cos and Sin then use
                        ' below.
                        sin_azim = (I_2 - 1) * Pas_Azimuth_rad + Azimuth_ini
                        somme_vol_calcul = somme_vol_calcul + vfpp(I_2, j, I_1) * calc_sin_dist '
                        ' Total grid area, the denominator of column 8; a full 90 × 360 grid sums
                        ' to about 2π.
                        somme_vol_normalise = somme_vol_normalise + calc_sin_dist
                        ' Unit vector of the cell centre in the same frame as rf1 to rf3.
                        rfsina = Math.Sin(decli) * Math.Cos(sin_azim)
                        rfsinb = Math.Sin(decli) * Math.Sin(sin_azim)
                        rfcos = Math.Cos(decli)
                        ' Applies each symmetry matrix of phase 1, row by row, to the crystal
                        ' vector to obtain its equivalents.
                        For I_5 = 1 To nbsym(1)
                            ibv = sym(1, I_5, 0, 0) * rf1 + sym(1, I_5, 0, 1) * rf2 + sym(1, I_5, 0, 2) * rf3
                            ia = sym(1, I_5, 1, 0) * rf1 + sym(1, I_5, 1, 1) * rf2 + sym(1, I_5, 1, 2) * rf3
                            id = sym(1, I_5, 2, 0) * rf1 + sym(1, I_5, 2, 1) * rf2 + sym(1, I_5, 2, 2) * rf3
                            ' The upper clamp keeps rounding just above 1 from making Acos return
                            ' NaN for nearly parallel vectors.
                            cdis = Math.Min(rfsina * ibv + rfsinb * ia + rfcos * id, 1.0)
                            dist = Math.Acos(cdis)
                            ' Adds the cell the first time any equivalent falls within the
                            ' tolerance, then marks it so that later equivalents skip it.
                            If (Math.Abs(pax) > Math.Abs(dist) AndAlso Etoile(I_2, j) < 0.0) Then
                                somme_vol_Int_VF = somme_vol_Int_VF + vfpp(I_2, j, I_1) * calc_sin_dist
                                somme_pas_decli = somme_pas_decli + calc_sin_dist
                                Etoile(I_2, j) = 1
                            End If
                        Next
                    Next
                Next
                ' Covered area weighted by vfpp, divided by the total area, as a percentage; an
                ' empty grid makes the denominator zero.
                Composante_Fract_Vol(I_0, 8) = somme_vol_Int_VF / somme_vol_normalise * 100
                ' A vector along the z axis has an undefined azimuth, so both angles are set to 0
                ' and the lookup falls in the first cell.
                If (rf1 * rf1 + rf2 * rf2 < 0.0000001) Then
                    rf1_rad = 0
                    rf2_rad = 0
                Else
                    ' Declination comes from the z component and azimuth from Acos of x over the
                    ' horizontal length. Acos returns 0 to π, so the sign of rf2 does not change
                    ' the azimuth.
                    rf1_rad = Math.Acos(rf3)
                    rf2_rad = Math.Acos(rf1 / Math.Sqrt(rf1 * rf1 + rf2 * rf2))
                End If
                ' Cell indices are clamped to the grid. Example: 35.3° gives Int(35.3) + 1 = 36;
                ' exactly 90° would give 91 and is clamped to 90.
                j = Math.Min(Int(rf1_rad / Pas_Decli_rad) + 1, 90)
                I_2 = Math.Min(Int(rf2_rad / Pas_Azimuth_rad) + 1, 360)
                ' Column 9 is the single vfpp value at the cell containing the vector, with no
                ' symmetry search.
                Composante_Fract_Vol(I_0, 9) = vfpp(I_2, j, I_1)
            End If
        Next
    End Sub


End Class

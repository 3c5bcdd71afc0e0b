' Scans every plane in les_plans and keeps those whose tilt angle, as returned by the Calculer_*
' helpers, is below the NUD_seuil_2_ondes threshold while staying within the NUD_max_beta_tilt and
' NUD_max_alpha_tilt limits, then marks the kept planes on the pole figure drawn through gfdp. A
' first loop gets each plane's two angles from the current Euler angles. It picks a branch from
' the screen quadrant of the plane's pole PF_pt1 and from the double-tilt or rotation-tilt radio
' button, and appends accepted planes to two index-aligned lists. A second loop lists those planes
' in lbl_tout_les_2_ondes and projects each one stereographically onto a disk centred in PB_FDP,
' drawing a three-layer marker, plus a mirrored one when the pole sits on the rim. The method
' reads les_plans, les_phases, le_microscope, the Euler angles, mat_rot_frame and seuil_sym_fdp,
' and writes the fields dhkl and bragg and several labels. PB_FDP's size sets every pixel
' position, so it must match the surface behind gfdp.
Imports Accord.Math
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class TEM_Condition_2_Ondes
    Inherits Form

    ''' <summary>
    ''' Markers are painted on top of whatever gfdp already shows, because the method never clears
    ''' it.
    ''' </summary>
    Public Sub calcul_tout_les_2_ondes(ByVal gfdp As Graphics)

        ' Each colour feeds both a solid brush and a faint ghost pen. Every brush and pen created
        ' here is disposed at the end of the method, so any new Return added inside the loops
        ' would have to dispose them first.
        Dim couleur_vecteur_beta_min As Color = Color.OrangeRed
        Dim couleur_vecteur_beta_max As Color = Color.OrangeRed
        Dim couleur_vecteur_beta_avant_symetrie As Color = Color.OrangeRed
        Dim couleur_etiquettes_pts_non_sym As Color = Color.DodgerBlue
        Dim couleur_cercle_beta_avant_symétrie As Color = Color.GreenYellow


        Dim Solid_Brush_Vecteur_beta_min As New SolidBrush(couleur_vecteur_beta_min)
        Dim Solid_Brush_Vecteur_beta_max As New SolidBrush(couleur_vecteur_beta_max)
        Dim Solid_Brush_vecteur_beta_avant_symético As New SolidBrush(couleur_vecteur_beta_avant_symetrie)
        Dim Solid_Brush_path_X_prime_Y_prime As New SolidBrush(couleur_etiquettes_pts_non_sym)
        Dim Solid_Brush_cercle_beta_avant_sym As New SolidBrush(couleur_cercle_beta_avant_symétrie)

        ' Ghost pens use the same colours at alpha 16 out of 255 (about 6% opacity) and are 6
        ' pixels wide, twice the 3-pixel width of the solid pens built from the brushes just
        ' below.
        Dim pinceaux_fantômes_vecteur_beta_min As New Pen(Color.FromArgb(16, couleur_vecteur_beta_min), 6)
        Dim pinceaux_fantômes_vecteur_beta_max As New Pen(Color.FromArgb(16, couleur_vecteur_beta_max), 6)
        Dim pinceaux_fantomes_vecteur_beta_avant_symetro As New Pen(Color.FromArgb(16, couleur_vecteur_beta_avant_symetrie), 6)
        Dim pinceau_fantomes_etiquettes_pts_non_sym As New Pen(Color.FromArgb(16, couleur_etiquettes_pts_non_sym), 6)
        Dim pinceau_fantomes_cercle_beta_avant_sym As New Pen(Color.FromArgb(16, couleur_cercle_beta_avant_symétrie), 6)

        Dim pinceaux_vecteur_beta_min As New Pen(Solid_Brush_Vecteur_beta_min, 3)
        Dim pinceaux_vecteur_beta_max As New Pen(Solid_Brush_Vecteur_beta_max, 3)
        Dim pinceaux_vecteur_beta_avant_symetro As New Pen(Solid_Brush_vecteur_beta_avant_symético, 3)
        Dim pinceaux_etiquettes_pts_non_sym As New Pen(Solid_Brush_path_X_prime_Y_prime, 3)
        Dim pinceau_cercle_beta_avant_sym As New Pen(Solid_Brush_cercle_beta_avant_sym, 3)


        ' Geometry of the pole-figure disk, recomputed the same way on each iteration and again
        ' before drawing; d is also overwritten in the hexagonal branch.
        Dim diametre, radius, centre_x, centre_y, d As Single
        ' vec and cercle_beta0 are always filled together, one entry each per accepted plane, so
        ' index zar in the drawing loop points to the same plane in both. vec holds the raw h,k,l
        ' used for projection, and cercle_beta0 holds the integer h_int,k_int,l_int used for the
        ' label text.
        Dim vec As New List(Of vecteur)
        Dim vecteur_dirige_vers_le_centre As New List(Of vecteur)
        Dim cercle_beta0 As New List(Of vecteur)
        ' NumericUpDown.Value is a Decimal, hence the conversion. A plane is kept only when its
        ' relevant angle, in the degrees the helpers return, is strictly below this value.
        Dim seuil_max_alpha_beta As Single = Convert.ToSingle(NUD_seuil_2_ondes.Value)


        ' First pass: each plane is added at most once, because every add inside a quadrant block
        ' is followed by Continue For or sits at the end of the loop body. An empty les_plans
        ' leaves both lists empty, and the second pass then draws nothing.
        For i_plan = 0 To les_plans.Count - 1 Step 1


            ' The disk radius is half the smaller of width and height after a 25-pixel margin on
            ' each side, and the last assignment makes the centre the middle of PB_FDP. Example: a
            ' 400×300 box gives radius = min(250, 350)/2 = 125 and centre (200, 150).
            diametre = 25.0F
            radius = PB_FDP.Height - 2 * diametre
            radius = Math.Min(PB_FDP.Height - 2 * diametre, PB_FDP.Width - 2 * diametre)

            radius = radius / 2
            centre_x = PB_FDP.Width - radius - diametre
            centre_x = PB_FDP.Width / 2
            centre_y = PB_FDP.Height / 2

            ' X and Y of the returned PointF are the two angles every branch below tests. They
            ' come from Calculer_gamma_alpha in rotation-tilt mode and from Calculer_beta_alpha
            ' otherwise. In double-tilt mode X is measured against 90, so X - 90 is the beta-only
            ' angle.
            Dim PF_pt1_angles As PointF
            If RB_Condition_ROTATION_TILT.Checked Then
                PF_pt1_angles = Calculer_gamma_alpha(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
            Else
                PF_pt1_angles = Calculer_beta_alpha(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
            End If

            Dim dp_x, dp_y, dp As Single

            ' Offset of the plane's pole PF_pt1 from the disk centre in pixels, with Y flipped so
            ' that a positive dp_y lies above the centre on screen; the signs of dp_x and dp_y
            ' select the quadrant blocks below. Example: PF_pt1 = (260, 100) with centre (200,
            ' 150) gives dp_x = 60, dp_y = 50 and dp ≈ 78.1.
            dp_x = les_plans(i_plan).PF_pt1.X - centre_x
            dp_y = centre_y - les_plans(i_plan).PF_pt1.Y
            dp = Math.Sqrt(dp_x * dp_x + dp_y * dp_y)

            ' Square bounding the circle through the pole, centred on the disk centre; with dp =
            ' 78.1 and centre (200, 150) it spans X from 121.9 to 278.1, and haut_zone keeps its
            ' top edge.
            Dim draw_area2 As New RectangleF
            draw_area2.X = centre_x - dp
            draw_area2.Y = centre_y - dp
            draw_area2.Width = 2 * dp
            draw_area2.Height = 2 * dp
            Dim haut_zone As Single
            haut_zone = draw_area2.Y


            ' Unit-length copy of h,k,l; a plane with h = k = l = 0 gives a zero length here and
            ' NaN components.
            Dim module_PF_pt1 As Single
            module_PF_pt1 = Math.Sqrt(les_plans(i_plan).h * les_plans(i_plan).h + les_plans(i_plan).k * les_plans(i_plan).k + les_plans(i_plan).l * les_plans(i_plan).l)
            Dim h, k, l As Single
            h = les_plans(i_plan).h / module_PF_pt1
            k = les_plans(i_plan).k / module_PF_pt1
            l = les_plans(i_plan).l / module_PF_pt1


            ' For a hexagonal first phase, integers are derived from the unit h,k,l with CInt,
            ' which rounds half to even. Because the inputs lie in [-1, 1], i and d come out as
            ' -1, 0 or 1, and n31 scales l by ccsy before rounding.
            If les_phases(0).SystemCrist = "Hexagonal" Then
                Dim i As Single
                i = CInt((Math.Sqrt(3.0#) * h - k) / 2.0#)
                d = CInt(k)
                Dim n21 As Single
                n21 = CInt(-i - d)
                Dim n31 As Single
                n31 = CInt(l * ccsy)
            End If
            ' Spacing and Bragg angle go into form fields, not locals, and are set before any
            ' branch can skip ahead, so after the loop they hold the last plane's values. Example:
            ' Beam_lambda_nm = 0.0025 and dhkl = 0.2 give asin(0.00625) ≈ 0.358°. A ratio above 1
            ' makes Math.Asin return NaN.
            dhkl = asy / Math.Sqrt(Math.Pow(les_plans(i_plan).h, 2) + Math.Pow(les_plans(i_plan).k, 2) + Math.Pow(les_plans(i_plan).l, 2))
            bragg = Math.Asin(le_microscope.Beam_lambda_nm / 2 / dhkl) * 180 / Math.PI

            ' Upper-right quadrant (dp_x ≥ 0, dp_y ≥ 0). A pole exactly on an axis also matches
            ' the next block sharing that sign, and if it is not accepted here it is tested again
            ' there with that block's sign convention.
            If dp_x >= 0 And dp_y >= 0 Then
                ' Double tilt tries three ways in order: beta only, alpha only, then both. It
                ' keeps the plane at the first way that lands below seuil_max_alpha_beta. A way
                ' that fits its tilt limit but misses the threshold falls through to the next.
                If RB_Condition_Double_TILT.Checked Then
                    ' Beta-only test: the distance of X from 90 must fit the beta range. Example:
                    ' X = 93.4 with a 30° limit passes and shows 3.4° in lbl_BETA_ONLY.
                    If Math.Abs(PF_pt1_angles.X - 90.0F) <= Convert.ToSingle(NUD_max_beta_tilt.Value) Then
                        lbl_ROT.Text = "-"
                        lbl_TILT.Text = "-"

                        Dim beta_only_case0_deg As Single
                        beta_only_case0_deg = PF_pt1_angles.X - 90
                        lbl_BETA_ONLY.Text = (Math.Round(PF_pt1_angles.X - 90.0F, 2)).ToString & "°"

                        Dim rot_deg As Single
                        rot_deg = Math.Round(PF_pt1_angles.X - 90.0F, 2)

                        ' Two copies of the same plane, integer indices for the listing and raw
                        ' indices for the projection; both are added or neither, which keeps the
                        ' lists aligned.
                        Dim pt_entier_beta_only_vers_centre, pt_non_entier_beta_only_vers_centre As vecteur
                        pt_entier_beta_only_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_only_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_only_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_only_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_only_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_only_vers_centre.Z = les_plans(i_plan).l


                        ' Acceptance needs a strict inequality, tighter than the limit test above.
                        ' With threshold 2, X = 91.5 is kept, while X = 92 falls through to the
                        ' alpha-only test.
                        If Math.Abs(PF_pt1_angles.X - 90.0F) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_only_vers_centre)
                            vec.Add(pt_non_entier_beta_only_vers_centre)
                            Continue For
                        End If

                    End If

                    ' Alpha-only test: the limit comparison is signed, while the threshold
                    ' comparison below uses Abs.
                    Dim alpha_only_step0 As Single
                    alpha_only_step0 = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                    If alpha_only_step0 <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        Dim alpha_only As Single
                        alpha_only = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                        lbl_ALPHA_ONLY.Text = (Math.Round(alpha_only, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(alpha_only, 2)
                        Dim pt_entier_alpha_only_vecteur_dirige_vers_le_centre, pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre As vecteur

                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l

                        ' A magnitude below the threshold accepts the plane and skips the rest of
                        ' the loop body, including the combined test.
                        If Math.Abs(alpha_only) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            vec.Add(pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            Continue For
                        End If
                    End If

                    ' Combined test: both magnitudes must fit their limits, and acceptance then
                    ' depends only on |Y|. Here the rotation is shown as X and the tilt as Y.
                    If Math.Abs(PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) And Math.Abs(PF_pt1_angles.Y) <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(PF_pt1_angles.Y, 2)

                        Dim pt_entier_beta_avant_symetro_vers_centre, pt_non_entier_beta_avant_symetro_vers_centre As vecteur
                        pt_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l

                        Dim alpha_only As Single
                        ' When |Y| misses the threshold, the Else branch computes the alpha-only
                        ' angle only to show it in lbl_ALPHA_ONLY; the plane is not added.
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_avant_symetro_vers_centre)
                            vec.Add(pt_non_entier_beta_avant_symetro_vers_centre)
                            Continue For
                        Else
                            alpha_only = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            lbl_ALPHA_ONLY.Text = (Math.Round(alpha_only, 2)).ToString & "°"
                            Dim tilt_deg_apres_symetrie As Single
                            tilt_deg_apres_symetrie = Math.Round(alpha_only, 2)
                        End If

                    End If
                Else
                    ' Rotation-tilt mode checks only Y against the alpha limit (signed); X gets no
                    ' limit test here. This quadrant shows the rotation as X and the tilt as -Y.
                    If PF_pt1_angles.Y <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(-PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(-PF_pt1_angles.Y, 2)

                        ' The alpha-only label starts as "-" and is filled only if the fallback
                        ' below is reached.
                        lbl_ALPHA_ONLY.Text = "-"
                        Dim alpha_only_case1_deg As Single
                        alpha_only_case1_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)

                        Dim pt_entier_vers_le_centre As vecteur
                        Dim pt_non_entier_vers_le_centre As vecteur
                        pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l

                        ' |Y| under the threshold accepts the plane. Otherwise the alpha-only
                        ' angle gets a second chance, with a strict < against the alpha limit.
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_vers_le_centre)
                            vec.Add(pt_non_entier_vers_le_centre)
                            Continue For
                        Else
                            ' In this quadrant the fallback label shows the negated alpha-only
                            ' angle, and acceptance uses its magnitude, so the sign never changes
                            ' the outcome.
                            If alpha_only_case1_deg < Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                                lbl_ALPHA_ONLY.Text = (Math.Round(-alpha_only_case1_deg, 2)).ToString & "°"
                                Dim tilt_deg_apres_symetrie As Single
                                tilt_deg_apres_symetrie = (Math.Round(-alpha_only_case1_deg, 2))
                                pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                                pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                                pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                                pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                                pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                                pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                                If Math.Abs(alpha_only_case1_deg) < seuil_max_alpha_beta Then
                                    cercle_beta0.Add(pt_entier_vers_le_centre)
                                    vec.Add(pt_non_entier_vers_le_centre)
                                    Continue For
                                End If
                            End If
                        End If
                    End If
                End If
            End If


            ' Lower-right quadrant (dp_x ≥ 0, dp_y ≤ 0). The tests mirror the upper-right block,
            ' and only the signs written to labels change: beta-only shows 90 - X, alpha-only is
            ' negated, and the combined case shows -X and -Y.
            If dp_x >= 0 And dp_y <= 0 Then

                If RB_Condition_Double_TILT.Checked Then
                    If Math.Abs(90.0F - PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) Then
                        lbl_ROT.Text = "-"
                        lbl_TILT.Text = "-"

                        Dim beta_only_case4_deg As Single
                        beta_only_case4_deg = 90 - PF_pt1_angles.X
                        lbl_BETA_ONLY.Text = (Math.Round(90 - PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(90 - PF_pt1_angles.X, 2)
                        Dim pt_entier_beta_only_vers_centre, pt_non_entier_beta_only_vers_centre As vecteur
                        pt_entier_beta_only_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_only_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_only_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_only_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_only_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_only_vers_centre.Z = les_plans(i_plan).l

                        ' Abs makes this threshold test identical to the upper-right one, even
                        ' though the shown angle is 90 - X instead of X - 90.
                        If Math.Abs(90.0F - PF_pt1_angles.X) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_only_vers_centre)
                            vec.Add(pt_non_entier_beta_only_vers_centre)
                            Continue For
                        End If

                    End If

                    Dim alpha_only_step4 As Single
                    alpha_only_step4 = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                    If alpha_only_step4 <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        Dim alpha_only As Single
                        alpha_only = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)

                        ' The alpha-only angle is shown negated in this quadrant, while the
                        ' threshold still compares Abs(alpha_only).
                        lbl_ALPHA_ONLY.Text = (Math.Round(-alpha_only, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(-alpha_only, 2)

                        Dim pt_entier_alpha_only_vecteur_dirige_vers_le_centre, pt_entier_alpha_only_vecteur_dirige_vers_le_centre_symetique, pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre, pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre_symetique As vecteur
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l

                        If Math.Abs(alpha_only) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            vec.Add(pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            Continue For
                        End If

                    End If
                    ' In the combined case the fallback alpha-only label is also negated, unlike
                    ' in the upper-right block.
                    If Math.Abs(PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) And Math.Abs(PF_pt1_angles.Y) <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(-PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(-PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(-PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(-PF_pt1_angles.Y, 2)

                        Dim pt_entier_beta_avant_symetro_vers_centre, pt_non_entier_beta_avant_symetro_vers_centre As vecteur
                        pt_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l
                        Dim alpha_only As Single
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_avant_symetro_vers_centre)
                            vec.Add(pt_non_entier_beta_avant_symetro_vers_centre)
                            Continue For
                        Else
                            alpha_only = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            lbl_ALPHA_ONLY.Text = (Math.Round(-alpha_only, 2)).ToString & "°"

                            Dim tilt_deg_apres_symetrie As Single
                            tilt_deg_apres_symetrie = (Math.Round(-alpha_only, 2))
                        End If
                    End If
                Else
                    ' Rotation-tilt in this quadrant shows -X and +Y, the opposite signs to the
                    ' upper-right block, and a positive fallback alpha-only angle.
                    If PF_pt1_angles.Y <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(-PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(-PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(PF_pt1_angles.Y, 2)

                        lbl_ALPHA_ONLY.Text = "-"

                        Dim alpha_only_case5_deg As Single
                        alpha_only_case5_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                        Dim pt_entier_vers_le_centre As vecteur
                        Dim pt_non_entier_vers_le_centre As vecteur
                        pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_vers_le_centre)
                            vec.Add(pt_non_entier_vers_le_centre)
                            Continue For
                        Else
                            ' Fallback: a strict < against the alpha limit; the plane is then
                            ' accepted only if the alpha-only magnitude is below the threshold.
                            If alpha_only_case5_deg < Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                                lbl_ALPHA_ONLY.Text = (Math.Round(alpha_only_case5_deg, 2)).ToString & "°"
                                Dim tilt_deg_apres_symetrie As Single
                                tilt_deg_apres_symetrie = (Math.Round(alpha_only_case5_deg, 2))
                                pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                                pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                                pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                                pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                                pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                                pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                                If Math.Abs(alpha_only_case5_deg) < seuil_max_alpha_beta Then
                                    cercle_beta0.Add(pt_entier_vers_le_centre)
                                    vec.Add(pt_non_entier_vers_le_centre)
                                    Continue For
                                End If
                            End If
                        End If
                    End If
                End If


            End If

            ' Upper-left quadrant (dp_x ≤ 0, dp_y ≥ 0). Beta-only shows 90 - X, alpha-only is
            ' positive, and the combined case shows -X and +Y. Rotation-tilt shows -X and -Y with
            ' a negated fallback.
            If dp_x <= 0 And dp_y >= 0 Then

                If RB_Condition_Double_TILT.Checked Then
                    If Math.Abs(90.0F - PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) Then
                        lbl_ROT.Text = "-"
                        lbl_TILT.Text = "-"
                        Dim beta_only_case2_deg As Single
                        beta_only_case2_deg = 90 - PF_pt1_angles.X
                        lbl_BETA_ONLY.Text = (Math.Round(90 - PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(90 - PF_pt1_angles.X, 2)
                        Dim pt_entier_beta_only_vers_centre, pt_non_entier_beta_only_vers_centre As vecteur
                        pt_entier_beta_only_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_only_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_only_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_only_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_only_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_only_vers_centre.Z = les_plans(i_plan).l

                        If Math.Abs(90.0F - PF_pt1_angles.X) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_only_vers_centre)
                            vec.Add(pt_non_entier_beta_only_vers_centre)
                            Continue For
                        End If

                    End If

                    ' This value gates the alpha-only test; the same variable is assigned again
                    ' from the same call in the combined case's Else branch to fill the label.
                    Dim alpha_only_case1_deg As Single
                    alpha_only_case1_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)

                    If alpha_only_case1_deg <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        Dim alpha_only As Single
                        alpha_only = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                        lbl_ALPHA_ONLY.Text = (Math.Round(alpha_only, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(alpha_only, 2)
                        Dim pt_entier_alpha_only_vecteur_dirige_vers_le_centre, pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre As vecteur
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l
                        If Math.Abs(alpha_only) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            vec.Add(pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            Continue For
                        End If
                    End If
                    If Math.Abs(PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) And Math.Abs(PF_pt1_angles.Y) <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(-PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(-PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(PF_pt1_angles.Y, 2)

                        Dim pt_entier_beta_avant_symetro_vers_centre, pt_non_entier_beta_avant_symetro_vers_centre As vecteur
                        pt_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l


                        ' Acceptance here again depends only on |Y|; if it fails, the plane moves
                        ' on to the next quadrant block whose sign condition it also meets, if
                        ' any.
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_avant_symetro_vers_centre)
                            vec.Add(pt_non_entier_beta_avant_symetro_vers_centre)
                            Continue For
                        Else
                            alpha_only_case1_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            lbl_ALPHA_ONLY.Text = (Math.Round(alpha_only_case1_deg, 2)).ToString & "°"
                            Dim tilt_deg_apres_symetrie As Single
                            tilt_deg_apres_symetrie = (Math.Round(alpha_only_case1_deg, 2))
                        End If

                    End If
                Else
                    ' Rotation-tilt: the same signed Y limit as in the other quadrants, with both
                    ' displayed angles negated here.
                    If PF_pt1_angles.Y <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(-PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(-PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(-PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(-PF_pt1_angles.Y, 2)
                        lbl_ALPHA_ONLY.Text = "-"

                        Dim alpha_only_case3_deg As Single
                        alpha_only_case3_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                        Dim pt_entier_vers_le_centre As vecteur
                        Dim pt_non_entier_vers_le_centre As vecteur
                        pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_vers_le_centre)
                            vec.Add(pt_non_entier_vers_le_centre)
                            Continue For
                        Else
                            ' The fallback shows -alpha in this quadrant; the magnitude test below
                            ' is the same in every quadrant.
                            If alpha_only_case3_deg < Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                                lbl_ALPHA_ONLY.Text = (Math.Round(-alpha_only_case3_deg, 2)).ToString & "°"
                                Dim tilt_deg_apres_symetrie As Single
                                tilt_deg_apres_symetrie = (Math.Round(-alpha_only_case3_deg, 2))
                                pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                                pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                                pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                                pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                                pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                                pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                                If Math.Abs(alpha_only_case3_deg) < seuil_max_alpha_beta Then
                                    cercle_beta0.Add(pt_entier_vers_le_centre)
                                    vec.Add(pt_non_entier_vers_le_centre)
                                    Continue For
                                End If
                            End If
                        End If
                    End If

                End If
            End If


            ' Lower-left quadrant (dp_x ≤ 0, dp_y ≤ 0), the last block of the loop body. The
            ' beta-only label uses X - 90 while beta_only_case0_deg keeps 90 - X; the threshold
            ' only uses the magnitude, which is equal for both.
            If dp_x <= 0 And dp_y <= 0 Then

                If RB_Condition_Double_TILT.Checked Then
                    If Math.Abs(90.0F - PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) Then
                        lbl_ROT.Text = "-"
                        lbl_TILT.Text = "-"
                        Dim beta_only_case0_deg As Single
                        beta_only_case0_deg = 90 - PF_pt1_angles.X
                        lbl_BETA_ONLY.Text = (Math.Round(PF_pt1_angles.X - 90, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(PF_pt1_angles.X - 90, 2)
                        Dim pt_entier_beta_only_vers_centre, pt_non_entier_beta_only_vers_centre As vecteur
                        pt_entier_beta_only_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_only_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_only_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_only_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_only_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_only_vers_centre.Z = les_plans(i_plan).l

                        If Math.Abs(PF_pt1_angles.X - 90.0F) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_only_vers_centre)
                            vec.Add(pt_non_entier_beta_only_vers_centre)
                            Continue For
                        End If

                    End If

                    Dim alpha_only_case2_deg As Single
                    alpha_only_case2_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                    If alpha_only_case2_deg <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        Dim alpha_only As Single
                        alpha_only = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                        ' The alpha-only angle is shown negated in this quadrant.
                        lbl_ALPHA_ONLY.Text = (Math.Round(-alpha_only, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(-alpha_only, 2)

                        Dim pt_entier_alpha_only_vecteur_dirige_vers_le_centre, pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre As vecteur
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre.Z = les_plans(i_plan).l
                        If Math.Abs(alpha_only) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            vec.Add(pt_non_entier_alpha_only_vecteur_dirige_vers_le_centre)
                            Continue For
                        End If
                    End If
                    ' The combined case shows X and -Y, and there is no alpha-only fallback label
                    ' when |Y| misses the threshold.
                    If Math.Abs(PF_pt1_angles.X) <= Convert.ToSingle(NUD_max_beta_tilt.Value) And Math.Abs(PF_pt1_angles.Y) <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(-PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(-PF_pt1_angles.Y, 2)

                        Dim pt_entier_beta_avant_symetro_vers_centre, pt_non_entier_beta_avant_symetro_vers_centre As vecteur
                        pt_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h_int
                        pt_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k_int
                        pt_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_beta_avant_symetro_vers_centre.X = les_plans(i_plan).h
                        pt_non_entier_beta_avant_symetro_vers_centre.Y = les_plans(i_plan).k
                        pt_non_entier_beta_avant_symetro_vers_centre.Z = les_plans(i_plan).l
                        ' No Continue For is needed in this block, because nothing follows it in
                        ' the loop body.
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_beta_avant_symetro_vers_centre)
                            vec.Add(pt_non_entier_beta_avant_symetro_vers_centre)
                        End If
                    End If
                Else
                    ' Rotation-tilt here shows X and +Y and a positive fallback alpha-only angle.
                    If PF_pt1_angles.Y <= Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                        lbl_ROT.Text = (Math.Round(PF_pt1_angles.X, 2)).ToString & "°"
                        Dim rot_deg As Single
                        rot_deg = Math.Round(PF_pt1_angles.X, 2)
                        lbl_TILT.Text = (Math.Round(PF_pt1_angles.Y, 2)).ToString & "°"
                        Dim tilt_deg As Single
                        tilt_deg = Math.Round(PF_pt1_angles.Y, 2)

                        lbl_ALPHA_ONLY.Text = "-"
                        Dim alpha_only_case7_deg As Single
                        alpha_only_case7_deg = Calculer_alpha_only(les_plans(i_plan).h, les_plans(i_plan).k, les_plans(i_plan).l, EULER1_rad, EULER0_rad, EULER2_rad)
                        Dim pt_entier_vers_le_centre As vecteur
                        Dim pt_non_entier_vers_le_centre As vecteur
                        pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                        pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                        pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                        pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                        pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                        pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                        ' An accepted plane simply reaches the end of the loop body and the next
                        ' plane starts.
                        If Math.Abs(PF_pt1_angles.Y) < seuil_max_alpha_beta Then
                            cercle_beta0.Add(pt_entier_vers_le_centre)
                            vec.Add(pt_non_entier_vers_le_centre)
                        Else
                            If alpha_only_case7_deg < Convert.ToSingle(NUD_max_alpha_tilt.Value) Then
                                lbl_ALPHA_ONLY.Text = (Math.Round(alpha_only_case7_deg, 2)).ToString & "°"
                                Dim tilt_deg_apres_symetrie As Single
                                tilt_deg_apres_symetrie = (Math.Round(alpha_only_case7_deg, 2))
                                pt_entier_vers_le_centre.X = les_plans(i_plan).h_int
                                pt_entier_vers_le_centre.Y = les_plans(i_plan).k_int
                                pt_entier_vers_le_centre.Z = les_plans(i_plan).l_int
                                pt_non_entier_vers_le_centre.X = les_plans(i_plan).h
                                pt_non_entier_vers_le_centre.Y = les_plans(i_plan).k
                                pt_non_entier_vers_le_centre.Z = les_plans(i_plan).l
                                If Math.Abs(alpha_only_case7_deg) < seuil_max_alpha_beta Then
                                    cercle_beta0.Add(pt_entier_vers_le_centre)
                                    vec.Add(pt_non_entier_vers_le_centre)
                                End If
                            End If
                        End If
                    End If
                End If

            End If

        Next


        '==================================================================================================================================
        ' trace debut de l'optimisation de la condition des 2 ondes
        '==================================================================================================================================

        lbl_ROT.Text = "-"
        ' After the scan the single-angle labels are cleared, so the only per-plane result left on
        ' screen is the list in lbl_tout_les_2_ondes.
        lbl_TILT.Text = "-"
        lbl_ALPHA_ONLY.Text = "-"
        lbl_BETA_ONLY.Text = "-"

        ' Off-screen 32-bit ARGB surface the size of PB_FDP; it and its Graphics are both disposed
        ' at the end of the method.
        Dim ALLfdp_bmp As New Bitmap(PB_FDP.Width, PB_FDP.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim ALLfdp As Graphics = Graphics.FromImage(ALLfdp_bmp)

        ' Same formulas as in the scan loop, so for an unchanged PB_FDP the radius and centre are
        ' identical.
        diametre = 25.0F
        radius = PB_FDP.Height - 2 * diametre
        radius = Math.Min(PB_FDP.Height - 2 * diametre, PB_FDP.Width - 2 * diametre)

        radius = radius / 2
        centre_x = PB_FDP.Width - radius - diametre
        centre_x = PB_FDP.Width / 2
        centre_y = PB_FDP.Height / 2


        Dim label As String

        ' Vecteur_normal_* are projected offsets in disk units before the screen rotation;
        ' Vecteur_ecran_* are the final pixel position.
        Dim Vecteur_normal_x, Vecteur_normal_y, Vecteur_normal_z As Single
        Dim Vecteur_ecran_x, Vecteur_ecran_y As Single
        Dim temp_vec_x, temp_vec_y, temp_vec_z, module_temp_vec As Single
        Dim plan_norm As Single

        ' Marker layers: a translucent halo (alpha 96), a dark ring and a solid core, drawn
        ' largest first.
        Dim Solid_Brush_halo_fdp As New SolidBrush(Color.FromArgb(96, Color.GhostWhite))
        Dim Solid_Brush_anneau_fdp As New SolidBrush(Color.FromArgb(255, 38, 46, 54))
        Dim Solid_Brush_coeur_fdp As New SolidBrush(Color.GhostWhite)
        ' The label is rebuilt on every call, with one entry appended per accepted plane in the
        ' order found; with none found it reads only "Plane(s): ".
        label = "Plane(s): "
        lbl_tout_les_2_ondes.Text = label
        ' Second pass over the accepted planes; zar indexes both lists at once.
        For zar = 0 To cercle_beta0.Count - 1 Step 1
            If les_phases(0).SystemCrist = "Hexagonal" Then
                ' Hexagonal phases separate the second and third indices with a dot, so integers
                ' 1, 0, 2 print as "(1 0.2) ", while other systems print "(1 0 2) ".
                lbl_tout_les_2_ondes.Text += "(" + cercle_beta0(zar).X.ToString + " " + cercle_beta0(zar).Y.ToString + "." + cercle_beta0(zar).Z.ToString + ") "
            Else
                lbl_tout_les_2_ondes.Text += "(" + cercle_beta0(zar).X.ToString + " " + cercle_beta0(zar).Y.ToString + " " + cercle_beta0(zar).Z.ToString + ") "
            End If
            ' convertir h,k,l du plan en reseau réciproque vers l'espace microscope
            Dim h, k, l As Single
            ' Projection uses the raw non-integer indices, normalised to unit length; a zero
            ' vector would give NaN coordinates.
            h = vec(zar).X
            k = vec(zar).Y
            l = vec(zar).Z
            plan_norm = Math.Sqrt(h * h + k * k + l * l)
            h /= plan_norm
            k /= plan_norm
            l /= plan_norm


            ' Orientation matrix for this plane: the Euler matrix for the current angles, combined
            ' through matmul with the initial tilt matrix from rot_tilt_ini, rebuilt on each pass.
            Dim Rtheta1 As Single(,) = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
            Dim Rtilt As Single(,) = New Single(2, 2) {}
            Rtilt = rot_tilt_ini()
            Rtheta1 = matmul(Rtheta1, Rtilt, 2)


            ' Rotates the unit normal by the transpose of Rtheta1. The first index runs over
            ' h,k,l, so each output is a column of Rtheta1 dotted with (h, k, l).
            temp_vec_x = Rtheta1(0, 0) * h + Rtheta1(1, 0) * k + Rtheta1(2, 0) * l
            temp_vec_y = Rtheta1(0, 1) * h + Rtheta1(1, 1) * k + Rtheta1(2, 1) * l
            temp_vec_z = Rtheta1(0, 2) * h + Rtheta1(1, 2) * k + Rtheta1(2, 2) * l

            ' Double tilt adds a fixed -90° rotation about the X axis, applied the same transposed
            ' way. With cos = 0 and sin = -1 it maps (x, y, z) to (x, -z, y), up to rounding of
            ' Cos(-π/2). Example: (0, 0, 1) becomes (0, -1, 0), a point on the rim.
            If RB_Condition_Double_TILT.Checked Then
                Dim beta0_rad As Single = -Math.PI / 2
                Dim rot_beta0 As Single(,) = New Single(2, 2) {}
                rot_beta0(0, 0) = 1
                rot_beta0(0, 1) = 0
                rot_beta0(0, 2) = 0
                rot_beta0(1, 0) = 0
                rot_beta0(1, 1) = Math.Cos(beta0_rad)
                rot_beta0(1, 2) = -Math.Sin(beta0_rad)
                rot_beta0(2, 0) = 0
                rot_beta0(2, 1) = Math.Sin(beta0_rad)
                rot_beta0(2, 2) = Math.Cos(beta0_rad)

                ' Copies are needed because each new component reads all three old ones.
                Dim temp_h, temp_k, temp_l As Single
                temp_h = temp_vec_x
                temp_k = temp_vec_y
                temp_l = temp_vec_z

                temp_vec_x = rot_beta0(0, 0) * temp_h + rot_beta0(1, 0) * temp_k + rot_beta0(2, 0) * temp_l
                temp_vec_y = rot_beta0(0, 1) * temp_h + rot_beta0(1, 1) * temp_k + rot_beta0(2, 1) * temp_l
                temp_vec_z = rot_beta0(0, 2) * temp_h + rot_beta0(1, 2) * temp_k + rot_beta0(2, 2) * temp_l
            End If

            ' A pole below the projection plane is replaced by its antipode, with x and y negated
            ' and z made positive. This keeps 1 + z at least 1, so every marker falls inside the
            ' disk.
            If temp_vec_z < 0 Then
                temp_vec_x *= -1
                temp_vec_y *= -1
                temp_vec_z = Math.Abs(temp_vec_z)
            End If

            ' Stereographic projection scaled to the disk radius: z = 1 maps to the centre and z =
            ' 0 to the rim. Example: the unit vector (0.6, 0, 0.8) with radius 125 gives x =
            ' 125·0.6/1.8 ≈ 41.7 pixels.
            Vecteur_normal_x = radius * temp_vec_x / (1 + temp_vec_z)
            Vecteur_normal_y = radius * temp_vec_y / (1 + temp_vec_z)

            'Mat_rot_frame
            Dim Rot_ecran As Single(,) = New Single(2, 2) {}
            ' Screen frame matrix from mat_rot_frame; only its upper-left 2×2 block turns the
            ' projected offsets. Rtheta1 is then replaced by
            ' Rtheta1·Rot_ecran·transpose(Rot_ecran) through matmul and mattrans.
            Rot_ecran = mat1D_to_mat2D(mat_rot_frame)
            Dim DOT_R_ecran As System.Array
            DOT_R_ecran = matmul(Rtheta1, Rot_ecran, 2)
            Dim Rtheta1_rotFrame = mattrans(Rot_ecran, 2)
            Rtheta1 = matmul(DOT_R_ecran, Rtheta1_rotFrame, 2)

            'on peut retourner Vecteur_normal_x, Vecteur_normal_y mais en ecran comme le pixel droite c'est le bon bas et le pb et en haut
            Vecteur_ecran_x = Rot_ecran(0, 0) * Vecteur_normal_x + Rot_ecran(0, 1) * Vecteur_normal_y + centre_x
            Vecteur_ecran_y = Rot_ecran(1, 0) * Vecteur_normal_x + Rot_ecran(1, 1) * Vecteur_normal_y + centre_y

            Dim circle_width As Single

            ' The core is 8 px, the ring 10 px (circle_width + 2) and the halo 16 px (circle_width
            ' * 2), all centred on the pixel position. At (241.7, 150) the core is Rectangle (238,
            ' 146, 8, 8), the ring (237, 145, 10, 10) and the halo RectangleF (233.7, 142, 16,
            ' 16).
            circle_width = 8.0F
            'BRUSH Parameters :
            Dim rect As New Rectangle
            rect.X = Math.Round(Vecteur_ecran_x - (circle_width / 2))
            rect.Y = Math.Round(Vecteur_ecran_y - (circle_width / 2))
            rect.Width = Math.Round(circle_width)
            rect.Height = Math.Round(circle_width)

            ' The halo keeps float coordinates, so unlike the integer core and ring it is not
            ' rounded.
            Dim rect_superior As New RectangleF
            Dim circle_width_plus1 As Single = circle_width * 2
            rect_superior.X = Vecteur_ecran_x - (circle_width_plus1 / 2)
            rect_superior.Y = Vecteur_ecran_y - (circle_width_plus1 / 2)
            rect_superior.Width = circle_width_plus1
            rect_superior.Height = circle_width_plus1

            Dim circle_width_plus2 As Single = circle_width + 2
            Dim rect_supersup As New Rectangle

            rect_supersup.X = Math.Round(Vecteur_ecran_x - (circle_width_plus2 / 2))
            rect_supersup.Y = Math.Round(Vecteur_ecran_y - (circle_width_plus2 / 2))

            rect_supersup.Width = Math.Round(circle_width_plus2)
            rect_supersup.Height = Math.Round(circle_width_plus2)

            ' Largest first, so the ring covers the middle of the halo and the core sits on top.
            gfdp.FillEllipse(Solid_Brush_halo_fdp, rect_superior)

            gfdp.FillEllipse(Solid_Brush_anneau_fdp, rect_supersup)
            gfdp.FillEllipse(Solid_Brush_coeur_fdp, rect)
            ' Offset from the centre after the screen rotation, without the centre added, used to
            ' measure distance from the rim.
            Dim temp_x, temp_y As Single
            temp_x = Rot_ecran(0, 0) * Vecteur_normal_x + Rot_ecran(0, 1) * Vecteur_normal_y
            temp_y = Rot_ecran(1, 0) * Vecteur_normal_x + Rot_ecran(1, 1) * Vecteur_normal_y
            ' Near-rim test on squared distances: the rounded |r² - radius²| must be below
            ' seuil_sym_fdp². Example: radius 125 and r = 124 give |15376 - 15625| = 249, which
            ' passes for seuil_sym_fdp = 16 (256) but not for 15 (225). After the hemisphere flip,
            ' a pole with z near 0 and its antipode lie at opposite rim points, so both are drawn.
            If Math.Abs(Math.Round(CSng(temp_x ^ 2 + temp_y ^ 2) - radius ^ 2)) < Math.Pow(seuil_sym_fdp, 2) Then


                ' Mirror position through the centre: the offset is negated before the centre is
                ' added, and the same three layers are redrawn there, reusing rect_supersup.
                Dim rect2 As New Rectangle
                rect2.X = Math.Round(-temp_x - (circle_width / 2) + (centre_x))
                rect2.Y = Math.Round(-temp_y - (circle_width / 2) + (centre_y))
                rect2.Width = rect.Width
                rect2.Height = rect.Height

                rect_supersup.X = Math.Round(-temp_x - (circle_width_plus2 / 2) + (centre_x))
                rect_supersup.Y = Math.Round(-temp_y - (circle_width_plus2 / 2) + (centre_y))
                rect_supersup.Width = Math.Round(circle_width_plus2)
                rect_supersup.Height = Math.Round(circle_width_plus2)

                ' In the mirrored copy the halo is an integer Rectangle, so its corner is rounded,
                ' unlike the original halo.
                Dim rect_superior2 As New Rectangle
                rect_superior2.X = Math.Round(-temp_x - (circle_width_plus1 / 2) + (centre_x))
                rect_superior2.Y = Math.Round(-temp_y - (circle_width_plus1 / 2) + (centre_y))
                rect_superior2.Width = Math.Round(circle_width_plus1)
                rect_superior2.Height = Math.Round(circle_width_plus1)
                gfdp.FillEllipse(Solid_Brush_halo_fdp, rect_superior2)

                gfdp.FillEllipse(Solid_Brush_anneau_fdp, rect_supersup)
                gfdp.FillEllipse(Solid_Brush_coeur_fdp, rect2)
            End If

        Next

        ' Every GDI object created in the method is disposed here in one place. The loops leave
        ' iterations only through Continue For, so control reaches these lines unless an exception
        ' is thrown.
        Solid_Brush_halo_fdp.Dispose()
        Solid_Brush_anneau_fdp.Dispose()
        Solid_Brush_coeur_fdp.Dispose()
        ALLfdp.Dispose()
        ALLfdp_bmp.Dispose()
        pinceaux_fantômes_vecteur_beta_min.Dispose()
        pinceaux_fantômes_vecteur_beta_max.Dispose()
        pinceaux_fantomes_vecteur_beta_avant_symetro.Dispose()
        pinceau_fantomes_etiquettes_pts_non_sym.Dispose()
        pinceau_fantomes_cercle_beta_avant_sym.Dispose()
        pinceaux_vecteur_beta_min.Dispose()
        pinceaux_vecteur_beta_max.Dispose()
        pinceaux_vecteur_beta_avant_symetro.Dispose()
        pinceaux_etiquettes_pts_non_sym.Dispose()
        pinceau_cercle_beta_avant_sym.Dispose()
        Solid_Brush_Vecteur_beta_min.Dispose()
        Solid_Brush_Vecteur_beta_max.Dispose()
        Solid_Brush_vecteur_beta_avant_symético.Dispose()
        Solid_Brush_path_X_prime_Y_prime.Dispose()
        Solid_Brush_cercle_beta_avant_sym.Dispose()

    End Sub

End Class

' Turns pointer movement over the pole figure PB_FDP into stage-angle readouts and temporary
' overlays. Each new position repaints the box. It then tests plane spots in two-beam mode or, if
' none is hit, projected zone axes in zone-axis mode. The first hit gets a Bragg angle, stage
' angles that depend on quadrant and tilt mode, and arcs, lines and alpha dots drawn through one
' Graphics. Values go through local *_demande numbers to the labels, where CB_Cam_Above sets the
' sign. A last pass highlights hovered planes in the other views, and planCourant, hoverOnBande
' and the saved mouse position carry state between moves.
Imports System.Drawing.Imaging
Imports DirectShowLib
Imports lumenera.Camera
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Math
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hover handler for the pole figure. It repaints the figure, then finds the first plane spot
    ''' under the pointer in two-beam mode, or else the first zone axis in zone-axis mode. It shows
    ''' the Bragg angle and the stage angles for that target and draws the matching paths on the
    ''' figure. A final pass highlights the hovered plane's band, diffraction spot and family in the
    ''' other views. All overlay drawing is temporary and lasts until the next repaint.
    ''' </summary>
    Private Sub PB_FDP_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_FDP.MouseMove

        ' Any exception raised inside ends the handler silently. The overlay stays as far as it
        ' got, and the labels keep whatever was last written. An empty or missing les_phases, for
        ' example, ends it at the first les_phases(0) access.
        Try
            ' Skips all work when the pointer has not moved since the last event; the saved
            ' coordinates are updated only after this point. This exit also skips the hover
            ' highlighting at the end, so the highlight state stays as it was.
            If mouspos_Xsav - e.X = 0 And mouspos_Ysav - e.Y = 0 Then
                ' Leaving here needs no cleanup, because none of the pens, brushes or Graphics
                ' below has been created yet. A repeated event at the same position does no
                ' repaint, so the overlay drawn by the previous move stays on screen unchanged.
                Exit Sub
            End If
            ' mouspos holds the position tested by the two searches below. The hover pass at the
            ' end builds its own Point from e, with the same coordinates.
            Dim mouspos As New Point

            mouspos.X = e.X
            mouspos.Y = e.Y

            ' The saved pair is written before any work that can throw. A move whose handling
            ' fails part way is therefore still recorded, and an identical follow-up event is
            ' skipped rather than retried.
            mouspos_Xsav = e.X
            mouspos_Ysav = e.Y

            ' Refresh repaints PB_FDP at once and erases whatever the previous move drew on it
            ' through CreateGraphics. It must come before any drawing below, or the new overlay
            ' would be wiped. Nothing drawn in this handler survives the next repaint of the box.
            PB_FDP.Refresh()


            ' Diameter in pixels of the white marker drawn over the selected plane spot.
            Dim dia_Spot As Single = 8
            ' The three spot colours are all OrangeRed, so the plain, sel and sym pens built from
            ' them draw identically. Only the trajectory colours differ: DodgerBlue for beta arcs
            ' and zone-axis arcs, and GreenYellow for zone-axis lines and the sampled alpha dots.
            Dim couleur_spot As Color = Color.OrangeRed
            Dim couleur_spot_sel As Color = Color.OrangeRed
            Dim couleur_spot_symetrique As Color = Color.OrangeRed

            Dim couleur_traj As Color = Color.DodgerBlue
            Dim couleur_traj_ZA As Color = Color.GreenYellow
            ' Each brush backs one of the opaque pens built below, and Br_traj_ZA also fills every
            ' alpha sample dot directly. All of them are released in the disposal loop at the end
            ' of the handler.
            Dim Br_spot As SolidBrush = New SolidBrush(couleur_spot)
            Dim Br_spot_sel As SolidBrush = New SolidBrush(couleur_spot_sel)
            Dim Br_spot_sym As SolidBrush = New SolidBrush(couleur_spot_symetrique)


            Dim Br_traj As SolidBrush = New SolidBrush(couleur_traj)

            Dim Br_traj_ZA As SolidBrush = New SolidBrush(couleur_traj_ZA)

            ' opacity and epaisseur only shape the translucent pens. The opaque pens take their
            ' width from epaisseur_select_traj, so the two passes of a path can be resized
            ' independently of each other.
            Dim opacity As Integer = 128
            Dim epaisseur As Integer = 5

            ' Translucent pens at alpha 128 of 255 and width 5. Each path below is drawn with one
            ' of these and then again with the opaque pen of the same colour and width.
            Dim penSelect As Pen = New Pen(Color.FromArgb(opacity, couleur_spot), epaisseur)
            Dim penSelect_sel As Pen = New Pen(Color.FromArgb(opacity, couleur_spot_sel), epaisseur)
            Dim penSelect_sym As Pen = New Pen(Color.FromArgb(opacity, couleur_spot_symetrique), epaisseur)
            Dim penFamily As Pen = New Pen(Color.FromArgb(opacity, couleur_traj), epaisseur)
            Dim penFamily_ZA As Pen = New Pen(Color.FromArgb(opacity, couleur_traj_ZA), epaisseur)

            ' Besides setting the opaque pen width, this value becomes opac_reflec. Widening the
            ' opaque paths therefore also enlarges every sampled alpha dot drawn on the pole
            ' figure.
            Dim epaisseur_select_traj As Integer = 5

            Dim penSelect_traj As Pen = New Pen(Br_spot, epaisseur_select_traj)
            Dim penSelect_sel_traj As Pen = New Pen(Br_spot_sel, epaisseur_select_traj)
            Dim penSelect_sym_traj As Pen = New Pen(Br_spot_sym, epaisseur_select_traj)
            Dim penFamily_traj As Pen = New Pen(Br_traj, epaisseur_select_traj)
            Dim penFamily_traj_ZA As Pen = New Pen(Br_traj_ZA, epaisseur_select_traj)

            ' Dot diameter for the sampled alpha paths, tied to the trajectory pen width.
            Dim opac_reflec As Single = epaisseur_select_traj

            ' A single Graphics on PB_FDP serves every drawing call in this handler, including the
            ' family highlight in the hover pass, and it is disposed with the pens in the final
            ' loop. The control does not keep what is drawn through it, so the next paint of the
            ' box removes it.
            Dim g_spottraj As Graphics = Me.PB_FDP.CreateGraphics()

            ' plan_trouve gates the zone-axis search below. za_trouve tells the hover reset at the
            ' end to leave the Bragg label of a hovered zone axis in place.
            Dim plan_trouve As Boolean = False
            Dim za_trouve As Boolean = False

            ' In any other mode this search is skipped and plan_trouve stays False, which lets the
            ' zone-axis search run when that mode is selected. An empty les_plans runs no
            ' iteration, and nothing is drawn or written for planes.
            If RB_TWO_BEAMS.Checked Then
                For i As Integer = 0 To (les_plans.Count - 1)
                    ' The hit box is strictly within 5 pixels in X and in Y, a 9 × 9 square around
                    ' PF_pt1. Only PF_pt1 is tested here; the symmetric point is picked up by the
                    ' hover pass at the end. The loop stops at the first match, so where hit boxes
                    ' overlap, the earlier entry in les_plans wins.
                    If Abs(mouspos.X - les_plans.Item(i).PF_pt1.X) < 5 And Abs(mouspos.Y - les_plans.Item(i).PF_pt1.Y) < 5 Then
                        Dim r2 As Single = 25
                        Dim offsety As Single = PB_FDP.Height
                        ' Radius of the projection circle: half the smaller side after a 25-pixel
                        ' margin on each side. A 450 × 400 box gives min(350, 400) / 2 = 175,
                        ' centred at (225, 200).
                        Dim R_spot As Single = Min(PB_FDP.Height - 2 * r2, PB_FDP.Width - 2 * r2) / 2
                        Dim Cx_spot As Single = PB_FDP.Width - R_spot - r2
                        ' Cx_spot ends as half the width, the same centre used for Y, so the
                        ' projection circle sits in the middle of the box whatever the margin is.
                        ' The margin only shrinks R_spot.
                        Cx_spot = PB_FDP.Width / 2
                        Dim Cy_spot As Single = PB_FDP.Height / 2
                        ' Angulaires is filled by one routine below from the plane's h, k and l
                        ' and the three stored Euler angles, passed in the order EULER1, EULER0,
                        ' EULER2. The same order is used by every EULER call in the sampling
                        ' loops.
                        Dim Angulaires As PointF

                        If RB_TWO_BEAMS.Checked Then
                            If RB_Condition_ROTATION_TILT.Checked Then
                                ' Angulaires is used below in degrees. X is the rotation angle,
                                ' also compared with 90 for the beta path, and Y is the tilt.
                                ' Rotation-tilt mode takes the gamma routine; the other modes take
                                ' the beta routine.
                                Angulaires = Calculer_gamma_alpha(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            Else
                                Angulaires = Calculer_beta_alpha(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            End If
                        Else
                            If RB_Condition_ROTATION_TILT.Checked Then
                                Angulaires = Calculer_gamma_alpha_ZA(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            Else
                                Angulaires = Calculer_beta_alpha_ZA(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                            End If
                        End If


                        ' dx and dy serve two purposes. Their signs choose which quadrant blocks
                        ' run, and their length becomes the radius of the arc square built next,
                        ' so every arc passes through the hovered spot.
                        Dim dx As Single = les_plans.Item(i).PF_pt1.X - Cx_spot
                        Dim dy As Single = Cy_spot - les_plans.Item(i).PF_pt1.Y
                        Dim R_traj_pixel As Single = Sqrt(dx * dx + dy * dy)
                        Dim rect_traj As RectangleF
                        ' Square around the circle centred on the figure centre and passing
                        ' through the selected spot. Arcs drawn on it keep the spot's distance
                        ' from the centre. With centre (225, 200) and spot (300, 120), dx = 75, dy
                        ' = 80 and the radius is √12025 ≈ 109.7 pixels.
                        rect_traj.X = Cx_spot - R_traj_pixel
                        rect_traj.Y = Cy_spot - R_traj_pixel
                        rect_traj.Width = 2 * R_traj_pixel
                        rect_traj.Height = 2 * R_traj_pixel

                        Dim margin = rect_traj.Y
                        Dim norme1 As Single = Sqrt(les_plans.Item(i).h * les_plans.Item(i).h + les_plans.Item(i).k * les_plans.Item(i).k + les_plans.Item(i).l * les_plans.Item(i).l)
                        Dim eux As Single = les_plans.Item(i).h / norme1
                        Dim evx As Single = les_plans.Item(i).k / norme1
                        Dim ewx As Single = les_plans.Item(i).l / norme1

                        If les_phases(0).SystemCrist = "Hexagonal" Then
                            Dim ksi As Single = CInt((Sqrt(3) * eux - evx) / 2)
                            Dim eta As Single = CInt(evx)
                            Dim zeta = ewx
                            Dim id As Integer = -ksi - eta
                            Dim kd As Integer = ewx * ccsy
                            dhkl = asy / Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)
                            bragg = Math.Asin(le_microscope.Beam_lambda_nm / 2 / dhkl) * 180 / pi
                            ' ANGLE DE BRAGG
                        Else
                            ' Bragg's law, θ = asin(λ / 2d), converted to degrees, with d taken as
                            ' asy divided by the index length. With asy = 0.4 and (1 1 1), d ≈
                            ' 0.231; with λ = 0.00251 in the same unit, θ ≈ 0.31°. If λ were
                            ' larger than 2d, Asin would return NaN.
                            dhkl = asy / Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)
                            bragg = Math.Asin(le_microscope.Beam_lambda_nm / 2 / dhkl) * 180 / pi
                        End If

                        ' This call takes all six lattice parameters and the crystal system. Its
                        ' result is the one displayed and replaces the value computed just above.
                        bragg = BraggAngle(les_plans.Item(i).h_int, les_plans.Item(i).k_int, les_plans.Item(i).l_int, les_phases(0).latt_a, les_phases(0).Latt_b, les_phases(0).latt_c, les_phases(0).latt_al, les_phases(0).latt_be, les_phases(0).latt_ga, le_microscope.Beam_lambda_nm, les_phases(0).SystemCrist)

                        ' Shown with two decimals. The hover pass at the end may overwrite it for
                        ' the same move.
                        lbl_braggg.Text = Math.Round(bragg, 2).ToString & "°"

                        Dim symbole As String = "-"

                        ' Hexagonal planes are labelled with a dot between the second and third
                        ' index; other systems use three space-separated indices. The integer
                        ' fields h_int, k_int and l_int are used for display, while the angle
                        ' routines take h, k and l.
                        If (les_phases(0).SystemCrist = "Hexagonal") Then
                            'HEXA 4 index {1 -2 1 0}
                            symbole = symb_dir_plan_1 & les_plans.Item(i).h_int.ToString & " " & les_plans.Item(i).k_int.ToString & "." & les_plans.Item(i).l_int.ToString & symb_dir_plan_2
                        Else
                            ' MILLER
                            symbole = symb_dir_plan_1 & les_plans.Item(i).h_int.ToString & " " & les_plans.Item(i).k_int.ToString & " " & les_plans.Item(i).l_int.ToString & symb_dir_plan_2
                        End If

                        ' The four stage values pair with the labels: gamma with lbl_ROT, kappa
                        ' with lbl_TILT, alpha with lbl_ALPHA_ONLY and beta with lbl_BETA_ONLY.
                        ' They are local to this match, so nothing carries over from an earlier
                        ' move or an earlier plane.
                        Dim gamma_demande As Single = 0.0
                        Dim kappa_demande As Single = 0.0
                        Dim alpha_demande As Single = 0.0
                        Dim beta_demande As Single = 0.0

                        ' Defaults for this hover. Each quadrant block below sets only the values
                        ' its mode and limits allow. The dashes written here are kept by the
                        ' camera-convention block further down, which rewrites only numbers.
                        lbl_g.Text = symbole
                        lbl_ROT.Text = "-"
                        gamma_demande = 0.0
                        lbl_TILT.Text = "-"
                        kappa_demande = 0.0
                        lbl_ALPHA_ONLY.Text = "-"
                        alpha_demande = 0.0
                        lbl_BETA_ONLY.Text = "-"
                        beta_demande = 0.0

                        ' The four quadrant tests are separate If blocks, not ElseIf, and each one
                        ' includes zero on both sides. A spot lying exactly on the vertical or
                        ' horizontal axis through the centre therefore runs two blocks, and a spot
                        ' at the centre runs all four. The later blocks draw more arcs and
                        ' overwrite the *_demande values set by the earlier ones. Quadrants are in
                        ' screen terms: dx counts to the right of the centre and dy counts upward,
                        ' because dy was taken as Cy_spot minus the spot's Y.
                        If (dx >= 0 And dy >= 0) Then

                            ' Inside the plane loop RB_TWO_BEAMS is always checked, since the loop
                            ' only runs in that mode. The choice that changes behaviour here is
                            ' double tilt against the alpha-only Else branch.
                            If RB_TWO_BEAMS.Checked Then
                                ' In double tilt three paths are tried in turn, each with its own
                                ' limit test: beta only, then alpha only, then rotation plus tilt.
                                ' Any, all or none of them may pass for one spot, and each one
                                ' that passes adds its own drawing.
                                If Me.RB_Condition_Double_TILT.Checked Then
                                    ' The beta-only path is offered when X differs from 90 by at
                                    ' most the beta limit. The label shows X − 90, so X = 75 gives
                                    ' −15°.
                                    If Math.Abs(Angulaires.X - 90) <= NUD_max_beta_tilt.Value Then

                                        ' Worked limits: with NUD_max_beta_tilt at 20, X = 75
                                        ' passes because |75 − 90| = 15, and X = 65 fails because
                                        ' |65 − 90| = 25. A failed test leaves the beta label at
                                        ' its dash and draws no beta arc.
                                        Dim offset_rot = 90 - Angulaires.X
                                        ' GDI+ DrawArc angles are in degrees, clockwise from the 3
                                        ' o'clock direction, because screen y grows downward. This
                                        ' arc starts at X − 90 and sweeps 90 − X, so it always
                                        ' ends on the horizontal axis at 0°. With X = 60 it starts
                                        ' at −30°, above the axis, and sweeps 30° down to it. The
                                        ' same path is drawn twice: first with the translucent
                                        ' pen, then with the opaque pen of the same width.
                                        g_spottraj.DrawArc(penFamily, rect_traj, -offset_rot, 90 - Angulaires.X)
                                        g_spottraj.DrawArc(penFamily_traj, rect_traj, -offset_rot, 90 - Angulaires.X)
                                        ' Rotation and tilt are reset to dashes because beta only
                                        ' is a separate path. The rotation-plus-tilt block further
                                        ' down writes them again if its own test passes. Both can
                                        ' pass only when the beta limit is at least 45°, since X
                                        ' must then lie within it of both 0 and 90.
                                        lbl_ROT.Text = "-"
                                        gamma_demande = 0.0
                                        lbl_TILT.Text = "-"
                                        kappa_demande = 0.0
                                        ' Beta sign by quadrant: upper-right and lower-left show X
                                        ' − 90, while lower-right and upper-left show 90 − X.
                                        lbl_BETA_ONLY.Text = Math.Round(Angulaires.X - 90, 2).ToString & "°"
                                        ' Storing the rounded value keeps the digits that the
                                        ' camera block prints identical to those written here,
                                        ' before any sign flip is applied.
                                        beta_demande = Math.Round(Angulaires.X - 90, 2)
                                    End If

                                    ' The alpha-only angle is shown, and its path sampled, only
                                    ' when it does not exceed the alpha limit. In the upper half
                                    ' of the figure the label keeps its sign in double tilt; below
                                    ' the horizontal axis it is negated.
                                    Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                    ' No Abs is taken here, so any negative pseudos_alpha passes
                                    ' this test whatever its size, and its label is written. Only
                                    ' a value above the limit leaves the alpha label at its dash.
                                    If pseudos_alpha <= NUD_max_alpha_tilt.Value Then
                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                        ' The label and alpha_demande take the same rounding to
                                        ' two places. For a value of 12.3456, both become 12.35,
                                        ' and the camera block reprints that number.
                                        lbl_ALPHA_ONLY.Text = Math.Round(pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(pseudos_alpha, 2)

                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha
                                        Dim d_xy As Single = dx / R_spot
                                        Dim d_yy As Single = dy / R_spot
                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        ' Length of the (h, k, l) vector, computed once per block
                                        ' and reused to normalise the indices in every sample. For
                                        ' (1 1 1) it is √3 ≈ 1.732.
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        ' This test is strictly less than the limit, while the
                                        ' enclosing test uses ≤. When pseudos_alpha equals
                                        ' NUD_max_alpha_tilt exactly, the angle is shown but no
                                        ' path is sampled.
                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            ' Samples the path in steps of 0.1° from 0 up to
                                            ' pseudos_alpha − 0.1. With pseudos_alpha = 12.35 that
                                            ' gives about 123 dots. Because j is Single and 0.1 is
                                            ' not exact in binary, the count can be off by one. A
                                            ' pseudos_alpha below 0.1, including any negative
                                            ' value, gives an upper bound under 0, and then no
                                            ' dots are drawn.
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Each sample turns about X by j degrees plus a
                                                ' fixed −90° offset. In the double-tilt blocks, the
                                                ' sign of j follows the half of the figure: −j above
                                                ' the horizontal axis (dy ≥ 0) and +j below it. The
                                                ' alpha-only blocks use the opposite sign and no
                                                ' offset.
                                                Dim kappa_sampleframe As Single = -j * PI / 180 - PI / 2

                                                ' Only the local copies are divided, so the entry in
                                                ' les_plans keeps its indices. The division is
                                                ' repeated for each sample, with the same result
                                                ' each time.
                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ' Unit normal from the plane indices. An all-zero
                                                ' index gives normeplan1 = 0 and NaN components, so
                                                ' entries in les_plans need a non-zero index vector.
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                ' EULER takes the stored angles in the same order as
                                                ' the angle routine used for Angulaires. The sampled
                                                ' path and the displayed angles therefore start from
                                                ' one crystal orientation.
                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                ' rot_tilt_ini supplies the frame matrix that
                                                ' follows EULER in the product below. It is fetched
                                                ' again for every sample, so a change to it between
                                                ' moves shows on the next hover.
                                                rota_frame = rot_tilt_ini()
                                                ' Rota_tot is rebuilt from the Euler angles for
                                                ' every sample. Nothing carried over from the
                                                ' previous sample, or from the matrix set before the
                                                ' loop, affects the projected point.
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                ' Each sum takes one column of Rota_tot dotted with
                                                ' the unit normal, so the normal is multiplied by
                                                ' the transpose of EULER(...) × rot_tilt_ini(). The
                                                ' order of the operands in that matmul matters,
                                                ' since matrix products do not commute.
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                ' rota_beta is written as the standard rotation
                                                ' about X by kappa_sampleframe, but it is applied
                                                ' through its columns, which means as its transpose.
                                                ' That turns the vector by −kappa_sampleframe. The
                                                ' copies hold the unrotated components, because uX,
                                                ' uY and uZ are overwritten one after another.
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                ' Folds the lower hemisphere onto the upper one by
                                                ' taking the antipode. After this step uZ is never
                                                ' negative, so the divisor 1 + uZ below is at least
                                                ' 1 and the projected point stays inside the circle
                                                ' of radius R_spot. A vector with uZ = 0 lands
                                                ' exactly on that circle.
                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                ' Stereographic projection from the south pole puts
                                                ' the point at R_spot × tan(θ/2) from the centre, θ
                                                ' being the angle from +Z. With R_spot = 175 and u =
                                                ' (0.6, 0, 0.8), x = 175 × 0.6 / 1.8 ≈ 58.3 pixels
                                                ' and y = 0. The half-angle form gives the same: θ ≈
                                                ' 36.87°, tan(18.43°) = 1/3.
                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                ' mat1D_to_mat2D turns the stored frame matrix into
                                                ' a 3 × 3 array on every sample. The dot position
                                                ' below reads only its top-left block, so the
                                                ' in-plane turn follows whatever mat_rot_frame holds
                                                ' at this move.
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                ' Only the top-left 2×2 block of mat_rot_frame is
                                                ' used, as an in-plane rotation of the projected
                                                ' point before it is moved to the figure centre. The
                                                ' y term is added to Cy_spot unchanged, whereas dy
                                                ' above counts upward.
                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                ' Each sample is a dot opac_reflec pixels wide (5,
                                                ' the trajectory pen width) centred on the projected
                                                ' point. It is filled in the same colour as the
                                                ' zone-axis lines.
                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next
                                        End If
                                    End If


                                    ' Rotation-plus-tilt path in double-tilt mode. The rotation X
                                    ' is checked against the beta limit and the tilt Y against the
                                    ' alpha limit, both as magnitudes. It runs after the beta
                                    ' block, so beta_demande set there is kept, while rotation,
                                    ' tilt and alpha are overwritten.
                                    If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then


                                        ' Here offset_rot serves the rotation arc. It starts at
                                        ' the same X − 90 as the beta arc but sweeps the other
                                        ' way, −X instead of 90 − X. With X = 30 both arcs leave
                                        ' −60°, one towards 0° and the other towards −90°.
                                        Dim offset_rot = 90 - Angulaires.X
                                        ' An arc from X − 90 sweeping −X ends at −90°, the top of
                                        ' the circle. With X = 30 it starts at −60° and turns 30°
                                        ' anticlockwise to the top. The line then runs down the
                                        ' vertical axis, from the top of the spot's circle to the
                                        ' centre.
                                        g_spottraj.DrawArc(penSelect_sel, rect_traj, -offset_rot, -Angulaires.X)
                                        ' With the spot 110 pixels from a centre at y = 200, the
                                        ' line runs down the vertical axis from y = 90 to y = 200.
                                        ' Both passes, translucent and opaque, cover this same
                                        ' segment.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                        g_spottraj.DrawArc(penSelect_sel_traj, rect_traj, -offset_rot, -Angulaires.X)
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                        ' Upper-right double tilt keeps the routine's signs for
                                        ' rotation and tilt. The other three quadrants negate one
                                        ' or both, so a change to one quadrant's signs does not
                                        ' carry over to the others.
                                        lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(Angulaires.Y, 2)
                                        ' The alpha-only angle is recomputed and shown in this
                                        ' block even when the earlier limit test failed. Its path
                                        ' is still sampled only below the limit. If both this
                                        ' block and the earlier one pass, the same dots are drawn
                                        ' twice in the same places.
                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                                        lbl_ALPHA_ONLY.Text = Math.Round(pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(pseudos_alpha, 2)

                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha
                                        Dim d_xy As Single = dx / R_spot
                                        Dim d_yy As Single = dy / R_spot
                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Upper half, so each sample turns the normal about
                                                ' X by 90° + j: 90° at the first dot and 100° at j =
                                                ' 10.
                                                Dim kappa_sampleframe As Single = -j * PI / 180 - PI / 2

                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                ' uX, uY and uZ express the unit normal in the frame
                                                ' given by EULER and rot_tilt_ini. If that product
                                                ' were the identity, they would equal the normalised
                                                ' indices ix, iy and iz.
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                ' At j = 10 the angle is −100°, so rota_beta holds
                                                ' cos −0.174 on its diagonal and sin ±0.985 off it.
                                                ' Through the transpose this gives uY = −0.174·uY −
                                                ' 0.985·uZ and uZ = 0.985·uY − 0.174·uZ.
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                ' A sample whose normal drops below the equator
                                                ' after turning is drawn at its antipode. A path
                                                ' that crosses the rim therefore continues from the
                                                ' opposite side of the circle instead of leaving it.
                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                ' For u = (0, 0, 1) both terms are 0 and the dot
                                                ' sits on the centre. For u = (1, 0, 0), x equals
                                                ' R_spot, on the rim to the right before the
                                                ' in-plane turn.
                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                ' The result is in screen pixels. With stereo the
                                                ' identity, R_spot = 175, centre (225, 200), x =
                                                ' 58.3 and y = 0, the dot lands at (283.3, 200).
                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                ' The rectangle is offset by half its size so that
                                                ' the dot is centred on the projected point. With
                                                ' opac_reflec = 5 the corner sits 2.5 pixels up and
                                                ' to the left.
                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                ' The dots accumulate on the same Graphics as the
                                                ' arcs. They stay until the next repaint of PB_FDP,
                                                ' which the Refresh at the top of the following move
                                                ' triggers.
                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next
                                        End If

                                    End If
                                Else 'Alpha only
                                    ' Alpha-only mode tests only the upper bound on Y, not its
                                    ' magnitude, so a negative tilt of any size passes.
                                    If Angulaires.Y <= NUD_max_alpha_tilt.Value Then


                                        ' In alpha-only mode the rotation path reuses the
                                        ' upper-right arc of double tilt, drawn with penSelect
                                        ' instead of penSelect_sel. Both pens come from the same
                                        ' OrangeRed, so the arc looks the same in either mode.
                                        Dim offset_rot = 90 - Angulaires.X
                                        g_spottraj.DrawArc(penSelect, rect_traj, -offset_rot, -Angulaires.X)
                                        ' In alpha-only mode the vertical line runs outward, from
                                        ' the top of the spot's circle to the top of the
                                        ' projection circle at Cy_spot − R_spot, rather than in to
                                        ' the centre as in double tilt.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                        g_spottraj.DrawArc(penSelect_traj, rect_traj, -offset_rot, -Angulaires.X)
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                        lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(Angulaires.X, 2)
                                        ' Upper-right alpha-only mode keeps the rotation's sign
                                        ' and negates tilt and alpha. In the double-tilt block
                                        ' above, tilt and alpha keep their sign.
                                        lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(-Angulaires.Y, 2)
                                        ' The alpha label is dashed first and filled only when
                                        ' pseudos_alpha is strictly below the limit. At exactly
                                        ' the limit it stays a dash and alpha_demande stays 0.
                                        lbl_ALPHA_ONLY.Text = "-"
                                        alpha_demande = 0
                                        Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            lbl_ALPHA_ONLY.Text = Math.Round(-pseudos_alpha, 2).ToString & "°"
                                            alpha_demande = Math.Round(-pseudos_alpha, 2)

                                            Dim norme_cond As Single = Sqrt(2)

                                            Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                            Dim largeur_samp2 As Single = 0.1

                                            Dim axe As vecteur
                                            axe.X = 1
                                            axe.Y = 0
                                            axe.Z = 0
                                            Dim x_axe = axe.X
                                            Dim y_axe = axe.Y
                                            Dim z_axe = axe.Z
                                            Dim angle_rotat_axe As Single = Math.PI / 2
                                            Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                            x_axe = x_axe / norme_3
                                            y_axe = y_axe / norme_3
                                            z_axe = z_axe / norme_3

                                            Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                            '' Alpha
                                            Dim d_xy As Single = dx / R_spot
                                            Dim d_yy As Single = dy / R_spot
                                            Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                            Dim val_norme = les_plans.Item(i)
                                            Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                            ' Same condition as the enclosing test, with
                                            ' pseudos_alpha unchanged in between. The dots are
                                            ' therefore drawn exactly when the alpha label was
                                            ' filled above.
                                            If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                                Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                                Dim parfrq As Single = largeur_samp2
                                                For j As Single = 0 To alpha_tilt_max Step parfrq
                                                    ' There is no −90° offset in alpha-only mode, and j
                                                    ' is positive above the horizontal axis, the
                                                    ' opposite of the double-tilt sampling.
                                                    Dim kappa_sampleframe As Single = j * PI / 180

                                                    ' Without the −90° offset, the first sample applies
                                                    ' no turn: at j = 0 rota_beta is the identity. The
                                                    ' first dot is the normal projected after the Euler
                                                    ' and frame matrices only.
                                                    Dim ix = les_plans.Item(i).h
                                                    Dim iy = les_plans.Item(i).k
                                                    Dim iz = les_plans.Item(i).l
                                                    ix = ix / normeplan1
                                                    iy = iy / normeplan1
                                                    iz = iz / normeplan1

                                                    Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                    Dim rota_frame(2, 2) As Single
                                                    rota_frame = rot_tilt_ini()
                                                    Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                    Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                    Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                    Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                    Dim rota_beta(2, 2) As Single
                                                    rota_beta(0, 0) = 1
                                                    rota_beta(0, 1) = 0
                                                    rota_beta(0, 2) = 0
                                                    rota_beta(1, 0) = 0
                                                    rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                    rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                    rota_beta(2, 0) = 0
                                                    rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                    rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                    Dim copy_u0 = uX
                                                    Dim copy_u1 = uY
                                                    Dim copy_u2 = uZ
                                                    ' Each later sample turns the normal by −j about X,
                                                    ' since kappa is +j here and the columns apply the
                                                    ' transpose. At j = 5 the turn is −5°, at j = 10 it
                                                    ' is −10°.
                                                    uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                    uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                    uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                    If uZ < 0 Then
                                                        uX = -uX
                                                        uY = -uY
                                                        uZ = Abs(uZ)
                                                    End If

                                                    Dim x = R_spot * uX / (1 + uZ)
                                                    Dim y = R_spot * uY / (1 + uZ)

                                                    Dim stereo(2, 2) As Single
                                                    stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                    Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                    Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                    Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                    Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                    Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                    Dim rect_alpha_max As New RectangleF
                                                    Dim R_spot_alpha_max As Single = opac_reflec

                                                    rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Width = R_spot_alpha_max
                                                    rect_alpha_max.Height = R_spot_alpha_max

                                                    g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        End If


                        ' Lower-right quadrant, axes included. The beta arc starts at 90 − X and
                        ' sweeps back by the same amount to 0°. Beta is shown as 90 − X.
                        If (dx >= 0 And dy <= 0) Then

                            ' On the horizontal axis to the right (dy = 0) the upper-right block
                            ' has already run, and this one runs too and overwrites its values
                            ' when its tests pass. With X = 75, beta ends as 15° rather than −15°,
                            ' and the alpha-only value ends negated.
                            If RB_TWO_BEAMS.Checked Then

                                If Me.RB_Condition_Double_TILT.Checked Then
                                    ' Abs(90 − X) equals Abs(X − 90), so this beta test accepts
                                    ' the same X values as the upper-right one. Only the arc
                                    ' direction and the sign shown differ.
                                    If Math.Abs(90 - Angulaires.X) <= NUD_max_beta_tilt.Value Then

                                        ' With X = 60 the beta arc starts at 30°, just below the
                                        ' horizontal axis on screen, and sweeps −30° back up to
                                        ' 0°.
                                        Dim offset_rot = 90 - Angulaires.X
                                        g_spottraj.DrawArc(penFamily, rect_traj, offset_rot, -(90 - Angulaires.X))
                                        g_spottraj.DrawArc(penFamily_traj, rect_traj, offset_rot, -(90 - Angulaires.X))
                                        ' Dashes for rotation and tilt, as in the upper-right beta
                                        ' block. The rotation-plus-tilt test below can fill them
                                        ' again for the same spot.
                                        lbl_ROT.Text = "-"
                                        gamma_demande = 0.0
                                        lbl_TILT.Text = "-"
                                        kappa_demande = 0.0
                                        ' Lower right shows 90 − X: X = 75 gives 15°, the opposite
                                        ' sign of the upper-right block for the same X.
                                        lbl_BETA_ONLY.Text = Math.Round(90 - Angulaires.X, 2).ToString & "°"
                                        beta_demande = Math.Round(90 - Angulaires.X, 2)

                                    End If
                                    'END BETA TILT
                                    'START PSEUDO ALPHA
                                    Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)


                                    ' The same one-sided limit as in the upper half is used here.
                                    ' Below the horizontal axis only the label sign and the
                                    ' sampling direction change.
                                    If pseudos_alpha <= NUD_max_alpha_tilt.Value Then
                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                        ' Below the horizontal axis the alpha-only value is shown
                                        ' negated in double tilt.
                                        lbl_ALPHA_ONLY.Text = Math.Round(-pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(-pseudos_alpha, 2)


                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha

                                        Dim d_xy As Single = dx / R_spot

                                        Dim d_yy As Single = dy / R_spot

                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Below the horizontal axis the double-tilt sample
                                                ' angle is +j − 90°.
                                                Dim kappa_sampleframe As Single = j * PI / 180 - PI / 2

                                                ' Lower half, so each sample turns the normal about
                                                ' X by 90° − j: 90° at the first dot and 80° at j =
                                                ' 10. This is the reverse direction from the
                                                ' upper-half paths, both starting from the same
                                                ' first dot.
                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                ' At j = 10 the angle is −80°, with cos 0.174 and
                                                ' sin −0.985. Through the transpose, uY becomes
                                                ' 0.174·uY − 0.985·uZ and uZ becomes 0.985·uY +
                                                ' 0.174·uZ.
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next

                                        End If
                                    End If
                                    'END PSEUDO ALPHA
                                    If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                        ' Rotation plus tilt for the lower right uses the same
                                        ' two-sided limits as the upper right. With a beta limit
                                        ' of 30 and an alpha limit of 20, X = 25 and Y = −18 pass,
                                        ' while X = 35 fails and leaves the labels as the beta
                                        ' block set them.
                                        Dim offset_rot = 90 - Angulaires.X
                                        ' An arc from 90 − X sweeping +X ends at 90°, the bottom
                                        ' of the circle. The line then runs from the bottom of the
                                        ' spot's circle up to the centre. Rotation, tilt and alpha
                                        ' are all shown negated in this block.
                                        g_spottraj.DrawArc(penSelect_sel, rect_traj, offset_rot, (Angulaires.X))
                                        ' With the spot circle of radius 110 around a centre at y
                                        ' = 200, the line runs from y = 310 up to the centre.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))
                                        g_spottraj.DrawArc(penSelect_sel_traj, rect_traj, offset_rot, (Angulaires.X))
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))
                                        lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(-Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(-Angulaires.Y, 2)

                                        ' Recomputed and shown negated whatever its size, like the
                                        ' upper-right rotation block. Only the dots below depend
                                        ' on the strict limit test.
                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                        lbl_ALPHA_ONLY.Text = Math.Round(-pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(-pseudos_alpha, 2)

                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha

                                        Dim d_xy As Single = dx / R_spot

                                        Dim d_yy As Single = dy / R_spot

                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then
                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Same sampling as the lower-right beta block above,
                                                ' +j − 90°, so when both pass the dots coincide.
                                                Dim kappa_sampleframe As Single = j * PI / 180 - PI / 2

                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)



                                            Next
                                        End If

                                    End If
                                Else
                                    'ROTATION+ TILT PLUS
                                    If Angulaires.Y <= NUD_max_alpha_tilt.Value Then

                                        ' The arc is the lower-right rotation arc of double tilt.
                                        ' With X = 30 it runs from 60° clockwise to 90°, the
                                        ' bottom of the spot's circle.
                                        Dim offset_rot = 90 - Angulaires.X
                                        g_spottraj.DrawArc(penSelect, rect_traj, offset_rot, (Angulaires.X))
                                        ' Lower-right alpha-only mode: the line goes from the
                                        ' bottom of the spot's circle to the bottom of the
                                        ' projection circle. Rotation is negated, while tilt and
                                        ' alpha keep their sign.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                        g_spottraj.DrawArc(penSelect_traj, rect_traj, offset_rot, (Angulaires.X))
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                        lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(-Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(Angulaires.Y, 2)
                                        ' As in the upper right, the alpha label is a dash unless
                                        ' pseudos_alpha is strictly below the limit.
                                        lbl_ALPHA_ONLY.Text = "-"

                                        alpha_demande = 0
                                        Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                                        ' Lower-right alpha-only mode keeps the routine's sign for
                                        ' alpha, the reverse of the upper-right alpha-only block.
                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            lbl_ALPHA_ONLY.Text = Math.Round(pseudos_alpha, 2).ToString & "°"
                                            alpha_demande = Math.Round(pseudos_alpha, 2)

                                            Dim norme_cond As Single = Sqrt(2)

                                            Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                            Dim largeur_samp2 As Single = 0.1

                                            Dim axe As vecteur
                                            axe.X = 1
                                            axe.Y = 0
                                            axe.Z = 0
                                            Dim x_axe = axe.X
                                            Dim y_axe = axe.Y
                                            Dim z_axe = axe.Z
                                            Dim angle_rotat_axe As Single = Math.PI / 2
                                            Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                            x_axe = x_axe / norme_3
                                            y_axe = y_axe / norme_3
                                            z_axe = z_axe / norme_3

                                            Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                            '' Alpha
                                            Dim d_xy As Single = dx / R_spot
                                            Dim d_yy As Single = dy / R_spot
                                            Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                            Dim val_norme = les_plans.Item(i)
                                            Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                            ' Repeats the enclosing condition, so the dots are
                                            ' drawn exactly when the alpha label is filled.
                                            If pseudos_alpha < NUD_max_alpha_tilt.Value Then
                                                Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                                Dim parfrq As Single = largeur_samp2
                                                For j As Single = 0 To alpha_tilt_max Step parfrq
                                                    ' Lower-half alpha-only sampling uses −j with no
                                                    ' offset.
                                                    Dim kappa_sampleframe As Single = -j * PI / 180

                                                    ' With kappa = −j, the transposed rotation turns the
                                                    ' normal by +j. This path leaves the first dot in
                                                    ' the opposite direction to the upper-half
                                                    ' alpha-only path.
                                                    Dim ix = les_plans.Item(i).h
                                                    Dim iy = les_plans.Item(i).k
                                                    Dim iz = les_plans.Item(i).l
                                                    ix = ix / normeplan1
                                                    iy = iy / normeplan1
                                                    iz = iz / normeplan1

                                                    Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                    Dim rota_frame(2, 2) As Single
                                                    rota_frame = rot_tilt_ini()
                                                    Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                    Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                    Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                    Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                    Dim rota_beta(2, 2) As Single
                                                    rota_beta(0, 0) = 1
                                                    rota_beta(0, 1) = 0
                                                    rota_beta(0, 2) = 0
                                                    rota_beta(1, 0) = 0
                                                    rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                    rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                    rota_beta(2, 0) = 0
                                                    rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                    rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                    Dim copy_u0 = uX
                                                    Dim copy_u1 = uY
                                                    Dim copy_u2 = uZ
                                                    uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                    uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                    uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                    If uZ < 0 Then
                                                        uX = -uX
                                                        uY = -uY
                                                        uZ = Abs(uZ)
                                                    End If

                                                    Dim x = R_spot * uX / (1 + uZ)
                                                    Dim y = R_spot * uY / (1 + uZ)

                                                    Dim stereo(2, 2) As Single
                                                    stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                    Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                    Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                    Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                    Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                    Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                    Dim rect_alpha_max As New RectangleF
                                                    Dim R_spot_alpha_max As Single = opac_reflec

                                                    rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Width = R_spot_alpha_max
                                                    rect_alpha_max.Height = R_spot_alpha_max

                                                    g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                                Next
                                            End If

                                        End If


                                    End If
                                    'END ROTATION+ TILT PLUS

                                End If
                            End If
                        End If

                        ' Upper-left quadrant. Arcs here start at 180 plus the offset, that is 270
                        ' − X. With X = 60 the beta arc starts at 210° and sweeps −30° back to
                        ' 180°, the left end of the horizontal axis. Beta is shown as 90 − X.
                        If (dx <= 0 And dy >= 0) Then

                            ' On the vertical axis above the centre (dx = 0) the upper-right block
                            ' has already run, and this one overwrites its values when its tests
                            ' pass. With X = 75, beta ends as 15° here instead of −15°.
                            If RB_TWO_BEAMS.Checked Then

                                If Me.RB_Condition_Double_TILT.Checked Then
                                    If Math.Abs(90 - Angulaires.X) <= NUD_max_beta_tilt.Value Then
                                        ' With X = 75 and a beta limit of 20 the test passes. The
                                        ' arc starts at 195° and sweeps −15° to 180°, and beta
                                        ' reads 15°.
                                        Dim offset_rot = 90 - Angulaires.X
                                        g_spottraj.DrawArc(penFamily, rect_traj, 180 + offset_rot, -(90 - Angulaires.X))
                                        g_spottraj.DrawArc(penFamily_traj, rect_traj, 180 + offset_rot, -(90 - Angulaires.X))
                                        lbl_ROT.Text = "-"
                                        gamma_demande = 0.0
                                        lbl_TILT.Text = "-"
                                        kappa_demande = 0.0
                                        lbl_BETA_ONLY.Text = Math.Round(90 - Angulaires.X, 2).ToString & "°"
                                        beta_demande = Math.Round(90 - Angulaires.X, 2)

                                    End If

                                    ' Upper left in double tilt shows pseudos_alpha with its own
                                    ' sign, as the upper right does. The two lower quadrants
                                    ' negate it.
                                    Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                    If pseudos_alpha <= NUD_max_alpha_tilt.Value Then

                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                        'CONDITION COMMUNES
                                        lbl_ALPHA_ONLY.Text = Math.Round(pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(pseudos_alpha, 2)

                                        'END CONDITION COMMUNES

                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha


                                        Dim d_xy As Single = dx / R_spot


                                        Dim d_yy As Single = dy / R_spot

                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)

                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Upper half in double tilt, so the sample angle is
                                                ' −j − 90°, as in the upper-right blocks.
                                                Dim kappa_sampleframe As Single = -j * PI / 180 - PI / 2

                                                ' The dots depend only on the plane, the Euler
                                                ' angles, rot_tilt_ini and mat_rot_frame, not on dx
                                                ' or dy. The quadrant only picks the direction of
                                                ' the turn about X.
                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next
                                        End If
                                    End If

                                    If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then 'cas rotation
                                        ' With X = 30 the arc starts at 240° and sweeps 30°
                                        ' clockwise to 270°, the top of the spot's circle.
                                        Dim offset_rot = 90 - Angulaires.X
                                        ' Starts at 270 − X and sweeps +X to 270°, the top of the
                                        ' circle; the line runs down from there to the centre.
                                        ' Rotation is negated, while tilt and alpha keep their
                                        ' sign.
                                        g_spottraj.DrawArc(penSelect_sel, rect_traj, 180 + offset_rot, (Angulaires.X))
                                        ' The line runs down the vertical axis to the centre, on
                                        ' the same segment as the upper-right rotation line. A
                                        ' rotation in either upper quadrant therefore ends on one
                                        ' common line.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                        g_spottraj.DrawArc(penSelect_sel_traj, rect_traj, 180 + offset_rot, (Angulaires.X))
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                        lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(-Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(Angulaires.Y, 2)


                                        ' Shown with the routine's sign whatever its size. Only
                                        ' the dots below wait for the strict limit test.
                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                                        lbl_ALPHA_ONLY.Text = Math.Round(pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(pseudos_alpha, 2)

                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha

                                        Dim d_xy As Single = dx / R_spot

                                        Dim d_yy As Single = dy / R_spot

                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then
                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Upper half again, a turn of 90° + j about X. These
                                                ' are the same dots that the upper-left alpha-only
                                                ' block above paints when both pass.
                                                Dim kappa_sampleframe As Single = -j * PI / 180 - PI / 2

                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next
                                        End If

                                    End If
                                Else
                                    'alpha only
                                    If Angulaires.Y <= NUD_max_alpha_tilt.Value Then

                                        ' With X = 30 the arc runs from 240° to 270°, as in the
                                        ' double-tilt block, but drawn with penSelect.
                                        Dim offset_rot = 90 - Angulaires.X
                                        g_spottraj.DrawArc(penSelect, rect_traj, 180 + offset_rot, (Angulaires.X))
                                        ' Upper-left alpha-only mode: the line goes outward to the
                                        ' top of the projection circle. Rotation, tilt and alpha
                                        ' are all negated, and the sampling uses +j with no
                                        ' offset.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                        g_spottraj.DrawArc(penSelect_traj, rect_traj, 180 + offset_rot, (Angulaires.X))
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                        lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(-Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(-Angulaires.Y, 2)
                                        ' Alpha is dashed first and negated when filled. The
                                        ' upper-left and upper-right alpha-only blocks both negate
                                        ' it, while the lower two keep its sign.
                                        lbl_ALPHA_ONLY.Text = "-"
                                        alpha_demande = 0.0
                                        Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            lbl_ALPHA_ONLY.Text = Math.Round(-pseudos_alpha, 2).ToString & "°"
                                            alpha_demande = Math.Round(-pseudos_alpha, 2)

                                            Dim norme_cond As Single = Sqrt(2)

                                            Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                            Dim largeur_samp2 As Single = 0.1

                                            Dim axe As vecteur
                                            axe.X = 1
                                            axe.Y = 0
                                            axe.Z = 0
                                            Dim x_axe = axe.X
                                            Dim y_axe = axe.Y
                                            Dim z_axe = axe.Z
                                            Dim angle_rotat_axe As Single = Math.PI / 2
                                            Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                            x_axe = x_axe / norme_3
                                            y_axe = y_axe / norme_3
                                            z_axe = z_axe / norme_3

                                            Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                            '' Alpha
                                            Dim d_xy As Single = dx / R_spot
                                            Dim d_yy As Single = dy / R_spot
                                            Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                            Dim val_norme = les_plans.Item(i)
                                            Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                            ' Repeats the enclosing test, so the dots and the
                                            ' alpha label appear together.
                                            If pseudos_alpha < NUD_max_alpha_tilt.Value Then
                                                Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                                Dim parfrq As Single = largeur_samp2
                                                For j As Single = 0 To alpha_tilt_max Step parfrq
                                                    ' Same +j sampling as the upper-right alpha-only
                                                    ' block, turning the normal by −j about X.
                                                    Dim kappa_sampleframe As Single = j * PI / 180

                                                    Dim ix = les_plans.Item(i).h
                                                    Dim iy = les_plans.Item(i).k
                                                    Dim iz = les_plans.Item(i).l
                                                    ix = ix / normeplan1
                                                    iy = iy / normeplan1
                                                    iz = iz / normeplan1

                                                    Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                    Dim rota_frame(2, 2) As Single
                                                    rota_frame = rot_tilt_ini()
                                                    Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                    Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                    Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                    Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                    Dim rota_beta(2, 2) As Single
                                                    rota_beta(0, 0) = 1
                                                    rota_beta(0, 1) = 0
                                                    rota_beta(0, 2) = 0
                                                    rota_beta(1, 0) = 0
                                                    rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                    rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                    rota_beta(2, 0) = 0
                                                    rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                    rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                    Dim copy_u0 = uX
                                                    Dim copy_u1 = uY
                                                    Dim copy_u2 = uZ
                                                    uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                    uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                    uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                    If uZ < 0 Then
                                                        uX = -uX
                                                        uY = -uY
                                                        uZ = Abs(uZ)
                                                    End If

                                                    Dim x = R_spot * uX / (1 + uZ)
                                                    Dim y = R_spot * uY / (1 + uZ)

                                                    Dim stereo(2, 2) As Single
                                                    stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                    Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                    Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                    Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                    Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                    Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                    Dim rect_alpha_max As New RectangleF
                                                    Dim R_spot_alpha_max As Single = opac_reflec

                                                    rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Width = R_spot_alpha_max
                                                    rect_alpha_max.Height = R_spot_alpha_max

                                                    g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                                Next
                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        End If

                        'cas plan IIII QUADRANT
                        If (dx <= 0 And dy <= 0) Then

                            ' Lower-left quadrant. The beta arc starts at 180 − (90 − X) = 90 + X
                            ' and sweeps 90 − X to 180°. Beta is shown as X − 90, as in the
                            ' upper-right block.
                            If RB_TWO_BEAMS.Checked Then
                                ' On the vertical axis below the centre this runs after the
                                ' lower-right block. On the horizontal axis to the left it runs
                                ' after the upper-left block. In both cases it overwrites their
                                ' values when its tests pass.
                                If Me.RB_Condition_Double_TILT.Checked Then
                                    If Math.Abs(90 - Angulaires.X) <= NUD_max_beta_tilt.Value Then
                                        ' With X = 60 and a beta limit of at least 30, the arc
                                        ' starts at 150° and sweeps 30° clockwise to 180°, and
                                        ' beta reads −30°.
                                        Dim offset_rot = 90 - Angulaires.X
                                        g_spottraj.DrawArc(penFamily, rect_traj, 180 - offset_rot, 90 - Angulaires.X)
                                        g_spottraj.DrawArc(penFamily_traj, rect_traj, 180 - offset_rot, 90 - Angulaires.X)
                                        lbl_ROT.Text = "-"
                                        gamma_demande = 0.0
                                        lbl_TILT.Text = "-"
                                        kappa_demande = 0.0
                                        lbl_BETA_ONLY.Text = Math.Round(-90 + Angulaires.X, 2).ToString & "°"
                                        beta_demande = Math.Round(-90 + Angulaires.X, 2)

                                    End If

                                    ' Tested with the one-sided limit, like every double-tilt
                                    ' alpha-only check on planes.
                                    Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                    If pseudos_alpha <= NUD_max_alpha_tilt.Value Then

                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)

                                        ' Lower half, so the alpha-only value is negated in double
                                        ' tilt.
                                        lbl_ALPHA_ONLY.Text = Math.Round(-pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(-pseudos_alpha, 2)

                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha

                                        Dim d_xy As Single = dx / R_spot

                                        Dim d_yy As Single = dy / R_spot

                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Lower half in double tilt, so the sample angle is
                                                ' +j − 90°.
                                                Dim kappa_sampleframe As Single = j * PI / 180 - PI / 2

                                                ' Lower half, so the turn is 90° − j. The
                                                ' lower-right double-tilt blocks use the same angles
                                                ' and paint the same dots when the spot lies on the
                                                ' vertical axis below the centre.
                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next

                                        End If
                                    End If

                                    If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                        ' With X = 30 the arc runs from 120° anticlockwise to 90°,
                                        ' the bottom of the spot's circle.
                                        Dim offset_rot = 90 - Angulaires.X
                                        ' Starts at 90 + X and sweeps −X to 90°, the bottom of the
                                        ' circle; the line goes from there up to the centre.
                                        ' Rotation keeps its sign, while tilt and alpha are
                                        ' negated.
                                        g_spottraj.DrawArc(penSelect_sel, rect_traj, 180 - offset_rot, -Angulaires.X)
                                        ' The line shares the lower vertical segment with the
                                        ' lower-right rotation line, from the bottom of the spot's
                                        ' circle up to the centre.
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))
                                        g_spottraj.DrawArc(penSelect_sel_traj, rect_traj, 180 - offset_rot, -Angulaires.X)
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))
                                        lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(-Angulaires.Y, 2)


                                        ' Shown negated whatever its size. The dots below need the
                                        ' strict limit.
                                        pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)


                                        lbl_ALPHA_ONLY.Text = Math.Round(-pseudos_alpha, 2).ToString & "°"
                                        alpha_demande = Math.Round(-pseudos_alpha, 2)


                                        Dim norme_cond As Single = Sqrt(2)

                                        Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                        Dim largeur_samp2 As Single = 0.1

                                        Dim axe As vecteur
                                        axe.X = 0
                                        axe.Y = 1
                                        axe.Z = 0
                                        Dim x_axe = axe.X
                                        Dim y_axe = axe.Y
                                        Dim z_axe = axe.Z
                                        Dim angle_rotat_axe As Single = 0.0
                                        Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                        x_axe = x_axe / norme_3
                                        y_axe = y_axe / norme_3
                                        z_axe = z_axe / norme_3

                                        Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                        '' Alpha
                                        Dim d_xy As Single = dx / R_spot
                                        Dim d_yy As Single = dy / R_spot
                                        Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                        Dim val_norme = les_plans.Item(i)
                                        Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                            Dim parfrq As Single = largeur_samp2
                                            For j As Single = 0 To alpha_tilt_max Step parfrq
                                                ' Same 90° − j turn as the other lower-half
                                                ' double-tilt paths.
                                                Dim kappa_sampleframe As Single = j * PI / 180 - PI / 2

                                                Dim ix = les_plans.Item(i).h
                                                Dim iy = les_plans.Item(i).k
                                                Dim iz = les_plans.Item(i).l
                                                ix = ix / normeplan1
                                                iy = iy / normeplan1
                                                iz = iz / normeplan1

                                                Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                Dim rota_frame(2, 2) As Single
                                                rota_frame = rot_tilt_ini()
                                                Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                Dim rota_beta(2, 2) As Single
                                                rota_beta(0, 0) = 1
                                                rota_beta(0, 1) = 0
                                                rota_beta(0, 2) = 0
                                                rota_beta(1, 0) = 0
                                                rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                rota_beta(2, 0) = 0
                                                rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                Dim copy_u0 = uX
                                                Dim copy_u1 = uY
                                                Dim copy_u2 = uZ
                                                uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                If uZ < 0 Then
                                                    uX = -uX
                                                    uY = -uY
                                                    uZ = Abs(uZ)
                                                End If

                                                Dim x = R_spot * uX / (1 + uZ)
                                                Dim y = R_spot * uY / (1 + uZ)

                                                Dim stereo(2, 2) As Single
                                                stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                Dim rect_alpha_max As New RectangleF
                                                Dim R_spot_alpha_max As Single = opac_reflec

                                                rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                rect_alpha_max.Width = R_spot_alpha_max
                                                rect_alpha_max.Height = R_spot_alpha_max

                                                g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                            Next
                                        End If


                                    End If
                                Else
                                    ' rotation tilt plut
                                    If Angulaires.Y <= NUD_max_alpha_tilt.Value Then

                                        ' With X = 30 the arc runs from 120° back to 90°, as in
                                        ' the double-tilt rotation block. The line then goes
                                        ' outward to the rim below the centre.
                                        Dim offset_rot = 90 - Angulaires.X
                                        ' Lower-left alpha-only mode: the line goes outward to the
                                        ' bottom of the projection circle. Rotation, tilt and
                                        ' alpha keep their sign, and the sampling uses −j.
                                        g_spottraj.DrawArc(penSelect, rect_traj, 180 - offset_rot, -Angulaires.X)
                                        g_spottraj.DrawLine(penSelect_sym, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                        g_spottraj.DrawArc(penSelect_traj, rect_traj, 180 - offset_rot, -Angulaires.X)
                                        g_spottraj.DrawLine(penSelect_sym_traj, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                        lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                        gamma_demande = Math.Round(Angulaires.X, 2)
                                        lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                        kappa_demande = Math.Round(Angulaires.Y, 2)
                                        ' The alpha label stays a dash at or above the limit.
                                        ' Below it, the routine's value is shown unchanged.
                                        lbl_ALPHA_ONLY.Text = "-"
                                        alpha_demande = 0.0
                                        Dim pseudos_alpha = Calculer_alpha_only(les_plans.Item(i).h, les_plans.Item(i).k, les_plans.Item(i).l, EULER1_rad, EULER0_rad, EULER2_rad)
                                        If pseudos_alpha < NUD_max_alpha_tilt.Value Then

                                            lbl_ALPHA_ONLY.Text = Math.Round(pseudos_alpha, 2).ToString & "°"
                                            alpha_demande = Math.Round(pseudos_alpha, 2)

                                            Dim norme_cond As Single = Sqrt(2)

                                            Dim pt_twobeam_norm_user_moins_alpha(2, 2) As Single

                                            Dim largeur_samp2 As Single = 0.1

                                            Dim axe As vecteur
                                            axe.X = 1
                                            axe.Y = 0
                                            axe.Z = 0
                                            Dim x_axe = axe.X
                                            Dim y_axe = axe.Y
                                            Dim z_axe = axe.Z
                                            Dim angle_rotat_axe As Single = Math.PI / 2

                                            Dim norme_3 As Single = Math.Sqrt(x_axe * x_axe + y_axe * y_axe + z_axe * z_axe)
                                            x_axe = x_axe / norme_3
                                            y_axe = y_axe / norme_3
                                            z_axe = z_axe / norme_3

                                            Dim Rota_tot(,) As Single = Public_Functions.ROTW(z_axe, x_axe, y_axe, angle_rotat_axe)
                                            '' Alpha

                                            Dim d_xy As Single = dx / R_spot

                                            Dim d_yy As Single = dy / R_spot

                                            Dim valtot As Single = Math.Sqrt(d_xy * d_xy + d_yy * d_yy)
                                            Dim val_norme = les_plans.Item(i)
                                            Dim normeplan1 As Single = Math.Sqrt(les_plans.Item(i).h ^ 2 + les_plans.Item(i).k ^ 2 + les_plans.Item(i).l ^ 2)


                                            ' Repeats the enclosing test, so the dots appear
                                            ' exactly when the label is filled.
                                            If pseudos_alpha < NUD_max_alpha_tilt.Value Then
                                                Dim alpha_tilt_max = pseudos_alpha - largeur_samp2
                                                Dim parfrq As Single = largeur_samp2
                                                For j As Single = 0 To alpha_tilt_max Step parfrq
                                                    ' Same −j sampling as the lower-right alpha-only
                                                    ' block, turning the normal by +j about X.
                                                    Dim kappa_sampleframe As Single = -j * PI / 180

                                                    Dim ix = les_plans.Item(i).h
                                                    Dim iy = les_plans.Item(i).k
                                                    Dim iz = les_plans.Item(i).l
                                                    ix = ix / normeplan1
                                                    iy = iy / normeplan1
                                                    iz = iz / normeplan1

                                                    Rota_tot = EULER(EULER1_rad, EULER0_rad, EULER2_rad)
                                                    Dim rota_frame(2, 2) As Single
                                                    rota_frame = rot_tilt_ini()
                                                    Rota_tot = Public_Functions.matmul(Rota_tot, rota_frame, 2)
                                                    Dim uX = Rota_tot(0, 0) * ix + Rota_tot(1, 0) * iy + Rota_tot(2, 0) * iz
                                                    Dim uY = Rota_tot(0, 1) * ix + Rota_tot(1, 1) * iy + Rota_tot(2, 1) * iz
                                                    Dim uZ = Rota_tot(0, 2) * ix + Rota_tot(1, 2) * iy + Rota_tot(2, 2) * iz

                                                    Dim rota_beta(2, 2) As Single
                                                    rota_beta(0, 0) = 1
                                                    rota_beta(0, 1) = 0
                                                    rota_beta(0, 2) = 0
                                                    rota_beta(1, 0) = 0
                                                    rota_beta(1, 1) = Cos(kappa_sampleframe)
                                                    rota_beta(1, 2) = -Sin(kappa_sampleframe)
                                                    rota_beta(2, 0) = 0
                                                    rota_beta(2, 1) = Sin(kappa_sampleframe)
                                                    rota_beta(2, 2) = Cos(kappa_sampleframe)
                                                    Dim copy_u0 = uX
                                                    Dim copy_u1 = uY
                                                    Dim copy_u2 = uZ
                                                    uX = rota_beta(0, 0) * copy_u0 + rota_beta(1, 0) * copy_u1 + rota_beta(2, 0) * copy_u2
                                                    uY = rota_beta(0, 1) * copy_u0 + rota_beta(1, 1) * copy_u1 + rota_beta(2, 1) * copy_u2
                                                    uZ = rota_beta(0, 2) * copy_u0 + rota_beta(1, 2) * copy_u1 + rota_beta(2, 2) * copy_u2


                                                    If uZ < 0 Then
                                                        uX = -uX
                                                        uY = -uY
                                                        uZ = Abs(uZ)
                                                    End If

                                                    Dim x = R_spot * uX / (1 + uZ)
                                                    Dim y = R_spot * uY / (1 + uZ)

                                                    Dim stereo(2, 2) As Single
                                                    stereo = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                                                    Dim Rota_tot_phi As System.Array = Public_Functions.matmul(Rota_tot, stereo, 2)
                                                    Dim inversemat As System.Array = Public_Functions.mattrans(stereo, 2)
                                                    Rota_tot = Public_Functions.matmul(Rota_tot_phi, inversemat, 2)

                                                    Dim X_s = stereo(0, 0) * x + stereo(0, 1) * y + Cx_spot
                                                    Dim Y_s = stereo(1, 0) * x + stereo(1, 1) * y + Cy_spot

                                                    Dim rect_alpha_max As New RectangleF
                                                    Dim R_spot_alpha_max As Single = opac_reflec

                                                    rect_alpha_max.X = X_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Y = Y_s - R_spot_alpha_max / 2
                                                    rect_alpha_max.Width = R_spot_alpha_max
                                                    rect_alpha_max.Height = R_spot_alpha_max

                                                    g_spottraj.FillEllipse(Br_traj_ZA, rect_alpha_max)


                                                Next
                                            End If

                                        End If


                                    End If
                                End If
                            End If
                        End If

                        'CAMERA CONVENTION - ou non 
                        If CB_Cam_Above.Checked Then
                            ' This block decides what is finally shown. It rewrites each label
                            ' that holds a value from the *_demande values, which are already
                            ' rounded to two decimals. With CB_Cam_Above checked every sign is
                            ' flipped for display, while the stored values keep the calculation's
                            ' sign. A label left at "-" by the branches above keeps its dash.
                            If lbl_ROT.Text <> "-" Then lbl_ROT.Text = (-gamma_demande).ToString & "°"
                            ' With the option set, a stored tilt of −12.5 prints as 12.5°, while
                            ' kappa_demande keeps −12.5. Single.ToString follows the current
                            ' culture, so the decimal separator may be a comma.
                            If lbl_TILT.Text <> "-" Then lbl_TILT.Text = (-kappa_demande).ToString & "°"
                            If lbl_ALPHA_ONLY.Text <> "-" Then lbl_ALPHA_ONLY.Text = (-alpha_demande).ToString & "°"
                            If lbl_BETA_ONLY.Text <> "-" Then lbl_BETA_ONLY.Text = (-beta_demande).ToString & "°"
                        Else
                            ' Without the option the same stored numbers are printed unchanged.
                            ' The digits match those of the flipped branch apart from the sign.
                            If lbl_ROT.Text <> "-" Then lbl_ROT.Text = gamma_demande.ToString & "°"
                            If lbl_TILT.Text <> "-" Then lbl_TILT.Text = kappa_demande.ToString & "°"
                            If lbl_ALPHA_ONLY.Text <> "-" Then lbl_ALPHA_ONLY.Text = alpha_demande.ToString & "°"
                            If lbl_BETA_ONLY.Text <> "-" Then lbl_BETA_ONLY.Text = beta_demande.ToString & "°"
                        End If

                        'END CAMERA CONVENTION
                        Dim rect_select_spot As New RectangleF

                        ' The marker rectangle is centred on the spot: its corner sits half the
                        ' diameter up and to the left.
                        rect_select_spot.X = les_plans.Item(i).PF_pt1.X - dia_Spot / 2
                        rect_select_spot.Y = les_plans.Item(i).PF_pt1.Y - dia_Spot / 2
                        rect_select_spot.Width = dia_Spot
                        rect_select_spot.Height = dia_Spot

                        ' dia_Spot_symetrique is 16 pixels here, so the halo extends 4 pixels
                        ' beyond the 8-pixel disc all round.
                        Dim dia_Spot_symetrique As Single = dia_Spot * 2

                        Dim rect_select_spot_symetrique As New RectangleF

                        rect_select_spot_symetrique.X = les_plans.Item(i).PF_pt1.X - dia_Spot_symetrique / 2
                        rect_select_spot_symetrique.Y = les_plans.Item(i).PF_pt1.Y - dia_Spot_symetrique / 2
                        rect_select_spot_symetrique.Width = dia_Spot_symetrique
                        rect_select_spot_symetrique.Height = dia_Spot_symetrique

                        ' The halo, twice the spot diameter and at alpha 96, is filled first so
                        ' that the opaque 8-pixel disc stays on top of it.
                        Using Br_halo As New SolidBrush(Color.FromArgb(96, Color.GhostWhite)), Br_disc As New SolidBrush(Color.GhostWhite)
                            g_spottraj.FillEllipse(Br_halo, rect_select_spot_symetrique)
                            g_spottraj.FillEllipse(Br_disc, rect_select_spot)
                        End Using

                        Dim spot_coord As New PointF(rect_select_spot.X + rect_select_spot.Width, rect_select_spot.Y + rect_select_spot.Height)
                        'TEXTE SPOT
                        Dim spot_family As New Font("Segoe UI", NUD_Text_size.Value, FontStyle.Bold)

                        Dim symbole_spot As String

                        If (les_phases(0).SystemCrist = "Hexagonal") Then
                            'HEXA 4 index {1 -2 1 0}
                            symbole_spot = symb_dir_plan_1 & les_plans.Item(i).h_int.ToString & " " & les_plans.Item(i).k_int.ToString & "." & les_plans.Item(i).l_int.ToString & symb_dir_plan_2
                        Else
                            ' MILLER
                            symbole_spot = symb_dir_plan_1 & les_plans.Item(i).h_int.ToString & " " & les_plans.Item(i).k_int.ToString & " " & les_plans.Item(i).l_int.ToString & symb_dir_plan_2
                        End If
                        Dim Taille_family As SizeF
                        Taille_family = g_spottraj.MeasureString(symbole_spot, spot_family)
                        spot_family.Dispose()
                        If (dx >= 0 And dy >= 0) Then
                            Dim pos_texte As New PointF(rect_select_spot.X - Taille_family.Width, rect_select_spot.Y)
                        ElseIf (dx <= 0 And dy >= 0) Then

                            Dim pos_texte As New PointF(rect_select_spot.X + rect_select_spot.Width, rect_select_spot.Y + rect_select_spot.Height)
                        ElseIf (dx >= 0 And dy <= 0) Then

                            Dim pos_texte As New PointF(rect_select_spot.X - Taille_family.Width, rect_select_spot.Y - Taille_family.Height)

                        ElseIf (dx <= 0 And dy <= 0) Then
                            Dim pos_texte As New PointF(rect_select_spot.X, rect_select_spot.Y - Taille_family.Height)
                        End If

                        ' Marks the plane as hit so the zone-axis search below is skipped for this
                        ' move. Exit For keeps only the first match.
                        plan_trouve = True
                        Exit For
                    End If
                Next
            End If

            ' Zone axes are searched only when no plane was hit. The index i addresses three lists
            ' in step: la_dir_ZA_PF for the screen points, la_dir_ZA for the vectors passed to the
            ' angle routines, and la_dir_ZA_integer for the label. They must share order, and the
            ' last two must be at least as long as the first.
            If Not plan_trouve And RB_ZONES_AXIS.Checked Then
                ' An empty la_dir_ZA_PF runs no iteration, and za_trouve stays False.
                For i As Integer = 0 To (la_dir_ZA_PF.Count - 1)
                    ' Same strict 9 × 9 pixel hit box as for planes, tested on the projected
                    ' zone-axis point.
                    If Abs(mouspos.X - la_dir_ZA_PF.Item(i).X) < 5 And Abs(mouspos.Y - la_dir_ZA_PF.Item(i).Y) < 5 Then
                        Dim r2 As Single = 25
                        Dim offsety As Single = PB_FDP.Height
                        ' Same circle geometry as the plane search, recomputed from the current
                        ' box size on each move, so resizing PB_FDP takes effect at the next
                        ' hover.
                        Dim R_spot As Single = Min(PB_FDP.Height - 2 * r2, PB_FDP.Width - 2 * r2) / 2
                        Dim Cx_spot As Single = PB_FDP.Width - R_spot - r2
                        Cx_spot = PB_FDP.Width / 2
                        Dim Cy_spot As Single = PB_FDP.Height / 2
                        Dim Angulaires As PointF

                        ' Zone axes always use the _ZA angle routines; no two-beam choice applies
                        ' here.
                        If RB_Condition_ROTATION_TILT.Checked Then
                            ' The three components of la_dir_ZA(i) go in where the plane routines
                            ' take h, k and l.
                            Angulaires = Calculer_gamma_alpha_ZA(la_dir_ZA.Item(i).X, la_dir_ZA.Item(i).Y, la_dir_ZA.Item(i).Z, EULER1_rad, EULER0_rad, EULER2_rad)
                        Else
                            Angulaires = Calculer_beta_alpha_ZA(la_dir_ZA.Item(i).X, la_dir_ZA.Item(i).Y, la_dir_ZA.Item(i).Z, EULER1_rad, EULER0_rad, EULER2_rad)
                        End If

                        ' Same quadrant convention as for planes: dx counts right and dy counts up
                        ' from the centre.
                        Dim dx As Single = la_dir_ZA_PF.Item(i).X - Cx_spot
                        Dim dy As Single = Cy_spot - la_dir_ZA_PF.Item(i).Y
                        Dim R_traj_pixel As Single = Sqrt(dx * dx + dy * dy)
                        Dim rect_traj As RectangleF
                        ' Worked case: centre (225, 200) and zone-axis point (150, 260) give dx =
                        ' −75 and dy = −60. The square's half side is √9225 ≈ 96.0, and only the
                        ' lower-left block below runs.
                        rect_traj.X = Cx_spot - R_traj_pixel
                        rect_traj.Y = Cy_spot - R_traj_pixel
                        rect_traj.Width = 2 * R_traj_pixel
                        rect_traj.Height = 2 * R_traj_pixel

                        Dim margin = rect_traj.Y
                        Dim norme1 As Single = Sqrt(la_dir_ZA(i).X * la_dir_ZA(i).X + la_dir_ZA(i).Y * la_dir_ZA(i).Y + la_dir_ZA(i).Z * la_dir_ZA(i).Z)
                        Dim eux As Single = la_dir_ZA(i).X / norme1
                        Dim evx As Single = la_dir_ZA(i).Y / norme1
                        Dim ewx As Single = la_dir_ZA(i).Z / norme1

                        If les_phases(0).SystemCrist = "Hexagonal" Then
                            Dim ksi As Single = CInt((Sqrt(3) * eux - evx) / 2)
                            Dim eta As Single = CInt(evx)
                            Dim zeta = ewx
                            Dim id As Integer = -ksi - eta
                            Dim kd As Integer = ewx * ccsy
                            dhkl = asy / Sqrt(la_dir_ZA(i).X ^ 2 + la_dir_ZA(i).Y ^ 2 + la_dir_ZA(i).Z ^ 2)
                            bragg = Math.Asin(le_microscope.Beam_lambda_nm / 2 / dhkl) * 180 / pi
                            ' ANGLE DE BRAGG
                        Else
                            dhkl = asy / Sqrt(la_dir_ZA(i).X ^ 2 + la_dir_ZA(i).Y ^ 2 + la_dir_ZA(i).Z ^ 2)
                            bragg = Math.Asin(le_microscope.Beam_lambda_nm / 2 / dhkl) * 180 / pi
                        End If

                        ' The zone-axis components are passed as the three indices. This call
                        ' gives the Bragg value displayed for the zone axis.
                        bragg = BraggAngle(la_dir_ZA(i).X, la_dir_ZA(i).Y, la_dir_ZA(i).Z, les_phases(0).latt_a, les_phases(0).Latt_b, les_phases(0).latt_c, les_phases(0).latt_al, les_phases(0).latt_be, les_phases(0).latt_ga, le_microscope.Beam_lambda_nm, les_phases(0).SystemCrist)

                        ' A plane spot within the same few pixels can still replace this text in
                        ' the hover pass. The reset there leaves it, because za_trouve is set
                        ' below.
                        lbl_braggg.Text = Math.Round(bragg, 2).ToString & "°"

                        Dim symbole As String = "-"

                        ' Zone axes are labelled in angle brackets from the integer components.
                        ' The hexagonal system again puts a dot before the last index.
                        If (les_phases(0).SystemCrist = "Hexagonal") Then
                            'HEXA 4 index {1 -2 1 0}
                            symbole = "<" & la_dir_ZA_integer(i).X.ToString & " " & la_dir_ZA_integer(i).Y.ToString & "." & la_dir_ZA_integer(i).Z.ToString & ">"
                        Else
                            ' MILLER
                            symbole = "<" & la_dir_ZA_integer(i).X.ToString & " " & la_dir_ZA_integer(i).Y.ToString & " " & la_dir_ZA_integer(i).Z.ToString & ">"
                        End If

                        Dim gamma_demande As Single = 0.0
                        Dim kappa_demande As Single = 0.0
                        Dim alpha_demande As Single = 0.0
                        Dim beta_demande As Single = 0.0

                        ' These dashes never reach the screen: the display block after the
                        ' quadrants rewrites all four labels from the stored numbers. lbl_g keeps
                        ' the zone-axis symbol.
                        lbl_g.Text = symbole
                        lbl_ROT.Text = "-"
                        gamma_demande = 0.0
                        lbl_TILT.Text = "-"
                        kappa_demande = 0.0
                        lbl_ALPHA_ONLY.Text = "-"
                        alpha_demande = 0.0
                        lbl_BETA_ONLY.Text = "-"
                        beta_demande = 0.0

                        ' Zone-axis quadrants use the same arc starts and sweeps as the planes,
                        ' but their vertical lines run the other way. In double tilt they go
                        ' outward to the rim of the projection circle, and in alpha-only mode they
                        ' go in to the centre. Rotation is again checked against the beta limit
                        ' and tilt against the alpha limit. Only rotation and tilt are set here;
                        ' alpha and beta stay 0.
                        If (dx >= 0 And dy >= 0) Then

                            ' For a zone axis, double tilt offers only the rotation-plus-tilt
                            ' path. There is no beta-only arc and no alpha sampling.
                            If RB_Condition_Double_TILT.Checked Then
                                ' Worked limits: with a beta limit of 30 and an alpha limit of 20,
                                ' X = 25 and Y = −18 pass and show as 25° and 18° in the upper
                                ' right.
                                If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                    lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(Angulaires.X, 2)
                                    ' Upper-right double tilt for a zone axis keeps the rotation's
                                    ' sign and negates the tilt. Alpha-only mode below keeps both
                                    ' signs.
                                    lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(-Angulaires.Y, 2)
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0
                                    ' With R_spot = 175, a centre at y = 200 and the axis point
                                    ' 110 pixels out, the line runs from y = 90 up to the rim at y
                                    ' = 25.
                                    Dim offset_rot = 90 - Angulaires.X
                                    g_spottraj.DrawArc(penFamily, rect_traj, -offset_rot, -Angulaires.X)
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, -offset_rot, -Angulaires.X)
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))


                                End If
                            Else
                                'CASE ALPHA TILT ONLY
                                If Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                    ' Zone-axis alpha-only mode tests |Y|, unlike the plane
                                    ' blocks, which test only the upper bound. Rotation has no
                                    ' limit here, so any X passes.
                                    lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0

                                    Dim offset_rot = 90 - Angulaires.X
                                    g_spottraj.DrawArc(penFamily, rect_traj, -offset_rot, -Angulaires.X)
                                    ' The line goes inward here: with the numbers above, from y =
                                    ' 90 down to the centre at y = 200.
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, -offset_rot, -Angulaires.X)
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))

                                End If
                            End If

                        End If

                        If (dx >= 0 And dy <= 0) Then

                            If RB_Condition_Double_TILT.Checked Then
                                ' Lower right, double tilt: X = 25 and Y = −18 show as −25° and
                                ' −18°.
                                If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                    ' Lower-right: rotation is negated in both modes. Tilt keeps
                                    ' its sign in double tilt and is negated in alpha-only mode.
                                    lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(-Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0
                                    Dim offset_rot = 90 - Angulaires.X
                                    ' The arc starts at 90 − X and sweeps X to 90°. With X = 25 it
                                    ' runs from 65° to the bottom of the circle.
                                    g_spottraj.DrawArc(penFamily, rect_traj, offset_rot, (Angulaires.X))
                                    ' From the bottom of the axis point's circle out to the rim
                                    ' below: y = 310 to y = 375 for a 110-pixel radius, R_spot =
                                    ' 175 and a centre at y = 200.
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                End If
                            Else
                                'CASE ALPHA TILT ONLY
                                If Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                    ' Lower-right alpha-only mode: X = 25 and Y = −18 show as −25°
                                    ' and 18°.
                                    lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(-Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(-Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0

                                    Dim offset_rot = 90 - Angulaires.X
                                    g_spottraj.DrawArc(penFamily, rect_traj, offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))

                                End If
                            End If
                        End If

                        If (dx <= 0 And dy >= 0) Then

                            If RB_Condition_Double_TILT.Checked Then
                                ' Upper left, double tilt: X = 25 and Y = −18 show as −25° and
                                ' 18°.
                                If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                    ' Upper-left: rotation is negated in both modes. Tilt is
                                    ' negated in double tilt and keeps its sign in alpha-only
                                    ' mode.
                                    lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(-Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(-Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0
                                    Dim offset_rot = 90 - Angulaires.X
                                    ' With X = 25 the arc runs from 245° clockwise to 270°, the
                                    ' top. The line then goes out to the rim above.
                                    g_spottraj.DrawArc(penFamily, rect_traj, 180 + offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, 180 + offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot - R_spot))
                                End If
                            Else
                                'CASE ALPHA TILT ONLY
                                If Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then

                                    ' Upper-left alpha-only mode: X = 25 and Y = −18 show as −25°
                                    ' and −18°.
                                    lbl_ROT.Text = Math.Round(-Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(-Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0

                                    Dim offset_rot = 90 - Angulaires.X
                                    g_spottraj.DrawArc(penFamily, rect_traj, 180 + offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, 180 + offset_rot, (Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y), New PointF(Cx_spot, Cy_spot))
                                End If
                            End If
                        End If

                        If (dx <= 0 And dy <= 0) Then

                            If RB_Condition_Double_TILT.Checked Then
                                ' Lower left, double tilt: X = 25 and Y = −18 show as 25° and
                                ' −18°.
                                If Math.Abs(Angulaires.X) <= NUD_max_beta_tilt.Value And Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then
                                    ' Lower-left: rotation keeps its sign in both modes. Tilt
                                    ' keeps its sign in double tilt and is negated in alpha-only
                                    ' mode.
                                    lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0

                                    Dim offset_rot = 90 - Angulaires.X
                                    ' The arc starts at 90 + X and sweeps −X to 90°, the bottom.
                                    ' With X = 25 that is 115° back to 90°. The line then goes out
                                    ' to the rim below.
                                    g_spottraj.DrawArc(penFamily, rect_traj, 180 - offset_rot, -(Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, 180 - offset_rot, -(Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot + R_spot))
                                End If
                            Else
                                'CASE ALPHA TILT ONLY
                                If Math.Abs(Angulaires.Y) <= NUD_max_alpha_tilt.Value Then
                                    ' Lower-left alpha-only mode: X = 25 and Y = −18 show as 25°
                                    ' and 18°.
                                    lbl_ROT.Text = Math.Round(Angulaires.X, 2).ToString & "°"
                                    gamma_demande = Math.Round(Angulaires.X, 2)
                                    lbl_TILT.Text = Math.Round(-Angulaires.Y, 2).ToString & "°"
                                    kappa_demande = Math.Round(-Angulaires.Y, 2)
                                    lbl_ALPHA_ONLY.Text = "-"
                                    alpha_demande = 0.0
                                    lbl_BETA_ONLY.Text = "-"
                                    beta_demande = 0.0

                                    Dim offset_rot = 90 - Angulaires.X
                                    g_spottraj.DrawArc(penFamily, rect_traj, 180 - offset_rot, -(Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))
                                    g_spottraj.DrawArc(penFamily_traj, rect_traj, 180 - offset_rot, -(Angulaires.X))
                                    g_spottraj.DrawLine(penFamily_traj_ZA, New PointF(Cx_spot, rect_traj.Y + rect_traj.Height), New PointF(Cx_spot, Cy_spot))

                                End If
                            End If
                        End If

                        ' Same display rule as for planes: every value is negated when
                        ' CB_Cam_Above is checked. Alpha and beta are never set for a zone axis,
                        ' so they always read 0°.
                        If CB_Cam_Above.Checked Then
                            lbl_ROT.Text = (-gamma_demande).ToString & "°"
                            lbl_TILT.Text = (-kappa_demande).ToString & "°"
                            lbl_ALPHA_ONLY.Text = (-alpha_demande).ToString & "°"
                            lbl_BETA_ONLY.Text = (-beta_demande).ToString & "°"
                        Else
                            ' There is no dash check here, unlike the plane case. When no quadrant
                            ' test passes, rotation and tilt also print their stored 0, never a
                            ' dash.
                            lbl_ROT.Text = gamma_demande.ToString & "°"
                            lbl_TILT.Text = kappa_demande.ToString & "°"
                            lbl_ALPHA_ONLY.Text = alpha_demande.ToString & "°"
                            lbl_BETA_ONLY.Text = beta_demande.ToString & "°"
                        End If
                        Dim rect_select_spot As New RectangleF

                        ' Zone-axis markers use latailledir rather than dia_Spot for the disc; the
                        ' halo is again twice that size.
                        rect_select_spot.X = la_dir_ZA_PF.Item(i).X - latailledir / 2
                        rect_select_spot.Y = la_dir_ZA_PF.Item(i).Y - latailledir / 2
                        rect_select_spot.Width = latailledir
                        rect_select_spot.Height = latailledir

                        ' The halo is twice latailledir, the same 2:1 ratio as the plane marker.
                        Dim dia_Spot_symetrique As Single = latailledir * 2

                        Dim rect_select_spot_symetrique As New RectangleF

                        rect_select_spot_symetrique.X = la_dir_ZA_PF.Item(i).X - dia_Spot_symetrique / 2
                        rect_select_spot_symetrique.Y = la_dir_ZA_PF.Item(i).Y - dia_Spot_symetrique / 2
                        rect_select_spot_symetrique.Width = dia_Spot_symetrique
                        rect_select_spot_symetrique.Height = dia_Spot_symetrique

                        Using Br_halo As New SolidBrush(Color.FromArgb(96, Color.GhostWhite)), Br_disc As New SolidBrush(Color.GhostWhite)
                            g_spottraj.FillEllipse(Br_halo, rect_select_spot_symetrique)
                            g_spottraj.FillEllipse(Br_disc, rect_select_spot)
                        End Using

                        Dim spot_coord As New PointF(rect_select_spot.X + rect_select_spot.Width, rect_select_spot.Y + rect_select_spot.Height)
                        'TEXTE SPOT
                        Dim spot_family As New Font("Segoe UI", NUD_Text_size.Value, FontStyle.Bold)

                        Dim symbole_spot As String

                        If (les_phases(0).SystemCrist = "Hexagonal") Then
                            'HEXA 4 index {1 -2 1 0}
                            symbole_spot = "<" & la_dir_ZA_integer(i).X.ToString & la_dir_ZA_integer(i).Y.ToString & "." & la_dir_ZA_integer(i).Z.ToString & ">"
                        Else
                            ' MILLER
                            symbole_spot = "<" & la_dir_ZA_integer(i).X.ToString & la_dir_ZA_integer(i).Y.ToString & la_dir_ZA_integer(i).Z.ToString & ">"
                        End If
                        Dim Taille_family As SizeF
                        Taille_family = g_spottraj.MeasureString(symbole_spot, spot_family)
                        spot_family.Dispose()
                        If (dx >= 0 And dy >= 0) Then
                            Dim pos_texte As New PointF(rect_select_spot.X - Taille_family.Width, rect_select_spot.Y)
                        ElseIf (dx <= 0 And dy >= 0) Then

                            Dim pos_texte As New PointF(rect_select_spot.X + rect_select_spot.Width, rect_select_spot.Y + rect_select_spot.Height)
                        ElseIf (dx >= 0 And dy <= 0) Then

                            Dim pos_texte As New PointF(rect_select_spot.X - Taille_family.Width, rect_select_spot.Y - Taille_family.Height)

                        ElseIf (dx <= 0 And dy <= 0) Then
                            Dim pos_texte As New PointF(rect_select_spot.X, rect_select_spot.Y - Taille_family.Height)

                        End If

                        ' Only the first zone axis in range is handled.
                        za_trouve = True
                        Exit For
                    End If
                Next
            End If


            ' virtualselectOnPlan is local, so each move starts with no match. It turns True at
            ' the first plane hit, which also stops the refresh below from running again for later
            ' matches in the same move.
            Dim virtualselectOnPlan As Boolean = False
            ' Uses the raw event position, so this pass runs on every accepted move, whatever mode
            ' is selected and whether or not a search above found something.
            Dim pp As New Point(e.X, e.Y)
            Dim delta As Integer = 5

            ' Runs in every mode, zone-axis mode included, over the whole les_plans list. An empty
            ' list leaves virtualselectOnPlan False.
            For Each lepl As un_plan In les_plans

                ' Unlike the two-beam search above, this also tests PF_ptsym, so hovering either
                ' spot of a symmetric pair highlights the plane. Every matching plane is
                ' highlighted, not only the first, and planCourant ends as the last match in list
                ' order. The box is strictly under 5 pixels each way, as in the searches above.
                If (Math.Abs(pp.X - lepl.PF_pt1.X) < delta And Math.Abs(pp.Y - lepl.PF_pt1.Y) < delta) Or
                    (Math.Abs(pp.X - lepl.PF_ptsym.X) < delta And Math.Abs(pp.Y - lepl.PF_ptsym.Y) < delta) Then

                    ' A highlight left by another plane on the last move is wiped once.
                    If hoverOnBande And Not virtualselectOnPlan And Not lepl.Equals(planCourant) Then PB_KIKU.Refresh() : PB_Diff_Diag.Refresh()
                    virtualselectOnPlan = True

                    ' The highlight is drawn directly on PB_KIKU and PB_Diff_Diag. It lasts until
                    ' those boxes repaint, which the reset below forces with Refresh.
                    Dim g_FDP As Graphics = PB_KIKU.CreateGraphics()

                    ' g_FDP draws on PB_KIKU and g_diffdiag on PB_Diff_Diag. Each pair is created
                    ' and disposed within one match.
                    Dim g_diffdiag As Graphics = PB_Diff_Diag.CreateGraphics()
                    ' highlight_bande gets the PB_KIKU surface and highlight_spot the PB_Diff_Diag
                    ' surface. Both receive the plane object itself.
                    Me.highlight_bande(g_FDP, lepl)
                    Me.highlight_spot(g_diffdiag, lepl)
                    g_FDP.Dispose()
                    g_diffdiag.Dispose()
                    ' The family highlight goes onto the same pole-figure Graphics as the
                    ' trajectories, after them, so it is drawn on top.
                    Me.highlight_PF_family(g_spottraj, lepl)

                    ' planCourant and hoverOnBande persist across moves. The reset below relies on
                    ' hoverOnBande to know whether the other views still hold a highlight.
                    planCourant = lepl

                    hoverOnBande = True

                    ' The Bragg label follows the hovered plane and overwrites any value the
                    ' searches above wrote for this move.
                    bragg = BraggAngle(lepl.h_int, lepl.k_int, lepl.l_int, les_phases(0).latt_a, les_phases(0).Latt_b, les_phases(0).latt_c, les_phases(0).latt_al, les_phases(0).latt_be, les_phases(0).latt_ga, le_microscope.Beam_lambda_nm, les_phases(0).SystemCrist)

                    ' When the matched plane is the one the two-beam search found, the BraggAngle
                    ' arguments are the same as there, so the label keeps the same value.
                    lbl_braggg.Text = Math.Round(bragg, 2).ToString & "°"

                End If

            Next

            ' This reset runs once per move, after all planes are tested. If a hover was active
            ' and no plane is hit now, it refreshes the other views and clears the state. A
            ' Bragg value written for a hovered zone axis is kept.
            If hoverOnBande = True And Not virtualselectOnPlan Then
                If Not za_trouve Then lbl_braggg.Text = "-"
                ' Refresh repaints both views at once, which removes the highlight drawn on
                ' earlier moves through CreateGraphics.
                PB_KIKU.Refresh()
                PB_Diff_Diag.Refresh()
                ' With hoverOnBande False, the next plane hit draws its highlight without first
                ' refreshing the views, since they were just repainted.
                hoverOnBande = False
                planCourant = Nothing
            End If

            ' Disposes every pen and brush made at the top, plus the pole-figure Graphics. The
            ' Using brushes and the fonts were already released where they were used.
            For Each obj As IDisposable In New IDisposable() {penSelect, penSelect_sel, penSelect_sym, penFamily, penFamily_ZA, penSelect_traj, penSelect_sel_traj, penSelect_sym_traj, penFamily_traj, penFamily_traj_ZA, Br_spot, Br_spot_sel, Br_spot_sym, Br_traj, Br_traj_ZA, g_spottraj}
                obj.Dispose()
            Next

        Catch ex As Exception

        End Try


    End Sub


End Class

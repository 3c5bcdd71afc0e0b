Imports PureHDF
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Accord.Math

Partial Public Class TEM_Condition_2_Ondes
    Inherits Form


    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete AndAlso SelectedBand IsNot Nothing Then
            Bands.Remove(SelectedBand)
            SelectedBand = Nothing
            ActiveBand = Nothing
            Mode = EditMode.None
            PB_KIKU.Invalidate()
        End If
    End Sub

    Private Sub PB_KIKU_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_KIKU.MouseDown

        If RB_Indexation.Checked Then
            CurrentMouse = e.Location
            PB_KIKU.Focus()
            If Mode = EditMode.None Then

                ' *** Vérifier si le clic se fait sur la poignée de largeur d'une bande existante ***
                For Each b As Band In Bands
                    ' Width handles are tested before endpoints, so a width handle wins where the
                    ' two overlap within 8 px. Among bands, the first one in Bands order wins.
                    Dim wHandle = GetWidthHandle(b)
                    If Distance(e.Location, wHandle) < 8 Then
                        ActiveBand = b
                        SelectedBand = b            ' <-- sélection ajoutée
                        Mode = EditMode.MoveWidth
                        PB_KIKU.Invalidate()
                        Exit Sub
                    End If
                Next

                ' *** Vérifier si le clic se fait sur une extrémité ***
                For Each b As Band In Bands
                    If Distance(e.Location, b.P1) < 8 Then              ' Click sur P1
                        ActiveBand = b
                        SelectedBand = b            ' <-- sélection ajoutée
                        Mode = EditMode.MoveP1
                        PB_KIKU.Invalidate()
                        Exit Sub
                    ElseIf Distance(e.Location, b.P2) < 8 Then          ' Click sur P2
                        ActiveBand = b
                        SelectedBand = b            ' <-- sélection ajoutée
                        Mode = EditMode.MoveP2
                        PB_KIKU.Invalidate()
                        Exit Sub
                    End If
                Next

                ' Sinon, fall through pour créer une nouvelle bande (mode "CreatingP2")
            End If


            ' This runs only when no handle was hit, because every hit exits the sub. In
            ' CreatingP2 and CreatingWidth the hit tests are skipped, so a click near another band
            ' still completes the band being created.
            Select Case Mode
                Case EditMode.None
                    ' Créer une nouvelle bande uniquement si ce n'est pas sur une bande existante
                    ActiveBand = New Band()
                    ActiveBand.P1 = e.Location
                    ActiveBand.P2 = e.Location
                    ActiveBand.Width = 0
                    Bands.Add(ActiveBand)
                    SelectedBand = ActiveBand       ' <-- on peut directement sélectionner la nouvelle bande
                    Mode = EditMode.CreatingP2

                Case EditMode.CreatingP2
                    ActiveBand.P2 = e.Location
                    UpdateBandAngle(ActiveBand)
                    Mode = EditMode.CreatingWidth

                Case EditMode.CreatingWidth
                    ' Validation de la largeur
                    Dim nx As Single = -Math.Sin(ActiveBand.AngleRad)
                    Dim ny As Single = Math.Cos(ActiveBand.AngleRad)
                    ' Width is the signed distance from P1 along the band normal (−sin, cos).
                    ' Example: at angle 0 the normal is (0, 1), so a click 10 px below P1 gives
                    ' +10 and a click 10 px above gives −10.
                    ActiveBand.Width = (e.X - ActiveBand.P1.X) * nx + (e.Y - ActiveBand.P1.Y) * ny
                    Mode = EditMode.None
                    ActiveBand = Nothing
            End Select

            PB_KIKU.Invalidate()
        Else
            ' The click position is snapped to a zone-axis intersection when it falls within a 10
            ' px box around one. The rotation below is then computed for the exact intersection.
            Dim sample As New PointF
            sample.X = e.X
            sample.Y = e.Y
            Dim g As Graphics = PB_KIKU.CreateGraphics
            Dim ellipseSize As Single = 16 / 1
            If RB_ZONES_AXIS.Checked = True Then
                For Each intersect As intersection_bande In intersections
                    If Math.Abs(e.X - intersect.position.X) < 10 And (Math.Abs(e.Y - intersect.position.Y) < 10) Then
                        sample.X = intersect.position.X
                        sample.Y = intersect.position.Y
                        Dim label As String
                        ' The indices are joined without separators, so (1, −1, 0) gives "<1-10>".
                        label = "<" + intersect.prodX.ToString + intersect.prodY.ToString + intersect.prodZ.ToString + ">"
                        g.FillEllipse(Brushes.GhostWhite, intersect.position.X - ellipseSize / 2, intersect.position.Y - ellipseSize / 2, ellipseSize, ellipseSize)
                        Using f As New Font("Arial", 12, FontStyle.Bold)
                            g.DrawString("<" + intersect.prodX.ToString + intersect.prodY.ToString + intersect.prodZ.ToString + ">", f, Brushes.GhostWhite, intersect.position.X + ellipseSize / 2, intersect.position.Y - ellipseSize / 2)
                        End Using
                        lbl_g.Text = label

                        Exit For
                    End If
                Next
            End If
            g.Dispose()

            If to_us = True Then
                calcul_rot_from_click(sample, True)
            End If

        End If


    End Sub

    Private Sub calcul_rot_from_click(mousepos As PointF, applyrot As Boolean)
        Dim rot_tilt As New PointF
        Dim rot As Single
        Dim tilt As Single


        If RB_Condition_ROTATION_TILT.Checked = True Then
            rot_tilt = ComputeRotTiltFromScreenClick(mousepos.X, mousepos.Y)
            ' In rotation-tilt mode the displayed rotation is 90° minus the azimuth, and the tilt
            ' is negated. The labels are rounded to 2 decimals, but the NumericUpDowns receive the
            ' unrounded values.
            rot = 90 - Math.Round(rot_tilt.X, 2)
            tilt = -Math.Round(rot_tilt.Y, 2)
            If applyrot = True Then
                ' active_interface is cleared while both values are written, so handlers gated by
                ' it do not redraw between the two assignments. One redraw_all follows at the end.
                active_interface = False
                NUD_rot_ini.Value = 90 - rot_tilt.X
                NUD_tilt_ini.Value = -rot_tilt.Y
                active_interface = True
            End If
        Else
            ' The X/Y solver returns (about X, about Y), so NUD_rot_ini receives the negated Y
            ' rotation and NUD_tilt_ini the negated X rotation.
            rot_tilt = ComputeTiltX_TiltY_FromScreenClick(mousepos.X, mousepos.Y)
            rot = Math.Round(-rot_tilt.Y, 2)
            tilt = Math.Round(-rot_tilt.X, 2)
            If applyrot = True Then
                active_interface = False
                NUD_rot_ini.Value = -rot_tilt.Y
                NUD_tilt_ini.Value = -rot_tilt.X
                active_interface = True
            End If

        End If

        ' A camera above the specimen flips only the sign of the labels. The values written to the
        ' NumericUpDowns are not flipped.
        If CB_Cam_Above.Checked = True Then
            lbl_ROT.Text = (-rot).ToString & "°"
            lbl_TILT.Text = (-tilt).ToString & "°"
        Else
            lbl_ROT.Text = (rot).ToString & "°"
            lbl_TILT.Text = (tilt).ToString & "°"
        End If

        ' Hover calls pass applyrot = False. They only refresh the labels, and never move the
        ' holder or redraw.
        If applyrot = True Then
            Me.redraw_all()
        End If
    End Sub


    ''' <summary>
    ''' Screen offsets are taken from the pattern centre, with Y pointing up, and divided by the
    ''' detector distance in pixels. This gives the gnomonic direction (xs/dd, ys/dd, 1), and dd
    ''' must be non-zero. The result is (rotation about X, rotation about Y), with Y solved first.
    ''' </summary>
    Public Function ComputeTiltX_TiltY_FromScreenClick(sx As Single, sy As Single) As PointF
        Dim ResultX As Double = 0.0
        Dim ResultY As Double = 0.0

        ' 1) Coordonnées écran
        Dim dd As Double = le_microscope.DD_pos_interface_pixels
        Dim xp As Double = le_microscope.PCX_pos_interface_pixels
        Dim yp As Double = le_microscope.PCY_pos_interface_pixels
        Dim xs As Double = sx - xp
        Dim ys As Double = yp - sy
        Dim xs_ds As Double = xs / dd
        Dim ys_ds As Double = ys / dd

        ' 2) Direction caméra -> point
        Dim dx As Double = xs_ds
        Dim dy As Double = ys_ds
        Dim dz As Double = 1.0
        Dim norm As Double = Math.Sqrt(dx * dx + dy * dy + dz * dz)
        dx /= norm
        dy /= norm
        dz /= norm


        ' ================================
        ' ======== Microscope =============
        ' ================================

        ' -------- 3) Rotation autour de Y (ResultY) --------
        ' Projection en X-Z
        Dim theta As Double = Math.Atan2(dx, dz)
        Dim cosT As Double = Math.Cos(theta)
        Dim sinT As Double = Math.Sin(theta)

        ' On "annule" X :
        '   newZ = sinT*dx + cosT*dz   (> 0)
        ' => ResultY (en degrés) = theta * (180/PI)
        ResultY = theta * 180.0 / Math.PI

        ' -------- 4) Rotation autour de X (ResultX) --------
        ' Projection en Y-Z, après la rotation autour de Y
        Dim dy_rot As Double = dy
        ' Because theta = Atan2(dx, dz), dz_rot equals √(dx² + dz²) ≥ 0. The X angle below
        ' therefore stays within ±90°. Example: a click at (dd, 0) from the centre gives ResultY =
        ' 45° and ResultX = 0°.
        Dim dz_rot As Double = sinT * dx + cosT * dz

        ' => ResultX doit mettre le vecteur vers Z+
        ' => Ici on lui trouve le signe opposé.
        ResultX = -Math.Atan2(dy_rot, dz_rot) * 180.0 / Math.PI

        Return New PointF(CSng(ResultX), CSng(ResultY))

    End Function


    ''' <summary>
    ''' The tilt about X is solved before the tilt about Y, in the reverse order of
    ''' ComputeTiltX_TiltY_FromScreenClick.
    ''' </summary>
    Public Function ComputeTiltX_TiltY_FromScreenClick_X_puis_Y(sx As Single, sy As Single) As PointF


        Dim ResultX As Double = 0.0
        Dim ResultY As Double = 0.0

        ' 1) Coordonnées écran
        Dim dd As Double = le_microscope.DD_pos_interface_pixels
        Dim xp As Double = le_microscope.PCX_pos_interface_pixels
        Dim yp As Double = le_microscope.PCY_pos_interface_pixels
        Dim xs As Double = sx - xp
        Dim ys As Double = yp - sy
        Dim xs_ds As Double = xs / dd
        Dim ys_ds As Double = ys / dd

        ' 2) Direction caméra -> point
        Dim dx As Double = xs_ds
        Dim dy As Double = ys_ds
        Dim dz As Double = 1.0
        Dim magn As Single = 1 / Math.Sqrt(1 + dx * dx + dy * dy)
        Dim dx1 As Single = dx * magn
        Dim dy1 As Single = dy * magn

        dx = dx1
        dy = dy1
        dz = magn

        ' ================================
        ' ======== Microscope =============
        ' ================================

        ' -------- 3) Rotation autour de X (ResultX) --------
        ' Projection en Y-Z
        Dim theta As Double = Math.Atan2(dy, dz)
        Dim cosT As Double = Math.Cos(theta)
        Dim sinT As Double = Math.Sin(theta)
        Dim dy0 As Double = dx
        Dim dz0 As Double = sinT * dy + cosT * dz

        ' -------- 4) Rotation autour de Y (ResultY) --------
        Dim phi As Double = -Math.Atan2(dy0, dz0)

        ResultX = theta * 180.0 / Math.PI
        ResultY = phi * 180.0 / Math.PI

        Return New PointF(CSng(ResultX), CSng(ResultY))
    End Function

    ''' <summary>
    ''' This variant reads the pattern centre and distance from the NumericUpDowns as fractions of
    ''' the picture box, not from le_microscope. Its result order is (rotation about X, rotation
    ''' about Y), in degrees.
    ''' </summary>
    Public Function ComputeTiltX_TiltY_FromScreenClick_Gnomonic(sx As Single, sy As Single) As PointF
        ' 1) Convertir les NumericUpDown en double
        Dim xpo As Double = Convert.ToDouble(NUD_PCX.Value)
        Dim ypo As Double = Convert.ToDouble(NUD_PCY.Value)
        Dim alpha As Double = Convert.ToDouble(NUD_dd.Value)

        ' 2) Coordonnées pixels
        Dim Sensor_width_pix As Double = 100.0 * alpha * PB_KIKU.Height
        Dim xp As Double = xpo * PB_KIKU.Width
        Dim yp As Double = ypo * PB_KIKU.Height

        Dim dxPix As Double = sx - xp
        Dim dyPix As Double = sy - yp

        ' 3) Conversion en unités normalisées
        Dim dx As Double = (dxPix) / Sensor_width_pix
        Dim dy As Double = (-dyPix) / Sensor_width_pix

        ' ============================================================
        ' ================= Détail mathématique ======================
        ' ============================================================

        ' Longueur r = sqrt(dx^2 + dy^2)
        Dim rr As Double = Math.Sqrt(dx * dx + dy * dy)

        ' Cas r = 0 => résultat nul
        If Math.Abs(dxPix) < 0.000000000001 AndAlso Math.Abs(dyPix) < 0.000000000001 Then
            Return New PointF(0S, 0S)
        End If

        '##############################################################
        '########### ROTATION DANS G en convention KUNIN ############
        '##############################################################
        ' O_1 = arctan(1/r), Omega_1 = arctan2(dy, dx)
        Dim O1 As Double
        If rr <= 0.0 Then
            O1 = 0.0
        Else
            ' O1 = atan(1/r), so r = 1 gives 45° and larger r gives smaller angles.
            O1 = Math.Atan(1.0 / rr)
        End If
        Dim X As Double = Math.Sin(O1) * Math.Cos(Math.Atan2(dy, dx))
        Dim Y As Double = Math.Sin(O1) * Math.Sin(Math.Atan2(dy, dx))
        Dim Z As Double = Math.Cos(O1)

        '########################################################
        '########### Microscope X_R = [X, Y, Z]Transpose #########
        '########################################################

        ' normalisation
        Dim normeX_R As Double = Math.Sqrt(X * X + Y * Y + Z * Z)
        If normeX_R <= 0.0 Then
            Return New PointF(0S, 0S)
        End If
        X /= normeX_R
        Y /= normeX_R
        Z /= normeX_R

        ' theta2 = arctan2(Y, Z) : rotation autour de l'axe X
        Dim theta2 As Double = Math.Atan2(Y, Z)
        Dim cosT As Double = Math.Cos(theta2)
        Dim sinT As Double = Math.Sin(theta2)
        ' newZ = sinT * Y + cosT * Z  (doit être > 0)
        Dim newZ As Double = Y * sinT + Z * cosT

        ' Rotation autour de Y : -arctan2(X, newZ)
        ' Convertir en degrés

        Dim dx0 As Double = -Math.Atan2(X, newZ) * 180 / Math.PI
        Dim dy0 As Double = theta2 * 180 / Math.PI

        ' Retourner en degrés
        Return New PointF(
            CSng(dy0),
            CSng(dx0)
            )
    End Function

    ''' <summary>
    ''' Returns (rotation about Z, tilt about Y) in degrees for the holder that moves the clicked
    ''' direction onto the optical axis. For example, a click one dd to the right of the pattern
    ''' centre gives direction (1, 0, 1)/√2. That yields angle 0 and tilt −45°, which
    ''' calcul_rot_from_click shows as rot 90°, tilt 45°.
    ''' </summary>
    Public Function ComputeRotTiltFromScreenClick(sx As Single, sy As Single) As PointF
        ' On retourne un PointF(angleDeg, tiltDeg)
        ' ResultAngle = rotation autour de l'axe Z
        ' ResultTilt  = rotation autour de l'axe Y

        Dim ResultAngle, ResultTilt As Single

        Dim dd As Double = le_microscope.DD_pos_interface_pixels
        Dim xp As Double = le_microscope.PCX_pos_interface_pixels
        Dim yp As Double = le_microscope.PCY_pos_interface_pixels
        Dim xs As Single = sx - xp
        Dim ys As Single = yp - sy


        ' Si on clique exactement au centre => aucune rotation
        If Math.Abs(xs) < 0.000001F AndAlso Math.Abs(ys) < 0.000001F Then
            ResultAngle = 0.0
            ResultTilt = 0.0
            Return New PointF(ResultAngle, ResultTilt)
        End If
        ' 2) Convertir en unités normalisées
        Dim xs_ds As Single = xs / dd
        Dim ys_ds As Single = ys / dd
        Dim dx As Single = xs_ds
        Dim dy As Single = ys_ds

        ' 3) On considère la caméra à z=1.
        ' Direction caméra -> point
        '  => (dx, dy, dz) = xs_ds, ys_ds, 1.0

        ' 4) On normalise : magn est la composante Z normalisée
        Dim magn As Single = 1 / Math.Sqrt(1 + dx * dx + dy * dy)

        dx *= magn
        dy *= magn

        ' On garde la composante Z positive
        If magn < 0 Then
            dx = -dx
            dy = -dy
            magn = Math.Abs(magn)
        End If

        ' Maintenant, on travaille dans le repère microscope.
        ' Objectif : trouver une rotation R telle que R * (dx, dy, dz) = (0, 0, +1).
        ' -- ROTATION B dans Z : ResultAngle = rotation autour de l'axe Z
        '   Appliquer Rz(-ResultAngle)
        Dim angleRad As Single = Math.Atan2(dy, dx)
        ' The angle comes from Atan2 in Single precision, so it already lies in ]-180, 180]. The
        ' wrap checks below only guard rounding at the borders.
        ResultAngle = angleRad * 180.0F / Math.PI

        Dim cosB As Single = Math.Cos(-angleRad)
        Dim sinB As Single = Math.Sin(-angleRad)

        '  newX = cosB*dx - sinB*dy
        Dim newX As Single = dx * cosB - dy * sinB

        ' 5) Orienter ce vecteur vers +Z via rotation autour de l'axe Y
        ResultTilt = CSng(-Math.Atan2(newX, magn)) * 180.0F / Math.PI

        ' Ramener les angles dans ]-180, 180]
        If ResultAngle > 180 Then
            ResultAngle -= 360
        End If
        If ResultAngle <= -180 Then
            ResultAngle += 360
        End If

        If ResultTilt > 180 Then
            ResultTilt -= 360
        End If
        If ResultTilt <= -180 Then
            ResultTilt += 360
        End If

        Return New PointF(ResultAngle, ResultTilt)
    End Function

    Private Sub PB_KIKU_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_KIKU.MouseMove
        If RB_Indexation.Checked Then
            CurrentMouse = e.Location
            ' This Exit Sub leaves the whole handler, so the two-beam and zone-axis hover code
            ' below is skipped whenever indexation is on and no band is being edited.
            If ActiveBand Is Nothing Then Exit Sub
            Select Case Mode
                Case EditMode.CreatingP2
                    ActiveBand.P2 = CurrentMouse
                    UpdateBandAngle(ActiveBand)

                Case EditMode.CreatingWidth, EditMode.MoveWidth
                    Dim nx As Single = -Math.Sin(ActiveBand.AngleRad)
                    Dim ny As Single = Math.Cos(ActiveBand.AngleRad)
                    ActiveBand.Width = (CurrentMouse.X - ActiveBand.P1.X) * nx + (CurrentMouse.Y - ActiveBand.P1.Y) * ny

                Case EditMode.MoveP1
                    ActiveBand.P1 = CurrentMouse
                    UpdateBandAngle(ActiveBand)

                Case EditMode.MoveP2
                    ActiveBand.P2 = CurrentMouse
                    UpdateBandAngle(ActiveBand)

            End Select
            PB_KIKU.Invalidate()

        End If

        If RB_TWO_BEAMS.Checked = True Then
            '-----------------enlever la surbrillance des bandes---------------------------------
            Dim mouse As New Point(e.X, e.Y)
            ' Détecter quelle bande est survolée
            Dim bandeDetectee As Boolean = False

            ' Every plane within 10 px is highlighted and planCourant ends as the last one hit.
            ' A highlight left by another band on the last move is wiped once, before the first hit.
            For Each b As un_plan In les_plans

                ' 1) Distance au segment central
                Dim distCentral As Double = DistancePointToSegment(mouse, b.pt1, b.pt2)


                ' Si dans les deux cas la souris est dans un "rectangle" de largeur 10,
                ' on définit un hit-test simple (vous pouvez plutôt stocker un rectangle et faire un Contains).
                If distCentral < 10 Then
                    If hoverOnBande And Not bandeDetectee And Not b.Equals(planCourant) Then PB_FDP.Refresh() : PB_KIKU.Refresh() : PB_Diff_Diag.Refresh()
                    bandeDetectee = True

                    ' Drawing made through CreateGraphics is not kept, so the next repaint of
                    ' these boxes erases the highlight.
                    Dim g As Graphics = PB_KIKU.CreateGraphics()
                    Dim g2 As Graphics = PB_FDP.CreateGraphics()
                    Dim g3 As Graphics = PB_Diff_Diag.CreateGraphics()
                    highlight_bande(g, b)
                    highlight_spot(g3, b)
                    highlight_PF(g2, b)
                    g.Dispose()
                    g2.Dispose()
                    g3.Dispose()
                    planCourant = b
                    hoverOnBande = True

                    ' The Bragg angle always uses the first phase, so les_phases must hold at
                    ' least one entry.
                    bragg = BraggAngle(b.h_int, b.k_int, b.l_int, les_phases(0).latt_a, les_phases(0).Latt_b, les_phases(0).latt_c, les_phases(0).latt_al, les_phases(0).latt_be, les_phases(0).latt_ga, le_microscope.Beam_lambda_nm, les_phases(0).SystemCrist)
                    lbl_braggg.Text = Math.Round(bragg, 2).ToString & "°"


                    Dim mousse As New PointF(CSng(mouse.X), CSng(mouse.Y))
                    If to_us = True Then
                        calcul_rot_from_click(mousse, False)
                    End If

                End If

            Next
            ' The views are cleared once per move, when no band is hit.
            If hoverOnBande And Not bandeDetectee Then
                lbl_braggg.Text = "-"
                PB_FDP.Refresh()
                PB_KIKU.Refresh()
                PB_Diff_Diag.Refresh()
                hoverOnBande = False
                planCourant = Nothing
            End If

        End If

        If RB_ZONES_AXIS.Checked = True Then
            '-----------------enlever la surbrillance des bandes---------------------------------
            Dim ellipseSize As Single = 16 / 1
            Dim bandeDetectee As Boolean = False
            For Each intersect As intersection_bande In intersections
                If Math.Abs(e.X - intersect.position.X) < 10 And (Math.Abs(e.Y - intersect.position.Y) < 10) Then
                    bandeDetectee = True

                    Dim g As Graphics = PB_KIKU.CreateGraphics()
                    Dim g3 As Graphics = PB_Diff_Diag.CreateGraphics()
                    Dim g2 As Graphics = PB_FDP.CreateGraphics()
                    Dim couleur As Color = Color.OrangeRed
                    ' The point is drawn only on entering it. While hoverOnPoint stays True,
                    ' moving over the same point does not redraw.
                    If hoverOnPoint = False Then
                        Dim grosse As Double = le_microscope.DD_pos_interface_pixels
                        Dim xp As Double = le_microscope.PCX_pos_interface_pixels
                        Dim yp As Double = le_microscope.PCY_pos_interface_pixels
                        Dim pen As New Pen(Brushes.Lime, 2)
                        pen.DashStyle = Drawing2D.DashStyle.Dash
                        Dim alpha As Integer = (255) * (1 - NUD_zone_trans.Value / 100)
                        ' With a double-tilt holder, a zone axis is reachable (lime) inside a
                        ' rectangle of ±tan(max alpha)·dd·width in X and ±tan(max beta)·dd·width
                        ' in Y around the centre. Example: 30°, dd 0.5 and width 600 give about
                        ' 173 px. With rotation-tilt, a circle of radius tan(max alpha)·dd·width
                        ' is used.
                        If RB_Condition_Double_TILT.Checked = True Then
                            Dim maxalpha_rad As Single = NUD_max_alpha_tilt.Value * Math.PI / 180
                            Dim maxbeta_rad As Single = NUD_max_beta_tilt.Value * Math.PI / 180
                            Dim distalpha As Single = Math.Tan(maxalpha_rad) * NUD_dd.Value * PB_KIKU.Width
                            Dim distbeta As Single = Math.Tan(maxbeta_rad) * NUD_dd.Value * PB_KIKU.Width
                            If intersect.position.X > xp - distalpha And intersect.position.X < xp - distalpha + 2 * distalpha _
                                And intersect.position.Y > yp - distbeta And intersect.position.Y < yp - distbeta + 2 * distbeta Then
                                couleur = Color.Lime
                            End If
                        Else
                            Dim diste As Single
                            Dim distalpha As Single
                            Dim maxalpha_rad As Single = NUD_max_alpha_tilt.Value * Math.PI / 180
                            distalpha = Math.Tan(maxalpha_rad) * NUD_dd.Value * PB_KIKU.Width
                            diste = Math.Sqrt((xp - intersect.position.X) ^ 2 + (yp - intersect.position.Y) ^ 2)
                            If diste < distalpha Then
                                couleur = Color.Lime
                            End If


                        End If

                        For Each b As un_plan In les_plans
                            ' The intersection is rounded to whole pixels before the 10 px
                            ' distance test.
                            Dim pt_intersect As New Point(intersect.position.X, intersect.position.Y)
                            ' Distance au segment entre pt1 et pt2

                            Dim distCentral As Double = DistancePointToSegment(pt_intersect, b.pt1, b.pt2)


                            ' Si dans les deux cas la souris est dans un "rectangle" de largeur 10,
                            ' on définit un hit-test simple (vous pouvez plutôt stocker un rectangle et faire un Contains).
                            If distCentral < 10 Then
                                bandeDetectee = True

                                highlight_bande(g, b)
                                highlight_spot(g3, b)
                                highlight_PF(g2, b)
                                planCourant = b
                                hoverOnBande = True

                            End If

                        Next
                        Dim texte As String
                        texte = "<" + intersect.prodX.ToString + intersect.prodY.ToString + intersect.prodZ.ToString + ">"
                        Using br As New SolidBrush(couleur), f As New Font("Arial", 12, FontStyle.Bold)
                            g.FillEllipse(br, intersect.position.X - ellipseSize / 2, intersect.position.Y - ellipseSize / 2, ellipseSize, ellipseSize)

                            g.DrawString(texte, f, br, intersect.position.X + ellipseSize / 2, intersect.position.Y - ellipseSize / 2)
                        End Using
                        pen.Dispose()
                        lbl_g.Text = texte
                        Dim mousse As New PointF(intersect.position.X, intersect.position.Y)
                        If to_us = True Then
                            calcul_rot_from_click(mousse, False)
                        End If

                        hoverOnPoint = True
                        g.Dispose()
                        g2.Dispose()
                        g3.Dispose()
                        Exit For

                    End If
                    g.Dispose()
                    g2.Dispose()
                    g3.Dispose()

                ElseIf hoverOnPoint And Not bandeDetectee Then
                        lbl_g.Text = "-"
                        PB_Diff_Diag.Refresh()
                        PB_FDP.Refresh()
                        PB_KIKU.Refresh()
                        hoverOnPoint = False


                End If

            Next

        End If

    End Sub
    ''' <summary>
    ''' The projection parameter is clamped to [0, 1], so points beyond an end are measured to that
    ''' end. Example: A(0,0), B(10,0), P(15,3) gives t = 1.5, clamped to 1, so the distance is √34 ≈
    ''' 5.83.
    ''' </summary>
    Public Function DistancePointToSegment(p As Point, a As PointF, b As PointF) As Double
        ' Éclatement des coordonnées pour éviter toute ambiguïté entre X et Y
        Dim xA As Single = a.X
        Dim yA As Single = a.Y
        Dim xB As Single = b.X
        Dim yB As Single = b.Y
        Dim xP As Integer = p.X
        Dim yP As Integer = p.Y

        ' Vecteur AB
        Dim dxAB As Single = xB - xA
        Dim dyAB As Single = yB - yA
        ' Vecteur AP
        Dim dxAP As Single = xP - xA
        Dim dyAP As Single = yP - yA

        ' Carré de la longueur de AB
        Dim ab2 As Single = dxAB * dxAB + dyAB * dyAB

        ' Si les deux points A et B sont confondus,
        ' la distance est simplement la distance AP.
        If ab2 = 0 Then
            Return Math.Sqrt(dxAP * dxAP + dyAP * dyAP)
        End If

        ' Calcul du paramètre t (projection du point P sur la droite AB)
        Dim t As Single = (dxAP * dxAB + dyAP * dyAB) / ab2

        ' Contrainte t entre 0 et 1 pour rester dans le segment
        t = Math.Max(0, Math.Min(1, t))

        ' Coordonnées du projeté
        Dim xProj As Single = xA + t * dxAB
        Dim yProj As Single = yA + t * dyAB

        ' Vecteur projeté->P
        Dim dxProjP As Single = xP - xProj
        Dim dyProjP As Single = yP - yProj

        ' Distance euclidienne
        Return Math.Sqrt(dxProjP * dxProjP + dyProjP * dyProjP)
    End Function

    Private Sub btn_reset_tilts_Click(sender As Object, e As EventArgs) Handles btn_reset_tilts.Click
        active_interface = False
        NUD_rot_ini.Value = 0
        NUD_tilt_ini.Value = 0
        active_interface = True
        Me.redraw_all()
    End Sub

    Private Sub TEM_Condition_2_Ondes_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub resize_window()
        ' The three panels share the form width equally after 41 px of margins. Example: a width
        ' of 1241 gives 400 px each, placed with 6 px gaps.
        Panel_PF.Size = New Size((Me.Width - 41) / 3, Me.Height - 410)
        Panel_kikuchi.Size = New Size((Me.Width - 41) / 3, Me.Height - 410)
        Panel_Spots.Size = New Size((Me.Width - 41) / 3, Me.Height - 410)
        Panel_PF.Location = New Point(6, Panel_PF.Location.Y)
        Panel_kikuchi.Location = New Point(6 + Panel_PF.Width + 6, Panel_kikuchi.Location.Y)
        Panel_Spots.Location = New Point(6 + Panel_PF.Width + 6 + Panel_Spots.Width + 6, Panel_Spots.Location.Y)

    End Sub

    Private Sub TEM_Condition_2_Ondes_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Me.resize_window()
        Public_Functions.resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)
        redraw_all()
        Return

    End Sub

    Private Sub NUD_Sample_Detector_mm_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Sample_Detector_mm.ValueChanged, NUD_Detector_Width_mm.ValueChanged, NUD_Detector_Height_mm.ValueChanged, NUD_Detecteur_Width_Resolution_pixels.ValueChanged, NUD_Detecteur_Height_Resolution_pixels.ValueChanged, NUD_Beam_Magnification.ValueChanged
        Try
            Dim dist_sd_mm As Single = Convert.ToSingle(NUD_Sample_Detector_mm.Value)
            ' NUD_dd is the sample-to-detector distance in detector widths. Example: 100 mm / 50
            ' mm = 2. A zero width gives an infinite Single, and that value, like any out of the
            ' control's range, throws and is swallowed, so NUD_dd keeps its old value.
            NUD_dd.Value = dist_sd_mm / Convert.ToSingle(NUD_Detector_Width_mm.Value)
        Catch ex As Exception
        End Try

        If active_interface = True Then
            redraw_all()
        End If

    End Sub

    Private Sub PB_Diff_Diag_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_Diff_Diag.MouseDown

    End Sub
    Public Function CalculateHKLFromTEM(X As Double, Y As Double, scaling As Double,
                                    a_lat As Double, b_lat As Double, c_lat As Double) As vecteur
        ' Normalisation des coordonnées selon l'échelle (scaling)
        Dim x_norm As Double = X / scaling
        Dim y_norm As Double = -Y / scaling  ' Inverser l'axe Y pour correspondre à la direction dans TEM
        Dim z_norm As Double = 1.0  ' Distance focale fixée arbitrairement à 1
        Dim norm As Double = Math.Sqrt(x_norm * x_norm + y_norm * y_norm + z_norm * z_norm)
        ' Calcul des indices cristallographiques hkl sans normalisation uniforme
        Dim h As Double = x_norm / (2 * Math.PI / a_lat)
        Dim k As Double = y_norm / (2 * Math.PI / b_lat)
        Dim l As Double = z_norm / (2 * Math.PI / c_lat)

        ' Retourner les indices hkl non normalisés
        Dim vector_h3 As vecteur
        vector_h3.X = h
        vector_h3.Y = k
        vector_h3.Z = l
        Return vector_h3


    End Function

    ''' <summary>
    ''' A zero vector comes back as (0, 0, 0) instead of NaN.
    ''' </summary>
    Private Function Normalize(v As Double()) As Double()
        Dim norm As Double = Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
        If norm = 0 Then
            Return New Double(2) {}
        End If
        Return New Double() {v(0) / norm, v(1) / norm, v(2) / norm}
    End Function

    ''' <summary>
    ''' The band is where the plane through the origin with normal nLab meets the screen plane z =
    ''' L. Its ends are placed at x = ±pbWidth/2 around PCX, with screen Y inverted. Example: n =
    ''' (0, 0.707, 0.707) and L = 100 give y = −100, drawn 100 px below PCY.
    ''' </summary>
    Private Function ComputeBandLine(nLab As Double(),
                                 PCX As Single, PCY As Single,
                                 L As Double,
                                 pbWidth As Integer, pbHeight As Integer) As PointF()

        ' nLab = le normal (looking direction) en coordonnées LAB
        ' PCX, PCY = centre TEM (en pixels) => c'est un point sur la bande (intersection avec l'axe)
        ' L = distance focale (normally 100.0)
        ' pbWidth, pbHeight = dimension du PictureBox ou de la zone d'affichage

        ' 1) récupère les composantes du normal
        Dim nx = nLab(0)
        Dim ny = nLab(1)
        Dim nz = nLab(2)

        ' 2) Pour tracer la bande "en entier", on impose une large distance X dans le repère local
        '    car la direction du plan TEM a été normalisée "à 1", tandis que la bande est tracée
        '    dans le plan z=L. Cela peut créer une "translation" semble-t-il si on ne tient pas 
        '    compte de cette longueur. Dans ce cas, on place la bande "suffisamment loin"en X.
        Dim halfWidth2 = pbWidth / 2.0
        Dim xLeft = 0 - halfWidth2
        Dim xRight = 0 + halfWidth2

        ' 3) Si ny != 0, on a : 
        '      x*nx + y*ny + z*nz = 0
        '    => y = - (x*nx + z*nz) / ny
        Dim Result(1) As PointF

        If Math.Abs(ny) > 0.000000001 Then
            Dim yLeft = -(xLeft * nx + L * nz) / ny
            Dim yRight = -(xRight * nx + L * nz) / ny

            ' 4) On retourne les 2 points, en ajoutant PCX, PCY pour recentrer sur le PB
            Result(0) = New PointF(CSng(PCX + xLeft), CSng(PCY - yLeft))
            Result(1) = New PointF(CSng(PCX + xRight), CSng(PCY - yRight))

        Else
            ' 5) Si ny = 0, cela signifie que le normal n'a pas de composante Y => la bande est verticale.
            '    => pour cette version simple, on gère rapidement : 
            '        - si nx == 0 => bande dégénérée
            '        - sinon => x0 = - nz/nx * L => bande verticale x = PCX + x0
            If Math.Abs(nx) < 0.000000001 Then
                ' => "bande" dégénérée => On retourne 2 points hors de l'affichage
                Result(0) = New PointF(-10000, -10000)
                Result(1) = New PointF(-10001, -10001)
                Return Result
            End If
            Dim x0 = -(L * nz) / nx
            Dim yTop As System.Single = CSng(0)
            Dim yBottom As System.Single = CSng(pbHeight)

            ' La recentrage sur PCX, PCY
            Result(0) = New PointF(CSng(PCX + x0), yTop)
            Result(1) = New PointF(CSng(PCX + x0), yBottom)

        End If
        Return Result

    End Function

    ''' <summary>
    ''' This intersects infinite lines, not segments. Parallel lines return NaN, which callers must
    ''' test for.
    ''' </summary>
    Private Function IntersectLines(lineA As PointF(), lineB As PointF()) As PointF
        Dim a1 = lineA(0)
        Dim a2 = lineA(1)
        Dim b1 = lineB(0)
        Dim b2 = lineB(1)
        Dim x1 As Double = a1.X
        Dim y1 As Double = a1.Y
        Dim x2 As Double = a2.X
        Dim y2 As Double = a2.Y
        Dim x3 As Double = b1.X
        Dim y3 As Double = b1.Y
        Dim x4 As Double = b2.X
        Dim y4 As Double = b2.Y

        ' Determinant
        Dim denom As Double = ((x1 - x2) * (y3 - y4)) - ((y1 - y2) * (x3 - x4))
        If Math.Abs(denom) < 0.000000001 Then
            ' Lignes parallèles
            Return New PointF(Single.NaN, Single.NaN)
        End If

        Dim num1 As Double = ((x1 * y2) - (y1 * x2)) * (x3 - x4) - (x1 - x2) * ((x3 * y4) - (y3 * x4))
        Dim num2 As Double = ((x1 * y2) - (y1 * x2)) * (y3 - y4) - (y1 - y2) * ((x3 * y4) - (y3 * x4))

        Dim px = num1 / denom
        Dim py = num2 / denom

        Return New PointF(CSng(px), CSng(py))
    End Function

    Public Function GetUniqueDirections_Triclinic_P1_moins1(u As Single, v As Single, w As Single, Optional centrosymmetric As Boolean = True) As List(Of vecteur)
        ' Étape n°1 : Créer la liste NXYZ avec u, v, w
        Dim NXYZ As New List(Of Single())
        NXYZ.Add(New Single() {u, v, w})

        ' Étape n°2 : Ajoute -u, -v, -w à la liste NXYZ si la structure est centrosymétrique
        If centrosymmetric Then
            NXYZ.Add(New Single() {-u, -v, -w})
        End If

        ' Étape n°3 : Enlève les doublons de la liste NXYZ
        Dim snx As New List(Of Single())

        Dim filtre As cz = Nothing
        For Each abh In NXYZ
            filtre = New cz(filtre)
            filtre.abh = abh
            ' A candidate is kept only when neither filtre.abi nor filtre.abj matches any entry
            ' already kept. Each filter is built from the previous one.
            If Not snx.Any(AddressOf filtre.abi) AndAlso Not snx.Any(AddressOf filtre.abj) Then
                snx.Add(filtre.abh)
            End If
        Next

        ' Convertir la liste de tableaux en List(Of vecteur)
        Dim result As New List(Of vecteur)()

        For Each nx In snx
            result.Add(New vecteur With {.X = nx(0), .Y = nx(1), .Z = nx(2)})
        Next

        Return result
    End Function
    Public Function GetUniqueDirections_Triclinic(u As Single, v As Single, w As Single) As List(Of vecteur)
        ' Étape n°1 : la direction u.v.w
        Dim direction As dc = Nothing
        direction = New dc(direction)
        direction.abk = New Single() {u, v, w}

        ' Étape n°2 : Enlève les doublons
        Dim snx As New List(Of Single())
        ' snx is empty here, so the test always passes and the result always holds exactly (u, v,
        ' w).
        If Not snx.Any(AddressOf direction.abl) Then
            snx.Add(direction.abk)
        End If

        ' Convertir la liste de tableaux en List(Of vecteur)
        Dim result As New List(Of vecteur)()

        For Each nx In snx
            result.Add(New vecteur With {.X = nx(0), .Y = nx(1), .Z = nx(2)})
        Next
        Return result
    End Function


    Private Sub CB_TEM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_TEM.SelectedIndexChanged
        Dim ind As Integer
        ind = Combo_TEM.SelectedIndex
        ' Each detector assignment that changes a value raises the shared ValueChanged handler,
        ' which recomputes NUD_dd and may redraw. A SelectedIndex of −1 throws.
        NUD_Detector_Width_mm.Value = TEM.Item(ind).Detector_Width_mm
        NUD_Detector_Height_mm.Value = TEM.Item(ind).Detector_Height_mm
        NUD_Detecteur_Width_Resolution_pixels.Value = TEM.Item(ind).Detector_Width_Resolution_pixels
        NUD_Detecteur_Height_Resolution_pixels.Value = TEM.Item(ind).Detector_Height_Resolution_pixels

        ' calcul_PC_frac runs only after all four detector sizes have been set.
        Call calcul_PC_frac()
        NUD_Detector_Tilt.Value = TEM.Item(ind).Detector_Tilt_DEG
        CB_Cam_Above.Checked = TEM.Item(ind).Detector_Camera_Above

        NUD_Beam_Convergence_mrad.Value = TEM.Item(ind).Beam_Convergence_mrad
        NUD_Beam_Divergence_mrad.Value = TEM.Item(ind).Beam_Divergence_mrad
        NUD_Beam_ShiftX_mrad.Value = TEM.Item(ind).Beam_ShiftX_mrad
        NUD_Beam_ShiftY_mrad.Value = TEM.Item(ind).Beam_ShiftY_mrad
        NUD_Beam_TiltX_mrad.Value = TEM.Item(ind).Beam_TiltX_mrad
        NUD_Beam_TiltY_mrad.Value = TEM.Item(ind).Beam_TiltY_mrad

        ' Holder_Type 1 selects double tilt, and any other value selects rotation-tilt.
        If TEM.Item(ind).Holder_Type = 1 Then
            RB_Condition_Double_TILT.Checked = True
        Else
            RB_Condition_ROTATION_TILT.Checked = True
        End If

        NUD_max_alpha_tilt.Value = TEM.Item(ind).Holder_max_alpha_DEG
        NUD_max_beta_tilt.Value = TEM.Item(ind).Holder_max_gamma_or_beta_DEG

        Combo_tension_KV.Items.Clear()

        For Each te In TEM.Item(ind).tensions
            Combo_tension_KV.Items.Add(te.Beam_tension_V)
        Next
        ' The microscope must list at least one tension, or Items(0) throws.
        Combo_tension_KV.SelectedItem = Combo_tension_KV.Items(0)
    End Sub


End Class

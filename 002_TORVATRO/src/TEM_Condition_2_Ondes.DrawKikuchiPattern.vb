' Renders two images for a two-beam TEM condition: a Kikuchi band map into PB_KIKU and a
' diffraction spot pattern into PB_Diff_Diag. An orientation matrix built from the Euler angles
' and the initial tilt turns each plane of les_plans into band endpoints, which are stored back
' into les_plans before intersections are searched. Zone-axis markers can be added next. A first
' pass over les_plans then stores each plane's spot intensity and diameter, and a second pass uses
' those stored values to place the +g and -g spots, rings, satellites and labels. A pattern-centre
' cross is drawn on both images, which then replace the PictureBox images.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports Accord.Math

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mutates les_plans in place: each un_plan is copied out, changed through its Change* methods
    ''' and written back. The band endpoints are stored in the first loop and the spot data in the
    ''' later loops. Both PictureBox images are replaced on every call.
    ''' </summary>
    Public Sub _Tra_kikuchi()

        active_interface = True
        ' The value of this string picks the branch of the Select Case inside the plane loop.
        Dim orientation_Str As String = "HESSE"

        ' Declared outside the loop so the HESSE branch can set it and the band-label code further
        ' down can reuse it to pick the text rotation for the same plane.
        Dim beta As Single

        ' Band endpoints in PB_KIKU pixels for the current plane. Because they live outside the
        ' loop, a branch that does not assign them leaves the previous plane's values in place.
        Dim Pt_BA0 As System.Drawing.PointF
        Dim Pt_BA1 As System.Drawing.PointF

        read_donnees()

        ' Pixel size in mm is detector width divided by pixel count, e.g. 30 mm over 1000 px gives
        ' 0.03 mm. Later code divides by it to turn spot widths and the sample-detector distance
        ' into pixels.
        le_microscope.Detector_taille_du_pixels_mm = le_microscope.Detector_Width_mm / le_microscope.Detector_Width_Resolution_pixels

        Dim wtempkuki As Single = CSng(PB_KIKU.Width)

        Dim Matrix_Conditionnement_Tilt(2, 2) As Single
        ' A (2, 2) bound gives a 3x3 array in VB; the allocation is replaced by the returned
        ' matrix.
        Matrix_Conditionnement_Tilt = rot_tilt_ini()

        'donnees orientations.
        Dim Matrix_aff_euler(2, 2) As Single
        ' Orientation matrix built from the three Euler angles phi1, phi, phi2.
        Matrix_aff_euler = EULER(phi1, phi, phi2)

        ' Every vector projected in this method goes through this product. The order (Euler, then
        ' tilt) matters because matrix multiplication does not commute. The 2 passed to matmul
        ' matches the upper bound of the 3x3 arrays.
        Dim Matrix_function_H(2, 2) As Single
        'repere espace _ repere cristallin 
        Matrix_function_H = Public_Functions.matmul(Matrix_aff_euler, Matrix_Conditionnement_Tilt, 2)

        'definition du bandeau de kikuchi
        Dim bandeaukiku As New Bitmap(PB_KIKU.Width, PB_KIKU.Height, PixelFormat.Format32bppArgb)

        ' This Graphics stays open to the end because the spot pass also draws onto the Kikuchi
        ' bitmap when CB_Spot_on_Kiku is checked.
        Dim graphbandeau As Graphics = Graphics.FromImage(bandeaukiku)
        graphbandeau.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        'pen blanc pour tracer les bandes de kikuchi 
        Dim Make_Pen As New Pen(Color.FromArgb(255, 255, 255, 255), 2)

        ' Called before the band loop so that bands, markers and spots are drawn over whatever it
        ' traces.
        trace_zones_limites_kikuchi(graphbandeau)

        For itplans As Integer = 0 To les_plans.Count - 1

            Dim Pts_caracteristiques As String
            ' Indices are concatenated with no separator, and a dot goes before l for hexagonal
            ' phases. For example, (1,0,1) gives "(10.1)" for hexagonal and "(101)" otherwise; a
            ' negative index gives text such as "(1-10)".
            If les_phases(0).SystemCrist = "Hexagonal" Then
                Pts_caracteristiques = "(" & les_plans(itplans).h_int.ToString & les_plans(itplans).k_int.ToString & "." & les_plans(itplans).l_int.ToString & ")"
            Else
                Pts_caracteristiques = "(" & les_plans(itplans).h_int.ToString & les_plans(itplans).k_int.ToString & les_plans(itplans).l_int.ToString & ")"
            End If

            ' Built from the h, k, l fields, while the label above uses h_int, k_int, l_int.
            Dim Vec_KV As vecteur
            Vec_KV.X = les_plans(itplans).h
            Vec_KV.Y = les_plans(itplans).k
            Vec_KV.Z = les_plans(itplans).l

            'calcul du plan dans l'espace avant 
            Vec_KV = MULT_VEC_by_MAT_TO_VEC_2ondes(Vec_KV, Matrix_function_H)

            Dim proj_type As String
            proj_type = orientation_Str

            Dim distance_cale As Single

            ' UCase makes the mode comparison case-insensitive.
            Select Case UCase(proj_type)

                ' tracés non calés gnomonique ou stereographique
                Case Is = "HESSE"
                    ' Norm of the rotated plane vector. A zero vector makes the colatitude below
                    ' NaN.
                    distance_cale = Sqrt(Pow(Vec_KV.X, 2) + Pow(Vec_KV.Y, 2) + Pow(Vec_KV.Z, 2))
                    ' longueur is the azimuth of the rotated normal in (-pi, pi]. colat is its
                    ' angle from +Z, e.g. (0,0,1) gives colat = 0.
                    Dim longueur As Single = CSng(Atan2(Vec_KV.Y, Vec_KV.X))
                    Dim colat As Single = CSng(Acos(Vec_KV.Z / distance_cale))

                    Dim distcenter_look_at_pixels As Single = 100
                    ' The band is drawn as a chord of a circle of radius 100. Its endpoints sit at
                    ' angles longueur - pi +/- Delta, so the chord lies 100*cos(Delta) =
                    ' cot(colat) from the centre. For colat = pi/2, tan(0) = 0, so Delta = pi/2
                    ' and the chord passes through the centre. For colat = pi/4, Delta =
                    ' acos(0.01), about 1.5608 rad. If |cot(colat)| exceeds 100, Acos returns NaN.
                    Dim Delta_Tetha_Positionprojection As Single = CSng(Acos(CSng(Tan((PI / 2) - colat)) / distcenter_look_at_pixels))

                    ' beta is one endpoint angle and is kept for orienting the label. Theta_X1 is
                    ' the mirrored endpoint across the direction longueur - pi.
                    beta = CSng(longueur - PI + Delta_Tetha_Positionprojection)
                    Dim Theta_X1 As Single = CSng(longueur - PI - Delta_Tetha_Positionprojection)

                    ' Scaling by DD_Frac * Width puts the chord at DD * cot(colat) from the
                    ' pattern centre, the gnomonic trace of the plane. With DD_Frac 0.5 and width
                    ' 400 the radius is 100*200 = 20000 px, so the endpoints lie far outside the
                    ' image and the segment crosses it completely.
                    Pt_BA0.X = CSng(distcenter_look_at_pixels * Cos(beta) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width))
                    Pt_BA0.Y = CSng(distcenter_look_at_pixels * Sin(beta) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width))

                    Pt_BA1.X = CSng(distcenter_look_at_pixels * Cos(Theta_X1) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width))
                    Pt_BA1.Y = CSng(distcenter_look_at_pixels * Sin(Theta_X1) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width))

                    ' Shift to the pattern centre given as fractions of the box. Y is negated
                    ' because screen Y grows downward.
                    Pt_BA0.X = Pt_BA0.X + (le_microscope.Detector_PCX_Frac * PB_KIKU.Width)
                    Pt_BA0.Y = -Pt_BA0.Y + (le_microscope.Detector_PCY_Frac * PB_KIKU.Height)

                    Pt_BA1.X = Pt_BA1.X + (le_microscope.Detector_PCX_Frac * PB_KIKU.Width)
                    Pt_BA1.Y = -Pt_BA1.Y + (le_microscope.Detector_PCY_Frac * PB_KIKU.Height)

                    Exit Select

                ' Draws a blue polyline from points on a circle around the normalized (1,1,1)
                ' axis, projected as X/Z, Y/Z about the box centre. Points with |Z| under 1e-4
                ' keep their default (0,0).
                Case Is = "GNOMO"
                    'projection gnomonique
                    Dim nb_points_cercle As Integer = 36
                    Dim points_cercle(nb_points_cercle) As PointF
                    Dim axe_cercle As New Vector3(1, 1, 1)
                    axe_cercle.Normalize()

                    For ipt As Integer = 0 To nb_points_cercle - 1
                        Dim angle_cercle As Single = CSng(2 * PI * itplans / nb_points_cercle)
                        Dim pt_cercle As Vector3 = GeneratePointOnCircle(axe_cercle, angle_cercle)
                        pt_cercle.Normalize()

                        If Not (Abs(pt_cercle.Z) < 0.0001) Then
                            ' Scale is 0.4 of half the smaller box side, e.g. 400x300 gives
                            ' 0.4*300/2 = 60 px per unit of X/Z.
                            Dim echelle As Single = CSng(0.4 * Min(PB_KIKU.Width, PB_KIKU.Height) / 2)
                            Dim px_cercle As Single = echelle * (pt_cercle.X / pt_cercle.Z)
                            Dim py_cercle As Single = echelle * (pt_cercle.Y / pt_cercle.Z)
                            px_cercle = CSng(px_cercle + PB_KIKU.Width / 2)
                            py_cercle = CSng(py_cercle + PB_KIKU.Height / 2)
                            points_cercle(ipt) = New PointF(px_cercle, py_cercle)
                        End If
                    Next

                    If points_cercle.Length > 0 Then
                        graphbandeau.DrawLines(Pens.Blue, points_cercle)
                    End If

                Case Is = "STEREO"
                    'projection stereographique
                    distance_cale = CSng(Sqrt(Pow(Vec_KV.X, 2) + Pow(Vec_KV.Y, 2) + Pow(Vec_KV.Z, 2)))

                    Dim alpha, beta_dir, gamma As Single

                    ' Direction cosines of the rotated plane vector. Pt_BA0 is their stereographic
                    ' image, DD * (alpha, beta_dir) / (1 - gamma), which divides by zero when
                    ' gamma = 1.
                    alpha = Vec_KV.X / distance_cale
                    beta_dir = Vec_KV.Y / distance_cale
                    gamma = Vec_KV.Z / distance_cale

                    Dim dddx_pix As Single = le_microscope.Detector_DD_Frac * PB_KIKU.Width
                    Dim facteurAG = CSng(1 / (1 - gamma))
                    Pt_BA0.X = dddx_pix * alpha * facteurAG
                    Pt_BA0.Y = dddx_pix * beta_dir * facteurAG

                    ' Second point at azimuth theta0 = pi/2 on the same circle of constant gamma.
                    ' The sqrt(1 - gamma^2) factor keeps (alpha, beta_dir, gamma) a unit vector.
                    Dim theta0 As Single = PI / 2
                    alpha = CSng(Cos(theta0) * Sqrt(1 - Pow(gamma, 2)))
                    beta_dir = CSng(Sin(theta0) * Sqrt(1 - Pow(gamma, 2)))
                    gamma = gamma
                    facteurAG = CSng(1 / (1 - gamma))
                    Pt_BA1.X = dddx_pix * alpha * facteurAG
                    Pt_BA1.Y = dddx_pix * beta_dir * facteurAG

            End Select
            'fin tracés non calés

            If RB_Indexation.Checked = False Then

                'Pt_BA0 et Pt_BA1 definissent l'extremite de chaque bande de kikuchi

                Dim thetaBragg As Single = CSng(Acos(Vec_KV.Z / Sqrt(Pow(Vec_KV.X, 2) + Pow(Vec_KV.Y, 2) + Pow(Vec_KV.Z, 2))))

                ' Despite its name, thetaBragg is the angle between the rotated plane vector and
                ' +Z. Width = lambda(nm)*10 / dhkl / sin(angle), then scaled by DD_Frac * Width.
                ' For example, lambda 0.0025 nm, dhkl 2, angle pi/2 gives 0.0125; times 0.5*400
                ' gives 2.5 px.
                Dim wdthbande As Single = CSng(le_microscope.Beam_lambda_nm * 10 / les_plans(itplans).dhkl / Sin(thetaBragg))

                ' Alpha falls from 255 at 0 % transparency to 0 at 100 %. At 30 %, 255*70/100 =
                ' 178.5, which Convert.ToInt32 rounds to even, giving 178.
                Dim Trans As Integer = Convert.ToInt32((CInt(255) * (CInt(100) - NUD_band_transparency.Value)) / CInt(100))
                Dim widthbande As Single = wdthbande * PB_KIKU.Width * le_microscope.Detector_DD_Frac

                ' A pen is created per plane because both colour and width vary; it is disposed
                ' right after use.
                Dim myPen As New Pen(Color.FromArgb(Trans, les_plans(itplans).couleur), widthbande)
                If CB_band_width.Checked Then
                    graphbandeau.DrawLine(myPen, Pt_BA0.X, Pt_BA0.Y, Pt_BA1.X, Pt_BA1.Y)
                End If
                myPen.Dispose()

                ' Band edges are two 1 px lines offset by half the band width along the unit
                ' normal. For a segment from (0,0) to (10,0) with width 5, the normal is (0,1) and
                ' the edges lie at y = +2.5 and y = -2.5. A zero-length segment is skipped by the
                ' norme > 0 test.
                If CB_Band_bords.Checked Then
                    Dim dx As Single = Pt_BA1.X - Pt_BA0.X
                    Dim dy As Single = Pt_BA1.Y - Pt_BA0.Y
                    Dim norme As Single = Math.Sqrt(dx * dx + dy * dy)

                    If norme > 0 Then
                        ' vecteur normal unitaire 
                        Dim nx As Single = -dy / norme
                        Dim ny As Single = dx / norme

                        Dim half_w As Single = widthbande / 2

                        ' décalage pour tracer la ligne haute et la ligne basse 
                        Dim offx As Single = nx * half_w
                        Dim offy As Single = ny * half_w

                        Dim PtAup As New PointF(Pt_BA0.X + offx, Pt_BA0.Y + offy)
                        Dim PtBup As New PointF(Pt_BA1.X + offx, Pt_BA1.Y + offy)
                        Dim PtAlow As New PointF(Pt_BA0.X - offx, Pt_BA0.Y - offy)
                        Dim PtBlow As New PointF(Pt_BA1.X - offx, Pt_BA1.Y - offy)

                        Using bordPen As New Pen(les_plans(itplans).couleur, 1.0F)
                            graphbandeau.DrawLine(bordPen, PtAup, PtBup)
                            graphbandeau.DrawLine(bordPen, PtAlow, PtBlow)
                        End Using
                    End If
                End If

                ' Reuses the single 2 px pen created before the loop, recoloured for each plane.
                If CB_Band.Checked Then
                    Make_Pen.Color = les_plans(itplans).couleur
                    graphbandeau.DrawLine(Make_Pen, Pt_BA0.X, Pt_BA0.Y, Pt_BA1.X, Pt_BA1.Y)
                End If

                If CB_show_band_indices.Checked = True Then

                    ' Brings beta into [0, 2*pi] so that exactly one quadrant test below applies.
                    While beta < 0
                        beta = beta + (2 * PI)
                    End While

                    While beta > (2 * PI)
                        beta = beta - (2 * PI)
                    End While

                    'calcul du milieu de segment dont le milieu sera le centre du texte
                    Dim Texte_style As New Font("Arial", CSng(NUD_size_text_kiku.Value), FontStyle.Bold)
                    Dim Texte_brush As New SolidBrush(les_plans(itplans).couleur)
                    Dim taille_texte As SizeF = graphbandeau.MeasureString(Pts_caracteristiques, Texte_style)
                    Dim Groundposx As Single = Pt_BA1.X - Pt_BA0.X
                    Dim Groundposy As Single = Pt_BA1.Y - Pt_BA0.Y
                    Dim Groundposlen As Single = CSng(Sqrt(Groundposx * Groundposx + Groundposy * Groundposy))
                    'vecteur normal:
                    Dim normx As Single = -Groundposy / Groundposlen
                    Dim normy As Single = Groundposx / Groundposlen
                    Dim delta = taille_texte.Height / 2

                    ' Pt_N and Pt_S are the segment midpoint moved half a text height to either
                    ' side along the unit normal.
                    Dim Pt_N As New PointF((Pt_BA0.X + Pt_BA1.X) / 2 + normx * delta, (Pt_BA0.Y + Pt_BA1.Y) / 2 + normy * delta)
                    Dim Pt_S As New PointF((Pt_BA0.X + Pt_BA1.X) / 2 - normx * delta, (Pt_BA0.Y + Pt_BA1.Y) / 2 - normy * delta)

                    ' The quadrant of beta picks the anchor and the rotation. For beta = pi/4 the
                    ' text is anchored at Pt_S and rotated 90 - 45 + 90 = 135 degrees; for beta =
                    ' 7*pi/4 it is anchored at Pt_N and rotated -315 degrees. The extra 40 px
                    ' shift is along the rotated x axis. ResetTransform must follow, because
                    ' transforms accumulate on the Graphics and would otherwise skew every later
                    ' drawing. When beta is exactly 0, the text is drawn unrotated at Pt_N.
                    If Abs(beta) > 0 Then

                        If (beta > 0) And (beta <= (PI / 2)) Then
                            graphbandeau.TranslateTransform(Pt_S.X, Pt_S.Y)
                            graphbandeau.RotateTransform(CSng(90 - (beta * 180 / PI) + 90))
                        End If
                        If (beta > PI / 2) And (beta <= PI) Then
                            graphbandeau.TranslateTransform(Pt_S.X, Pt_S.Y)
                            graphbandeau.RotateTransform(CSng(-beta * 180 / PI - 180))
                        End If
                        If (beta > PI) And (beta <= (3 * PI / 2)) Then
                            graphbandeau.TranslateTransform(Pt_S.X, Pt_S.Y)
                            graphbandeau.RotateTransform(CSng(180 - beta * 180 / PI))
                        End If
                        If (beta > (3 * PI / 2)) And (beta <= (2 * PI)) Then
                            graphbandeau.TranslateTransform(Pt_N.X, Pt_N.Y)
                            graphbandeau.RotateTransform(CSng(-beta * 180 / PI))
                        End If

                        graphbandeau.TranslateTransform(40, 0)

                        graphbandeau.DrawString(Pts_caracteristiques, Texte_style, Texte_brush, 0, 0)
                        graphbandeau.ResetTransform()

                    Else
                        graphbandeau.DrawString(Pts_caracteristiques, Texte_style, Texte_brush, Pt_N)
                    End If
                    Texte_brush.Dispose()
                    Texte_style.Dispose()
                End If
            End If

            ' Geometry is stored even when RB_Indexation is checked and nothing was drawn. As a
            ' result, the intersection search that follows receives les_plans with this pass's
            ' endpoints, phase and Declaration_indexation.Largeur.
            Dim plan_maj As un_plan = les_plans(itplans)
            plan_maj.Changept1(Pt_BA0)
            plan_maj.Changept2(Pt_BA1)
            plan_maj.Changephasefull(les_phases(0))
            plan_maj.Changelargeur(Declaration_indexation.Largeur)
            les_plans(itplans) = plan_maj
        Next

        'calcul des intersections
        intersections = TrouverIntersections(les_plans, 0, PB_KIKU.Width, 0, PB_KIKU.Height)

        If RB_ZONES_AXIS.Checked = True Then

            'pour faire la liste complete de toutes les directions cristallographiques 
            'attention soucis particulier au réseau hexagonal.
            Dim listealldir As New List(Of vecteur)

            ' The u, v, w inputs and the phase's Groupe_Ponc2 are passed to GetUniqueDirections,
            ' so the list depends on both.
            Dim udir As Integer = Convert.ToInt32(NUD_U.Value)
            Dim vdir As Integer = Convert.ToInt32(NUD_V.Value)
            Dim wdir As Integer = Convert.ToInt32(NUD_W.Value)

            listealldir = GetUniqueDirections(udir, vdir, wdir, les_phases(0).Groupe_Ponc2)

            'pour chaque axe on calcule le vecteur transformé en carthesien
            For itvec As Integer = 0 To listealldir.Count - 1
                Dim Pts_caracteristiques As String

                If les_phases(0).SystemCrist = "Hexagonal" Then
                    ' The label is built before the vector is overwritten below; it uses the same
                    ' concatenation as the plane labels, with a dot before the last index for
                    ' hexagonal.
                    Pts_caracteristiques = "<" & listealldir(itvec).X.ToString & listealldir(itvec).Y.ToString & "." & listealldir(itvec).Z.ToString & ">"
                Else
                    Pts_caracteristiques = "<" & listealldir(itvec).X.ToString & listealldir(itvec).Y.ToString & listealldir(itvec).Z.ToString & ">"
                End If

                ' Passed to Miller_To_Ortho_DIRECTION: 1 when RB_X_in_a is checked, otherwise 2.
                Dim system As Integer = 2
                If RB_X_in_a.Checked Then
                    system = 1
                End If

                listealldir(itvec) = Miller_To_Ortho_DIRECTION(listealldir(itvec).X, listealldir(itvec).Y, listealldir(itvec).Z, les_phases(0), system)

                Dim vecprojete As vecteur = MULT_VEC_by_MAT_TO_VEC_2ondes(listealldir(itvec), Matrix_function_H)

                ' The vector is normalized so every direction lands at the same radial length
                ' before projection. A zero vector would give NaN.
                Dim lalongueurrdial As Single = CSng(Sqrt(Pow(vecprojete.X, 2) + Pow(vecprojete.Y, 2) + Pow(vecprojete.Z, 2)))

                'approche meme longueur radiale: 
                vecprojete.X /= lalongueurrdial
                vecprojete.Y /= lalongueurrdial
                vecprojete.Z /= lalongueurrdial

                Dim vecprojetex As Single = vecprojete.X
                Dim vecprojetey As Single = vecprojete.Y
                Dim vecprojetez As Single = vecprojete.Z

                ' A direction pointing to -Z is replaced by its opposite so that it projects onto
                ' the screen side. For example, (0.6, 0, -0.8) becomes (-0.6, 0, 0.8).
                If vecprojetez < 0 Then
                    vecprojetex = -vecprojetex
                    vecprojetey = -vecprojetey
                    vecprojetez = Abs(vecprojetez)
                End If

                Dim centerx As Single = CSng(PB_KIKU.Width / 2)

                Dim xcentreecran As Single = le_microscope.Detector_PCX_Frac * PB_KIKU.Width
                Dim ycentreecran As Single = le_microscope.Detector_PCY_Frac * PB_KIKU.Height

                Dim lefacteurDD As Single = le_microscope.Detector_DD_Frac * PB_KIKU.Width

                Dim distanceoriginehkl As Single
                Dim distanceoriginehkl_y As Single
                ' A direction lying in the screen plane (Z = 0 after the flip) has no finite
                ' gnomonic image, so no marker is drawn for it.
                If vecprojetez = 0 Then
                    ' direction dans le plan de l'ecran
                    Dim signe_x As Single = Sign(vecprojetex)
                    Dim signe_y As Single = Sign(vecprojetey)
                    distanceoriginehkl = lefacteurDD
                    distanceoriginehkl_y = lefacteurDD
                Else

                    ' Gnomonic projection: DD * x/z. With DD = 200 px and (0.6, 0, 0.8), the
                    ' marker sits 150 px right of the pattern centre.
                    distanceoriginehkl = lefacteurDD * vecprojetex / vecprojetez
                    distanceoriginehkl_y = lefacteurDD * vecprojetey / vecprojetez

                    Dim Xplotpt As Single = distanceoriginehkl + xcentreecran
                    Dim Yplotpt As Single = -distanceoriginehkl_y + ycentreecran

                    Dim rectzoneback As Rectangle

                    ' Three concentric disks are drawn in this order, each over the previous one:
                    ' a translucent halo of twice latailledir, a dark ring of latailledir + 4, and
                    ' a solid disk of latailledir. With latailledir = 10 the diameters are 20, 14
                    ' and 10.
                    Dim widthhkl As Single = latailledir
                    rectzoneback.X = CInt(Xplotpt - (widthhkl / 2))
                    rectzoneback.Y = CInt(Yplotpt - (widthhkl / 2))
                    rectzoneback.Width = CInt(widthhkl)
                    rectzoneback.Height = CInt(widthhkl)

                    Dim elargissement As Single = widthhkl * 2
                    Dim rectresback As RectangleF
                    rectresback.X = CSng(Xplotpt - (elargissement / 2))
                    rectresback.Y = CSng(Yplotpt - (elargissement / 2))
                    rectresback.Width = elargissement
                    rectresback.Height = elargissement

                    graphbandeau.FillEllipse(New SolidBrush(Color.FromArgb(96, CType(lacouleurdir, Color))), rectresback)

                    Dim elargissementtop As Single = widthhkl + 4
                    Dim rectresshadow As Rectangle
                    rectresshadow.X = CInt(Xplotpt - (elargissementtop / 2))
                    rectresshadow.Y = CInt(Yplotpt - (elargissementtop / 2))
                    rectresshadow.Width = CInt(elargissementtop)
                    rectresshadow.Height = CInt(elargissementtop)

                    graphbandeau.FillEllipse(New SolidBrush(Color.FromArgb(255, 38, 46, 54)), rectresshadow)

                    graphbandeau.FillEllipse(New SolidBrush(CType(lacouleurdir, Color)), rectzoneback)

                    Dim LeMyBrush As New SolidBrush(lacouleurdir)

                    ' The label starts 10 px right of and below the top-left corner of the inner
                    ' disk's bounding box.
                    graphbandeau.DrawString(Pts_caracteristiques, New Font("Arial", 10, FontStyle.Bold), LeMyBrush, CSng(rectzoneback.X + 10), CSng(rectzoneback.Y + 10))

                    Dim x As Single = distanceoriginehkl
                    Dim y As Single = -distanceoriginehkl_y
                    ' This holds the squared distance from the pattern centre, so the test below
                    ' compares squares. With width 400, centerx^2 = 40000; with seuil_sym_fdp = 10
                    ' the window is +/-100, i.e. a radius between about 199.75 and 200.25 px.
                    Dim distance_center_hkl As Single = CSng((x ^ 2) + (y ^ 2))

                    ' Near that radius, the three disks are repeated at the point mirrored through
                    ' the pattern centre (-x, -y), without a label.
                    If Abs(distance_center_hkl - (centerx ^ 2)) < (seuil_sym_fdp ^ 2) Then

                        'symetrier le cercle par rapport au centre de projection
                        rectresback.X = -x - (elargissement / 2) + xcentreecran
                        rectresback.Y = -y - (elargissement / 2) + ycentreecran

                        rectresback.Width = elargissement
                        rectresback.Height = elargissement

                        graphbandeau.FillEllipse(New SolidBrush(Color.FromArgb(96, CType(lacouleurdir, Color))), rectresback)

                        rectresshadow.X = CInt(-x - (elargissementtop / 2) + xcentreecran)
                        rectresshadow.Y = CInt(-y - (elargissementtop / 2) + ycentreecran)

                        rectresshadow.Width = CInt(elargissementtop)
                        rectresshadow.Height = CInt(elargissementtop)
                        graphbandeau.FillEllipse(New SolidBrush(Color.FromArgb(255, 38, 46, 54)), rectresshadow)
                        rectzoneback.X = CInt(-x - (widthhkl / 2) + xcentreecran)
                        rectzoneback.Y = CInt(-y - (widthhkl / 2) + ycentreecran)

                        rectzoneback.Width = rectzoneback.Width
                        rectzoneback.Height = rectzoneback.Height

                        graphbandeau.FillEllipse(New SolidBrush(CType(lacouleurdir, Color)), rectzoneback)
                    End If

                    ' Squared half-diagonal of the box, e.g. 400x300 gives (160000 + 90000)/4 =
                    ' 62500, a radius of 250 px. The same mirrored marker is drawn when the point
                    ' lies near it.
                    Dim ydiencercle As Single = (PB_KIKU.Width ^ 2 + PB_KIKU.Height ^ 2) / 4

                    If Abs(distance_center_hkl - ydiencercle) < (seuil_sym_fdp ^ 2) Then

                        rectresback.X = -x - (elargissement / 2) + xcentreecran
                        rectresback.Y = -y - (elargissement / 2) + ycentreecran

                        rectresback.Width = elargissement
                        rectresback.Height = elargissement

                        graphbandeau.FillEllipse(New SolidBrush(Color.FromArgb(96, CType(lacouleurdir, Color))), rectresback)

                        rectresshadow.X = CInt(-x - (elargissementtop / 2) + xcentreecran)
                        rectresshadow.Y = CInt(-y - (elargissementtop / 2) + ycentreecran)

                        rectresshadow.Width = CInt(elargissementtop)
                        rectresshadow.Height = CInt(elargissementtop)
                        graphbandeau.FillEllipse(New SolidBrush(Color.FromArgb(255, 38, 46, 54)), rectresshadow)
                        rectzoneback.X = CInt(-x - (widthhkl / 2) + xcentreecran)
                        rectzoneback.Y = CInt(-y - (widthhkl / 2) + ycentreecran)

                        rectzoneback.Width = rectzoneback.Width
                        rectzoneback.Height = rectzoneback.Height

                        graphbandeau.FillEllipse(New SolidBrush(CType(lacouleurdir, Color)), rectzoneback)
                    End If
                End If

            Next
        End If

        'creation bandeau spot diffraction

        Dim w As Integer = PB_Diff_Diag.Width
        Dim h As Integer = PB_Diff_Diag.Height

        ' Second image for the spot pattern, sized to PB_Diff_Diag.
        Dim bandeaudiff As New Bitmap(w, h, PixelFormat.Format32bppArgb)
        Dim GraphDiffusion As Graphics = Graphics.FromImage(bandeaudiff)

        GraphDiffusion.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' For spots, the pattern centre comes from the NUD_PCX and NUD_PCY fractions times this
        ' image's size, e.g. 0.5 * 300 = 150 px. It does not use the le_microscope fractions
        ' applied to the Kikuchi image.
        Dim PCX_pos_camera_scr_Frac As Single = CSng(NUD_PCX.Value) * w
        Dim PCY_pos_camera_scr_Frac As Single = CSng(NUD_PCY.Value) * h

        ' Holds the NUD_Foil_Thickness value and is passed as the first argument to both
        ' TEM_Diffraction_Effect and TotalAngularSpotWidth below.
        Dim Sample_Detector_mm As Double = CDbl(NUD_Foil_Thickness.Value)
        Dim Sample_Det_Px As Double

        Dim factdetsize As Single = le_microscope.Detector_DD_Frac
        ' With 8 periods, n and m each run from -4 to 4, giving at most 80 satellites per spot
        ' once the origin is skipped.
        Dim nb_periodes_x As Integer = 8
        Dim nb_periodes_y As Integer = 8

        Dim radialdiff As Single
        ' facspot is 0 for the +g spot and 1 for the -g spot of each plane.
        Dim facspot, dirorirad As Integer

        Dim latt_a As Single = CSng(les_phases(0).latt_a)
        Dim Latt_b As Single = CSng(les_phases(0).Latt_b)
        Dim latt_c As Single = CSng(les_phases(0).latt_c)

        Dim Vec_DSample_essai As vecteur
        Dim Vec_axis_hkl As vecteur
        ' These maxima must cover all planes before any spot is drawn. maxangdee normalizes
        ' brightness and Stockspotrayon sets the label threshold, which is why the spot data are
        ' computed in a separate first loop.
        Dim Stockspotrayon As Double = 0
        Dim maxangdee As Double = 0
        ' Rectangles of labels already placed, shared across all planes and both signs, so later
        ' labels can avoid earlier ones.
        Dim listerectScreenShow As New List(Of RectangleF)

        Dim angrai_cvx, totalspotdiameterPXdectetkikuchireag As Double

        For vypoints As Integer = 0 To les_plans.Count - 1

            ' Extinction distance = pi * cell volume / (lambda * structure factor). With Double
            ' arithmetic, a structure factor of 0 yields Infinity rather than an exception.
            Dim distance_extinction As Double = PI * les_phases(0).volume_maille / (le_microscope.Beam_lambda_nm * les_plans(vypoints).fact_struct)
            ' The wavelength is multiplied by 1000, turning nm into pm.
            radialdiff = TEM_Diffraction_Effect(CSng(Sample_Detector_mm), CSng(distance_extinction), CSng(le_microscope.Beam_lambda_nm * 1000.0))
            'convergence de faisceau ouverture mradian 
            angrai_cvx = le_microscope.Beam_Convergence_mrad

            If maxangdee < radialdiff Then
                maxangdee = radialdiff
            End If

            ' The angular width is turned into a pixel diameter as 2 * distance * angle / pixel
            ' size. For example, 2 * 100 mm * 0.001 rad / 0.03 mm is about 6.7 px.
            totalspotdiameterPXdectetkikuchireag = TotalAngularSpotWidth(Sample_Detector_mm, le_microscope.Beam_lambda_nm * 1000.0, angrai_cvx)

            totalspotdiameterPXdectetkikuchireag = (2 * NUD_Sample_Detector_mm.Value * totalspotdiameterPXdectetkikuchireag) / le_microscope.Detector_taille_du_pixels_mm

            If Stockspotrayon < totalspotdiameterPXdectetkikuchireag Then
                Stockspotrayon = totalspotdiameterPXdectetkikuchireag
            End If
            ''les_plans est une liste donc chaque plan est une structure !!!

            Dim PtCentralSpot As un_plan = les_plans(vypoints)
            ' radialdiff is stored as the plane's spot intensity; the second loop divides it by
            ' maxangdee.
            PtCentralSpot.Changespot_intens(radialdiff)

            PtCentralSpot.Changespot_diameter(CSng(totalspotdiameterPXdectetkikuchireag))

            'on enregistre chaque valeur car chaque spot est propre 
            les_plans(vypoints) = PtCentralSpot
            'ensuite on s'occupe d'afficher en fonction des parametres de transparence
        Next
        'fin de recup des plans.instensites et diametres de diffraction

        For dirorirad = 0 To les_plans.Count - 1
            facspot = 0
            ' The Do loop runs exactly twice per plane: first for g, then for -g.
            Do

                Vec_axis_hkl.X = les_plans(dirorirad).h_int
                Vec_axis_hkl.Y = les_plans(dirorirad).k_int
                Vec_axis_hkl.Z = les_plans(dirorirad).l_int
                If facspot = 1 Then
                    Vec_axis_hkl.X = -les_plans(dirorirad).h_int
                    Vec_axis_hkl.Y = -les_plans(dirorirad).k_int
                    Vec_axis_hkl.Z = -les_plans(dirorirad).l_int
                End If

                'primitive en milieu reciproque minuscule
                Vec_DSample_essai.X = Vec_axis_hkl.X * (1 / latt_a)
                Vec_DSample_essai.Y = Vec_axis_hkl.Y * (1 / Latt_b)
                Vec_DSample_essai.Z = Vec_axis_hkl.Z * (1 / latt_c)

                'deplacement dans le repere 2 du milieu reciproque minuscule primitif pour le calcul angulaire 
                Vec_DSample_essai = MULT_VEC_by_MAT_TO_VEC_2ondes(Vec_DSample_essai, Matrix_function_H)

                ' Camera length in pixels, e.g. 150 mm / 0.03 mm = 5000 px.
                Sample_Det_Px = le_microscope.Detector_Sample_Det_Dist_mm / le_microscope.Detector_taille_du_pixels_mm

                ' Bragg angle from lambda = 2 d sin(theta), with lambda in nm times 10. For
                ' example, 0.025 / 2 / 2 = 0.00625, giving theta of about 0.00625 rad.
                Dim angle_bragg As Single = CSng(Asin(le_microscope.Beam_lambda_nm * 10.0 / 2.0 / les_plans(dirorirad).dhkl))

                Dim Omnisnop As Double = Sqrt((Pow(Vec_DSample_essai.X, 2) + Pow(Vec_DSample_essai.Y, 2) + Pow(Vec_DSample_essai.Z, 2)))
                ' The offset is the in-screen component of the unit vector times tan(theta) * L.
                ' For a unit (0.707, 0.707, 0) with tan(theta) = 0.00625 and L = 5000 px, each
                ' component is about 22.1 px.
                Dim SampleXvec_DSample_essaiPX As Single = CSng((Vec_DSample_essai.X * Tan(angle_bragg) * Sample_Det_Px) / Omnisnop)
                Dim SampleYvec_DSample_essaiPX As Single = CSng((Vec_DSample_essai.Y * Tan(angle_bragg) * Sample_Det_Px) / Omnisnop)

                ' A vector along the beam axis has no screen offset. It stores 99999 as its angle
                ' and nothing is drawn.
                If SampleXvec_DSample_essaiPX = 0 And SampleYvec_DSample_essaiPX = 0 Then

                    Dim PtCentralSpot As un_plan = les_plans(dirorirad)

                    If facspot = 1 Then
                        PtCentralSpot.Changespot_angle1(CSng(99999))
                    Else
                        PtCentralSpot.Changespot_angle2(CSng(99999))
                    End If

                    les_plans(dirorirad) = PtCentralSpot

                Else

                    ' Ring alpha is Trans_ring * (1 + sqrt(F)), capped at 255, and ring width is 2
                    ' + 5 * sqrt(F). At 0 % transparency, Trans_ring = CInt(100/255*100) = 39;
                    ' with F = 4 this gives alpha 117 and width 12. Rings with a radius under 0.6
                    ' px are skipped.
                    If CB_polycrystal.Checked = True Then

                        Dim radialntempray As Single = CSng(Sqrt(SampleXvec_DSample_essaiPX * SampleXvec_DSample_essaiPX + SampleYvec_DSample_essaiPX * SampleYvec_DSample_essaiPX))

                        Dim sumsignal_anneau As Double = Sqrt(les_plans(dirorirad).fact_struct)
                        Dim Trans_ring As Integer = CInt((100 - NUD_Rings_transparency.Value) / 255 * 100)

                        Dim bright_anneau As Integer = CInt(Trans_ring + (Trans_ring * sumsignal_anneau))
                        bright_anneau = Min(255, bright_anneau)
                        Dim widthbright As Single = CSng(2 + (5 * sumsignal_anneau))

                        Using ringPEN As New Pen(Color.FromArgb(bright_anneau, Color.GhostWhite), widthbright)
                            ringPEN.Alignment = PenAlignment.Center

                            If radialntempray >= 0.6 Then

                                Dim rayons As New RectangleF(PCX_pos_camera_scr_Frac - radialntempray, PCY_pos_camera_scr_Frac - radialntempray, 2 * radialntempray, 2 * radialntempray)
                                GraphDiffusion.DrawEllipse(ringPEN, rayons)
                                If CB_Spot_on_Kiku.Checked = True Then
                                    graphbandeau.DrawEllipse(ringPEN, rayons)
                                End If
                            End If
                        End Using

                    End If

                    ' Y is subtracted because screen Y grows downward.
                    Dim Ptsxecran_diff As Single = PCX_pos_camera_scr_Frac + SampleXvec_DSample_essaiPX
                    Dim Ptsyecran_diff As Single = PCY_pos_camera_scr_Frac - SampleYvec_DSample_essaiPX

                    'deplacement angulaire 
                    Dim tan_scr_cxz As Single = CSng(AngleRad_0_2PI((Ptsxecran_diff - PCX_pos_camera_scr_Frac), (Ptsyecran_diff - PCY_pos_camera_scr_Frac)))
                    Dim PtCentralSpot As un_plan = les_plans(dirorirad)

                    If facspot = 1 Then
                        PtCentralSpot.Changespot_angle1(tan_scr_cxz)
                    Else
                        PtCentralSpot.Changespot_angle2(tan_scr_cxz)
                    End If

                    les_plans(dirorirad) = PtCentralSpot

                    ' Brightness is the intensity relative to the strongest plane, clamped to [40,
                    ' 255]. A ratio of 0.1 gives 26, raised to 40, so weak spots stay visible.
                    Dim sumsignal = les_plans(dirorirad).spot_intens / maxangdee
                    Dim bright_val As Integer = Max(40, Min(255, CInt(255 * sumsignal)))

                    Dim diam_boosted_pow = CDbl(NUD_boost_hkl.Value)

                    Dim normvec = Sqrt(Pow(Vec_DSample_essai.X, 2) + Pow(Vec_DSample_essai.Y, 2) + Pow(Vec_DSample_essai.Z, 2))
                    If Not (normvec < 0.000000000001) Then

                        ' cos_chi is the in-screen fraction of the vector. Raising it to the 100th
                        ' power shrinks a spot sharply for any out-of-plane tilt: 0.99 gives about
                        ' 0.37 of the diameter, and 0.95 rounds to 0 px.
                        Dim sin_chi As Double = Abs(Vec_DSample_essai.Z) / normvec
                        Dim cos_chi As Double = Sqrt(1 - sin_chi ^ 2)

                        Dim boosted_diam As Integer = CInt(les_plans(dirorirad).spot_diameter * cos_chi ^ 100)

                        ' Only spots whose centre falls inside the image are drawn, but the
                        ' position is stored below whether or not it was drawn.
                        If Ptsxecran_diff >= 0 AndAlso Ptsxecran_diff < w AndAlso
                           Ptsyecran_diff >= 0 AndAlso Ptsyecran_diff < h Then
                            Dim rectanglesreffpix As New RectangleF(Ptsxecran_diff - (boosted_diam / 2.0F), Ptsyecran_diff - (boosted_diam / 2.0F), boosted_diam, boosted_diam)

                            Dim mybrushambi As SolidBrush
                            If CB_Spot_Same_Colored.Checked = True Then
                                mybrushambi = New SolidBrush(Color.FromArgb(bright_val, Color.Lime))
                            Else
                                mybrushambi = New SolidBrush(Color.FromArgb(bright_val, les_plans(dirorirad).couleur))
                            End If

                            GraphDiffusion.FillEllipse(mybrushambi, rectanglesreffpix)
                            If CB_Spot_on_Kiku.Checked = True Then
                                graphbandeau.FillEllipse(mybrushambi, rectanglesreffpix)
                            End If
                            mybrushambi.Dispose()

                        End If

                        Dim PtCentralSpotpxx As un_plan = les_plans(dirorirad)

                        ' The +g position goes to spot1 and the -g position to spot2.
                        If facspot = 0 Then
                            PtCentralSpotpxx.Changespot1(New PointF(Ptsxecran_diff, Ptsyecran_diff))
                        Else
                            PtCentralSpotpxx.Changespot2(New PointF(Ptsxecran_diff, Ptsyecran_diff))
                        End If

                        les_plans(dirorirad) = PtCentralSpotpxx

                        ' Satellites lie at P + n*g + m*g', where g = (X, Y) offset and g' = (-Y,
                        ' X) is g rotated 90 degrees; for example, n = 1, m = 0 gives P + g. Each
                        ' satellite is grey, as bright as its parent and 1/1.8 of its diameter,
                        ' with a 2 px minimum.
                        If CB_periodicity.Checked = True Then

                            Dim start_n As Integer = -(nb_periodes_x \ 2)
                            Dim end_n As Integer = nb_periodes_x \ 2
                            Dim start_m As Integer = -(nb_periodes_y \ 2)
                            Dim end_m As Integer = nb_periodes_y \ 2

                            For n = start_n To end_n
                                For m = start_m To end_m

                                    If n <> 0 OrElse m <> 0 Then

                                        ' Calcul de la position du satellite
                                        Dim XSatellite As Double = Ptsxecran_diff + n * SampleXvec_DSample_essaiPX + m * -SampleYvec_DSample_essaiPX
                                        Dim YSatellite As Double = Ptsyecran_diff + n * SampleYvec_DSample_essaiPX + m * SampleXvec_DSample_essaiPX

                                        ' Vérifie que le point est dans les limites avant de dessiner
                                        If XSatellite >= 0 AndAlso XSatellite < w AndAlso
                                           YSatellite >= 0 AndAlso YSatellite < h Then

                                            Dim intensitysat As Integer = bright_val
                                            Dim diametersatellite As Single = CSng(Max(2, boosted_diam / 1.8))

                                            Using mybrushsatellite As New SolidBrush(Color.FromArgb(intensitysat, Color.Gray))
                                                ' Ajustement: soustraire le rayon pour centrer le cercle sur le point satellite
                                                Dim spotSat As New RectangleF(CSng(XSatellite - (diametersatellite / 2.0)),
                                                                              CSng(YSatellite - (diametersatellite / 2.0)),
                                                                              diametersatellite,
                                                                              diametersatellite)
                                                GraphDiffusion.FillEllipse(mybrushsatellite, spotSat)
                                                If CB_Spot_on_Kiku.Checked = True Then
                                                    graphbandeau.FillEllipse(mybrushsatellite, spotSat)
                                                End If
                                            End Using
                                        End If
                                    End If
                                Next
                            Next

                        End If

                        If CB_spot_indices.Checked = True Then
                            ' The indices are joined with no separator, e.g. -g of (1,1,0) gives
                            ' "-1-10".
                            Dim balliz = Vec_axis_hkl.X.ToString & Vec_axis_hkl.Y.ToString & Vec_axis_hkl.Z.ToString
                            Dim styling_texte As New Font("Arial", 8)

                            Dim taille_texte As SizeF = GraphDiffusion.MeasureString(balliz, styling_texte)

                            Dim marge = 5.0F
                            ' The label starts 10 px right of and 10 px above the spot. It is
                            ' placed only if that point is inside the image, and is then clamped
                            ' to stay 5 px from the edges.
                            Dim Pt_SP As New PointF(Ptsxecran_diff + 10, Ptsyecran_diff - 10)
                            If Pt_SP.Y > 0 And Pt_SP.Y < h And Pt_SP.X > 0 And Pt_SP.X < w Then

                                Pt_SP.X = Max(marge, Min(Pt_SP.X, w - taille_texte.Width - marge))
                                Pt_SP.Y = Max(marge, Min(Pt_SP.Y, h - taille_texte.Height - marge))

                                Dim slotSpot As New RectangleF(Pt_SP.X, Pt_SP.Y, taille_texte.Width, taille_texte.Height)

                                Dim nb_search_slot_x As Integer = 50
                                Dim asa As Integer = 6
                                Dim pass As Boolean = True

                                Dim iteration As Integer = 0
                                ' Each overlap pushes the label 6 px down and restarts the scan.
                                ' The limit 50/6 (about 8.3) allows at most 9 passes, after which
                                ' the label may still overlap.
                                While pass And iteration < nb_search_slot_x / asa
                                    pass = False

                                    For Each place_pris In listerectScreenShow
                                        If place_pris.IntersectsWith(slotSpot) Then
                                            Pt_SP.Y += asa

                                            slotSpot = New RectangleF(Pt_SP.X, Pt_SP.Y, taille_texte.Width, taille_texte.Height)
                                            pass = True
                                            Exit For
                                        End If
                                    Next
                                    iteration += 1
                                End While

                                ' Text is drawn only for spots larger than half the largest spot
                                ' diameter, but its rectangle is still recorded, so hidden labels
                                ' still push later ones aside.
                                If boosted_diam > Stockspotrayon * 0.5 Then

                                    If CB_Spot_Same_Colored.Checked = True Then

                                        GraphDiffusion.DrawString(balliz, styling_texte, Brushes.Lime, slotSpot.X, slotSpot.Y)
                                        If CB_Spot_on_Kiku.Checked = True Then
                                            graphbandeau.DrawString(balliz, styling_texte, Brushes.Lime, slotSpot.X, slotSpot.Y)
                                        End If
                                    Else

                                        GraphDiffusion.DrawString(balliz, styling_texte, New SolidBrush(les_plans(dirorirad).couleur), slotSpot.X, slotSpot.Y)
                                        If CB_Spot_on_Kiku.Checked = True Then
                                            graphbandeau.DrawString(balliz, styling_texte, New SolidBrush(les_plans(dirorirad).couleur), slotSpot.X, slotSpot.Y)
                                        End If

                                    End If

                                End If
                                listerectScreenShow.Add(slotSpot)
                            End If
                        End If

                    End If
                End If

                facspot += 1
            Loop While facspot <= 1
            'on sauvegarde directement les points dans la liste des plans
        Next

        ' The centre cross uses le_microscope's interface pixel position. It is drawn as a
        ' translucent 24 px disk, 3 px arms from 8 to 20 px on each side, and 1 px lines across
        ' the full 40 px, identically on both images.
        Dim ayrayon As Single = 20
        Dim rayoncentral As Single = 8

        Dim cxschrollpx As Single = le_microscope.PCX_pos_interface_pixels
        Dim cyschrollpx As Single = le_microscope.PCY_pos_interface_pixels
        Dim rayonscrollpx As Single = 24

        Dim mham As New SolidBrush(Color.FromArgb(96, Color.Lime))
        Dim rectam As Rectangle

        rectam.X = CInt(cxschrollpx - rayonscrollpx / 2)
        rectam.Y = CInt(cyschrollpx - rayonscrollpx / 2)
        rectam.Width = CInt(rayonscrollpx)
        rectam.Height = rectam.Width

        graphbandeau.FillEllipse(mham, rectam)
        GraphDiffusion.FillEllipse(mham, rectam)

        Dim penam As New Pen(Color.Lime, 2)

        graphbandeau.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx, cyschrollpx - ayrayon), New PointF(cxschrollpx, cyschrollpx - rayoncentral))
        graphbandeau.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx, cyschrollpx + rayoncentral), New PointF(cxschrollpx, cyschrollpx + ayrayon))

        graphbandeau.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx - ayrayon, cyschrollpx), New PointF(cxschrollpx - rayoncentral, cyschrollpx))
        graphbandeau.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx + rayoncentral, cyschrollpx), New PointF(cxschrollpx + ayrayon, cyschrollpx))

        graphbandeau.DrawLine(New Pen(Color.Lime, 1), New PointF(cxschrollpx, cyschrollpx - ayrayon), New PointF(cxschrollpx, cyschrollpx + ayrayon))
        graphbandeau.DrawLine(New Pen(Color.Lime, 1), New PointF(cxschrollpx - ayrayon, cyschrollpx), New PointF(cxschrollpx + ayrayon, cyschrollpx))

        GraphDiffusion.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx, cyschrollpx - ayrayon), New PointF(cxschrollpx, cyschrollpx - rayoncentral))
        GraphDiffusion.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx, cyschrollpx + rayoncentral), New PointF(cxschrollpx, cyschrollpx + ayrayon))

        GraphDiffusion.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx - ayrayon, cyschrollpx), New PointF(cxschrollpx - rayoncentral, cyschrollpx))
        GraphDiffusion.DrawLine(New Pen(Color.Lime, 3), New PointF(cxschrollpx + rayoncentral, cyschrollpx), New PointF(cxschrollpx + ayrayon, cyschrollpx))

        GraphDiffusion.DrawLine(New Pen(Color.Lime, 1), New PointF(cxschrollpx, cyschrollpx - ayrayon), New PointF(cxschrollpx, cyschrollpx + ayrayon))
        GraphDiffusion.DrawLine(New Pen(Color.Lime, 1), New PointF(cxschrollpx - ayrayon, cyschrollpx), New PointF(cxschrollpx + ayrayon, cyschrollpx))

        ' The previous image is disposed before replacement to release its bitmap; ?. skips this
        ' when none is set. The new bitmaps now belong to the PictureBoxes.
        PB_Diff_Diag.Image?.Dispose()

        PB_Diff_Diag.Image = bandeaudiff
        PB_KIKU.Image?.Dispose()

        PB_KIKU.Image = bandeaukiku

        ' A background is attached only when one has been loaded; unchecking the box clears it.
        If CB_show_kikuchi_image.Checked Then
            If Not image_kiku Is Nothing Then
                PB_KIKU.BackgroundImage = image_kiku
            End If
        Else
            PB_KIKU.BackgroundImage = Nothing
        End If

        If CB_show_spots_image.Checked Then
            If Not image_spots Is Nothing Then
                PB_Diff_Diag.BackgroundImage = image_spots
            End If
        Else
            PB_Diff_Diag.BackgroundImage = Nothing
        End If

        ' Only the Graphics objects are disposed; the bitmaps they drew on stay alive as the
        ' PictureBox images.
        GraphDiffusion.Dispose()
        graphbandeau.Dispose()

    End Sub
End Class

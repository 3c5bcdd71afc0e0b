' Indexes a Kikuchi pattern by searching for the Euler orientation whose projected plane traces
' best overlay the detected bands in Bands. For each trial orientation, BuildProjectedPlans
' rotates every plane normal and turns it into a line in PB_KIKU pixel coordinates. ScoreBandMatch
' compares each line with each detected band, and the click handler puts those scores into a
' theoretical-by-detected cost matrix. An orientation is accepted only when the finite cells cover
' every detected band and their count equals the number of detected bands, and the accepted
' orientation with the lowest positive summed cost wins. A coarse 2.5° grid over 0 to π/2 per
' angle comes first, then a 0.1° grid within ±2.5° of the winner, and the result is written to the
' NUD_phi controls.
Imports System.Runtime.InteropServices
Imports System.IO
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports Accord.Math
Imports System.Math

Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow
Imports Accord.Controls
Imports System.Windows.Forms.DataVisualization.Charting

Imports Accord.Imaging
Imports System.Windows.Forms.DataVisualization

Imports System.Timers
Imports System.Security.Cryptography
Imports PureHDF
Imports Accord.MachineLearning
Imports Accord.Statistics.Analysis

Partial Public Class TEM_Condition_2_Ondes
    Inherits Form

    ''' <summary>
    ''' Rebuilds les_plans_indexation from the checked rows of ListView_reflectors. Every member
    ''' plane of a checked family of phase 0 becomes an un_plan that copies the family's dhkl,
    ''' structure factors, intensity and colour, and gets its own normal from calculnormal. The list
    ''' row index is used directly as the family index, so the rows must be in the same order as
    ''' les_familles_de_plans.
    ''' </summary>
    Private Sub calcul_band_with_for_all_plan()

        les_plans_indexation = New List(Of un_plan)

        ' Starts at -1 because the increment at the top of the loop makes the first row 0. The
        ' counter also advances for unchecked rows, which keeps row and family indices aligned.
        Dim Unite_Selectionnee As Integer = -1
        For Each x As ListViewItem In Me.ListView_reflectors.Items
            Unite_Selectionnee += 1

            If x.Checked = True Then
                For A = 0 To les_phases(0).les_familles_de_plans(Unite_Selectionnee).les_plans.count - 1


                    Dim tempo As un_plan
                    tempo = New un_plan

                    ' The label is the indices concatenated without separators, so h=1, k=1, l=-1
                    ' gives "(11-1)".
                    tempo.lafamille = "(" & CStr(les_phases(0).les_familles_de_plans(Unite_Selectionnee).h) & CStr(les_phases(0).les_familles_de_plans(Unite_Selectionnee).k) & CStr(les_phases(0).les_familles_de_plans(Unite_Selectionnee).l) & ")"

                    tempo.h_int = les_phases(0).les_familles_de_plans(Unite_Selectionnee).les_plans.Item(A).h
                    tempo.k_int = les_phases(0).les_familles_de_plans(Unite_Selectionnee).les_plans.Item(A).k
                    tempo.l_int = les_phases(0).les_familles_de_plans(Unite_Selectionnee).les_plans.Item(A).l

                    tempo.dhkl = les_phases(0).les_familles_de_plans(Unite_Selectionnee).dhkl
                    tempo.fact_struct = les_phases(0).les_familles_de_plans(Unite_Selectionnee).fact_structure_pour_1VOLT
                    tempo.fact_struct_norm = les_phases(0).les_familles_de_plans(Unite_Selectionnee).fact_structure_pour_1VOLT_norm
                    tempo.intensity = les_phases(0).les_familles_de_plans(Unite_Selectionnee).Intensity_Normalised
                    tempo.couleur = les_phases(0).les_familles_de_plans(Unite_Selectionnee).couleur
                    tempo.laphase = 0

                    ' Passed to calculnormal as its axis choice: 1 when RB_X_in_a is checked,
                    ' otherwise 2.
                    Dim axe_zone As Integer = 2
                    If Me.RB_X_in_a.Checked = True Then axe_zone = 1

                    ' From here on h, k and l hold the real-valued Cartesian normal, while h_int,
                    ' k_int and l_int keep the integer Miller indices.
                    Dim hkl As vecteur = calculnormal(tempo.h_int, tempo.k_int, tempo.l_int, les_phases(0), axe_zone)

                    tempo.h = hkl.x
                    tempo.k = hkl.y
                    tempo.l = hkl.z

                    Dim theta As Single = Math.Acos(tempo.l / Math.Sqrt(tempo.h ^ 2 + tempo.k ^ 2 + tempo.l ^ 2))

                    Dim largeur As Single = le_microscope.Beam_lambda_nm * 10 / tempo.dhkl / Math.Sin(theta)

                    Dim decal_X As Single = PB_KIKU.Width
                    Dim decal_Y = le_microscope
                    les_plans_indexation.Add(tempo)
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns the distance from the segment's midpoint to center, not the perpendicular distance
    ''' to the line. For example, P1(0,0), P2(10,0) and center (5,5) give midpoint (5,0) and a
    ''' result of 5.
    ''' </summary>
    Function BandDistanceToCenter(b As Band, center As PointF) As Single
        Dim xm As Single = (b.P1.X + b.P2.X) * 0.5F
        Dim ym As Single = (b.P1.Y + b.P2.Y) * 0.5F
        Return Math.Sqrt((xm - center.X) ^ 2 + (ym - center.Y) ^ 2)
    End Function
    ''' <summary>
    ''' Updates each band in place. AngleRad is taken from the raw P1/P2, and DistanceCenter is the
    ''' perpendicular distance from screenCenter to the line through P1N and P2N. When P1N equals
    ''' P2N, DistanceCenter keeps whatever value it already had.
    ''' </summary>
    Private Sub PrepareExperimentalBands(bands As List(Of Band), screenCenter As PointF)
        For Each b In bands
            ' Recalculer angle [0, PI[
            b.AngleRad = ComputeBandAngleRad(b.P1, b.P2)

            ' --- Calcul rigoureux distance centre - droite (P1N-P2N) ---
            Dim x1 As Single = b.P1N.X
            Dim y1 As Single = b.P1N.Y
            Dim x2 As Single = b.P2N.X
            Dim y2 As Single = b.P2N.Y
            Dim x0 As Single = screenCenter.X
            Dim y0 As Single = screenCenter.Y

            ' Vecteur direction
            Dim dx As Single = x2 - x1
            Dim dy As Single = y2 - y1
            Dim len As Single = Math.Sqrt(dx * dx + dy * dy)

            If len <> 0 Then
                ' Formule distance signée puis valeur absolue
                ' Fournit une valeur ici sans tenir compte du signe (distance absolue)
                Dim dist As Single = ((dx * (y1 - y0) - (x1 - x0) * dy) / len)
                b.DistanceCenter = Math.Abs(dist)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Atan2 returns a value in (−π, π]. Adding 2π to negatives maps it into [0, 2π), and
    ''' subtracting π from values ≥ π folds it into [0, π), so a line gets the same angle whichever
    ''' endpoint comes first. For example, (0,0)→(−1,−1) gives −3π/4, then 5π/4, then π/4, the same
    ''' as (0,0)→(1,1).
    ''' </summary>
    Private Function ComputeBandAngleRad(p1 As PointF, p2 As PointF) As Single
        ' --- Angle [0, PI[ (changement crucial : figure fermée aux plans opposés) ---
        Dim dx = p2.X - p1.X
        Dim angle As Single = Math.Atan2(p2.Y - p1.Y, dx)
        If angle < 0 Then angle += CSng(Math.PI * 2)
        If angle >= Math.PI Then angle -= CSng(Math.PI)
        Return angle
    End Function
    ''' <summary>
    ''' For one orientation, rotates each plane normal and builds two pixel points on its trace. The
    ''' plane is kept only if the line has nonzero length and its perpendicular distance to the
    ''' interface pattern centre is within half the screen diagonal. Each result carries the source
    ''' plane, the points, the folded angle, that distance and the displayed width in pixels.
    ''' </summary>
    Private Function BuildProjectedPlans(les_plans_reduits As List(Of un_plan),
                                                phi1 As Single, Phi As Single, phi2 As Single,
                                                screenW As Single, screenH As Single
                                                ) As List(Of un_plan_projete)
        Dim results As New List(Of un_plan_projete)()

        Dim rt = rot_tilt_ini()
        ' The combined matrix is the Euler rotation for (phi1, Phi, phi2) composed with the
        ' rot_tilt_ini tilt matrix. It is rebuilt on every call because the angles change for each
        ' grid point.
        Dim mat = matmul(EULER(phi1, Phi, phi2), rt, 2)

        Dim PCX = le_microscope.PCX_pos_interface_pixels
        Dim PCY = le_microscope.PCY_pos_interface_pixels
        ' This is the cut-off for the centre distance. For example, an 800×600 image gives 500
        ' pixels.
        Dim maxDist As Single = Math.Sqrt(screenW * screenW + screenH * screenH) / 2.0F

        For Each le_plan In les_plans_reduits
            Dim hkl As New vecteur With {
                .X = le_plan.h,
                .Y = le_plan.k,
                .Z = le_plan.l
            }

            hkl = MULT_VEC_by_MAT_TO_VEC_2ondes(hkl, mat)

            Dim normeHKL As Single = Math.Sqrt(hkl.X ^ 2 + hkl.Y ^ 2 + hkl.Z ^ 2)
            Dim theta As Single = Math.Atan2(hkl.Y, hkl.X)
            Dim phi_hkl As Single = Math.Acos(hkl.Z / normeHKL)

            Dim L As Single = 100
            ' tan(π/2 − φ) equals cot φ, which is hz/√(hx²+hy²). Two points at radius L = 100 and
            ' azimuth theta − π ± deltaTheta lie on a chord whose distance from the origin is
            ' L·cos(deltaTheta) = alphaDivL. For example, a rotated normal (1,0,1) gives theta 0,
            ' alphaDivL 1 and points ≈ (−1, ∓99.995), which form the line x = −1. When |alphaDivL|
            ' > L, Acos returns NaN and the points become NaN.
            Dim alphaDivL As Single = Math.Tan(Math.PI / 2 - phi_hkl)
            Dim deltaTheta As Single = Math.Acos(alphaDivL / L)

            Dim theta_point_unpeu_plus As Single = theta - Math.PI + deltaTheta
            Dim theta_point_unpeu_moins As Single = theta - Math.PI - deltaTheta

            ' Génération des deux points derrière l'échantillon sur la droite de pente moléculaire
            Dim P1N As New PointF
            Dim P2n As New PointF

            ' Multiplying by Detector_DD_Frac·PB_KIKU.Width converts the L-unit coordinates to
            ' pixels, so the line's distance from the origin becomes alphaDivL·DD_Frac·Width
            ' pixels.
            P1N.X = L * Math.Cos(CDbl(theta_point_unpeu_plus)) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width)
            P1N.Y = L * Math.Sin(CDbl(theta_point_unpeu_plus)) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width)
            P2n.X = L * Math.Cos(CDbl(theta_point_unpeu_moins)) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width)
            P2n.Y = L * Math.Sin(CDbl(theta_point_unpeu_moins)) * (le_microscope.Detector_DD_Frac * PB_KIKU.Width)


            ' Shifts the lines onto the pattern centre given as a fraction of the image size, and
            ' negates Y because screen Y grows downward.
            P1N.X = P1N.X + le_microscope.Detector_PCX_Frac * PB_KIKU.Width
            P1N.Y = -P1N.Y + le_microscope.Detector_PCY_Frac * PB_KIKU.Height
            P2n.X = P2n.X + le_microscope.Detector_PCX_Frac * PB_KIKU.Width
            P2n.Y = -P2n.Y + le_microscope.Detector_PCY_Frac * PB_KIKU.Height

            Dim angle = ComputeBandAngleRad(P1N, P2n)

            ' --- Calcul rigoureux distance centre - droite (P1N-P2N) ---
            Dim x1 As Single = P1N.X
            Dim y1 As Single = P1N.Y
            Dim x2 As Single = P2n.X
            Dim y2 As Single = P2n.Y

            ' Vecteur direction
            Dim dx As Single = x2 - x1
            Dim dy As Single = y2 - y1
            Dim len As Single = Math.Sqrt(dx * dx + dy * dy)

            Dim distCenter As Single
            If len <> 0 Then
                ' Formule distance signée puis valeur absolue
                ' Fournit une valeur ici sans tenir compte du signe (distance absolue)
                Dim dist As Single = ((dx * (y1 - PCY) - (x1 - PCX) * dy) / len)
                distCenter = Math.Abs(dist)
            Else
                ' Coincident points occur when deltaTheta is 0, that is when alphaDivL equals L.
                ' Skipping them here also keeps RecalcPointsOnLine from throwing later.
                Continue For
            End If

            If distCenter > maxDist Then Continue For

            ' --- Calcul cohérent de la largeur théorique ---
            Dim thetaX As Single = Math.Acos(hkl.Z / Math.Sqrt(hkl.X ^ 2 + hkl.Y ^ 2 + hkl.Z ^ 2))
            ' The width scales as lambda/dhkl divided by the sine of the normal's polar angle, so
            ' it grows as the normal approaches the z axis. For example, lambda 0.00251 nm, dhkl
            ' 2, thetaX 90°, Width 1000 and DD_Frac 1 give 0.01255 × 1000 = 12.55 px for Largeur.
            Dim largeur As Single = le_microscope.Beam_lambda_nm * 10 / le_plan.dhkl / Math.Sin(thetaX)
            Dim alpha As Integer = Convert.ToInt32(255 * (100 - NUD_band_transparency.Value) / 100)
            Dim largeur_affichee As Single = largeur * PB_KIKU.Width * le_microscope.Detector_DD_Frac
            Dim largeur_a_afficher_for_pen As Single = largeur * PB_KIKU.Width * le_microscope.Detector_DD_Frac
            Dim myPen As New Pen(Color.FromArgb(CInt(alpha), le_plan.couleur), largeur_a_afficher_for_pen)
            myPen.Dispose()

            Dim Bande_proje As New un_plan_projete With {
                    .plan = le_plan,
                    .PT1 = P1N,
                    .PT2 = P2n,
                    .Angle = angle,
                    .DistanceCenter = distCenter,
                    .Largeur = largeur_affichee,
                    .h = le_plan.h,
                    .k = le_plan.k,
                    .l = le_plan.l,
                    .dhkl = le_plan.dhkl
                }

            results.Add(Bande_proje)
        Next

        Return results
    End Function
    ''' <summary>
    ''' Uses the same rotation and chord construction as BuildProjectedPlans, but keeps the points
    ''' in L units centred on the origin. It returns Nothing when BandIntersectsScreen is False.
    ''' DistanceCenter is |alphaDivL|, the chord's unscaled distance from the origin, and Width is
    ''' copied from plan.largeur rather than computed.
    ''' </summary>
    Private Function ComputeTheoreticalBand(plan As un_plan, phi1 As Single, Phi As Single, phi2 As Single, screenW As Single, screenH As Single) As TheoreticalBand
        Dim rt = rot_tilt_ini()
        Dim mat = matmul(EULER(phi1, Phi, phi2), rt, 2)

        'Appliquer matrice rotation
        Dim hkl As New vecteur With {.X = plan.h, .Y = plan.k, .Z = plan.l}
        hkl = MULT_VEC_by_MAT_TO_VEC_2ondes(hkl, mat)
        Dim normeHKL As Single = Math.Sqrt(hkl.X ^ 2 + hkl.Y ^ 2 + hkl.Z ^ 2)
        Dim theta As Single = Math.Atan2(hkl.Y, hkl.X)
        Dim phi_hkl As Single = Math.Acos(hkl.Z / normeHKL)

        Dim L As Single = 100
        Dim alphaDivL As Single = Math.Tan(Math.PI / 2 - phi_hkl)
        Dim deltaTheta As Single = Math.Acos(alphaDivL / L)

        ' Génération des deux points derrière l'échantillon sur la droite de pente moléculaire
        Dim P1N = New PointF(L * CSng(Math.Cos(theta - Math.PI + deltaTheta)), L * CSng(Math.Sin(theta - Math.PI + deltaTheta)))
        Dim P2n = New PointF(L * CSng(Math.Cos(theta - Math.PI - deltaTheta)), L * CSng(Math.Sin(theta - Math.PI - deltaTheta)))

        ' Filtrage géométrique : la droite passe-t-elle dans l'écran ?
        If Not BandIntersectsScreen(P1N, P2n, screenW, screenH) Then
            Return Nothing
        End If

        ' Calcul de l'angle normalisé [0,PI], à la KIKU
        ' -------------
        Dim angle = AngleFromPT1PT2(P1N, P2n)
        Dim distC = CSng(Math.Abs(alphaDivL))

        Return New TheoreticalBand() With {
            .Angle = angle,
            .DistanceCenter = distC,
            .Width = plan.largeur
        }

    End Function
    ' --------------------------------------------------------------------------
    ' Score composite entre une bande expérimentale brute et une bande théorique
    ' --------------------------------------------------------------------------
    Private Function ScoreBandMatch(bandsExp As Band, bandstheo As un_plan_projete) As Single
        ' Uses the normalised endpoints P1N/P2N of the detected band as the reference line.
        Dim x1 As Single = bandsExp.P1N.X
        Dim y1 As Single = bandsExp.P1N.Y
        Dim x2 As Single = bandsExp.P2N.X
        Dim y2 As Single = bandsExp.P2N.Y

        ' Points de la bande théorique recentrés sur une demi-largeur d'écran
        Dim pointsTheo As (PointF, PointF) = RecalcPointsOnLine(bandstheo.PT1, bandstheo.PT2, PB_KIKU.Width / 2)
        Dim P1T As PointF = pointsTheo.Item1
        Dim P2T As PointF = pointsTheo.Item2

        ' When P1N equals P2N this is 0, the distances below become 0/0 = NaN, the > 30 tests are
        ' False, and NaN is returned. The click handler then turns NaN into +∞.
        Dim lenExp As Double = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)

        ' Distance de chaque point théorique à la droite expérimentale
        Dim dist1 As Double = Math.Abs(Math.Abs((x2 - x1) * (y1 - P1T.Y) - (x1 - P1T.X) * (y2 - y1)) / lenExp)
        If dist1 > 30 Then
            Return -1
        End If

        Dim dist2 As Double = Math.Abs(Math.Abs((x2 - x1) * (y1 - P2T.Y) - (x1 - P2T.X) * (y2 - y1)) / lenExp)
        If dist2 > 30 Then
            Return -1
        End If

        ' The −1 sentinel cannot clash with a real score, because every accepted term is an
        ' absolute value and so is ≥ 0.
        Dim wDiff As Single = Math.Abs(Math.Abs(bandstheo.Largeur) - Math.Abs(bandsExp.Width))
        If wDiff > 20 Then
            Return -1
        End If

        ' Plus le score est CLOSE DE ZERO, meilleur le matching !
        Return dist1 + dist2 + wDiff
    End Function
    ''' <summary>
    ''' Returns two points at ±halfLength along the unit direction from the midpoint. For example,
    ''' (0,0), (10,0) and halfLength 3 give (2,0) and (8,0). Coincident input points raise an
    ''' exception.
    ''' </summary>
    Public Function RecalcPointsOnLine(P1 As PointF, P2 As PointF, halfLength As Single) As (PointF, PointF)
        Dim milieu As New PointF((P1.X + P2.X) / 2, (P1.Y + P2.Y) / 2)

        ' Vecteur direction
        Dim dx As Single = P2.X - P1.X
        Dim dy As Single = P2.Y - P1.Y
        Dim longueur As Single = Math.Sqrt(dx * dx + dy * dy)

        If longueur = 0 Then
            Throw New Exception("Points confondus")
        End If

        dx /= longueur
        dy /= longueur

        Dim nouveauP1 As New PointF(milieu.X - dx * halfLength, milieu.Y - dy * halfLength)
        Dim nouveauP2 As New PointF(milieu.X + dx * halfLength, milieu.Y + dy * halfLength)

        Return (nouveauP1, nouveauP2)
    End Function
    ' --------------------------------------------------------------------------
    ' Score composite entre une bande expérimentale brute et une bande théorique
    ' --------------------------------------------------------------------------
    Private Function ScoreBandMatch_saved(angExp As Single, angTheo As Single, distExp As Single, distTheo As Single, wExp As Single, wTheo As Single, tolAngle As Single, tolDist As Single, tolWidth As Single) As Single
        Dim score As Single
        Dim angDiff As Single
        Dim distDiff As Single
        Dim wDiff As Single

        ' Distance angle [0, PI/2]
        angDiff = Math.Abs(angExp - angTheo)
        distDiff = Math.Abs(distExp - distTheo)
        wDiff = Math.Abs(wExp - wTheo)


        If angDiff > (5 * PI / 180) Then
            Return 0
        End If
        If distDiff > 25 Then
            Return 0
        End If

        distDiff = distDiff * PI / 180
        wDiff = wDiff * PI / 180
        ' Somme des critères
        score = angDiff +
        distDiff +
        wDiff
        ' Plus le score est CLOSE DE ZERO, meilleur le matching !
        Return score
    End Function
    Private Sub btn_indexation_Click(sender As Object, e As EventArgs) Handles btn_indexation.Click
        Dim centr As PointF = New PointF(le_microscope.PCX_pos_interface_pixels, le_microscope.PCY_pos_interface_pixels)
        ' Refreshes AngleRad and DistanceCenter on every detected band against the interface
        ' pattern centre before the search starts.
        PrepareExperimentalBands(Me.Bands, centr)

        ' Replaces the candidate plane list that the coarse search projects for every orientation.
        les_plans_indexation = recup_les_plans()

        Dim cliche_X As Single = PB_KIKU.Width

        ' 1) Recherche grossière
        Dim grid1 = CreateEulerGrid(2.5F)

        Dim globalBestCost As Single = Single.PositiveInfinity
        Dim bestOrientation As Orientation = Nothing
        debut_PGB_tem("Finding best Orientation 2.5°", lbl_info, Panel_progressbar, PanBgPGB, lbl_pgbar, PanFgPGB, PnPG2)
        Panel_sol1.Visible = False
        Panel_sol2.Visible = False

        Dim [step] As Integer = 0
        Dim meilleur_plan_indexation As List(Of un_plan)
        Dim ratio_couverture As Integer = 0
        For Each ori In grid1

            [step] += 1
            active_PGB_tem([step], grid1.Count, lbl_info, Panel_progressbar, PanBgPGB, lbl_pgbar, PanFgPGB, PnPG2)


            'Generer le group de plans projetés à partir des familles les_plan_indexation et non theory band.
            ' Les plans reduits (rediction par familles de plans trop proches)
            Dim bandstheo = BuildProjectedPlans(les_plans_indexation, ori.Phi1, ori.Phi, ori.Phi2, PB_KIKU.Width, PB_KIKU.Height)
            ' With no projected plane or no detected band the orientation is skipped, and its Cost
            ' is never compared against the best.
            If bandstheo.Count = 0 OrElse Bands.Count = 0 Then
                ori.Score = Single.NegativeInfinity
                Continue For
            End If
            ' --- Array COUT = nb de bandtheo (lignes) * nb de bands detectées (colonnes) ---
            Dim nBt = bandstheo.Count
            Dim nBe = Bands.Count
            ' Rows are theoretical planes and columns are detected bands. A rejected pair (−1) or
            ' a NaN score becomes +∞, so only finite cells count as matches.
            Dim costMat(nBt - 1, nBe - 1) As Single
            For eI = 0 To nBe - 1
                For tI = 0 To nBt - 1
                    Dim s = ScoreBandMatch(Bands(eI), bandstheo(tI))
                    If Single.IsNaN(s) OrElse s = -1 Then
                        costMat(tI, eI) = Single.PositiveInfinity
                    Else
                        costMat(tI, eI) = s
                    End If
                Next
            Next

            ' --- Array MATCHCOUNT = compte le nb de bande matchée ---
            Dim matchcount As Integer = 0
            ori.Cost = 0.0F
            ' Despite its name, this list collects the rows (projected planes) that have at least
            ' one finite cell. These are the planes kept for the refinement.
            Dim indicesToRemove As List(Of Integer) = New List(Of Integer)
            Dim bandMatched(nBe - 1) As Boolean
            ' matchcount counts finite cells, not distinct bands. One detected band accepted by
            ' two theoretical planes adds two. A plane accepted by two bands is added to
            ' indicesToRemove only once.
            For aI = 0 To costMat.GetLength(0) - 1
                'Parcours des colonnes de la matrice =  bandes detectées par en final inclue celle déjà matchées
                For eI = 0 To costMat.GetLength(1) - 1
                    If Not Single.IsPositiveInfinity(costMat(aI, eI)) Then
                        matchcount += 1          ' compte le nb de bande matchée
                        ori.Cost += costMat(aI, eI)
                        If Not indicesToRemove.Contains(aI) Then indicesToRemove.Add(aI)
                        bandMatched(eI) = True
                        If ratio_couverture < matchcount Then
                            ratio_couverture = matchcount
                        End If
                    End If
                Next
            Next

            Dim band_to_keep As New List(Of un_plan_projete)
            For Each idx In indicesToRemove
                band_to_keep.Add(bandstheo(idx))
            Next

            'Mettre condition si le nombre de match est égal au bands.count alors garder cost sinon retirer
            If matchcount = nBe AndAlso Array.TrueForAll(bandMatched, Function(m) m) Then
                ori.Cost = ori.Cost
                ori.Score = -ori.Cost
            Else
                ori.Cost = Single.PositiveInfinity
                ori.Score = Single.NegativeInfinity
            End If

            ' Rejected orientations carry +∞ and never win. A strictly lower cost is required, so
            ' ties keep the earlier grid point, and a total cost of exactly 0 is not taken.
            If ori.Cost < globalBestCost And ori.Cost > 0 Then

                globalBestCost = ori.Cost
                bestOrientation = ori

                ' Sauvegarde le meilleur ensemble de plans
                meilleur_plan_indexation = New List(Of un_plan)
                For iPlan = 0 To band_to_keep.Count - 1
                    Dim nouveau_plan As New un_plan
                    nouveau_plan.h = band_to_keep(iPlan).h
                    nouveau_plan.k = band_to_keep(iPlan).k
                    nouveau_plan.l = band_to_keep(iPlan).l
                    nouveau_plan.dhkl = band_to_keep(iPlan).dhkl
                    meilleur_plan_indexation.Add(nouveau_plan)
                Next


            End If
        Next
        fin_PGB_tem()
        If bestOrientation Is Nothing = False Then
            ' Angles are stored in radians and shown in degrees, rounded to one decimal.
            lbl_indextion_solution.Text = "(" & Round(bestOrientation.Phi1 * 180 / PI, 1).ToString & " , " & Round(bestOrientation.Phi * 180 / PI, 1).ToString & " , " & Round(bestOrientation.Phi2 * 180 / PI, 1).ToString & ")"
            Panel_sol1.Visible = True
            ' =================================
            ' 2) Raffinement : si un best angle est trouvé, on affine à +/-2.5°, pas de 0.1°
            ' =================================

            Dim grid2 = CreateEulerGridAround(bestOrientation, stepDeg:=0.1, deltaDeg:=2.5)
            Dim globalBestCost2 As Single = Single.PositiveInfinity
            debut_PGB_tem("Refinement 0.1°", lbl_info2, Panel_progressbar2, PanBgPGB2, lbl_pgbar2, PanFgPGB2, PnPG22)
            [step] = 0
            For Each ori In grid2
                [step] += 1
                active_PGB_tem([step], grid2.Count, lbl_info2, Panel_progressbar2, PanBgPGB2, lbl_pgbar2, PanFgPGB2, PnPG22)
                ' Only the planes matched at the coarse winner are projected, which shrinks the
                ' cost matrix. The acceptance rule below is the same as in the coarse pass.
                Dim bandstheo = BuildProjectedPlans(meilleur_plan_indexation, ori.Phi1, ori.Phi, ori.Phi2, PB_KIKU.Width, PB_KIKU.Height)
                If bandstheo.Count = 0 OrElse Bands.Count = 0 Then
                    ori.Score = Single.NegativeInfinity
                    Continue For
                End If
                ' --- Array COUT = nb de bandtheo (lignes) * nb de bands detectées (colonnes) ---
                Dim nBt = bandstheo.Count
                Dim nBe = Bands.Count
                Dim costMat(nBt - 1, nBe - 1) As Single
                For eI = 0 To nBe - 1
                    For tI = 0 To nBt - 1
                        Dim s = ScoreBandMatch(Bands(eI), bandstheo(tI))
                        If Single.IsNaN(s) OrElse s = -1 Then
                            costMat(tI, eI) = Single.PositiveInfinity
                        Else
                            costMat(tI, eI) = s
                        End If
                    Next
                Next

                ' --- Array COUT = compte le nb de bande matchée ---
                Dim matchcount As Integer = 0
                Dim bandMatched(nBe - 1) As Boolean
                ori.Cost = 0.0F
                For aI = 0 To costMat.GetLength(0) - 1
                    'Parcours des colonnes de la matrice =  bandes detectées par en final inclue celle déjà matchées
                    For eI = 0 To costMat.GetLength(1) - 1
                        If Not Single.IsPositiveInfinity(costMat(aI, eI)) Then
                            matchcount += 1          ' compte le nb de bande matchée
                            ori.Cost += costMat(aI, eI)
                            bandMatched(eI) = True
                        End If
                    Next
                Next


                'Mettre condition si le nombre de match est égal au bands.count alors garder cost sinon retirer
                If matchcount = nBe AndAlso Array.TrueForAll(bandMatched, Function(m) m) Then
                    ori.Cost = ori.Cost
                    ori.Score = -ori.Cost
                Else
                    ori.Cost = Single.PositiveInfinity
                    ori.Score = Single.NegativeInfinity
                End If

                If ori.Cost < globalBestCost2 And ori.Cost > 0 Then

                    globalBestCost2 = ori.Cost
                    ' bestOrientation changes only when a refined orientation passes the
                    ' acceptance test. Otherwise the coarse result stays and is what the
                    ' refinement label and controls show.
                    bestOrientation = ori
                End If
            Next
            fin_PGB_tem()
            lbl_refinement_solution.Text = "(" & Round(bestOrientation.Phi1 * 180 / PI, 1).ToString & " , " & Round(bestOrientation.Phi * 180 / PI, 1).ToString & " , " & Round(bestOrientation.Phi2 * 180 / PI, 1).ToString & ")"
            Panel_sol2.Visible = True

            ' active_interface is False for the phi1 and Phi assignments and True again before
            ' phi2, so handlers that test the flag see only the third change as active.
            active_interface = False
            ' A NumericUpDown Value outside its Minimum..Maximum raises an exception, so the
            ' controls must accept degrees up to 360 because refined angles are wrapped into [0,
            ' 2π).
            Me.NUD_phi1.Value = CDec(bestOrientation.Phi1 * 180 / PI)  'assignation des angles d'euler trouvés au controle graphique
            Me.NUD_phi0.Value = CDec(bestOrientation.Phi * 180 / PI)
            active_interface = True
            Me.NUD_phi2.Value = CDec(bestOrientation.Phi2 * 180 / PI)
            Me.RB_TWO_BEAMS.Checked = True
        End If


    End Sub
    ''' <summary>
    ''' Returns True as soon as any band's width lies within tolFrac of that band's own width. For
    ''' example, tolFrac 0.2 and wExp 10 accept 8 to 12. An empty list gives False.
    ''' </summary>
    Private Function WidthCompatible(wTheo As Single, Bands As List(Of Band), tolFrac As Single) As Boolean
        wTheo = Math.Abs(wTheo)
        For Each b In Bands
            Dim wExp = Math.Abs(b.Width)
            If Math.Abs(wTheo - wExp) <= tolFrac * wExp Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Finds the cheapest one-to-one pairing of rows (theoretical) to columns (detected) by
    ''' exhaustive search, skipping +∞ cells and letting any row stay unpaired. If no finite cell
    ''' exists, totalCost stays +∞ and pairs is empty. Each row branches into at most cols + 1
    ''' options, so the work grows exponentially with the row count.
    ''' </summary>
    Public Function BestAssignment(costMat(,) As Single) As AssignmentResult
        Dim rows = costMat.GetLength(0)
        Dim cols = costMat.GetLength(1)
        Dim bestCost As Single = Single.PositiveInfinity
        Dim bestPairs As New List(Of Tuple(Of Integer, Integer))()

        Dim usedExp(cols - 1) As Boolean
        BacktrackAssignment(0, costMat, usedExp, New List(Of Tuple(Of Integer, Integer))(), 0.0F, bestCost, bestPairs)
        Return New AssignmentResult() With {.totalCost = bestCost, .pairs = bestPairs}
    End Function
    Private Sub BacktrackAssignment(iTheo As Integer, costMat(,) As Single,
                                        usedExp As Boolean(), currentPairs As List(Of Tuple(Of Integer, Integer)),
                                        currentCost As Single, ByRef bestCost As Single, ByRef bestPairs As List(Of Tuple(Of Integer, Integer)))
        Dim nRows = costMat.GetLength(0)
        Dim nCols = costMat.GetLength(1)
        If iTheo = nRows Then
            ' The empty assignment costs 0 and would otherwise beat every real pairing, because
            ' all costs are ≥ 0. Requiring at least one pair excludes it.
            If currentPairs.Count > 0 AndAlso currentCost < bestCost Then
                ' On ne garde que si au moins une association
                bestCost = currentCost
                ' A copy is stored because currentPairs keeps being modified as the recursion
                ' unwinds.
                bestPairs = New List(Of Tuple(Of Integer, Integer))(currentPairs)
            End If
        Else
            ' Laisse le triplet sans association (optionnel)
            BacktrackAssignment(iTheo + 1, costMat, usedExp, currentPairs, currentCost, bestCost, bestPairs)
            ' Teste toutes les bandes expérimentales non usées
            For iExp = 0 To nCols - 1
                If Not usedExp(iExp) AndAlso Not Single.IsPositiveInfinity(costMat(iTheo, iExp)) Then
                    ' usedExp and currentPairs are shared across all recursion levels, so each
                    ' mark and Add is undone right after the recursive call to restore the state
                    ' for the next column.
                    usedExp(iExp) = True
                    currentPairs.Add(Tuple.Create(iTheo, iExp))
                    BacktrackAssignment(iTheo + 1, costMat, usedExp, currentPairs, currentCost + costMat(iTheo, iExp), bestCost, bestPairs)
                    currentPairs.RemoveAt(currentPairs.Count - 1)
                    usedExp(iExp) = False
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Builds a cube of ±deltaDeg around center with stepDeg spacing and wraps each angle into [0,
    ''' 2π) with NormalizeAngle. For example, a centre phi1 of 0.01 rad with a 2.5° delta starts at
    ''' −0.0336, which is stored as ≈ 6.2496. Cost starts at +∞ and Score at −∞.
    ''' </summary>
    Private Function CreateEulerGridAround(center As Orientation, deltaDeg As Single, stepDeg As Single) As List(Of Orientation)
        Dim grid As New List(Of Orientation)
        Dim delta As Single = deltaDeg * CSng(PI / 180)
        Dim step_rad As Single = stepDeg * CSng(PI / 180)

        Dim c1 As Single = center.Phi1
        Dim c2 As Single = center.Phi
        Dim c3 As Single = center.Phi2

        For phi1 = c1 - delta To c1 + delta Step step_rad
            For Phi = c2 - delta To c2 + delta Step step_rad
                For phi2 = c3 - delta To c3 + delta Step step_rad
                    Dim ori As New Orientation With {
                    .Phi1 = NormalizeAngle(phi1),
                    .Phi = NormalizeAngle(Phi),
                    .Phi2 = NormalizeAngle(phi2),
                    .Cost = Single.PositiveInfinity,
                    .Score = Single.NegativeInfinity
                    }
                    grid.Add(ori)
                Next
            Next
        Next
        Return grid
    End Function

    ' Recadre phi entre 0 et 2*pi
    Private Function NormalizeAngle(a As Single) As Single
        ' VB's Mod keeps the sign of the dividend, so negatives are shifted by 2π afterward. For
        ' example, −0.5 becomes 5.783 and 7 becomes 0.717.
        Dim twoPi As Single = 2 * PI
        a = a Mod twoPi
        If a < 0 Then a += twoPi
        Return a
    End Function
    Private Function CreateEulerGrid(stepDeg As Single) As List(Of Orientation)
        ' All three angles cover 0 to π/2. Because the loop variable is a Single, accumulated
        ' rounding can decide whether the π/2 endpoint is reached. Score starts at 0 and Cost is
        ' left at its default.
        Dim grid As New List(Of Orientation)
        Dim step_rad As Single = stepDeg * CSng(PI) / 180
        For phi1 As Single = 0 To PI / 2 Step step_rad
            For Phi As Single = 0 To PI / 2 Step step_rad
                For phi2 As Single = 0 To PI / 2 Step step_rad
                    Dim ori As New Orientation With {
                    .Phi1 = phi1,
                    .Phi = Phi,
                    .Phi2 = phi2,
                    .Score = 0
                }
                    grid.Add(ori)
                Next
            Next
        Next
        Return grid
    End Function
    ' Nouvelle version à centrer sur le meilleur angle global
    Private Function RefineEulerGrid(center As Orientation, stepDeg As Single, rangeDeg As Single) As List(Of Orientation)
        ' Unlike CreateEulerGridAround, Phi is clamped to [0, π/2] while phi1 and phi2 are not
        ' wrapped, so they may be negative or above 2π. Cost and Score keep their defaults.
        Dim grid As New List(Of Orientation)
        Dim step_rad As Single = stepDeg * CSng(PI) / 180
        Dim range_rad As Single = rangeDeg * CSng(PI) / 180

        For phi1 = center.Phi1 - range_rad To center.Phi1 + range_rad Step step_rad
            For Phi = Math.Max(0, center.Phi - range_rad) To Math.Min(CSng(PI / 2), center.Phi + range_rad) Step step_rad
                For phi2 = center.Phi2 - range_rad To center.Phi2 + range_rad Step step_rad
                    Dim ori As New Orientation With {
                    .Phi1 = phi1,
                    .Phi = Phi,
                    .Phi2 = phi2
                }
                    grid.Add(ori)
                Next
            Next
        Next
        Return grid
    End Function

    Private Function TripletDistance(expAngles() As Single, theoAngles() As Single) As Single
        ' Sum of absolute differences of the three angles, with no wrap-around. For example, (0.1,
        ' 0.2, 0.3) against (0.15, 0.1, 0.3) gives 0.05 + 0.1 + 0 = 0.15.
        Return Abs(expAngles(0) - theoAngles(0)) + Abs(expAngles(1) - theoAngles(1)) + Abs(expAngles(2) - theoAngles(2))
    End Function
End Class

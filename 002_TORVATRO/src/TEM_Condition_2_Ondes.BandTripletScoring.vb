' Matches measured band traces against traces predicted for a crystal orientation. Bands are
' grouped into every triplet, and each triplet is reduced to its three pairwise acute angles,
' sorted ascending so that band order does not matter. Measured triplets come from
' BuildAngleTriplets and carry a coherence score from TripletCoherenceScore. Predicted triplets
' come from BuildTheoreticalTriplets, which projects each plane normal through ComputeScreenAngle
' and keeps only traces that BandIntersectsScreen accepts. ScoreOrientation then sums the matches
' between the two lists, so a higher total marks a better orientation.
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares every measured triplet with every theoretical one, so the cost grows with the
    ''' product of the two list sizes. Only pairs whose TripletDistance is below tol add to the
    ''' total, and an empty list on either side gives 0.
    ''' </summary>
    Private Function ScoreOrientation(bestExpTriplets As List(Of AngleTriplet), theoTriplets As List(Of TheoreticalTriplet), tol As Single) As Single
        ' Score cumulé : + → meilleure solution
        Dim totalScore As Single = 0.0F
        For Each exp As AngleTriplet In bestExpTriplets
            For Each theo In theoTriplets
                Dim distance As Single = TripletDistance(exp.Angles, theo.Angles)
                ' Each match adds between exp(-1), about 0.37, and 1 times the measured score. For
                ' example, a distance of half of tol adds exp(-0.5), about 0.61, times exp.Score.
                If distance < tol Then
                    ' On ajoute une valeur pondérée par la cohérence expérimentale
                    totalScore += exp.Score * Math.Exp(-distance / tol)
                End If
            Next
        Next
        Return totalScore
    End Function


    ''' <summary>
    ''' Cohen–Sutherland line clipping against the rectangle [0, screenW] x [0, screenH]. It returns
    ''' True when some part of the segment pt1–pt2 lies inside that rectangle. For example, with a
    ''' 100x100 screen, (-50,50)–(50,50) starts as LEFT/INSIDE, the left point is moved to (0,50),
    ''' and the result is True.
    ''' </summary>
    Private Function BandIntersectsScreen(pt1 As PointF,
                                     pt2 As PointF,
                                     screenW As Single,
                                     screenH As Single) As Boolean
        ' The outcodes are bit flags, so a corner point carries two of them. TOP is used for y <
        ' yMin and BOTTOM for y > yMax.
        Const INSIDE = 0
        Const LEFT = 1
        Const RIGHT = 2
        Const BOTTOM = 4
        Const TOP = 8

        Dim xMin As Single = 0
        Dim xMax As Single = screenW
        Dim yMin As Single = 0
        Dim yMax As Single = screenH

        Dim compute As Func(Of PointF, Integer) = Function(p)
                                                      Dim code = INSIDE
                                                      If p.X < xMin Then
                                                          code = code Or LEFT
                                                      ElseIf p.X > xMax Then
                                                          code = code Or RIGHT
                                                      End If
                                                      If p.Y < yMin Then
                                                          code = code Or TOP
                                                      ElseIf p.Y > yMax Then
                                                          code = code Or BOTTOM
                                                      End If
                                                      Return code
                                                  End Function

        Dim x1 = pt1.X, y1 = pt1.Y, x2 = pt2.X, y2 = pt2.Y
        Dim o1 = compute(pt1)
        Dim o2 = compute(pt2)

        ' Each pass moves one outside endpoint onto the boundary line that it crosses, which
        ' clears that bit. The loop ends when both codes are zero (accept) or when the two codes
        ' share a bit, meaning both points lie beyond the same edge (reject).
        While True
            If (o1 Or o2) = 0 Then
                ' Les deux sont dedans → forcément accepté
                Return True
            ElseIf (o1 And o2) <> 0 Then
                ' Tous deux du même côté dehors → rejeté
                Return False
            Else
                ' Calculer le mieux la partie hors-écran
                Dim outside As Integer = If(o1 <> 0, o1, o2)
                Dim x As Single, y As Single
                ' The divisions are non-zero here. One endpoint has the chosen bit and the other
                ' does not, because the codes share no bit, so the two points lie on opposite
                ' sides of that edge and their y (or x) values differ.
                If (outside And TOP) <> 0 Then
                    x = x1 + (x2 - x1) * (yMin - y1) / (y2 - y1)
                    y = yMin
                ElseIf (outside And BOTTOM) <> 0 Then
                    x = x1 + (x2 - x1) * (yMax - y1) / (y2 - y1)
                    y = yMax
                ElseIf (outside And RIGHT) <> 0 Then
                    y = y1 + (y2 - y1) * (xMax - x1) / (x2 - x1)
                    x = xMax
                Else
                    y = y1 + (y2 - y1) * (xMin - x1) / (x2 - x1)
                    x = xMin
                End If

                ' Remplacer le point trouvé
                If outside = o1 Then
                    ' Only the endpoint that was outside is replaced. Its code is recomputed
                    ' because moving onto one edge can still leave it beyond another one.
                    x1 = x : y1 = y
                    o1 = compute(New PointF(x1, y1))
                Else
                    x2 = x : y2 = y
                    o2 = compute(New PointF(x2, y2))
                End If
            End If
        End While
    End Function

    ''' <summary>
    ''' Builds all triplets of visible theoretical bands for one Euler orientation (phi1, Phi,
    ''' phi2). It gives C(n,3) candidates for n visible planes, before triplets containing a
    ''' near-parallel pair are dropped.
    ''' </summary>
    Private Function BuildTheoreticalTriplets(Plans As List(Of un_plan),
                                              phi1 As Single,
                                              Phi As Single,
                                              phi2 As Single,
                                              tolAngle As Single,
                                              screenW As Single,
                                              screenH As Single) As List(Of TheoreticalTriplet)
        Dim theoTriplets As New List(Of TheoreticalTriplet)

        ' Construire la liste des bandes théoriques visibles à l’écran, dans l’ordre des Plans
        Dim screenPlans As New List(Of un_plan)
        Dim screenAngles As New List(Of Single)

        ' screenPlans and screenAngles are filled together, so index i in one always matches index
        ' i in the other. Planes whose angle is NaN are left out.
        For Each plan In Plans
            Dim alpha = ComputeScreenAngle(plan, phi1, Phi, phi2, screenW, screenH)
            If Not Single.IsNaN(alpha) Then
                screenPlans.Add(plan)
                screenAngles.Add(alpha)
            End If
        Next

        Dim n = screenPlans.Count
        ' With fewer than three visible bands no triplet can be formed, so an empty list is
        ' returned.
        If n < 3 Then Return theoTriplets

        ' On teste toutes les combinaisons de 3 bandes visibles
        For i As Integer = 0 To n - 3
            For j = i + 1 To n - 2
                For k = j + 1 To n - 1
                    Dim angleP1P2 = AngleBetweenBands(screenAngles(i), screenAngles(j))
                    Dim angleP1P3 = AngleBetweenBands(screenAngles(i), screenAngles(k))
                    Dim angleP2P3 = AngleBetweenBands(screenAngles(j), screenAngles(k))

                    ' A pair closer than tolAngle cannot be told apart as two bands, so the whole
                    ' triplet is skipped.
                    If angleP1P2 < tolAngle OrElse angleP1P3 < tolAngle OrElse angleP2P3 < tolAngle Then
                        Continue For
                    End If

                    Dim angles = New Single() {angleP1P2, angleP1P3, angleP2P3}
                    ' Sorting ascending gives the same layout that BuildAngleTriplets uses for
                    ' measured triplets.
                    Array.Sort(angles)

                    theoTriplets.Add(New TheoreticalTriplet With {
                        .P1 = screenPlans(i),
                        .P2 = screenPlans(j),
                        .P3 = screenPlans(k),
                        .Angles = angles
                    })
                Next
            Next
        Next

        Return theoTriplets
    End Function


    ''' <summary>
    ''' Returns the trace angle of a plane in [0, π), or NaN when the trace is not visible. The
    ''' plane normal (h,k,l) is rotated by the Euler matrix combined with the tilt matrix.
    ''' </summary>
    Private Function ComputeScreenAngle(plan As un_plan,
                                        phi1 As Single,
                                        phi As Single,
                                        phi2 As Single,
                                        screenW As Single,
                                        screenH As Single) As Single
        ' 1) matrices
        Dim Rtilt(2, 2), Eul(2, 2), ref(2, 2) As Single
        Rtilt = rot_tilt_ini()
        Eul = EULER(phi1, phi, phi2)

        ' 2) composite
        ref = Public_Functions.matmul(Eul, Rtilt, 2)

        ' 3) normale monde
        Dim n As vecteur
        ' The Miller indices are used directly as the normal, before rotation by ref.
        n.X = plan.h : n.Y = plan.k : n.Z = plan.l
        n = MULT_VEC_by_MAT_TO_VEC_2ondes(n, ref)

        Dim p1 As PointF
        Dim p2 As PointF
        ' The selector is a constant literal, so only the HESSE branch runs and the exception
        ' cannot be reached.
        Select Case UCase("HESSE")
            Case "HESSE"
                Dim normeNormale As Single = Math.Sqrt(n.X ^ 2 + n.Y ^ 2 + n.Z ^ 2)
                Dim thet As Single = Math.Atan2(n.Y, n.X)
                Dim phith As Single = Math.Acos(n.Z / normeNormale)
                Dim d_norm As Single = 100.0F
                ' ang = acos(cot(phith)/100). If |cot(phith)| is greater than 100, or the normal
                ' is zero, this gives NaN. NaN passes through the clip test as INSIDE and comes
                ' out of AngleFromPT1PT2 as NaN, so the caller drops the plane.
                Dim ang As Single = Math.Acos(CSng(Math.Tan((Math.PI / 2) - phith)) / d_norm)
                Dim thet1 As Single = thet - Math.PI + ang
                Dim thet2 As Single = thet - Math.PI - ang
                ' p1 and p2 lie on a circle of radius 100 around the origin, at thet−π±ang. For
                ' n=(1,0,0) this gives p1=(0,−100) and p2≈(0,100), a vertical chord with angle
                ' π/2. On a 500x500 screen, p1 is clipped to (0,0), so the chord counts as
                ' visible.
                p1.X = d_norm * Math.Cos(thet1)
                p1.Y = d_norm * Math.Sin(thet1)
                p2.X = d_norm * Math.Cos(thet2)
                p2.Y = d_norm * Math.Sin(thet2)
            Case Else
                Throw New Exception("Projection non supportée")
        End Select

        ' 6) Test de visibilité
        If Not BandIntersectsScreen(p1, p2, screenW, screenH) Then
            ' NaN is the marker that BuildTheoreticalTriplets filters out.
            Return Single.NaN
        End If

        ' 7) angle de la trace
        Dim a As Single = AngleFromPT1PT2(p1, p2)
        ' 9) on laisse l’angle en radians, normalisé dans [0, PI)
        Return a
    End Function


    ''' <summary>
    ''' Returns the undirected angle of the line pt1→pt2. For example, dx=−1 and dy=−1 gives −3π/4,
    ''' which becomes π/4, the same as the opposite direction.
    ''' </summary>
    Private Function AngleFromPT1PT2(pt1 As PointF, pt2 As PointF) As Single
        Dim dx = pt2.X - pt1.X
        Dim dy = pt2.Y - pt1.Y

        Dim alpha As Single = Math.Atan2(dy, dx) ' angle brut ∈ [−π, +π]

        If alpha < 0 Then
            alpha += PI
        End If

        ' Ensuite, on folde pour avoir une bande (pas d’orientation), donc modulo π
        If alpha >= Math.PI Then
            ' Atan2 can return exactly π (when dy=0 and dx<0), and that value is folded to 0 here.
            alpha -= PI
        End If


        Return alpha
    End Function


    ''' <summary>
    ''' Multiplies three factors, each in the range 0 to 1. The first rewards angles that sum to
    ''' 90°, the second rewards near-equal angles, and the third rewards wider bands. Any one poor
    ''' factor pulls the whole product down.
    ''' </summary>
    Private Function TripletCoherenceScore(angles() As Single, b1 As Band, b2 As Band, b3 As Band) As Single
        Dim a1 = angles(0)
        Dim a2 = angles(1)
        Dim a3 = angles(2)

        ' --- Étape 1 : Somme des angles proche de 90° ? (gaussien)
        Dim sumAngles = a1 + a2 + a3
        Dim targetSum As Single = PI / 2 ' PI/2 = 90°
        Dim sigma As Single = 10 * PI / 180 ' sigma = 10°
        ' For example, angles of 20°, 30° and 60° sum to 110°, which is 20° away from the target.
        ' That gives exp(−400/200) = exp(−2), about 0.14, while angles of 30°, 30° and 30° give 1.
        Dim scoreSum As Single = Math.Exp(-((sumAngles - targetSum) ^ 2) / (2 * sigma ^ 2))

        ' --- Étape 2 : Homogénéité des angles (écart-type faible ?) (gaussien)
        Dim meanAngle = sumAngles / 3
        Dim variance As Single = ((a1 - meanAngle) ^ 2 + (a2 - meanAngle) ^ 2 + (a3 - meanAngle) ^ 2) / 3
        Dim sigma2 As Single = (5 * PI / 180) ^ 2 ' variance cible ~ (5°)^2
        Dim scoreSigma As Single = Math.Exp(-variance / (2 * sigma2))

        ' --- Étape 3 : Poids des bandes (si disponibles)
        Dim avgWidth As Single = (b1.Width + b2.Width + b3.Width) / 3
        ' This maps an average width w ≥ 0 to w/(w+1). For example, a width of 3 gives 0.75, and a
        ' width of 0 makes the whole score 0.
        Dim scoreWidth As Single = avgWidth / (avgWidth + 1.0F) ' Plus la bande est large/nette, plus elle pèse

        ' --- Score total (multiplicatif pour pénaliser chaque critère)
        Dim totalScore = scoreSum * scoreSigma * scoreWidth
        Return totalScore
    End Function


    ''' <summary>
    ''' Returns the acute angle between two undirected lines, in [0, π/2]. For example, 170° and 10°
    ''' give a raw difference of 160°, which folds to 20°.
    ''' </summary>
    Private Function AngleBetweenBands(a1 As Single, a2 As Single) As Single
        ' Différence brute entre les deux angles
        Dim diff As Single = Math.Abs(a1 - a2)

        ' Réduire à l’intervalle [0, π[
        diff = diff Mod PI  ' => diff ∈ [0, π[

        ' Replier autour de π/2 pour que la plus petite distance soit retournée
        If diff > Math.PI / 2 Then
            diff = PI - diff
        End If

        ' diff ∈ [0, π/2]
        Return diff
    End Function

    ''' <summary>
    ''' The Bands parameter hides the form member of the same name, so only the list passed in is
    ''' used. Every i&lt;j&lt;k combination is tried, in order.
    ''' </summary>
    Private Function BuildAngleTriplets(Bands As List(Of Band),
                                 Optional tolAngle As Single = 1 * PI / 180,
                                 Optional maxTriplets As Integer = Integer.MaxValue) As List(Of AngleTriplet)
        Dim out As New List(Of AngleTriplet)

        ' With fewer than three bands, the loop bounds are below their starts, so an empty list is
        ' returned.
        Dim count = Bands.Count

        For i As Integer = 0 To count - 3
            For j As Integer = i + 1 To count - 2
                For k As Integer = j + 1 To count - 1

                    Dim b1 = Bands(i)
                    Dim b2 = Bands(j)
                    Dim b3 = Bands(k)

                    Dim angle12 = AngleBetweenBands(b1.AngleRad, b2.AngleRad)
                    Dim angle13 = AngleBetweenBands(b1.AngleRad, b3.AngleRad)
                    Dim angle23 = AngleBetweenBands(b2.AngleRad, b3.AngleRad)

                    ' Vérification : angles non nuls (>= tolérance)
                    If angle12 < tolAngle OrElse angle13 < tolAngle OrElse angle23 < tolAngle Then
                        ' Skips triplets that contain a near-parallel pair, using the same rule as
                        ' the theoretical side.
                        Continue For
                    End If

                    ' Vérification : éviter angles trop proches (non indépendants)
                    If Math.Abs(angle12 - angle13) < tolAngle AndAlso
                   Math.Abs(angle12 - angle23) < tolAngle Then
                        ' The rejection needs both differences to be small, which means all three
                        ' angles lie within tolAngle of angle12.
                        Continue For
                    End If

                    ' Tri des angles pour cohérence
                    Dim sortedAngles() As Single = {angle12, angle13, angle23}
                    ' Sorting before scoring makes the triplet the same whatever the order of the
                    ' bands.
                    Array.Sort(sortedAngles)


                    ' Calcul du score pour la DÉTECTION
                    Dim score = TripletCoherenceScore(sortedAngles, b1, b2, b3)

                    Dim newTriplet As New AngleTriplet With {
                        .B1 = b1,
                        .B2 = b2,
                        .B3 = b3,
                        .Angles = sortedAngles,
                        .Score = score
                    }

                    out.Add(newTriplet)


                    ' Returns early once the cap is reached. The kept triplets are the first ones
                    ' in loop order, not the best scoring ones.
                    If out.Count >= maxTriplets Then Return out
                Next
            Next
        Next

        Return out
    End Function

    ''' <summary>
    ''' Clears the band list and the selection, then invalidates PB_KIKU so that it repaints without
    ''' the old bands.
    ''' </summary>
    Private Sub btn_clear_all_band_Click(sender As Object, e As EventArgs) Handles btn_clear_all_band.Click
        Bands.Clear()
        SelectedBand = Nothing
        PB_KIKU.Invalidate()
    End Sub

End Class

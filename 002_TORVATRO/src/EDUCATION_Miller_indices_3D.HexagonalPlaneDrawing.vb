' Builds a hexagonal prism of 12 vertices from the lattice constants and draws the section cut by
' a plane given by hexagonal Miller indices. The section is added as triangles to the current
' element of plan_cryst. The prism vertices go into the shared array PP. The plane normal comes
' from the indices, and the plane is intersected with the 18 prism edge lines. The hits are
' filtered against the prism's bounding box, deduplicated and triangulated. Four-sided and larger
' sections are triangulated with the help of ordonne_polygone, which sorts points by angle.
Imports System.Windows.Media.Media3D
Partial Public Module EDUCATION_Miller_indices_3D
    ''' <summary>
    ''' Count of crystal planes: the current plane's model group is always plan_cryst(nb_plan_cryst
    ''' - 1), so it must be at least 1 before trace_un_plan_cryst_hexa_new runs.
    ''' </summary>
    Private nb_plan_cryst%

    ''' <summary>
    ''' A0 sets the hexagon size and C0 the prism height along Y. hh, kk and ll are the Miller
    ''' indices, and are reused as the working normal. transparence must lie in 0..1, or the alpha
    ''' CByte conversion overflows.
    ''' </summary>
    Private Sub trace_un_plan_cryst_hexa_new(ByVal A0 As Single, ByVal C0 As Single,
                                             ByVal hh As Single, ByVal kk As Single, ByVal ll As Single,
                                             ByVal couleur As Drawing.Color, ByVal transparence As Single)
        'AB     DEF/KLM     Rinv  [vci][vcj][vck]
        Dim a0_sur_2 As Single = Math.Sqrt(3) * A0 / 2
        Dim dix_sur_3 As Single = A0 / 2
        Dim c0_sur_2 As Single = C0 / 2
        'points servant aux calculs
        Dim q1 As Point3D 'pAb
        Dim q2 As Point3D 'pBc
        Dim q3 As Point3D 'pCd
        Dim q4 As Point3D 'pDe
        Dim q5 As Point3D 'pEf
        Dim q6 As Point3D 'pFa
        Dim q7 As Point3D 'pAg
        Dim q8 As Point3D 'pBh
        Dim q9 As Point3D 'pCi
        Dim q10 As Point3D 'pDj
        Dim q11 As Point3D 'pEk
        Dim q12 As Point3D 'pFl
        ' q1..q6 form the bottom hexagon at Y = -C0/2 and q7..q12 the top one at Y = +C0/2. They
        ' go round in the same order, so q(i+6) sits directly above q(i).
        q1 = New Point3D(-dix_sur_3, -C0 / 2, -a0_sur_2)
        q2 = New Point3D(dix_sur_3, -C0 / 2, -a0_sur_2)
        q3 = New Point3D(A0, -C0 / 2, 0)
        q4 = New Point3D(dix_sur_3, -C0 / 2, a0_sur_2)
        q5 = New Point3D(-dix_sur_3, -C0 / 2, a0_sur_2)
        q6 = New Point3D(-A0, -C0 / 2, 0)
        q7 = New Point3D(-dix_sur_3, C0 / 2, -a0_sur_2)
        q8 = New Point3D(dix_sur_3, C0 / 2, -a0_sur_2)
        q9 = New Point3D(A0, C0 / 2, 0)
        q10 = New Point3D(dix_sur_3, C0 / 2, a0_sur_2)
        q11 = New Point3D(-dix_sur_3, C0 / 2, a0_sur_2)
        q12 = New Point3D(-A0, C0 / 2, 0)

        'axes
        PP(0).X = q1.X : PP(0).Y = q1.Y : PP(0).Z = q1.Z
        PP(1).X = q2.X : PP(1).Y = q2.Y : PP(1).Z = q2.Z
        PP(2).X = q3.X : PP(2).Y = q3.Y : PP(2).Z = q3.Z
        PP(3).X = q4.X : PP(3).Y = q4.Y : PP(3).Z = q4.Z
        PP(4).X = q5.X : PP(4).Y = q5.Y : PP(4).Z = q5.Z
        PP(5).X = q6.X : PP(5).Y = q6.Y : PP(5).Z = q6.Z
        PP(6).X = q7.X : PP(6).Y = q7.Y : PP(6).Z = q7.Z
        PP(7).X = q8.X : PP(7).Y = q8.Y : PP(7).Z = q8.Z
        PP(8).X = q9.X : PP(8).Y = q9.Y : PP(8).Z = q9.Z
        PP(9).X = q10.X : PP(9).Y = q10.Y : PP(9).Z = q10.Z
        PP(10).X = q11.X : PP(10).Y = q11.Y : PP(10).Z = q11.Z
        PP(11).X = q12.X : PP(11).Y = q12.Y : PP(11).Z = q12.Z
        'arrondi
        For nn As Integer = 0 To 11
            PP(nn).X = Math.Round(PP(nn).X, 2)
            PP(nn).Y = Math.Round(PP(nn).Y, 2)
            PP(nn).Z = Math.Round(PP(nn).Z, 2)
        Next
        '-----------------------------------------------------------------------------------------------------
        '                           calcul de points du plan (hh,kk,ll)
        '-----------------------------------------------------------------------------------------------------
        Dim xmin!, xmax!, ymin!, ymax!, zmin!, zmax!
        Dim tabx!(11), taby!(11), tabz!(11)
        For n As Integer = 0 To 11
            tabx(n) = PP(n).X
            taby(n) = PP(n).Y
            tabz(n) = PP(n).Z
        Next
        ' The bounding box of the prism, taken from the rounded vertices, is the acceptance region
        ' for intersection points further down.
        xmin = Minifromarray1D(tabx)
        ymin = Minifromarray1D(taby)
        zmin = Minifromarray1D(tabz)
        xmax = Maxifromarray1D(tabx)
        ymax = Maxifromarray1D(taby)
        zmax = Maxifromarray1D(tabz)

        ' Everything up to the matching End If builds the plane's triangles; with the box
        ' unchecked only the transform at the end is applied.
        If EDUCATION_Miller_indices.CB_show_plan.Checked = True Then
            Dim nouvelle_coulor As System.Windows.Media.Color

            ' transparence 0 gives alpha 255 (opaque); 0.25 gives 191.25, which CByte rounds to
            ' 191.
            nouvelle_coulor = System.Windows.Media.Color.FromArgb(CByte((1 - transparence) * 255), couleur.R, couleur.G, couleur.B)
            Dim ptA, ptB, ptC, ptD As Point3D
            Dim p0 As Point3D
            Dim vec_incid(17) As vecteur
            Dim vec_diret(17) As vecteur
            Dim mm!(17) 'coef directeur
            Dim pp_cal(17) As Point3D

            'def line incidente
            vec_incid(0).X = q1.X : vec_incid(0).Y = q1.Y : vec_incid(0).Z = q1.Z
            vec_incid(1).X = q2.X : vec_incid(1).Y = q2.Y : vec_incid(1).Z = q2.Z
            vec_incid(2).X = q3.X : vec_incid(2).Y = q3.Y : vec_incid(2).Z = q3.Z
            vec_incid(3).X = q4.X : vec_incid(3).Y = q4.Y : vec_incid(3).Z = q4.Z
            vec_incid(4).X = q5.X : vec_incid(4).Y = q5.Y : vec_incid(4).Z = q5.Z
            vec_incid(5).X = q6.X : vec_incid(5).Y = q6.Y : vec_incid(5).Z = q6.Z

            vec_incid(6).X = q7.X : vec_incid(6).Y = q7.Y : vec_incid(6).Z = q7.Z
            vec_incid(7).X = q8.X : vec_incid(7).Y = q8.Y : vec_incid(7).Z = q8.Z
            vec_incid(8).X = q9.X : vec_incid(8).Y = q9.Y : vec_incid(8).Z = q9.Z
            vec_incid(9).X = q10.X : vec_incid(9).Y = q10.Y : vec_incid(9).Z = q10.Z
            vec_incid(10).X = q11.X : vec_incid(10).Y = q11.Y : vec_incid(10).Z = q11.Z
            vec_incid(11).X = q12.X : vec_incid(11).Y = q12.Y : vec_incid(11).Z = q12.Z

            vec_incid(12).X = q1.X : vec_incid(12).Y = q1.Y : vec_incid(12).Z = q1.Z
            vec_incid(13).X = q2.X : vec_incid(13).Y = q2.Y : vec_incid(13).Z = q2.Z
            vec_incid(14).X = q3.X : vec_incid(14).Y = q3.Y : vec_incid(14).Z = q3.Z
            vec_incid(15).X = q4.X : vec_incid(15).Y = q4.Y : vec_incid(15).Z = q4.Z
            vec_incid(16).X = q5.X : vec_incid(16).Y = q5.Y : vec_incid(16).Z = q5.Z
            vec_incid(17).X = q6.X : vec_incid(17).Y = q6.Y : vec_incid(17).Z = q6.Z
            'def line directrice
            vec_diret(0).X = q2.X - q1.X : vec_diret(0).Y = q2.Y - q1.Y : vec_diret(0).Z = q2.Z - q1.Z
            vec_diret(1).X = q3.X - q2.X : vec_diret(1).Y = q3.Y - q2.Y : vec_diret(1).Z = q3.Z - q2.Z
            vec_diret(2).X = q4.X - q3.X : vec_diret(2).Y = q4.Y - q3.Y : vec_diret(2).Z = q4.Z - q3.Z
            vec_diret(3).X = q5.X - q4.X : vec_diret(3).Y = q5.Y - q4.Y : vec_diret(3).Z = q5.Z - q4.Z
            vec_diret(4).X = q6.X - q5.X : vec_diret(4).Y = q6.Y - q5.Y : vec_diret(4).Z = q6.Z - q5.Z
            vec_diret(5).X = q1.X - q6.X : vec_diret(5).Y = q1.Y - q6.Y : vec_diret(5).Z = q1.Z - q6.Z

            vec_diret(6).X = q8.X - q7.X : vec_diret(6).Y = q8.Y - q7.Y : vec_diret(6).Z = q8.Z - q7.Z
            vec_diret(7).X = q9.X - q8.X : vec_diret(7).Y = q9.Y - q8.Y : vec_diret(7).Z = q9.Z - q8.Z
            vec_diret(8).X = q10.X - q9.X : vec_diret(8).Y = q10.Y - q9.Y : vec_diret(8).Z = q10.Z - q9.Z
            vec_diret(9).X = q11.X - q10.X : vec_diret(9).Y = q11.Y - q10.Y : vec_diret(9).Z = q11.Z - q10.Z
            vec_diret(10).X = q12.X - q11.X : vec_diret(10).Y = q12.Y - q11.Y : vec_diret(10).Z = q12.Z - q11.Z
            vec_diret(11).X = q7.X - q12.X : vec_diret(11).Y = q7.Y - q12.Y : vec_diret(11).Z = q7.Z - q12.Z

            vec_diret(12).X = q7.X - q1.X : vec_diret(12).Y = q7.Y - q1.Y : vec_diret(12).Z = q7.Z - q1.Z
            vec_diret(13).X = q8.X - q2.X : vec_diret(13).Y = q8.Y - q2.Y : vec_diret(13).Z = q8.Z - q2.Z
            vec_diret(14).X = q9.X - q3.X : vec_diret(14).Y = q9.Y - q3.Y : vec_diret(14).Z = q9.Z - q3.Z
            vec_diret(15).X = q10.X - q4.X : vec_diret(15).Y = q10.Y - q4.Y : vec_diret(15).Z = q10.Z - q4.Z
            vec_diret(16).X = q11.X - q5.X : vec_diret(16).Y = q11.Y - q5.Y : vec_diret(16).Z = q11.Z - q5.Z
            vec_diret(17).X = q12.X - q6.X : vec_diret(17).Y = q12.Y - q6.Y : vec_diret(17).Z = q12.Z - q6.Z

            'recupperation des donnes (hkl) => (h, k, l)
            Dim temp1! = hh, temp2! = kk, temp3! = ll
            hh = temp1 - temp2 / 2
            kk = temp2 * System.Math.Sqrt(3) / 2
            ll = temp3 * C0 / A0
            'normalization
            Dim norme! = System.Math.Sqrt((hh * hh) + (kk * kk) + (ll * ll))
            hh /= norme
            kk /= norme
            ll /= norme

            Dim ainv!, binv!, cinv!
            'On a obtenu la relation entre les 2 espace reciproque : RNinv
            If Math.Abs(hh) > 0 And Math.Abs(kk) > 0 And Math.Abs(ll) > 0 Then 'cas general
                ' Flipping an all-negative normal keeps the intercepts positive. Mixed signs are
                ' left unchanged.
                If hh < 0 And kk < 0 And ll < 0 Then
                    hh = Math.Abs(hh)
                    kk = Math.Abs(kk)
                    ll = Math.Abs(ll)
                End If
                ainv = 1 / hh
                binv = 1 / kk
                cinv = 1 / ll
                For s As Integer = 0 To 17
                    mm(s) = (ainv * binv * cinv - vec_incid(s).X * binv * cinv - vec_incid(s).Y * ainv * cinv - vec_incid(s).Z * binv * ainv) / (vec_diret(s).X * binv * cinv + vec_diret(s).Y * ainv * cinv + vec_diret(s).Z * binv * ainv)
                Next
            End If
            ' One zero index: the two nonzero components are divided by 10, so the plane y*kk +
            ' z*ll = 1 sits ten times farther out. m solves y + z*binv/cinv = binv along each
            ' line. ainv is never set in this branch, so it stays 0.
            If hh = 0 And Math.Abs(kk) > 0 And Math.Abs(ll) > 0 Then
                kk /= 10
                ll /= 10
                If kk < 0 And ll < 0 Then
                    kk = Math.Abs(kk)
                    ll = Math.Abs(ll)
                End If
                binv = 1 / kk
                cinv = 1 / ll
                For s As Integer = 0 To 17
                    mm(s) = (binv - vec_incid(s).Y - binv * vec_incid(s).Z / cinv) / (binv * vec_diret(s).Z / cinv + vec_diret(s).Y)
                Next
            End If
            ' Same as the hh = 0 case, with the plane in x and z and binv left at 0.
            If Math.Abs(hh) > 0 And kk = 0 And Math.Abs(ll) > 0 Then
                hh /= 10
                ll /= 10
                If hh < 0 And ll < 0 Then
                    hh = Math.Abs(hh)
                    ll = Math.Abs(ll)
                End If
                ainv = 1 / hh
                cinv = 1 / ll
                For s As Integer = 0 To 17
                    mm(s) = (ainv - vec_incid(s).X - ainv * vec_incid(s).Z / cinv) / (ainv * vec_diret(s).Z / cinv + vec_diret(s).X)
                Next
            End If
            ' Same again, with the plane in x and y and cinv left at 0.
            If Math.Abs(hh) > 0 And Math.Abs(kk) > 0 And ll = 0 Then
                hh /= 10
                kk /= 10
                If hh < 0 And kk < 0 Then
                    hh = Math.Abs(hh)
                    kk = Math.Abs(kk)
                End If
                ainv = 1 / hh
                binv = 1 / kk
                For s As Integer = 0 To 17
                    mm(s) = (binv - vec_incid(s).Y - vec_incid(s).X * binv / ainv) / (binv * vec_diret(s).X / ainv + vec_diret(s).Y)
                Next
            End If
            ' Two zero indices: no intersection is computed. A fixed set of four PP vertices is
            ' drawn instead, chosen by which index is nonzero. The absolute value is taken first,
            ' so the positive selection is the one used.
            If Math.Abs(hh) > 0 And kk = 0 And ll = 0 Then
                hh = Math.Abs(hh)
                If hh > 0 Then 'le point est de la forme x,y,y=0,
                    ptA = PP(1)
                    ptB = PP(2)
                    ptC = PP(6)
                    ptD = PP(5)
                End If
                If hh < 0 Then 'le point est de la forme x,y,y=0,
                    ptA = PP(0)
                    ptB = PP(3)
                    ptC = PP(7)
                    ptD = PP(4)
                End If
                ' Every drawn vertex, in every branch, is shifted by p0 before it becomes a
                ' triangle.
                ptA -= p0
                ptB -= p0
                ptC -= p0
                ptD -= p0
                ' The quad is split along the D-B diagonal into triangles D-B-C and D-B-A.
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptD, ptB, ptC, nouvelle_coulor))
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptD, ptB, ptA, nouvelle_coulor))
            ElseIf hh = 0 And Math.Abs(kk) > 0 And ll = 0 Then 'le point est de la forme x,y = 0 ,z
                kk = Math.Abs(kk)
                If kk > 0 Then 'le point est de la forme x,y,y=0,
                    ptA = PP(4)
                    ptB = PP(5)
                    ptC = PP(6)
                    ptD = PP(7)
                End If
                If kk < 0 Then 'le point est de la forme x,y,y=0,
                    ptA = PP(0)
                    ptB = PP(1)
                    ptC = PP(2)
                    ptD = PP(3)
                End If
                ptA -= p0
                ptB -= p0
                ptC -= p0
                ptD -= p0
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptD, ptB, ptC, nouvelle_coulor))
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptD, ptB, ptA, nouvelle_coulor))
            ElseIf hh = 0 And kk = 0 And Math.Abs(ll) > 0 Then 'le point est de la forme x = 0 ,y ,z
                ll = Math.Abs(ll)
                If ll > 0 Then 'le point est de la forme x,y,y=0,
                    ptA = PP(2)
                    ptB = PP(3)
                    ptC = PP(7)
                    ptD = PP(6)
                End If
                If ll < 0 Then 'le point est de la forme x,y,y=0,
                    ptA = PP(0)
                    ptB = PP(1)
                    ptC = PP(5)
                    ptD = PP(4)
                End If
                ptA -= p0
                ptB -= p0
                ptC -= p0
                ptD -= p0
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptD, ptB, ptC, nouvelle_coulor))
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptD, ptB, ptA, nouvelle_coulor))
            Else
                'lire les equation
                'calcul
                For i As Integer = 0 To 17
                    pp_cal(i).X = vec_incid(i).X + (vec_diret(i).X * mm(i))
                    pp_cal(i).Y = vec_incid(i).Y + (vec_diret(i).Y * mm(i))
                    pp_cal(i).Z = vec_incid(i).Z + (vec_diret(i).Z * mm(i))
                Next
                'arrondi
                For g As Integer = 0 To 17
                    pp_cal(g).X = Math.Round(pp_cal(g).X, 2)
                    pp_cal(g).Y = Math.Round(pp_cal(g).Y, 2)
                    pp_cal(g).Z = Math.Round(pp_cal(g).Z, 2)
                Next
                'determination des points vraiment interessant
                Dim valable As New Generic.List(Of Point3D) 'Tab_point_inter
                ' A point is kept only if it lies inside the bounding box. Infinite coordinates
                ' fail the Abs <= max test, and NaN fails every comparison, so lines parallel to
                ' the plane drop out here.
                For i As Integer = 0 To 17
                    If pp_cal(i).X >= xmin And pp_cal(i).Y >= ymin And pp_cal(i).Z >= zmin Then
                        If (System.Math.Abs(pp_cal(i).X) <= xmax) And (System.Math.Abs(pp_cal(i).Y) <= ymax) And (System.Math.Abs(pp_cal(i).Z) <= zmax) Then
                            valable.Add(pp_cal(i))
                        End If
                    End If
                Next
                ' Point3D is a structure compared by value, so Distinct removes exact duplicate
                ' points.
                valable = valable.Distinct.ToList

                'si on a moins de 3 pts on 'elargie les recherches
                If valable.Count < 3 Then
                    ' The unshifted points are saved so each shift trial starts from the same
                    ' data.
                    Dim pp_cal_temp(17) As Point3D
                    For i As Integer = 0 To 17
                        pp_cal_temp(i) = pp_cal(i)
                        pp_cal_temp(i) = pp_cal(i)
                        pp_cal_temp(i) = pp_cal(i)
                    Next
                    ' The loops run through 7*7*7 = 343 shift combinations, starting at
                    ' (-3,-3,-3); the (0,0,0) try repeats the unshifted points.
                    For kx As Integer = -3 To 3
                        For ky As Integer = -3 To 3
                            For kz As Integer = -3 To 3
                                'calucul avec un nouveau signe
                                For i As Integer = 0 To 17
                                    ' Each step of kx, ky or kz moves a point by one intercept
                                    ' along its axis. That changes hh*x + kk*y + ll*z by a whole
                                    ' number, so the shifted points lie on a parallel plane of the
                                    ' same family. Axes whose intercept was left at 0 are not
                                    ' shifted.
                                    pp_cal(i).X += kx * System.Math.Abs(ainv)
                                    pp_cal(i).Y += ky * System.Math.Abs(binv)
                                    pp_cal(i).Z += kz * System.Math.Abs(cinv)
                                Next
                                valable.Clear()
                                'recupperation des points valable
                                For i As Integer = 0 To 17
                                    If pp_cal(i).X >= xmin And pp_cal(i).Y >= ymin And pp_cal(i).Z >= zmin Then
                                        If (System.Math.Abs(pp_cal(i).X) <= xmax) And (System.Math.Abs(pp_cal(i).Y) <= ymax) And (System.Math.Abs(pp_cal(i).Z) <= zmax) Then
                                            valable.Add(pp_cal(i))
                                        End If
                                    End If
                                Next
                                valable = valable.Distinct.ToList
                                ' The first combination giving at least three distinct points is
                                ' used, and the remaining trials are skipped.
                                If valable.Count >= 3 Then
                                    GoTo fin_recherche
                                Else
                                    'nettoyage
                                    For i As Integer = 0 To 17
                                        pp_cal(i) = pp_cal_temp(i)
                                        pp_cal(i) = pp_cal_temp(i)
                                        pp_cal(i) = pp_cal_temp(i)
                                    Next
                                End If
                            Next
                        Next
                    Next
                End If
fin_recherche:
                'remplir les listes
                Dim v1p1p2, v1p1p3, v1p2p3 As Single
                ' If no shift found three points, valable keeps the last try's list. With fewer
                ' than three points nothing is drawn.
                If valable.Count = 3 Then
                    ptA = valable.Item(0)
                    ptA -= p0

                    ptB = valable.Item(1)
                    ptB -= p0

                    ptC = valable.Item(2)
                    ptC -= p0

                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(ptA, ptB, ptC, nouvelle_coulor))
                ElseIf valable.Count > 4 Then
                    valable = ordonne_polygone(valable, New Vector3D(hh, kk, ll))
                    For i As Integer = 1 To valable.Count - 2
                        plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(valable.Item(0) - p0, valable.Item(i) - p0, valable.Item(i + 1) - p0, nouvelle_coulor))
                    Next
                ElseIf valable.Count = 4 Then
                    'trier les 4 points correctement
                    'remplir les listes
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(valable.Item(0) - p0, valable.Item(1) - p0, valable.Item(2) - p0, nouvelle_coulor))
                    ' These are squared distances from point 3 to points 0, 1 and 2. The farthest
                    ' one is taken as the corner opposite point 3, so the second triangle joins
                    ' point 3 to the other two. For 0=(0,0), 1=(1,0), 2=(0,1), 3=(1,1) the values
                    ' are 2, 1, 1, giving triangle 1, 2, 3. On a tie for the largest no second
                    ' triangle is added.
                    v1p1p2 = System.Math.Pow(valable.Item(0).X - valable.Item(3).X, 2) + System.Math.Pow(valable.Item(0).Y - valable.Item(3).Y, 2) + System.Math.Pow(valable.Item(0).Z - valable.Item(3).Z, 2)
                    v1p1p3 = System.Math.Pow(valable.Item(1).X - valable.Item(3).X, 2) + System.Math.Pow(valable.Item(1).Y - valable.Item(3).Y, 2) + System.Math.Pow(valable.Item(1).Z - valable.Item(3).Z, 2)
                    v1p2p3 = System.Math.Pow(valable.Item(2).X - valable.Item(3).X, 2) + System.Math.Pow(valable.Item(2).Y - valable.Item(3).Y, 2) + System.Math.Pow(valable.Item(2).Z - valable.Item(3).Z, 2)

                    If v1p1p2 > v1p1p3 And v1p1p2 > v1p2p3 Then
                        plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(valable.Item(1) - p0, valable.Item(2) - p0, valable.Item(3) - p0, nouvelle_coulor))
                    End If
                    If v1p1p3 > v1p1p2 And v1p1p3 > v1p2p3 Then
                        plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(valable.Item(0) - p0, valable.Item(2) - p0, valable.Item(3) - p0, nouvelle_coulor))
                    End If
                    If v1p2p3 > v1p1p3 And v1p2p3 > v1p1p2 Then
                        plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(valable.Item(0) - p0, valable.Item(1) - p0, valable.Item(3) - p0, nouvelle_coulor))
                    End If
                End If
            End If
        End If

        ' The shared rotation fields are rebound to a zero-degree turn about Z. That is an
        ' identity transform, and it replaces whatever transform the plane group had.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        ' This runs whether or not the plane was drawn, so the current plan_cryst entry must exist
        ' even with the checkbox cleared.
        plan_cryst(nb_plan_cryst - 1).Transform = myRotateTransform3D

    End Sub

    ' Orders coplanar points by angle around their centroid in the plane of normal n.
    Private Function ordonne_polygone(ByVal pts As Generic.List(Of Point3D), ByVal n As Vector3D) As Generic.List(Of Point3D)
        ' The centroid is the plain average of the points, used as the centre for measuring
        ' angles.
        Dim c As New Point3D(pts.Average(Function(p) p.X), pts.Average(Function(p) p.Y), pts.Average(Function(p) p.Z))
        ' u is the reference direction, so pts(0) gets angle 0. w = n × u lies in the plane at +90
        ' degrees from u, which gives a 2D frame for measuring angles.
        Dim u As Vector3D = pts(0) - c
        Dim w As Vector3D = Vector3D.CrossProduct(n, u)
        ' Atan2 gives angles in (-π, π], so the sort goes counter-clockwise seen from n. For n =
        ' (0,0,1) and points (1,0,0), (-1,0,0), (0,1,0), (0,-1,0), the angles are 0, π, π/2, -π/2,
        ' giving the order (0,-1,0), (1,0,0), (0,1,0), (-1,0,0). If pts(0) equals the centroid,
        ' every angle is 0 and the stable OrderBy keeps the input order.
        Return pts.OrderBy(Function(p) Math.Atan2(Vector3D.DotProduct(p - c, w), Vector3D.DotProduct(p - c, u))).ToList
    End Function

End Module

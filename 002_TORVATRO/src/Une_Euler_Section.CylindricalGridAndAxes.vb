' Draws a section as a polar chart and converts pointer positions back to chart values. The first
' angle runs clockwise on screen from the left horizontal radius, through the top at 90°. The
' second angle grows linearly from 0 at the center (xm, ym) to Ang2_Limit on the rim of radius
' rayon. Cyl_Get_Status_Info inverts this mapping to read the F_de_G grid. Cyl_Trace_Niveaux
' contours that grid cell by cell and places each point through cyl_projection. Cyl_Trace_Cases
' draws the frame and optional grid, and Cyl_Trace_Repere draws the tick labels, the caption and
' an arrow on Le_graphics.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' Turns a pixel position into the first angle, the second angle and the grid value under it. A
    ''' point is answered only when it lies inside the disk and below Ang1_Limit in the first angle;
    ''' otherwise all three outputs become -1.
    ''' </summary>
    Public Sub Cyl_Get_Status_Info(ByVal X As Single, ByVal Y As Single, ByRef ang_x As Single, ByRef ang_y As Single, ByRef Intens As Single)

        'retourne les infos correspondant a un point(X,Y) du trace 

        Dim x_rel, y_rel As Single
        ' Without a graphics surface the ByRef outputs are left exactly as the caller passed them.
        If (Le_graphics Is Nothing) Then Exit Sub
        ' Cyl_Quel_Rayon runs before xm, ym and rayon are read below.
        Call Cyl_Quel_Rayon()

        x_rel = X - xm
        y_rel = Y - ym

        ' Screen y grows downward, so Atan2 measures clockwise from the right horizontal; dividing
        ' by rad gives degrees.
        ang_x = Math.Atan2(y_rel, x_rel) / rad

        If ang_x < 0 Then ang_x = ang_x + 360.0#

        ' Shifting by 180 puts 0° on the left horizontal radius. For a point straight above the
        ' center, Atan2 gives -90, which becomes 270 and then 90, matching the arcs drawn from
        ' 180° in Cyl_Trace_Cases.
        ang_x = ang_x - 180.0#

        If ang_x < 0 Then ang_x = ang_x + 360.0#

        ' Compares squared distances, so no square root is taken for points outside the disk.
        If (x_rel * x_rel + y_rel * y_rel) < rayon * rayon Then
            If ang_x < Ang1_Limit Then
                ' Radius maps linearly onto the second angle: with Ang2_Limit = 90, a point at
                ' half the radius reads 45.
                ang_y = Ang2_Limit * Math.Sqrt(x_rel * x_rel + y_rel * y_rel) / rayon
                Try
                    ' Grid indices are 1-based and truncated to the cell containing the point. For
                    ' example, Pas_Ang1 = 5 and ang_x = 12 give 1 + Int(2.4) = 3. Any failure of
                    ' the lookup yields an intensity of 0 instead of an error.
                    Intens = F_de_G(CInt(Int(1 + (ang_x / Pas_Ang1))), CInt(Int(1 + (ang_y / Pas_Ang2))))
                Catch excep As Exception
                    Intens = 0
                End Try

            Else
                ' Beyond the sector's last first-angle value, -1 in all three outputs tells the
                ' caller there is nothing to show.
                ang_x = -1
                ang_y = -1
                Intens = -1

            End If
        Else
            ' Same -1 marker for points outside the disk.
            ang_x = -1
            ang_y = -1
            Intens = -1
        End If

    End Sub
    ''' <summary>
    ''' Draws contour lines of F_de_G for every value in Levels. Each grid cell gets a center value
    ''' v, the mean of its four corners, and is split into four triangles that share that center.
    ''' For each level, the two crossings on a triangle's sides are found by linear interpolation
    ''' and joined by one segment. Points are built as (second angle, first angle) pairs and then
    ''' projected onto the disk.
    ''' </summary>
    Private Sub Cyl_Trace_Niveaux()
        'dessin d'une série de niveaux sur une section

        Dim i1, i2, k, x, x1, x2, x3, x4 As Integer
        Dim v, v1, v2, v3, v4, x_de_v(3), y_de_v(3) As Single
        Dim y1, y2, y3, y4, dx, y_de_x(3), v_de_x(3) As Single
        Dim n_pts(3), n_vals(3), Lim_Val(3) As Single
        Dim angle1_1, angle1_2, angle1_3, angle1_4 As Single
        Dim angle2_1, angle2_2, angle2_3, angle2_4 As Single
        Dim Angle1_Inv, Angle2_Clockwise, tol_Val As Single
        Dim P1, P2 As PointF

        tol_Val = 0.00001

        ' A zero step would make the sample counts below divide by zero, so nothing is drawn.
        If (Pas_Ang1 = 0) Or (Pas_Ang2 = 0) Then Exit Sub

        ' Sample counts per axis, rounded by CInt. For example, Ang1_Limit = 90 and Pas_Ang1 = 10
        ' give 10 samples and so 9 cells (x = 1 to 9).
        x1 = CInt(Ang1_Limit / Pas_Ang1 + 1) 'nbre de donne de mesures en 1
        x2 = CInt(Ang2_Limit / Pas_Ang2 + 1) 'nbre de donne de mesures en 2

        ' Cell column x spans the first angle from y4 = (x-1)*Pas_Ang1 to y3 = x*Pas_Ang1.
        For x = 1 To x1 - 1

            x3 = x + 1
            y3 = x * Pas_Ang1
            y4 = (x - 1) * Pas_Ang1
            angle1_3 = y3
            angle1_4 = y4

            ' Cell row i1 spans the second angle from y1 = (i1-1)*Pas_Ang2 to y1 + Pas_Ang2
            ' (Angle2_Clockwise).
            For i1 = 1 To x2 - 1

                'recherche des valeurs de gris 
                '           v4   ,  v3
                '           v1   ,  v2

                x4 = i1 + 1
                ' Corners: v2 at (y4, y1), v1 at (y3, y1), v4 at (y4, y1+step) and v3 at (y3,
                ' y1+step), given as (first angle, second angle).
                v1 = F_de_G(x3, i1)
                v2 = F_de_G(x, i1)
                v3 = F_de_G(x3, x4)
                v4 = F_de_G(x, x4)
                ' The center value makes the four triangles meet at a shared point, so lines from
                ' neighbouring triangles join up.
                v = 0.25 * (v1 + v2 + v3 + v4)

                y1 = (i1 - 1) * Pas_Ang2
                angle2_1 = y1
                Angle2_Clockwise = y1 + Pas_Ang2
                angle2_2 = Angle2_Clockwise

                If ((Math.Abs(v2 - v1) < tol_Val) Or (Math.Abs(v3 - v1) < tol_Val) Or (Math.Abs(v4 - v3) < tol_Val) Or (Math.Abs(v4 - v2) < tol_Val)) Then
                End If


                ' First triangle: edge v2–v1 along the low second-angle side, plus the edges from
                ' v1 and v2 to the center.
                For k = 0 To Nb_Niveaux - 1

                    Dim Val As Single
                    Val = Levels(k)

                    ' -1000 marks "no crossing yet"; the tests against -100 detect it.
                    x_de_v(0) = -1000
                    x_de_v(1) = -1000

                    'les contours entre 2 et 1 
                    If (Val >= v2 And Val <= v1) Or (Val <= v2 And Val >= v1) Then
                        x_de_v(0) = angle2_1
                        ' Interpolates the first angle along the edge. For example, v2 = 0, v1 =
                        ' 10, Val = 4, Pas_Ang1 = 10 and y4 = 20 give 24.
                        y_de_v(0) = y4 + Pas_Ang1 * (Val - v2) / (v1 - v2)
                    End If

                    'les contours entre 1 et le centre 
                    If (Val >= v1 And Val <= v) Or (Val <= v1 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            ' The center sits half a step along both axes, hence the /2. (Val -
                            ' v1)/(v - v1) is the fraction of the way from corner 1 toward the
                            ' center.
                            x_de_v(1) = y1 + Pas_Ang2 * (Val - v1) / (v - v1) / 2
                            y_de_v(1) = y3 - Pas_Ang1 * (Val - v1) / (v - v1) / 2
                        Else
                            x_de_v(0) = y1 + Pas_Ang2 * (Val - v1) / (v - v1) / 2
                            y_de_v(0) = y3 - Pas_Ang1 * (Val - v1) / (v - v1) / 2
                        End If
                    End If

                    'les contours entre 2 et le centre 
                    If (Val >= v2 And Val <= v) Or (Val <= v2 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = angle2_1 + Pas_Ang2 * (Val - v2) / (v - v2) / 2
                            y_de_v(1) = y4 + Pas_Ang1 * (Val - v2) / (v - v2) / 2
                        Else
                            Exit For
                        End If
                    End If
                    '-----
                    If x_de_v(0) > -100 And x_de_v(1) > -100 Then

                        ' The arguments are crossed: y_de_v holds the first angle and x_de_v the
                        ' second. The ByVal angles are copied at the call, so overwriting the same
                        ' elements through ByRef X and Y is harmless. Afterward x_de_v holds r·sin
                        ' and y_de_v holds r·cos.
                        cyl_projection(x_de_v(0), y_de_v(0), rayon, y_de_v(0), x_de_v(0))
                        cyl_projection(x_de_v(1), y_de_v(1), rayon, y_de_v(1), x_de_v(1))

                        ' Negating gives P = (xm - r·cos a1, ym - r·sin a1), the same placement as
                        ' the frame. For example, a1 = 90 with the second angle at Ang2_Limit
                        ' lands at (xm, ym - rayon), the top of the circle.
                        P1.X = -y_de_v(0) * 1 + xm
                        P1.Y = -x_de_v(0) * 1 + ym
                        P2.X = -y_de_v(1) * 1 + xm
                        P2.Y = -x_de_v(1) * 1 + ym

                        ' Each level uses the color with the same index in Couleurs.
                        Contour_Pen.Color = Couleurs(k)
                        'Tracé de niveaux
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)

                    End If

                Next k

                ' Second triangle: edge v1–v3 at first angle y3, plus the edges from v3 and v1 to
                ' the center.
                For k = 0 To Nb_Niveaux - 1

                    Dim Val As Single
                    Val = Levels(k)

                    x_de_v(0) = -1000
                    x_de_v(1) = -1000

                    'les contours entre 1 et 3 
                    If (Val >= v1 And Val <= v3) Or (Val <= v1 And Val >= v3) Then
                        ' Interpolates the second angle across the row; the first angle stays at
                        ' the cell's upper edge y3.
                        x_de_v(0) = y1 + Pas_Ang2 * (Val - v1) / (v3 - v1)
                        y_de_v(0) = y3
                    End If

                    'les contours entre 3 et le centre 
                    If (Val >= v3 And Val <= v) Or (Val <= v3 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = Angle2_Clockwise - Pas_Ang2 * (Val - v3) / (v - v3) / 2
                            y_de_v(1) = angle1_3 - Pas_Ang1 * (Val - v3) / (v - v3) / 2
                        Else
                            x_de_v(0) = Angle2_Clockwise - Pas_Ang2 * (Val - v3) / (v - v3) / 2
                            y_de_v(0) = angle1_3 - Pas_Ang1 * (Val - v3) / (v - v3) / 2
                        End If
                    End If

                    'les contours entre 1 et le centre 
                    If (Val >= v1 And Val <= v) Or (Val <= v1 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = y1 + Pas_Ang2 * (Val - v1) / (v - v1) / 2
                            y_de_v(1) = y3 - Pas_Ang1 * (Val - v1) / (v - v1) / 2
                        Else
                            Exit For
                        End If
                    End If
                    '-----
                    If x_de_v(0) > -100 And x_de_v(1) > -100 Then

                        cyl_projection(x_de_v(0), y_de_v(0), rayon, y_de_v(0), x_de_v(0))
                        cyl_projection(x_de_v(1), y_de_v(1), rayon, y_de_v(1), x_de_v(1))

                        P1.X = -y_de_v(0) * 1 + xm
                        P1.Y = -x_de_v(0) * 1 + ym
                        P2.X = -y_de_v(1) * 1 + xm
                        P2.Y = -x_de_v(1) * 1 + ym

                        Contour_Pen.Color = Couleurs(k)
                        'Tracé de niveaux
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)

                    End If
                Next k

                ' Third triangle: edge v4–v3 at the high second-angle side (Angle2_Clockwise),
                ' plus the edges from v3 and v4 to the center.
                For k = 0 To Nb_Niveaux - 1

                    Dim Val As Single
                    Val = Levels(k)

                    x_de_v(0) = -1000
                    x_de_v(1) = -1000

                    'les contours entre 3 et 4 
                    If (Val >= v3 And Val <= v4) Or (Val <= v3 And Val >= v4) Then
                        x_de_v(0) = Angle2_Clockwise
                        ' Interpolates the first angle from corner 4 at y4 toward corner 3.
                        y_de_v(0) = angle1_4 + Pas_Ang1 * (Val - v4) / (v3 - v4)
                    End If

                    'les contours entre 3 et le centre 
                    If (Val >= v3 And Val <= v) Or (Val <= v3 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = Angle2_Clockwise - Pas_Ang2 * (Val - v3) / (v - v3) / 2
                            y_de_v(1) = angle1_3 - Pas_Ang1 * (Val - v3) / (v - v3) / 2
                        Else
                            x_de_v(0) = Angle2_Clockwise - Pas_Ang2 * (Val - v3) / (v - v3) / 2
                            y_de_v(0) = angle1_3 - Pas_Ang1 * (Val - v3) / (v - v3) / 2
                        End If
                    End If

                    'les contours entre 4 et le centre 
                    If (Val >= v4 And Val <= v) Or (Val <= v4 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = angle2_2 - Pas_Ang2 * (Val - v4) / (v - v4) / 2
                            y_de_v(1) = angle1_4 + Pas_Ang1 * (Val - v4) / (v - v4) / 2
                        Else
                            Exit For
                        End If
                    End If
                    '-----
                    If x_de_v(0) > -100 And x_de_v(1) > -100 Then

                        cyl_projection(x_de_v(0), y_de_v(0), rayon, y_de_v(0), x_de_v(0))
                        cyl_projection(x_de_v(1), y_de_v(1), rayon, y_de_v(1), x_de_v(1))

                        P1.X = -y_de_v(0) * 1 + xm
                        P1.Y = -x_de_v(0) * 1 + ym
                        P2.X = -y_de_v(1) * 1 + xm
                        P2.Y = -x_de_v(1) * 1 + ym

                        Contour_Pen.Color = Couleurs(k)
                        'Tracé de niveaux
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)

                    End If
                Next k

                ' Fourth triangle: edge v2–v4 at first angle y4, plus the edges from v2 and v4 to
                ' the center.
                For k = 0 To Nb_Niveaux - 1

                    Dim Val As Single
                    Val = Levels(k)

                    x_de_v(0) = -1000
                    x_de_v(1) = -1000

                    'les contours entre 2 et 4 
                    If (Val >= v2 And Val <= v4) Or (Val <= v2 And Val >= v4) Then
                        ' Interpolates the second angle; the first angle stays at the cell's lower
                        ' edge y4.
                        x_de_v(0) = angle2_1 + Pas_Ang2 * (Val - v2) / (v4 - v2)
                        y_de_v(0) = y4
                    End If

                    'les contours entre 2 et le centre 
                    If (Val >= v2 And Val <= v) Or (Val <= v2 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = angle2_1 + Pas_Ang2 * (Val - v2) / (v - v2) / 2
                            y_de_v(1) = y4 + Pas_Ang1 * (Val - v2) / (v - v2) / 2
                        Else
                            x_de_v(0) = angle2_1 + Pas_Ang2 * (Val - v2) / (v - v2) / 2
                            y_de_v(0) = y4 + Pas_Ang1 * (Val - v2) / (v - v2) / 2
                        End If
                    End If

                    'les contours entre 4 et le centre 
                    If (Val >= v4 And Val <= v) Or (Val <= v4 And Val >= v) Then
                        If x_de_v(0) > -100 Then
                            x_de_v(1) = angle2_2 - Pas_Ang2 * (Val - v4) / (v - v4) / 2
                            y_de_v(1) = angle1_4 + Pas_Ang1 * (Val - v4) / (v - v4) / 2
                        Else
                            Exit For
                        End If
                    End If

                    '-----
                    If x_de_v(0) > -100 And x_de_v(1) > -100 Then

                        cyl_projection(x_de_v(0), y_de_v(0), rayon, y_de_v(0), x_de_v(0))
                        cyl_projection(x_de_v(1), y_de_v(1), rayon, y_de_v(1), x_de_v(1))

                        P1.X = -y_de_v(0) * 1 + xm
                        P1.Y = -x_de_v(0) * 1 + ym
                        P2.X = -y_de_v(1) * 1 + xm
                        P2.Y = -x_de_v(1) * 1 + ym

                        Contour_Pen.Color = Couleurs(k)
                        'Tracé de niveaux
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)

                    End If

                Next k


            Next i1

        Next x


    End Sub

    ''' <summary>
    ''' Converts a (first angle, second angle) pair into offsets from the center, with the distance
    ''' proportional to Angle2/Ang2_Limit. Sin goes to X and cos to Y, so callers swap and negate
    ''' them to reach screen space. For example, Angle1 = 0 and Angle2 = Ang2_Limit/2 give X = 0 and
    ''' Y = Rayon/2.
    ''' </summary>
    Private Sub cyl_projection(ByRef X As Single, ByRef Y As Single, ByVal Rayon As Single, ByVal Angle1 As Single, ByVal Angle2 As Single)
        X = Rayon * Angle2 / Ang2_Limit * Math.Sin(Angle1 * rad)
        Y = Rayon * Angle2 / Ang2_Limit * Math.Cos(Angle1 * rad)
    End Sub

    ''' <summary>
    ''' Draws the sector outline, the axis lines and, if Affiche_Grille is set, a 10° grid of radii
    ''' and arcs.
    ''' </summary>
    Private Sub Cyl_Trace_Cases()
        'trace du cadre d'une section cylindrique 

        Dim Repere_Rec As Rectangle
        ' Using releases the pen even when Exit Sub leaves early for Type_Coupe 0.
        Using Pe_Rep As New Pen(Repere_Pen.Brush, Epaisseur_traits)
        Dim rayon_label As Single

        Repere_Rec.X = CInt(xm - rayon)
        Repere_Rec.Y = CInt(ym - rayon)

        ' Types 1 and 2 draw identical axes. Any other nonzero value skips the axes but still
        ' draws the outline below.
        Select Case Type_Coupe

            Case 1 'DSS
                ' Axis lines depend on how far the sector reaches. Up to 180° only the 0° radius
                ' on the left is drawn. Up to 270° an upward radius and the full horizontal
                ' diameter are added. Beyond that both full diameters are drawn.
                Select Case Ang1_Limit
                    Case Is <= 90
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                    Case Is <= 180
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                    Case Is <= 270
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm), CInt(ym - rayon)))
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                    Case Else
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym + rayon)), New Point(CInt(xm), CInt(ym - rayon)))
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                End Select
            Case 2 'DS1
                Select Case Ang1_Limit
                    Case Is <= 90
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                    Case Is <= 180
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                    Case Is <= 270
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm), CInt(ym - rayon)))
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                    Case Else
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym + rayon)), New Point(CInt(xm), CInt(ym - rayon)))
                        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))
                End Select
            Case 0 'aucune coupe
                Exit Sub
        End Select

        'tracé des cotés 
        Repere_Rec.X = CInt(xm - rayon)
        Repere_Rec.Y = CInt(ym - rayon)
        Repere_Rec.Width = CInt(2 * rayon)
        Repere_Rec.Height = CInt(2 * rayon)
        ' Starts at 180° (the left horizontal) and sweeps clockwise on screen by Ang1_Limit, the
        ' same direction as the first angle in Cyl_Get_Status_Info. Drawn with Repere_Pen itself,
        ' not the sized copy.
        Le_graphics.DrawArc(Repere_Pen, Repere_Rec, 180.0#, Ang1_Limit)
        ' Closing radius at the sector's last first-angle value, placed with the same cos/sin
        ' formula as the contour points.
        Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon * Math.Cos(Ang1_Limit * rad)), CInt(ym - rayon * Math.Sin(Ang1_Limit * rad))))


        If Affiche_Grille = True Then
            ' grille : un rayon tous les I degrés pour la première variable, un arc tous les I degrés pour la deuxième 
            Dim I As Single
            Dim R As Single
            I = 10
            ' Gray is set only after the frame is drawn, so the frame keeps the Repere_Pen color.
            Pe_Rep.Color = Color.Gray
            ' One radius every 10° from 0° up to the last multiple of 10 not above Ang1_Limit.
            For reste1 As Single = 0 To Ang1_Limit Step I
                Le_graphics.DrawLine(Pe_Rep, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon * Math.Cos(reste1 * rad)), CInt(ym - rayon * Math.Sin(reste1 * rad))))
            Next

            ' Arcs start at 1°, so with Ang2_Limit = 90 they fall at 1, 11, …, 81, the last with R
            ' = 0.9·rayon. If Ang2_Limit is below 1, no arc is drawn.
            For Reste2 As Single = 1 To Ang2_Limit Step I
                R = rayon * Reste2 / Ang2_Limit
                Repere_Rec.X = CInt(xm - R)
                Repere_Rec.Y = CInt(ym - R)
                Repere_Rec.Width = CInt(2 * R)
                Repere_Rec.Height = CInt(2 * R)

                Le_graphics.DrawArc(Pe_Rep, Repere_Rec, 180.0#, Ang1_Limit)
            Next

        End If
        End Using

    End Sub

    ''' <summary>
    ''' Writes the angle tick labels, the caption for the fixed variable, and a small arrow around
    ''' the first-angle symbol that points toward increasing first angle.
    ''' </summary>
    Private Sub Cyl_Trace_Repere()
        Try
            Dim texte As String
            Dim l1, l2, l3, l4, l5 As SizeF
            Dim carré_Rec As RectangleF
            Dim y_clip, r_rep, angle_clip As Single
            Dim Pe_Rep As Pen
            Dim f0, f1 As Font

            texte = ""
            ' The pen and the caption font are disposed in the Finally block, which also runs on
            ' the early Exit Sub.
            Pe_Rep = New Pen(Repere_Pen.Brush, Epaisseur_traits)
            Try
            ' The caption font is two points larger than the label font.
            f0 = New Font(Ecriture_Symbol_Font.Name, Ecriture_FontSize + 2, FontStyle.Regular)

            '----TRACE DES ANGLES CARACTERISTIQUES----'
            l1 = Le_graphics.MeasureString(Ang1_Limit.ToString + "°", Ecriture_Font)
            ' "j2" is measured for both section types; its size places the symbol and the arrow.
            l2 = Le_graphics.MeasureString("j2", Ecriture_Symbol_Font)
            l3 = Le_graphics.MeasureString("0°", Ecriture_Font)
            l4 = Le_graphics.MeasureString("90°", Ecriture_Font)
            l5 = Le_graphics.MeasureString("180°", Ecriture_Font)

            Select Case Type_Coupe

                Case 0 'aucune coupe
                    Exit Sub
                Case 1 'DSS

                    'ticks pour angle 1 
                    Le_graphics.DrawString("0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - l3.Width - 2, ym - Label_Size.Height))
                    ' The symbol sits on the rim at 20°, shifted left by its own width so it stays
                    ' outside the circle.
                    Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, _
                        New PointF(xm - rayon * Math.Cos(20 * rad) - l2.Width - 2, ym - rayon * Math.Sin(20 * rad) - l2.Height / 4 - 2))

                    ' The end label's offset depends on which part of the circle Ang1_Limit
                    ' reaches, keeping the text outside the arc. At 360° or more no end label is
                    ' drawn.
                    Select Case Ang1_Limit
                        Case Is <= 90
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - l1.Width / 2 - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - l1.Height - 2))
                        Case Is <= 135
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                        Case Is <= 180
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - Label_Size.Height))
                        Case Is <= 270
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - l1.Width - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                        Case Is < 360
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - l1.Width - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                    End Select

                    'ticks pour angle 2 
                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - l3.Width / 2, ym + 2))
                    ' The second angle is read along the left horizontal radius: 0° at the center,
                    ' Ang2_Limit at the rim, and its symbol at the midpoint.
                    Le_graphics.DrawString(" " + Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - l4.Width / 2, ym + 2))
                    Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xm - rayon / 2 - l2.Width / 2, ym + 2))


                    'Ecriture de la variable constante 
                    If Pas_Ang0 < 0 Then
                        ' A negative Pas_Ang0 selects the text ending in S instead of the numeric
                        ' Val_Ang0.
                        texte = "j1 = S"
                    Else
                        texte = "j1 = " & Val_Ang0.ToString & "°"
                    End If


                ' Same layout as type 1, with j1 and j2 exchanged between the symbol and the
                ' caption.
                Case 2 'DS1

                    'ticks pour angle 1 
                    Le_graphics.DrawString("0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - l3.Width - 2, ym - Label_Size.Height))
                    Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, _
                        New PointF(xm - rayon * Math.Cos(20 * rad) - l2.Width - 2, ym - rayon * Math.Sin(20 * rad) - l2.Height / 4 - 2))
                    Select Case Ang1_Limit
                        Case Is <= 90
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - l1.Width / 2 - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - l1.Height - 2))
                        Case Is <= 135
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                        Case Is <= 180
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - Label_Size.Height))
                        Case Is <= 270
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - l1.Width - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                        Case Is < 360
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, _
                            New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - l1.Width - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                    End Select

                    'ticks pour angle 2 
                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - l3.Width / 2, ym + 2))
                    Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - l4.Width / 2, ym + 2))
                    Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xm - rayon / 2 - l2.Width / 2, ym + 2))


                    'Ecriture de la variable constante 
                    If Pas_Ang0 < 0 Then
                        texte = "j2 = S"
                    Else
                        texte = "j2 = " & Val_Ang0.ToString & "°"
                    End If

            End Select

            ' The caption is left-aligned with the bounding square and vertically centered on its
            ' top edge.
            l1 = Le_graphics.MeasureString(texte, f0)
            Le_graphics.DrawString(texte, f0, Ecriture_Brush, xm - rayon, ym - rayon - l1.Height / 2)

            'On trace une fléche 
            r_rep = CSng(Math.Sqrt((rayon * Math.Cos(20 * rad) + l2.Width - 2) ^ 2 + (rayon * Math.Sin(20 * rad) + l2.Height / 4 + 2) ^ 2) - l2.Width / 2 / Math.Cos(20 * rad))

            ' r_rep puts the arrow's circle through the symbol label; the square bounds that
            ' circle.
            carré_Rec.X = xm - r_rep
            carré_Rec.Y = ym - r_rep
            carré_Rec.Width = 2 * r_rep
            carré_Rec.Height = 2 * r_rep

            ' angle_clip is roughly the label's angular height in degrees. The first arc (190°
            ' onward) stops short of it and the second arc restarts just past 200°, leaving a gap
            ' around the symbol at 20° above the left horizontal.
            angle_clip = CSng((Math.Atan(l2.Height / Math.Cos(20 * rad) / rayon)) / rad)
            Le_graphics.DrawArc(Pe_Rep, carré_Rec, 190, 10 - angle_clip * 0.8)

            ' The arrowhead scales with the chart: rayon = 250 gives y_clip = 0.5.
            y_clip = rayon / 500
            Using FLeche As New Drawing2D.GraphicsPath
            ' Three lines form a triangle that becomes the pen's end cap.
            FLeche.AddLine(0, 3 * y_clip, 0 + 3 * y_clip, 0 - 5 * y_clip)
            FLeche.AddLine(0, 3 * y_clip, 0 - 3 * y_clip, 0 - 5 * y_clip)
            FLeche.AddLine(0 - 3 * y_clip, 0 - 5 * y_clip, 0 + 3 * y_clip, 0 - 5 * y_clip)
            Using Cap_Fleche As New Drawing2D.CustomLineCap(FLeche, Nothing)
            ' The cap is set only after the first arc is drawn, so only the second arc carries the
            ' arrowhead.
            Pe_Rep.CustomEndCap = Cap_Fleche

            Le_graphics.DrawArc(Pe_Rep, carré_Rec, 200 + angle_clip * 0.2, 10)
            End Using
            End Using
            Finally
                Pe_Rep.Dispose()
                ' f0 is Nothing if creating the font failed, hence the check.
                If f0 IsNot Nothing Then f0.Dispose()
            End Try
            Exit Sub


        Catch ex As Exception
            ' Any drawing failure is reported by a message box and not rethrown.
            MsgBox(" Error during plotting Ref. Syst.")
        End Try
    End Sub
End Class

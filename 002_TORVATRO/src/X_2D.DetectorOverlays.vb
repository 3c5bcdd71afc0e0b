' Draws overlays on the 2D detector image through Le_graphics: a dashed outline of a gamma zone, a
' horizontal 2θ axis with labelled ticks, and pairs of arcs with a translucent band for each FDP
' range. All three routines share one projection. An angle whose tangent is t and an azimuth gamma
' are mapped to an offset in binned detector pixels. That offset is divided by Echelle_d and
' Echelle_v to reach display pixels, then shifted by the detector centre. Geometry comes from
' le_Detecteur, Le_Cliche_Courant and Les_Parametres, so Le_graphics must already target the
' g_width by g_height display. Pens, brushes and fonts are created per call and disposed
' afterwards.
Imports System.Math

Partial Public Class X_2D


#Region "Traces"

    ''' <summary>
    ''' Draws the dashed boundary of the zone between Gamma_Inf and Gamma_Sup at the two angular
    ''' offsets Dtheta_Inf and Dtheta_Sup. It draws one curve per offset and joins the two curves at
    ''' both gamma ends with straight lines, forming a closed outline.
    ''' </summary>
    Private Sub Trace_Zone_Gamma()

        Dim Nb As Integer
        Dim Nb_points As Single
        Dim Gamma_inf_rd, Gamma_sup_rd, Cos_Gamma, Sin_Gamma, X_pixel, Y_pixel, dX, pas_rd, rd, dY As Single

        Dim Echelle_d, Echelle_v, Demi_delta_gammas As Single
        ' Nb_points is the gamma step in degrees, not a count. A 90-degree gamma span gives Nb =
        ' 45 sample points.
        Nb_points = 2

        Dim Binning As Integer
        Binning = Les_Parametres.Binning



        Dim cos_dtheta_inf, cos_dtheta_sup As Single
        Dim sin_2theta, cos_2theta As Single
        Dim distance As Single
        distance = le_Detecteur.Sample_Distance_px_bin

        ' Echelle_d and Echelle_v are binned image pixels per display pixel. With 2048 bin columns
        ' shown 512 wide, Echelle_d is 4, so an offset of 400 bin pixels lands 100 display pixels
        ' from the centre.
        Echelle_d = Le_Cliche_Courant.Nb_Pixel_X_bin / g_width
        Echelle_v = Le_Cliche_Courant.Nb_Pixel_Y_bin / g_height
        Dim mycrayon As Drawing.Pen = New Drawing.Pen(Me.Couleur_Traits, Epaisseur_traits)
        mycrayon.DashStyle = Drawing.Drawing2D.DashStyle.Dash
        ' Despite their names, these hold tangents of the offset angles, which are the t factor in
        ' the projection below.
        cos_dtheta_inf = Math.Tan(Les_Parametres.Dtheta_Inf * rad)
        cos_dtheta_sup = Math.Tan(Les_Parametres.Dtheta_Sup * rad)
        cos_2theta = Math.Cos(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        sin_2theta = Math.Sin(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        ' CInt rounds half to even. A 1-degree span gives 0.5, which rounds to 0 and exits after
        ' disposing the pen, and an inverted span also exits. A 2-degree span gives 1.
        Nb = CInt((Les_Parametres.Gamma_sup - Les_Parametres.Gamma_Inf) / Nb_points)

        If Nb < 1 Then mycrayon.Dispose() : Exit Sub
        ' Raising Nb to 2 keeps the Nb - 1 divisor in the loops non-zero and puts the first and
        ' last samples exactly on Gamma_Inf and Gamma_Sup.
        If Nb < 2 Then Nb = 2

        Gamma_inf_rd = (Les_Parametres.Gamma_Inf) * rad
        Gamma_sup_rd = (Les_Parametres.Gamma_Sup) * rad

        ' A VB bound of Nb gives Nb + 1 elements, one more than the loop fills. The extra element
        ' is trimmed by ReDim Preserve before drawing.
        Dim Tableau_Point(Nb) As PointF
        Dim Tableau_Point_cos_dtheta_sup(Nb) As PointF

        Dim Tableau_droite1(Nb + 1) As PointF
        Dim Tableau_droite2(Nb + 1) As PointF

        Dim iii As Integer
        iii = -1


        For iloop = 0 To Nb - 1

            dY = 0
            ' Gamma is spaced evenly from the lower to the upper bound, both ends included.
            rd = Gamma_inf_rd + iloop * (Gamma_sup_rd - Gamma_inf_rd) / (Nb - 1)

            Cos_Gamma = Math.Cos(rd)
            Sin_Gamma = Math.Sin(rd)

            ' This is the shared projection. With Gonio_Deux_Theta = 0 it reduces to dX = D·t·sinγ
            ' and dY = -D·t·cosγ, a circle of radius D·t around the detector centre.
            dX = distance * (cos_2theta * cos_dtheta_inf * Sin_Gamma - sin_2theta) / (cos_2theta + sin_2theta * cos_dtheta_inf * Sin_Gamma)

            dY = (-distance * cos_2theta + dX * sin_2theta) * cos_dtheta_inf * Cos_Gamma
            iii += 1
            Tableau_Point(iii).X = dX / Echelle_d
            Tableau_Point(iii).Y = dY / Echelle_v

            ' The detector centre is converted from mm to bin pixels via the pixel size, then to
            ' display pixels via the same scale as the offset.
            Tableau_Point(iii).X = Tableau_Point(iii).X + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin / Echelle_d
            Tableau_Point(iii).Y = Tableau_Point(iii).Y + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin / Echelle_v

            Tableau_droite1(iii).X = Tableau_Point(iii).X
            Tableau_droite1(iii).Y = Tableau_Point(iii).Y

        Next
        If iii > 0 Then
            ' Trimming to iii + 1 points keeps the unfilled trailing (0,0) element out of the
            ' curve. The iii > 0 test ensures DrawCurve gets at least two points.
            ReDim Preserve Tableau_Point(iii)
            Me.Le_graphics.DrawCurve(mycrayon, Tableau_Point)
        End If



        Dim kkk As Integer
        kkk = -1
        For iloop = 0 To Nb - 1

            dY = 0
            rd = Gamma_inf_rd + iloop * (Gamma_sup_rd - Gamma_inf_rd) / (Nb - 1)

            Cos_Gamma = Math.Cos(rd)
            Sin_Gamma = Math.Sin(rd)

            dX = distance * (cos_2theta * cos_dtheta_sup * Sin_Gamma - sin_2theta) / (cos_2theta + sin_2theta * cos_dtheta_sup * Sin_Gamma)
            dY = (-distance * cos_2theta + dX * sin_2theta) * cos_dtheta_sup * Cos_Gamma
            kkk += 1
            Tableau_Point_cos_dtheta_sup(kkk).X = dX / Echelle_d
            Tableau_Point_cos_dtheta_sup(kkk).Y = dY / Echelle_v

            Tableau_Point_cos_dtheta_sup(kkk).X = Tableau_Point_cos_dtheta_sup(kkk).X + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin / Echelle_d
            Tableau_Point_cos_dtheta_sup(kkk).Y = Tableau_Point_cos_dtheta_sup(kkk).Y + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin / Echelle_v

            Tableau_droite2(kkk).X = Tableau_Point_cos_dtheta_sup(kkk).X
            Tableau_droite2(kkk).Y = Tableau_Point_cos_dtheta_sup(kkk).Y
        Next
        If kkk > 0 Then
            ReDim Preserve Tableau_Point_cos_dtheta_sup(kkk)
            Me.Le_graphics.DrawCurve(mycrayon, Tableau_Point_cos_dtheta_sup)

        End If

        ' These two lines close the outline at the Gamma_Inf end and the Gamma_Sup end. Both loops
        ' run Nb times with no filtering, so iii and kkk are both Nb - 1.
        Me.Le_graphics.DrawLine(mycrayon, Tableau_Point(0), Tableau_Point_cos_dtheta_sup(0))
        Me.Le_graphics.DrawLine(mycrayon, Tableau_Point(iii), Tableau_Point_cos_dtheta_sup(kkk))

        Dim Tableau_Polygon(3) As Drawing.PointF
        mycrayon.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a horizontal axis across the full display width at the detector centre row. Tick marks
    ''' and 2θ labels rounded to one decimal sit at evenly spaced angles taken from the current
    ''' image's Tab_2T along that row.
    ''' </summary>
    Private Sub Trace_Axe_DTheta()
        Dim theta, rd As Single
        Dim gamma_i, gamma_f, pas_Gamma, Theta_ici As Decimal
        Dim Nb_div_marq, Num_div As Integer
        Dim dx, dy As Single
        Dim distance As Single
        Dim longueurstring As System.Drawing.SizeF
        Dim Couleurs(0 To 1) As Color
        Dim Pixcurrent, iii, X_Pixel, Y_Pixel As Integer
        Dim string_courant As String

        Dim mypolice As System.Drawing.Font
        Dim myencre As System.Drawing.SolidBrush
        Dim mycrayon As System.Drawing.Pen
        Dim Pas_2theta As Decimal

        mypolice = New Font(Me.Ecriture_FontName, Me.Ecriture_FontSize, System.Drawing.FontStyle.Regular)

        myencre = New SolidBrush(Lo_X_2D.Ecriture_Couleur)
        mycrayon = New System.Drawing.Pen(Lo_X_2D.Couleur_Traits)

        Dim Echelle_d, Echelle_v As Single

        Echelle_d = Le_Cliche_Courant.Nb_Pixel_X_bin / g_width
        Echelle_v = Le_Cliche_Courant.Nb_Pixel_Y_bin / g_height

        Dim Binning As Integer
        Binning = Les_Parametres.Binning


        Dim cos2theta, sin2theta As Single

        distance = Me.le_Detecteur.Sample_Distance_px_bin

        cos2theta = Math.Cos(Me.Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        sin2theta = Math.Sin(Me.Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        mycrayon.Width = Lo_X_2D.Epaisseur_traits

        Dim Xcentre_pix, Ycentre_pix As Integer
        Xcentre_pix = CInt(g_width / 2)
        ' This is the display row of the detector centre: mm to bin pixels, then bin pixels to
        ' display pixels.
        Ycentre_pix = CInt(le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin / Echelle_v)

        X_Pixel = CInt(0 / Echelle_d)
        Y_Pixel = CInt(0 / Echelle_v)

        Dim Xtheta, Ytheta As Integer
        Xtheta = CInt(g_width)
        Ytheta = CInt(g_height)

        ' The axis runs from x = 0 to x = g_width on the centre row.
        Me.Le_graphics.DrawLine(mycrayon, New Point(X_Pixel, Ycentre_pix), New Point(Xtheta, Ycentre_pix))


        Dim Nb_div_marq_ideal As Single

        Dim X_Pixel_theta, Y_Pixel_theta As Single

        Dim Nb_divisions_2theta As Integer

        ' The Dtheta_Inf text serves only as a sample label width for spacing the divisions.
        longueurstring = Me.Le_graphics.MeasureString(System.Math.Round(Les_Parametres.Dtheta_Inf, 1).ToString, mypolice)

        ' Each division reserves 1.7 label widths. On a 600-pixel display with a 30-pixel label
        ' this gives 600 / 51 ≈ 11.8, so 12 divisions.
        Nb_divisions_2theta = CInt((Xtheta - X_Pixel) / (longueurstring.Width * 1.7))

        ' Forcing at least one division keeps the divisions below from dividing by zero.
        If Nb_divisions_2theta = 0 Then _
            Nb_divisions_2theta = 1

        Dim pas_pixel_theta As Single
        pas_pixel_theta = CInt((Xtheta - X_Pixel) / Nb_divisions_2theta)
        ' Tab_2T is row-major, so the last pixel of the centre row is at (Nb_Pixel_X_bin - 1) +
        ' row · Nb_Pixel_X_bin. The clamps below keep a centre outside the image from indexing
        ' past either end.
        Dim Theta_2_iplus1 As Integer = CInt(Me.Le_Cliche_Courant.Nb_Pixel_X_bin - 1 + Int(le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin) * Me.Le_Cliche_Courant.Nb_Pixel_X_bin)
        Theta_2_iplus1 = Math.Max(Theta_2_iplus1, 0)
        Theta_2_iplus1 = Math.Min(Theta_2_iplus1, Me.Le_Cliche_Courant.Tab_2T.Length - 1)
        ' This is the first pixel of the same centre row.
        Dim Theta_2_i As Integer = CInt(0 + Int(le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin) * Me.Le_Cliche_Courant.Nb_Pixel_X_bin)
        Theta_2_i = Math.Min(Math.Max(Theta_2_i, 0), Me.Le_Cliche_Courant.Tab_2T.Length - 1)
        ' Ecart_theta is the 2θ span covered by one division, measured between the two ends of the
        ' centre row.
        Dim Ecart_theta As Single = (Me.Le_Cliche_Courant.Tab_2T(Theta_2_iplus1) - Me.Le_Cliche_Courant.Tab_2T(Theta_2_i)) / Nb_divisions_2theta
        For iloop = 0 To Nb_divisions_2theta - 1
            ' Ticks sit at division midpoints. From 20 to 60 with 4 divisions they fall at 25, 35,
            ' 45 and 55, so neither row end gets a tick.
            theta = Me.Le_Cliche_Courant.Tab_2T(Theta_2_i) + (0.5 + iloop) * Ecart_theta
            ' This is the shared projection with sinγ fixed at 1, that is gamma 90°, where the
            ' cosγ factor of dY vanishes. Each tick therefore lies on the centre row, and only its
            ' x offset is needed.
            dx = (distance * (cos2theta * Math.Tan(theta * PI / 180.0#) * 1 - sin2theta) / (cos2theta + sin2theta * Math.Tan(theta * PI / 180.0#) * 1) / Echelle_d) + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin / Echelle_d

            ' Each tick is 10 display pixels tall, centred on the axis.
            Me.Le_graphics.DrawLine(mycrayon, New Point(CInt(dx), Ycentre_pix - 5), New Point(CInt(dx), Ycentre_pix + 5))

            string_courant = Trim(System.Math.Round(theta, 1).ToString)
            longueurstring = Me.Le_graphics.MeasureString(string_courant, mypolice)
            ' The label is centred horizontally under its tick, 10 pixels below the axis.
            Me.Le_graphics.DrawString(string_courant, mypolice, myencre, New Point(CInt((dx - longueurstring.Width / 2)), Ycentre_pix + 10))
        Next
        mypolice.Dispose()
        myencre.Dispose()
        mycrayon.Dispose()

    End Sub
    ''' <summary>
    ''' For each of the FDP_Nb configured ranges, draws in that range's colour the curves at
    ''' FDP_thetai and FDP_thetaf across its gamma span. It also draws a translucent band along the
    ''' mean angle, wide enough to cover the space between the two curves. Any exception leaves the
    ''' empty Catch and stops drawing the remaining ranges.
    ''' </summary>
    Private Sub Trace_Limites_FDP()
        Dim New_color As Drawing.Color
        Dim gamma_i_rd, gamma_f_rd, gamma_m_rd As Single
        Dim Gamma_i As Single = 0.0
        Dim Gamma_f As Single = System.Math.PI * 2.0
        Dim Nb_Points As Integer
        Dim Cos_2theta, Sin_2theta As Single

        Dim Cos_gamma, Sin_Gamma, Cos_gamma_m, Sin_Gamma_m As Single
        Dim dX, dY, tan_theta_i, tan_theta_f, tan_theta_m As Single

        Cos_2theta = Math.Cos(Me.Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        Sin_2theta = Math.Sin(Me.Le_Cliche_Courant.Gonio_Deux_Theta * rad)

        Dim String_str As String

        Dim Echelle_d, Echelle_v As Single
        Dim X_min, X_max, Y_min, Y_max, Cos_theta, Sin_theta As Single

        Dim variable_rd, variable_int, variable_dbl As Single

        Echelle_d = Me.Le_Cliche_Courant.Nb_Pixel_X_bin / g_width
        Echelle_v = Me.Le_Cliche_Courant.Nb_Pixel_Y_bin / g_height

        Dim distance As Single
        distance = Me.le_Detecteur.Sample_Distance_px_bin

        Dim Tab_indices(), iii, Nb, Nb_x, Nb_y, iindice, Binning As Integer
        Dim ip1, Pixel_pa_detecteur_X, Pixel_pa_detecteur_Y, ip2, dimtab As Integer

        Dim Ecart_Prec, Ecart_suiv As Integer

        Dim theta_max As Single

        ' FDP

        Nb_x = Me.Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y = Me.Le_Cliche_Courant.Nb_Pixel_Y_bin

        Dim Theta_iplus1 As Single

        Try

            If Math.Abs(Me.Le_Cliche_Courant.Gonio_Deux_Theta) < 0.00001 Then
                ' With the goniometer 2θ at zero, the lower angle limit is the value at the
                ' beam-centre pixel, at row-major index column + row · Nb_x.
                Theta_iplus1 = Me.Le_Cliche_Courant.Tab_2T(CInt(Int(le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin) + Int(le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin) * Nb_x))
            Else
                ' Otherwise the lower angle limit is the value at column 1 of the centre row.
                Theta_iplus1 = Me.Le_Cliche_Courant.Tab_2T(CInt(1 + Int(le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin) * Nb_x))
            End If
            ' The upper limit is the largest 2θ over every pixel, computed with PLINQ.
            theta_max = Me.Le_Cliche_Courant.Tab_2T.AsParallel.Max()

            With Me.Les_Parametres

                For iloop = 0 To .FDP_Nb - 1

                    ' The gamma bounds are ordered so that either input order draws the same
                    ' range.
                    If .FDP_Gamma_inf(iloop) < .FDP_Gamma_sup(iloop) Then
                        Gamma_i = .FDP_Gamma_inf(iloop)
                        Gamma_f = .FDP_Gamma_sup(iloop)
                    Else
                        Gamma_f = .FDP_Gamma_inf(iloop)
                        Gamma_i = .FDP_Gamma_sup(iloop)

                    End If

                    ' The point count is taken from the degree span before conversion to radians,
                    ' about one point per degree: 10 to 50 gives 40 points.
                    Nb_Points = CInt(Gamma_f - Gamma_i)

                    Gamma_i = Gamma_i * PI / 180.0#
                    Gamma_f = Gamma_f * PI / 180.0#

                    Dim Tableau_Point(Nb_Points) As PointF
                    Dim Tableau_Point_tan_theta_f(Nb_Points) As PointF
                    Dim Tableau_Point_tan_theta_m(Nb_Points) As PointF

                    New_color = .FDP_couleurdroites(iloop)

                    ' A range is skipped when either limit falls outside the image's angle span.
                    ' The jump happens before any pen is created, so nothing needs disposing on
                    ' that path.
                    If .FDP_thetai(iloop) < Theta_iplus1 Or .FDP_thetaf(iloop) < Theta_iplus1 Or .FDP_thetai(iloop) > theta_max Or .FDP_thetaf(iloop) > theta_max Then
                        GoTo prochain_iloop
                    End If

                    ' A limit within 0.001 of 90 is moved 0.005 away so its tangent stays finite:
                    ' 90 becomes 89.995 and 90.0005 becomes 90.0055. The change is written back
                    ' into Les_Parametres, so it persists for later calls.
                    If Math.Abs(.FDP_thetai(iloop) - 90) < 0.001 Then
                        If .FDP_thetai(iloop) > 90 Then
                            .FDP_thetai(iloop) += 0.005
                        Else
                            .FDP_thetai(iloop) -= 0.005
                        End If
                    End If

                    If Math.Abs(.FDP_thetaf(iloop) - 90) < 0.001 Then
                        If .FDP_thetaf(iloop) > 90 Then
                            .FDP_thetaf(iloop) = .FDP_thetaf(iloop) + 0.005
                        Else
                            .FDP_thetaf(iloop) = .FDP_thetaf(iloop) - 0.005
                        End If
                    End If

                    tan_theta_i = Math.Tan(.FDP_thetai(iloop) * PI / 180.0#)
                    tan_theta_f = Math.Tan(.FDP_thetaf(iloop) * PI / 180.0#)
                    ' This is the tangent of the mean angle: limits of 30 and 40 give tan 35°.
                    tan_theta_m = Math.Tan(((.FDP_thetai(iloop) + .FDP_thetaf(iloop)) * PI / 180.0#) / 2.0#)

                    '------------------------

                    Dim myPen As New Pen(New_color, Lo_X_2D.Epaisseur_traits)
                    iii = -1
                    ' Samples are spaced evenly over the gamma span, both ends included.
                    For iloop1 = 0 To Nb_Points - 1
                        variable_rd = Gamma_i + iloop1 * (Gamma_f - Gamma_i) / (Nb_Points - 1)
                        Cos_gamma = Math.Cos(variable_rd)
                        Sin_Gamma = Math.Sin(variable_rd)
                        dX = distance * (Cos_2theta * tan_theta_i * Sin_Gamma - Sin_2theta) / (Cos_2theta + Sin_2theta * tan_theta_i * Sin_Gamma)
                        dY = (-distance * Cos_2theta + dX * Sin_2theta) * tan_theta_i * Cos_gamma
                        ' A point is kept only when its bin position is below Nb_x and Nb_y. iii
                        ' advances only for kept points, so the array stays contiguous.
                        If dX + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin < Nb_x And dY + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin < Nb_y Then
                            iii += 1
                            Tableau_Point(iii).X = dX / Echelle_d
                            Tableau_Point(iii).Y = dY / Echelle_v

                            Tableau_Point(iii).X = Tableau_Point(iii).X + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin / Echelle_d
                            Tableau_Point(iii).Y = Tableau_Point(iii).Y + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin / Echelle_v
                        End If
                    Next
                    ' As above, the unfilled tail is trimmed and at least two points are required
                    ' before drawing.
                    If iii > 0 Then
                        ReDim Preserve Tableau_Point(iii)
                        Me.Le_graphics.DrawCurve(myPen, Tableau_Point)
                    End If

                    iii = -1
                    For iloop1 = 0 To Nb_Points - 1
                        variable_rd = Gamma_i + iloop1 * (Gamma_f - Gamma_i) / (Nb_Points - 1)
                        Cos_gamma = Math.Cos(variable_rd)
                        Sin_Gamma = Math.Sin(variable_rd)
                        dX = distance * (Cos_2theta * tan_theta_f * Sin_Gamma - Sin_2theta) / (Cos_2theta + Sin_2theta * tan_theta_f * Sin_Gamma)
                        dY = (-distance * Cos_2theta + dX * Sin_2theta) * tan_theta_f * Cos_gamma
                        If dX + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin < Nb_x And dY + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin < Nb_y Then
                            iii += 1
                            Tableau_Point_tan_theta_f(iii).X = dX / Echelle_d
                            Tableau_Point_tan_theta_f(iii).Y = dY / Echelle_v

                            Tableau_Point_tan_theta_f(iii).X = Tableau_Point_tan_theta_f(iii).X + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin / Echelle_d
                            Tableau_Point_tan_theta_f(iii).Y = Tableau_Point_tan_theta_f(iii).Y + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin / Echelle_v
                        End If
                    Next

                    If iii > 0 Then
                        ReDim Preserve Tableau_Point_tan_theta_f(iii)
                        Me.Le_graphics.DrawCurve(myPen, Tableau_Point_tan_theta_f)
                    End If

                    Dim index_95_percent, Largeur_trace_milieu As Integer
                    ' The gap between the two limit arcs at the middle Gamma of the range sets
                    ' the band width: curves at 100 and 140 give a 40-unit pen.
                    index_95_percent = CInt(iii / 2.0)

                    ' The band width is the display distance between the inner-curve and
                    ' outer-curve points at the middle gamma of the range.
                    gamma_m_rd = (Gamma_i + Gamma_f) / 2.0F
                    Cos_gamma_m = Math.Cos(gamma_m_rd)
                    Sin_Gamma_m = Math.Sin(gamma_m_rd)
                    dX = distance * (Cos_2theta * tan_theta_i * Sin_Gamma_m - Sin_2theta) / (Cos_2theta + Sin_2theta * tan_theta_i * Sin_Gamma_m)
                    dY = (-distance * Cos_2theta + dX * Sin_2theta) * tan_theta_i * Cos_gamma_m
                    X_min = dX / Echelle_d
                    Y_min = dY / Echelle_v
                    dX = distance * (Cos_2theta * tan_theta_f * Sin_Gamma_m - Sin_2theta) / (Cos_2theta + Sin_2theta * tan_theta_f * Sin_Gamma_m)
                    dY = (-distance * Cos_2theta + dX * Sin_2theta) * tan_theta_f * Cos_gamma_m
                    Largeur_trace_milieu = CInt(Math.Sqrt((dX / Echelle_d - X_min) ^ 2 + (dY / Echelle_v - Y_min) ^ 2))

                    ' An alpha of 48 out of 255 lets the image show through the band.
                    Dim myPen_alpha As New Pen(Color.FromArgb(48, CInt(New_color.R), CInt(New_color.G), CInt(New_color.B)), Largeur_trace_milieu)

                    iii = -1
                    For iloop1 = 0 To Nb_Points - 1
                        variable_rd = Gamma_i + iloop1 * (Gamma_f - Gamma_i) / (Nb_Points - 1)
                        Cos_gamma_m = Math.Cos(variable_rd)
                        Sin_Gamma_m = Math.Sin(variable_rd)
                        dX = distance * (Cos_2theta * tan_theta_m * Sin_Gamma_m - Sin_2theta) / (Cos_2theta + Sin_2theta * tan_theta_m * Sin_Gamma_m)
                        dY = (-distance * Cos_2theta + dX * Sin_2theta) * tan_theta_m * Cos_gamma_m
                        If dX + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin < Nb_x AndAlso dY + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin < Nb_y Then
                            iii += 1
                            Tableau_Point_tan_theta_m(iii).X = dX / Echelle_d
                            Tableau_Point_tan_theta_m(iii).Y = dY / Echelle_v

                            Tableau_Point_tan_theta_m(iii).X = Tableau_Point_tan_theta_m(iii).X + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin / Echelle_d
                            Tableau_Point_tan_theta_m(iii).Y = Tableau_Point_tan_theta_m(iii).Y + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin / Echelle_v
                        End If
                    Next

                    If iii > 0 Then
                        ReDim Preserve Tableau_Point_tan_theta_m(iii)
                        Me.Le_graphics.DrawCurve(myPen_alpha, Tableau_Point_tan_theta_m)
                    End If
                    ' Both pens belong to this range and are released before the next one.
                    myPen.Dispose()
                    myPen_alpha.Dispose()
' This label is the skip target for ranges outside the image's angle span.
prochain_iloop:

                Next
                '------------------------------------------------------------------
            End With
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Returns immediately, so calling it draws nothing.
    ''' </summary>
    Private Sub Trace_Composantes()
        Exit Sub


    End Sub


#End Region


End Class

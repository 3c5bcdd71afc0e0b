' Simulates a Kikuchi pattern for the chosen phase and orientation and paints it into
' PB_pattern_sim, along with a red cross at the pattern centre. Tra_kikuchi builds a real-space
' structure matrix from the lattice parameters and a tilt rotation, and multiplies them with the
' Euler orientation matrix. That product turns each plane's (h,k,l) into a direction in the
' pattern frame, and each plane with l >= 0 is drawn as a band line. Band end points are written
' back into les_plans so a second pass can intersect pairs of bands. Intersections inside the
' detector are grouped by rounded position and drawn as circles that grow with the summed
' fact_struct. The new bitmap then replaces the picture box image.
Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

#Region "TRACER KIKUCHI"

    Public Sub Tra_kikuchi()

        ' Runs before anything else is read; the tilt, distance, pattern-centre, Euler and tension
        ' values used below are read here but never assigned in this method.
        read_donnees()

        ' Indexed by plane number I, so a phase can have at most 5001 planes (indices 0 to 5000)
        ' in this method.
        Dim vec2(5000) As vecteur

        ' The spinner is 1-based while les_phases and les_plans are 0-based, so a spinner value of
        ' 1 selects index 0.
        Dim Phase_type As Integer = NUD_phase_spot.Value - 1

        Dim la, lb, lc, alpha, beta, gamma As Single

        la = les_phases(Phase_type).latt_a
        lb = les_phases(Phase_type).Latt_b
        lc = les_phases(Phase_type).latt_c
        ' Degrees to radians for the Math trig calls, e.g. 90 becomes about 1.5708.
        alpha = les_phases(Phase_type).latt_al * Math.PI / 180
        gamma = les_phases(Phase_type).latt_ga * Math.PI / 180
        beta = les_phases(Phase_type).latt_be * Math.PI / 180

        ' TILTS AND DETECTOR DISTANCE
        Dim ts, ds, DD_pattern, PCX1, PCY1, Hauteur_spot, PCX1S, PCY1S, tempo, philem, tempo2 As Single


        ts = tini
        ds = rini
        DD_pattern = dd

        Dim ratioX As Single

        ' Width over height of the detector image, e.g. 640 x 480 gives 1.333.
        ratioX = CSng(lo_EBSD.Pattern_Width / lo_EBSD.Pattern_Height)
        ' Flips the vertical pattern-centre coordinate to the opposite edge, e.g. PCY = 0.3 gives
        ' 0.7, which is then divided by ratioX below (0.525 for a 4:3 image).
        PCY1 = 1 - PCY
        DD_pattern = DD_pattern * ratioX    ' RECTANGULAR IMAGE

        PCX1 = PCX
        PCY1 = PCY1 / ratioX

        Hauteur_spot = lo_EBSD.Pattern_Height
        ' Pattern centre in detector pixels, used only to place the red cross; e.g. 0.5 * 640 =
        ' 320.
        PCX1S = PCX1 * lo_EBSD.Pattern_Width
        PCY1S = PCY1 * lo_EBSD.Pattern_Height

        tempo = phi1
        philem = phi
        tempo2 = phi2
        '*********************
        ' Tilt matrix, computed once outside the loops
        '*********************
        Dim Mat_tilt(2, 2) As Single

        ' Folds a fixed offset and the detector angle rini into the sample tilt, giving a single
        ' angle for the rotation about the first axis built below.
        ts = ts - 1.5707963267948966 - ds
        Mat_tilt(0, 0) = 1
        Mat_tilt(0, 1) = 0
        Mat_tilt(0, 2) = 0
        Mat_tilt(1, 0) = 0
        Mat_tilt(1, 1) = Math.Cos(ts)
        Mat_tilt(1, 2) = Math.Sin(ts)
        Mat_tilt(2, 0) = 0
        Mat_tilt(2, 1) = (-Math.Sin(ts))
        Mat_tilt(2, 2) = Math.Cos(ts)


        ratioX = CSng(lo_EBSD.Pattern_Width / lo_EBSD.Pattern_Height)

        Dim Pattern_U0, Pattern_V0 As Single
        Pattern_U0 = PCY1 / DD_pattern
        Pattern_V0 = -(1.0 - PCY1) / DD_pattern

        Dim Pattern_U1, Pattern_V1 As Single
        Pattern_U1 = (1.0 - PCX1) * ratioX / DD_pattern
        Pattern_V1 = -(PCX1 * ratioX) / DD_pattern

        Dim g, g_reel, U, U_reel As Single(,)
        ReDim g_reel(2, 2) ' g_reel : structure matrix of the crystal in real space
        ReDim g(2, 2) ' g : transpose of g_reel

        ReDim U_reel(2, 2) ' U_reel : inverse of g
        ReDim U(2, 2) ' U : inverse of g_reel

        Dim p_reel As Single
        ' Cell-volume factor sqrt(1 - cos²α - cos²β - cos²γ + 2cosαcosβcosγ); it is 1 for a cell
        ' with all angles at 90° and becomes 0 or NaN for angle sets that cannot form a cell.
        p_reel = Math.Sqrt(1 - Math.Pow(Math.Cos(alpha), 2) - Math.Pow(Math.Cos(beta), 2) - Math.Pow(Math.Cos(gamma), 2) + 2 * Math.Cos(alpha) * Math.Cos(beta) * Math.Cos(gamma))

        ' Lower-triangular structure matrix; for a cubic cell (a = b = c, all angles 90°) it
        ' reduces to diag(a, a, a).
        g_reel(0, 0) = la * p_reel / Math.Sin(alpha)
        g_reel(0, 1) = 0.0
        g_reel(0, 2) = 0.0
        g_reel(1, 0) = la * (Math.Cos(gamma) - (Math.Cos(alpha) * Math.Cos(beta))) / Math.Sin(alpha)
        g_reel(1, 1) = lb * Math.Sin(alpha)
        g_reel(1, 2) = 0.0
        g_reel(2, 0) = la * Math.Cos(beta)
        g_reel(2, 1) = lb * Math.Cos(alpha)
        g_reel(2, 2) = lc

        g = Mat_transpose(g_reel)

        ' U maps plane indices into Cartesian reciprocal directions; for cubic it is diag(1/a,
        ' 1/a, 1/a), so only the direction of (h,k,l) survives, and the later normalisation
        ' removes the length.
        U = InverseMatrice(g_reel)
        U_reel = InverseMatrice(g)

        '************************************************************************************************************************
        ' initialisation des parametres pour l'image de simulation
        Dim Mat_EL(2, 2) As Single

        ' matrice d'orientation (angles d'Euler)
        Mat_EL = EULER(tempo, philem, tempo2)

        Dim Mat_ET(2, 2) As Single
        Dim mat1(2, 2) As Single
        ' dans le repere du pattern de simulation
        mat1 = matmul(Mat_EL, Mat_tilt, 2)
        Mat_ET = matmul(g, mat1, 2)


        Dim mat_2_camera(2, 2) As Single
        ' Full crystal-to-pattern transform applied to every plane normal in the drawing loop.
        mat_2_camera = matmul(U, mat1, 2)

        Dim Rapport_X As Single


        ' Detector-to-picture-box scale; the same factor is also applied to Y, so the box and the
        ' detector are treated as having the same proportions.
        Rapport_X = PB_pattern_sim.Width / lo_EBSD.Pattern_Width

        ' 32-bit ARGB so the alpha value of the translucent bands is kept; a fresh bitmap is built
        ' on every call.
        Dim Image_simulations As Bitmap = New Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim g_pattern_sim As Graphics = Graphics.FromImage(Image_simulations)
        Dim epaisseur_bande As Single = 2
        Dim Pen_bande As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), epaisseur_bande)


        ' Refreshes the shared colorbar_bouton field from the current Colorbars form settings.
        colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")



        With colorbar_bouton
            Dim colormap As une_colorbar


            colormap = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type)
        End With



        With colorbar_bouton
            Dim colormap As une_colorbar


            colormap = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type)
        End With


        Dim Pen_bande_plan As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), epaisseur_bande)

        ' TRACE LA CROIX DU CENTRE DU PATTERN
        Dim Demi_longueur_croix, Demi_largeur_croix, XSpot_conversion_1, YSpot_conversion_1 As Single

        ' Thick arms run from 8 to 20 px out from the centre, and thin 1 px lines cross the full
        ' 40 px, so the middle of the cross shows only the thin lines.
        Demi_longueur_croix = 20
        Demi_largeur_croix = 8

        XSpot_conversion_1 = PCX1S * Rapport_X
        YSpot_conversion_1 = PCY1S * Rapport_X


        g_pattern_sim.DrawLine(New Pen(Color.Red, 3), New PointF(XSpot_conversion_1, YSpot_conversion_1 - Demi_longueur_croix), New PointF(XSpot_conversion_1, YSpot_conversion_1 - Demi_largeur_croix))
        g_pattern_sim.DrawLine(New Pen(Color.Red, 3), New PointF(XSpot_conversion_1, YSpot_conversion_1 + Demi_largeur_croix), New PointF(XSpot_conversion_1, YSpot_conversion_1 + Demi_longueur_croix))
        g_pattern_sim.DrawLine(New Pen(Color.Red, 3), New PointF(XSpot_conversion_1 - Demi_longueur_croix, YSpot_conversion_1), New PointF(XSpot_conversion_1 - Demi_largeur_croix, YSpot_conversion_1))
        g_pattern_sim.DrawLine(New Pen(Color.Red, 3), New PointF(XSpot_conversion_1 + Demi_largeur_croix, YSpot_conversion_1), New PointF(XSpot_conversion_1 + Demi_longueur_croix, YSpot_conversion_1))
        g_pattern_sim.DrawLine(New Pen(Color.Red, 1), New PointF(XSpot_conversion_1, YSpot_conversion_1 - Demi_longueur_croix), New PointF(XSpot_conversion_1, YSpot_conversion_1 + Demi_longueur_croix))
        g_pattern_sim.DrawLine(New Pen(Color.Red, 1), New PointF(XSpot_conversion_1 - Demi_longueur_croix, YSpot_conversion_1), New PointF(XSpot_conversion_1 + Demi_longueur_croix, YSpot_conversion_1))

        For I = 0 To les_plans(Phase_type).Count - 1

            Dim tp1, tp2, tp3, tp4 As Single
            Dim distance, distance_ewald, angle_rd, largeur_bande_plan As Single
            Dim line_start, line_end, label_pos As PointF
            Dim le_plan_trace As un_plan

            ' Indices are joined without separators, e.g. h = 1, k = -1, l = 2 gives "(1-12)".
            Dim label As String = "(" & les_plans(Phase_type)(I).h.ToString & les_plans(Phase_type)(I).k.ToString & les_plans(Phase_type)(I).l.ToString & ")"

            ' Only planes with l >= 0 get new end points; the others keep whatever pt1/pt2 they
            ' already hold, and the intersection pass still reads those values.
            If les_plans(Phase_type)(I).l >= 0 Then

                ' indices du plan dans le repere cristal
                vec2(I).X = les_plans(Phase_type)(I).h
                vec2(I).Y = les_plans(Phase_type)(I).k
                vec2(I).Z = les_plans(Phase_type)(I).l

                ' dans le repere du pattern
                vec2(I) = MULT_VEC_by_MAT_TO_VEC(vec2(I), mat_2_camera)

                ' Length of the transformed normal; a (0,0,0) plane gives 0, so the Acos below
                ' returns NaN.
                distance = Math.Sqrt(vec2(I).X ^ 2 + vec2(I).Y ^ 2 + vec2(I).Z ^ 2)
                angle_rd = Math.Atan2(vec2(I).Y, vec2(I).X) ' polar angle, covers the cases Y<0 and X<0

                ' tp1 is the angle between the plane normal and the pattern-frame Z axis.
                tp1 = Math.Acos(vec2(I).Z / distance)
                distance_ewald = 100
                ' Both end points lie on a circle of radius 100 around the centre, and tp2 is the
                ' half-angle of that chord. The chord then sits at distance 100·cos(tp2) =
                ' cot(tp1) from the centre, on the side opposite the normal's projection. For
                ' example, tp1 = 45° gives a line at distance 1 and tp1 = 90° gives a line through
                ' the centre. If |cot(tp1)| > 100, Acos returns NaN.
                tp2 = Math.Acos(CSng(Math.Tan(Math.PI / 2 - tp1)) / distance_ewald)

                tp3 = angle_rd - Math.PI + tp2
                tp4 = angle_rd - Math.PI - tp2

                ' Scales from unit distance to picture-box pixels using the aspect-corrected
                ' detector distance.
                line_start.X = distance_ewald * Math.Cos(tp3) * (DD_pattern * PB_pattern_sim.Height)
                line_start.Y = distance_ewald * Math.Sin(tp3) * (DD_pattern * PB_pattern_sim.Height)
                line_end.X = distance_ewald * Math.Cos(tp4) * (DD_pattern * PB_pattern_sim.Height)
                line_end.Y = distance_ewald * Math.Sin(tp4) * (DD_pattern * PB_pattern_sim.Height)

                ' Moves the origin to the pattern centre in box pixels and negates Y because
                ' screen Y grows downward.
                line_start.X = line_start.X + PCX1 * PB_pattern_sim.Width
                line_start.Y = -line_start.Y + (PCY1 * PB_pattern_sim.Height)
                line_end.X = line_end.X + PCX1 * PB_pattern_sim.Width
                line_end.Y = -line_end.Y + (PCY1 * PB_pattern_sim.Height)


                ' angle_rd is reused to hold tp1 for the band-width formula.
                angle_rd = tp1

                ' Assigns the shared lambda field from the tension value.
                lambda = 1.23 / Math.Sqrt(tension + tension * tension)
                ' Band width is lambda / dhkl, widened by 1/sin(tp1); e.g. lambda/dhkl = 0.04 at
                ' tp1 = 90° stays 0.04 and grows as the normal tilts toward Z.
                largeur_bande_plan = lambda / les_plans(Phase_type)(I).dhkl / Math.Sin(angle_rd)

                ' memorise les extremites de la bande dans le plan
                le_plan_trace = les_plans(Phase_type)(I)
                ' Copies the entry, sets its end points and stores it back, which is how the
                ' intersection pass receives pt1/pt2.
                le_plan_trace.pt1 = line_start
                le_plan_trace.pt2 = line_end
                les_plans(Phase_type)(I) = le_plan_trace

                ' TRACER LES BANDES
                If CB_band_width.Checked Then

                    ' Maps the transparency percentage to alpha: 0 gives 255, 40 gives 153 and 100
                    ' gives 0.
                    Dim alphaValue As Integer = 255 * (100 - NUD_band_transparency.Value) / 100
                    Dim Band_width = largeur_bande_plan * (DD_pattern * PB_pattern_sim.Height)
                    Dim Pen_bande_epaisseur = New Pen(Color.FromArgb(alphaValue, les_plans(Phase_type)(I).couleur), Band_width)
                    g_pattern_sim.DrawLine(Pen_bande_epaisseur, line_start.X, line_start.Y, line_end.X, line_end.Y)
                    Pen_bande_epaisseur.Dispose()
                End If

                If CB_Band.Checked Then
                    ' The single 2 px pen is recoloured for each plane rather than a new pen being
                    ' created.
                    Pen_bande.Color = les_plans(Phase_type)(I).couleur
                    g_pattern_sim.DrawLine(Pen_bande, line_start.X, line_start.Y, line_end.X, line_end.Y)
                End If
                ' Places the label at the chord midpoint.
                label_pos.X = (line_start.X + line_end.X) / 2
                label_pos.Y = (line_start.Y + line_end.Y) / 2
                Using label_font As New Font("Arial", 12, FontStyle.Bold), label_brush As New SolidBrush(les_plans(Phase_type)(I).couleur)
                    g_pattern_sim.DrawString(label, label_font, label_brush, label_pos)
                End Using


            End If

        Next

        ' From here the same pen draws the zone-axis circles.
        Pen_bande.Color = Color.GhostWhite

        ' Radius-like 3 px unit that serves as the circle-size multiplier below.
        Dim Spot_diameter As Single = 6 / 2
        Dim alphaValue_spot As Integer = 255 * (100 - NUD_band_transparency.Value) / 100
        '--------------------------------------------------------------------
        ' RECHERCHE DES INTERSECTIONS DE BANDES (AXES DE ZONE)
        '-------------------------------------------------------------------
        Dim Intersect_Points As New List(Of PointF)
        Dim found As New List(Of un_zone_axis)
        Dim Intersect_Zone_axis As New List(Of un_zone_axis)
        Dim found_sorted As List(Of un_zone_axis)
        Dim Intensity As New List(Of un_zone_axis_intens)



        ' Intersects the straight lines y = m·x + b of band pairs, with x = (b2 − b1)/(m1 − m2).
        ' For example, m1 = 1, b1 = 0 and m2 = −1, b2 = 10 give x = 5, y = 5.
        For I = 0 To les_plans(Phase_type).Count - 1
            Dim le_plan As un_plan = les_plans(Phase_type)(I)

            Dim slope = (le_plan.pt2.Y - le_plan.pt1.Y) / (le_plan.pt2.X - le_plan.pt1.X)
            Dim y_intersect = le_plan.pt1.Y - slope * le_plan.pt1.X

            ' Vertical bands are skipped; their slope was a floating-point infinity or NaN, not an
            ' exception.
            If le_plan.pt2.X - le_plan.pt1.X = 0 Then Continue For
            For J = 1 To les_plans(Phase_type).Count - 1
                Dim le_plan2 As un_plan = les_plans(Phase_type)(J)

                Dim slope2 = (le_plan2.pt2.Y - le_plan2.pt1.Y) / (le_plan2.pt2.X - le_plan2.pt1.X)
                Dim y_intersect2 = le_plan2.pt1.Y - slope2 * le_plan2.pt1.X
                If le_plan2.pt2.X - le_plan2.pt1.X = 0 Then Continue For
                Dim x_intersect, y_intersect3 As Single

                x_intersect = (y_intersect2 - y_intersect) / (slope - slope2)
                y_intersect3 = slope * x_intersect + y_intersect

                ' Combined with J starting at 1, each pair is examined once with 1 <= J < I.
                If J = I Then Exit For
                ' Parallel bands never meet, so they are skipped.
                If (slope - slope2 = 0) Then Continue For
                ' Shows the most recent intersection in detector pixels in the window title.
                Me.Text = Math.Round(x_intersect / Rapport_X, 1).ToString & " - " & Math.Round(y_intersect3 / Rapport_X, 1).ToString

                Dim point_intersect As New PointF(x_intersect + Spot_diameter, y_intersect3 + Spot_diameter)
                Dim le_point_intersect As PointF

                ' Converts back to detector pixels and rounds to whole pixels, e.g. 201.4 / 0.5 =
                ' 402.8 becomes 403.
                le_point_intersect.X = Math.Round(x_intersect / Rapport_X, 0)
                le_point_intersect.Y = Math.Round(y_intersect3 / Rapport_X, 0)
                ' Keeps only points strictly inside the detector; points on the edges are dropped.
                If (le_point_intersect.X > 0 And le_point_intersect.X < lo_EBSD.Pattern_Width) AndAlso (le_point_intersect.Y > 0 And le_point_intersect.Y < lo_EBSD.Pattern_Height) Then
                    Dim zone_axis As un_zone_axis
                    zone_axis.h1 = les_plans(Phase_type)(I).h
                    zone_axis.k1 = les_plans(Phase_type)(I).k
                    zone_axis.l1 = les_plans(Phase_type)(I).l
                    zone_axis.dhkl1 = les_plans(Phase_type)(I).dhkl
                    zone_axis.fact_struct1 = les_plans(Phase_type)(I).fact_struct

                    zone_axis.couleur1 = les_plans(Phase_type)(I).couleur
                    zone_axis.h2 = les_plans(Phase_type)(J).h
                    zone_axis.k2 = les_plans(Phase_type)(J).k
                    zone_axis.l2 = les_plans(Phase_type)(J).l
                    zone_axis.dhkl2 = les_plans(Phase_type)(J).dhkl
                    zone_axis.fact_struct2 = les_plans(Phase_type)(J).fact_struct

                    zone_axis.couleur2 = les_plans(Phase_type)(J).couleur
                    zone_axis.X = le_point_intersect.X
                    zone_axis.Y = le_point_intersect.Y
                    ' Text key such as "X403Y120"; equal rounded positions give equal keys, which
                    ' is what the grouping below depends on.
                    zone_axis.position = "X" & Math.Round(zone_axis.X, 3).ToString & "Y" & Math.Round(zone_axis.Y, 3).ToString

                    found.Add(zone_axis)
                End If
                ' Collects points only for pairs with different dhkl; these go into a separate
                ' list from the zone axes drawn below.
                If les_plans(Phase_type)(I).dhkl <> les_plans(Phase_type)(J).dhkl AndAlso (le_point_intersect.X > 0 And le_point_intersect.X < lo_EBSD.Pattern_Width) AndAlso (le_point_intersect.Y > 0 And le_point_intersect.Y < lo_EBSD.Pattern_Height) Then
                    Dim badel1 = les_plans(Phase_type)(I)
                    Dim badel2 = les_plans(Phase_type)(J)

                    Intersect_Points.Add(le_point_intersect)

                End If
            Next
        Next

        ' Tri des axes de zone par position
        found_sorted = found.OrderBy(Function(p) p.position).ToList()
        ' After sorting, entries sharing a key are adjacent, and each entry sums its own and all
        ' later matching entries. So the first of each group holds the full total; for three
        ' entries worth 2, 3 and 4, the totals are 9, 7 and 4.
        For m00 = 0 To found_sorted.Count - 1
            Dim intensity_zn = found_sorted(m00).fact_struct1 + found_sorted(m00).fact_struct2
            Dim m01 As Integer = m00 + 1 ' m00 is the index of the position studied
            For J = m01 To found_sorted.Count - 1
                If found_sorted(m00).position = found_sorted(J).position Then
                    intensity_zn += found_sorted(J).fact_struct1 + found_sorted(J).fact_struct2
                End If
            Next
            Dim une_intensite_point As un_zone_axis_intens
            une_intensite_point.position = found_sorted(m00).position
            ' X and Y are already whole pixels, so converting them to the integer Point loses
            ' nothing.
            une_intensite_point.pt = New Point(found_sorted(m00).X, found_sorted(m00).Y)
            une_intensite_point.intensity = intensity_zn

            Intensity.Add(une_intensite_point)
        Next
        ' Une seule intensite par position
        Dim Intensity_sorted = Intensity.GroupBy(Function(p) p.position).Select(Function(gf) gf.First).ToList()
        For m00 = 0 To Intensity_sorted.Count - 1
            Dim large As Single
            ' Circle diameter scales with intensity, e.g. intensity 9 gives 27 px; subtracting
            ' half centres it on the point in box pixels.
            large = Intensity_sorted(m00).intensity * Spot_diameter
            g_pattern_sim.DrawEllipse(Pen_bande, Intensity_sorted(m00).pt.X * Rapport_X - large / 2, Intensity_sorted(m00).pt.Y * Rapport_X - large / 2, large, large)
        Next


        ' Efface les points doubles
        For m00 = 0 To Intersect_Points.Count - 2

            For J = m00 + 1 To Intersect_Points.Count - 1
                If Intersect_Points(m00).X = Intersect_Points(J).X Then
                    If Intersect_Points(m00).Y = Intersect_Points(J).Y Then

                        ' Marks a repeated coordinate with a sentinel far outside any detector so
                        ' the filter below drops it.
                        Intersect_Points(J) = New Point(10000, 10000)
                    End If
                End If
            Next

        Next
        Dim Intersect_Points_sorted As New List(Of PointF)
        For m00 = 0 To Intersect_Points.Count - 1
            ' Keeps only unmarked points, so each coordinate remains once.
            If Intersect_Points(m00).X < 9999 Then
                Intersect_Points_sorted.Add(New Point(Intersect_Points(m00).X, Intersect_Points(m00).Y))
            End If
        Next

        ' Drawing resources are released before the bitmap is handed over.
        g_pattern_sim.Dispose()
        Pen_bande.Dispose()
        Pen_bande_plan.Dispose()
        Dim ancienne_image As Image = PB_pattern_sim.Image
        PB_pattern_sim.Image = Image_simulations
        ' The old image is disposed only after the swap, so the picture box never holds a disposed
        ' image.
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()

    End Sub
#End Region
End Class

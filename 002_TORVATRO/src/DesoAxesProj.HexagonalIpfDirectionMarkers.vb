' Draws a marker on graphic_wulf for each non-zero integer index triple from -maxindice to
' maxindice, for the phase chosen in PROJ_NUDPhase, and writes a text label beside a fixed set of
' positive triples when CB_show_label is ticked. Each triple is turned into a Cartesian unit
' vector using factors 1.5 and √3/2, the phase's c/a ratio and the axis convention selected on
' EBSD_Interface. That vector and the phase's symmetry rows go to projection_IPF_couleur_NEW,
' whose theta and rho become pixel coordinates through a formula picked by the phase's
' Groupe_Ponc2 string. The formulas are all measured from a square of side hauteur minus two
' margins, set against the right edge of the canvas. flagsave picks one of two colour schemes.
Imports System.Math

Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' largeur and hauteur are the drawing size in pixels, and maxindice bounds every index of the
    ''' enumerated triples. scala_save multiplies both the margin and the label font size. Markers
    ''' and labels go straight onto graphic_wulf, and nothing is returned.
    ''' </summary>
    Public Sub trace_main_axes_IPF_HEXA(largeur As Single, hauteur As Single, maxindice As Single, scala_save As Single)
        Dim font_text As String = "Arial"
        ' The label font size is the NUD value times scala_save divided by 3, and CType rounds it
        ' to the nearest integer. For example 12 × 1 / 3 gives 4 and 10 × 1 / 3 gives 3, so with
        ' scala_save = 3 the NUD value is used unchanged.
        Dim font_size_converti As Integer = CType(NUD_font_size.Value * scala_save / 3, Integer)
        Dim my_font As New Font(font_text, 10, FontStyle.Regular)
        Dim trou_idx, trou_idy As Single
        Dim xmax, ymin, ymax, lemeilleurrho, lemeilleurtheta, gripixX, centerx, centery As Integer
        ' The phase number is 1-based: every lookup below subtracts 1. A value of 0 is handled by
        ' the If further down and draws nothing.
        Dim phase_choisie As Integer = PROJ_NUDPhase.Value
        Dim lamap As Color(,) = ModulepublicDeclarations.currentmap.lescouleurdelamap
        ' gripixX is the margin in pixels, 10 at scala_save = 1, kept free above, below and to the
        ' right of the plot square.
        gripixX = CType(10 * scala_save, Integer)
        ' ymax is the side of the plot square (its diameter) and xmax is half of it, both held as
        ' Integer. For example, with hauteur = 600 and scala_save = 1, ymax = 580 and xmax = 290.
        ymax = hauteur - 2 * gripixX
        xmax = ymax / 2
        ' The square's right edge sits one margin in from the right side of the canvas. With
        ' largeur = 800 this gives centerx = 800 − 290 − 10 = 500, and centery is 300.
        centerx = CType(largeur - xmax - gripixX, Integer) 'position du cercle dans le x
        centery = CType(hauteur / 2, Integer) 'position du cercle dans le y
        ' lemeilleurtheta and lemeilleurrho are the left x and top y of the plot square (210 and
        ' 10 in the running example). Every point-group formula below starts from these two
        ' values.
        lemeilleurtheta = centerx - xmax
        lemeilleurrho = centery - xmax
        ' ymin is the bottom y of the square, top plus side, so 590 in the example. ymin − ymax
        ' therefore equals the top again, which the triangle cases below rely on.
        ymin = lemeilleurrho + ymax
        Dim le_cercle As Rectangle
        le_cercle.X = lemeilleurtheta
        le_cercle.Y = lemeilleurrho
        le_cercle.Width = ymax ' define the size of the ellipse to be drawn
        le_cercle.Height = ymax ' define the size of the ellipse to be drawn
        Dim my_font_label As New Font(font_text, font_size_converti, FontStyle.Regular)
        Dim brushphase As Brush = New SolidBrush(Color.GhostWhite)
        Dim brushgovalue As Brush = New SolidBrush(Color.Black)
        ' The Integer phase number is used as a Boolean here: any non-zero value runs the drawing
        ' and 0 skips it entirely.
        If phase_choisie Then
            Dim ix As Single = 0
            Dim iy As Single = 0
            Dim iz As Single = 1
            Dim taillepoints As Integer = CInt(NUD_pointsize.Value)
            Dim rotmat(2, 2) As Single
            Dim inversrotmat(2, 2) As Single, rotmatref(2, 2) As Single, inversrotmatref(2, 2) As Single
            ' The lattice lengths and angles of the selected phase are read, with the angles
            ' converted from degrees to radians. The direction conversion below uses the ratio
            ' latt_c / latt_a.
            Dim latt_a As Single = lo_EBSD.les_phases(phase_choisie - 1).latt_a
            Dim latt_b As Single = lo_EBSD.les_phases(phase_choisie - 1).Latt_b
            Dim latt_c As Single = lo_EBSD.les_phases(phase_choisie - 1).latt_c
            Dim latt_al As Single = lo_EBSD.les_phases(phase_choisie - 1).latt_al * PI / 180
            Dim latt_be As Single = lo_EBSD.les_phases(phase_choisie - 1).latt_be * PI / 180
            Dim latt_ga As Single = lo_EBSD.les_phases(phase_choisie - 1).latt_ga * PI / 180
            Dim groupe_symcourant As String = lo_EBSD.LesSyms(phase_choisie - 1)
            Dim rotmatrixes(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            Dim voxelsElu_phase(lo_EBSD.nbpix - 1) As Single
            Dim x, y, z, w As Single
            ' Symmetry data is staged in nine Double tables indexed (row, phase), with rows 0 to
            ' 48. Columns 0–8 of each row of a phase's LesMatSyms DataTable fill the nine tables
            ' in order.
            Dim lessym_spx(48, lo_EBSD.Nbphase - 1), lessym_spy(48, lo_EBSD.Nbphase - 1), lessym_spz(48, lo_EBSD.Nbphase - 1), lessym_U1(48, lo_EBSD.Nbphase - 1), lessym_U2(48, lo_EBSD.Nbphase - 1), lessym_U3(48, lo_EBSD.Nbphase - 1), lessym_U4(48, lo_EBSD.Nbphase - 1), lessym_U5(48, lo_EBSD.Nbphase - 1), lessym_U6(48, lo_EBSD.Nbphase - 1) As Double
            ' Every phase's symmetry table is copied, although only the selected phase is read
            ' later. The DataTable cells are converted to Double as they are assigned.
            For i As Integer = 0 To lo_EBSD.Nbphase - 1
                For j = 0 To lo_EBSD.LesMatSyms(i).Rows.Count - 1
                    lessym_spx(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(0)
                    lessym_spy(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(1)
                    lessym_spz(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(2)
                    lessym_U1(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(3)
                    lessym_U2(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(4)
                    lessym_U3(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(5)
                    lessym_U4(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(6)
                    lessym_U5(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(7)
                    lessym_U6(j, i) = lo_EBSD.LesMatSyms(i).Rows(j)(8)
                Next
            Next
            ' These are flat per-phase copies with indexes 0 to 24, in the one-dimensional shape
            ' that projection_IPF_couleur_NEW takes.
            Dim lessym_spx_phase(24) As Double, lessym_spy_phase(24) As Double, lessym_spz_phase(24) As Double, lessym_U1_phase(24) As Double, lessym_U2_phase(24) As Double, lessym_U3_phase(24) As Double, lessym_U4_phase(24) As Double, lessym_U5_phase(24) As Double, lessym_U6_phase(24) As Double
            x = 0 'x moyen sur le nombre de voxel dans l'orientation moyenne
            y = 0 'idem y
            ' The three buffers hold the h, k and l of each enumerated triple at the same
            ' position. Each is sized with upper bound (2m+1)^3, so for maxindice = 5 that is
            ' 1331, one more than the index of the last triple actually stored.
            Dim moyindx((2 * maxindice + 1) ^ 3) As Integer, moyindy((2 * maxindice + 1) ^ 3) As Integer, moyindz((2 * maxindice + 1) ^ 3) As Integer 'moyindx stocke l'indice x des orientations moyennes, moyindy idem y, moyindz idem z
            ' compteur starts at −1 so that the first increment stores the first triple at index
            ' 0. After the loops it holds the index of the last triple stored.
            Dim compteur As Integer = -1 'compteur d'indice d'orientation moyenne
            Dim ix_0, iy_0, iz_0 As Single
            ' Triples are produced in lexicographic order, first index slowest. For maxindice = 1
            ' the order begins (−1,−1,−1), (−1,−1,0), (−1,−1,1), (−1,0,−1) and so on. The origin,
            ' which would be position 13, is skipped, so (0,0,1) lands at index 13.
            For trh = -maxindice To maxindice 'première boucle d'indice, x
                For tri = -maxindice To maxindice 'première boucle d'indice, y
                    For tro = -maxindice To maxindice 'première boucle d'indice, z
                        ' The zero triple has no direction and would give a zero-length vector, so
                        ' it is never stored.
                        If trh = 0 And tri = 0 And tro = 0 Then Continue For
                        compteur = compteur + 1  'pour la première fois on ajoute 1 => il devient égal 0
                        moyindx(compteur) = CType(trh, Integer) 'on remplit le vecteur moyindx d'indice x
                        moyindy(compteur) = CType(tri, Integer) 'idem indice y
                        moyindz(compteur) = CType(tro, Integer) 'idem indice z
                    Next
                Next
            Next
            ' ReDim Preserve trims each buffer to compteur + 1 entries and keeps the contents. For
            ' maxindice = 1 that is 26 triples (27 minus the origin); for 5 it is 1330.
            ReDim Preserve moyindx(compteur) 'contient tous les x correspondant aux orientations moyennes
            ReDim Preserve moyindy(compteur) 'contient tous les y correspondant aux orientations moyennes
            ReDim Preserve moyindz(compteur) 'contient tous les z correspondant aux orientations moyennes
            ' Each stored triple becomes one marker. The loop counter i indexes the three buffers
            ' for the rest of the body, including the label tests.
            For i = 0 To compteur Step 1 'on lance la fonction de résolution pour chaque vecteur 
                ' A radio button on EBSD_Interface selects how the first two indices map onto
                ' Cartesian x and y. The two branches mirror each other with the roles of the
                ' first two indices swapped, and z is always the third index scaled by c/a.
                If EBSD_Interface.RB_x_in_a.Checked Then 'Verification de la vue
                    ' With the box ticked, (1,0,0) gives (1.5, 0.866, 0), which normalises to
                    ' (0.866, 0.5, 0), and (0,1,0) gives (0, 1.732, 0), which normalises to
                    ' (0,1,0). With c/a = 1.6, (1,0,1) gives (1.5, 0.866, 1.6), of norm about
                    ' 2.358, which normalises to about (0.636, 0.367, 0.679).
                    ix_0 = 1.5 * moyindx(i)
                    iy_0 = (2 * moyindy(i) + moyindx(i)) * Sqrt(3) / 2
                    iz_0 = moyindz(i) * (latt_c / latt_a)
                Else
                    ' With the box unticked, (1,0,0) gives (1.732, 0, 0), which normalises to
                    ' (1,0,0), and (0,1,0) gives (0.866, 1.5, 0), which normalises to (0.5, 0.866,
                    ' 0).
                    ix_0 = (2 * moyindx(i) + moyindy(i)) * Sqrt(3) / 2
                    iy_0 = 1.5 * moyindy(i)
                    iz_0 = moyindz(i) * (latt_c / latt_a)
                End If
                x = Int(i Mod (lo_EBSD.NbpixX))
                y = Int(i / (lo_EBSD.NbpixX))
                ix = ix_0
                iy = iy_0
                iz = iz_0
                ' nortest is the Euclidean length of the unscaled vector. The three components are
                ' divided by it below so that the projection receives a unit vector.
                Dim nortest As Single = Sqrt(ix * ix + iy * iy + iz * iz)
                ' A Single is tested as a Boolean here, so only a length of exactly zero skips the
                ' triple. Because the origin is excluded, x and y can only both be zero when the
                ' first two indices are zero, and then the third index is non-zero.
                If nortest Then
                    ix = ix / nortest
                    iy = iy / nortest
                    iz = iz / nortest
                    ' The selected phase's symmetry rows are copied into the flat arrays on each
                    ' pass. The row count of that phase's DataTable limits the copy and is passed
                    ' again as nbsym, so the projection reads only the filled rows.
                    For i2 As Integer = 0 To lo_EBSD.LesMatSyms(CType(PROJ_NUDPhase.Value - 1, Integer)).Rows.Count - 1
                        lessym_spx_phase(i2) = lessym_spx(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_spy_phase(i2) = lessym_spy(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_spz_phase(i2) = lessym_spz(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_U1_phase(i2) = lessym_U1(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_U2_phase(i2) = lessym_U2(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_U3_phase(i2) = lessym_U3(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_U4_phase(i2) = lessym_U4(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_U5_phase(i2) = lessym_U5(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                        lessym_U6_phase(i2) = lessym_U6(i2, CType(PROJ_NUDPhase.Value - 1, Integer))
                    Next

                    ' x1, y1 and z1 are the normalised direction, passed together with the phase
                    ' structure soustab.
                    Dim x1 As Single = ix
                    Dim y1 As Single = iy
                    Dim z1 As Single = iz
                    Dim soustab As Structure_Phase = lo_EBSD.les_phases(CType(PROJ_NUDPhase.Value - 1, Integer))
                    Dim nbsym As Integer = lo_EBSD.LesMatSyms(CType(PROJ_NUDPhase.Value - 1, Integer)).Rows.Count
                    ' The projection returns a polar pair. theta becomes the angle w and rho the
                    ' radius z, and the Select Case below turns them into pixel coordinates. z may
                    ' be rescaled in a case, but it is reloaded from the result on every pass.
                    Dim lm_ipf As IPF_couleur_rhotheta = projection_IPF_couleur_NEW(x1, y1, z1, soustab, lessym_spx_phase, lessym_spy_phase, lessym_spz_phase, lessym_U1_phase, lessym_U2_phase, lessym_U3_phase, lessym_U4_phase, lessym_U5_phase, lessym_U6_phase, nbsym)
                    w = lm_ipf.theta
                    z = lm_ipf.rho
                    ' alpha_recup is a very small angle for realistic sizes. With xmax = 290 it is
                    ' about 0.00345 rad, so L_triangle = tan(45° − alpha/2) × ymax is just under
                    ' ymax, about 578 for ymax = 580. L_triangle × sin 45° ≈ 409 and L_triangle ×
                    ' sin 60° ≈ 500 set the vertical origin of the triangle cases.
                    Dim alpha_recup As Single = Atan(1 / Sqrt(1 + (xmax) * (xmax)))
                    Dim L_triangle As Single = Tan(45 * PI / 180 - alpha_recup / 2) * ymax
                    ' The point-group symbol is matched as an exact string, and each group of
                    ' symbols chooses an origin and a scale for the polar pair. Screen y grows
                    ' downward, so the z × Sin(w) term is always subtracted to make positive
                    ' angles rise.
                    Select Case lo_EBSD.les_phases(CType(PROJ_NUDPhase.Value - 1, Integer)).Groupe_Ponc2

                        ' For these groups the origin is the centre of the square and the scale is
                        ' the radius. With left 210, top 10 and side 580, z = 0.5 and w = 90° give
                        ' x = 210 + 290 = 500 and y = 10 − 145 + 290 = 155.
                        Case "1", "m"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax / 2 + ymax / 2
                            trou_idy = lemeilleurrho - z * Sin(w) * ymax / 2 + ymax / 2
                        ' These symbols use the same centred, radius-scaled placement as the
                        ' previous case.
                        Case "-1", "2", "2/m"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax / 2 + ymax / 2
                            trou_idy = lemeilleurrho - z * Sin(w) * ymax / 2 + ymax / 2
                        ' The origin is the bottom-left corner of the square and the scale is the
                        ' full side, so w = 0 runs along the bottom edge. For example z = 0.5 and
                        ' w = 0 give (500, 590). The doubled plus sign is a unary plus and changes
                        ' nothing.
                        Case "222", "mm2", "mmm"
                            trou_idx = lemeilleurtheta + +z * Cos(w) * ymax
                            trou_idy = lemeilleurrho - z * Sin(w) * ymax + ymax
                        ' Same bottom-left origin and full-side scale as the orthorhombic case.
                        Case "4", "-4", "4/m"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax
                            trou_idy = lemeilleurrho - z * Sin(w) * ymax + ymax
                        ' The origin keeps the left x, and y = ymin − ymax + L_triangle × sin 45°,
                        ' which is the top plus about 409. In the example z = 0 lands at (210,
                        ' about 419), and rising w moves the point up from there.
                        Case "422", "4mm", "-42m", "4/mmm"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax
                            trou_idy = ymin + L_triangle * Sin(PI / 4) - z * Sin(w) * ymax - ymax
                        ' Same centred, radius-scaled placement as the first cases.
                        Case "3", "-6"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax / 2 + ymax / 2
                            trou_idy = lemeilleurrho - z * Sin(w) * ymax / 2 + ymax / 2
                        ' The vertical origin is the top plus L_triangle × sin 60°, about 510 in
                        ' the example, and the horizontal origin is the left edge, with full-side
                        ' scaling.
                        Case "-3", "6", "6/m"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax
                            trou_idy = ymin + L_triangle * Sin(PI / 3) - z * Sin(w) * ymax - ymax
                        ' These symbols use the same sin 60° origin as the previous case.
                        Case "32", "3m", "-6m2"
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax
                            trou_idy = ymin + L_triangle * Sin(PI / 3) - z * Sin(w) * ymax - ymax
                        ' Centred vertically, the origin is shifted by fixed fractions of the
                        ' side. dec_x = −ymax/20 (−29) and dec_y = ymax/5 (116), so z = 0 in the
                        ' example lands at x = 181, y = 10 + 290 + 116 = 416.
                        Case "-3m", "622", "6mm", "6/mmm"
                            Dim dec_x As Single = -ymax / 20
                            Dim dec_y As Single = ymax / 5
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax + dec_x
                            trou_idy = lemeilleurrho + ymax / 2 - z * Sin(w) * ymax + dec_y

                        ' rho is first shrunk by 0.8, then drawn at twice the side from an origin
                        ' offset by ymax/12 (about 48.3) in both directions and by xmax/2 below
                        ' the centre. For example a rho of 0.5 at w = 0 becomes 0.4, giving x =
                        ' 210 + 464 + 48.3 ≈ 722 and y = 300 + 145 + 48.3 ≈ 493.
                        Case "23", "m3"
                            Dim dec_x As Single = ymax / 12
                            Dim dec_y As Single = ymax / 12
                            Dim coeff_l3_pole As Single = 0.8
                            z = z * coeff_l3_pole
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax * 2 + dec_x
                            trou_idy = centery + ((xmax / 2) - z * Sin(w) * ymax * 2) + dec_y

                        ' Same origin and doubled scale as the previous case, with rho used as
                        ' returned. For example z = 0.2 at w = 0 gives x = 210 + 232 + 48.3 ≈ 490.
                        Case "432", "-43m", "m3m"
                            Dim dec_x As Single = ymax / 12
                            Dim dec_y As Single = ymax / 12
                            Dim coeff_l3_pole As Single = 1
                            trou_idx = lemeilleurtheta + z * Cos(w) * ymax * 2 + dec_x
                            trou_idy = centery + xmax / 2 - z * Sin(w) * ymax * 2 + dec_y
                        ' Any other symbol assigns no coordinates on this pass.
                        Case Else

                    End Select
                    ' trou_idx and trou_idy start at zero and are set only inside the Select Case,
                    ' so a pair that is exactly (0, 0) draws nothing for this triple.
                    If Not (trou_idx = 0 And trou_idy = 0) Then
                        Dim rectangle_trou As Rectangle
                        ' The marker box is centred on the computed point: Int floors and Abs
                        ' turns a negative corner into its positive mirror. For example trou_idx =
                        ' 500.6 with point size 8 gives X = Int(496.6) = 496.
                        rectangle_trou.X = Math.Abs(Int(trou_idx - NUD_point_size.Value / 2))
                        rectangle_trou.Y = Math.Abs(Int(trou_idy - NUD_point_size.Value / 2))
                        rectangle_trou.Width = CInt(NUD_point_size.Value)
                        rectangle_trou.Height = CInt(NUD_point_size.Value)
                        Dim my_font_label_2, my_font_label_1 As Font
                        Dim Brush_Label, Brush_point As SolidBrush
                        Dim Pen_contour_point As Pen
                        ' With flagsave set, the label and point colours come from the BackColor
                        ' of the two colour buttons and the outline is GhostWhite. Otherwise both
                        ' fill and label are GhostWhite with a dark slate outline. The fonts are
                        ' the same in both branches.
                        If (flagsave) Then
                            my_font_label_2 = New Font(Me.Font.FontFamily, font_size_converti, FontStyle.Bold)
                            my_font_label_1 = New Font(Me.Font.FontFamily, font_size_converti, FontStyle.Regular)
                            Brush_Label = New SolidBrush(btn_color_label.BackColor)
                            Brush_point = New SolidBrush(btn_color_point.BackColor)
                            Pen_contour_point = New Pen(Color.GhostWhite, 1)
                        Else
                            my_font_label_2 = New Font(Me.Font.FontFamily, font_size_converti, FontStyle.Bold)
                            my_font_label_1 = New Font(Me.Font.FontFamily, font_size_converti, FontStyle.Regular)
                            Brush_Label = New SolidBrush(Color.GhostWhite)
                            Brush_point = New SolidBrush(Color.GhostWhite)
                            Pen_contour_point = New Pen(Color.FromArgb(255, 38, 46, 54), 1)
                        End If
                        ' The fill is drawn before the outline so the one-pixel border stays
                        ' visible on top of the disc.
                        graphic_wulf.FillEllipse(Brush_point, rectangle_trou)
                        graphic_wulf.DrawEllipse(Pen_contour_point, rectangle_trou)

                        ' The width and height of the sample text "555" in the bold label font are
                        ' the unit for every label offset below. They are measured once per
                        ' marker, whether or not labels are shown.
                        Dim sizetaillelabel As SizeF = graphic_wulf.MeasureString("555", my_font_label_2)
                        ' Every marker is drawn regardless, but text appears only for triples
                        ' matched by one of the explicit tests below. Negative indices and any
                        ' triple not listed are never labelled, and with maxindice below 5 the
                        ' triples containing a 5 are never produced.
                        If CB_show_label.Checked = True Then
                            ' The label text is the first two indices run together, a dot, then
                            ' the third, so (1,2,3) reads "12.3". In this block the label sits to
                            ' the left: its right edge is one marker width left of the marker's
                            ' left edge, and its top is a third of the label height above the
                            ' marker's top.
                            If moyindx(i) = 1 And moyindy(i) = 2 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 2 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 2 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 3 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 3 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 4 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 3 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 3 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 4 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 4 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If

                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                            'trou conjugue axe
                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////

                            If moyindx(i) = 5 And moyindy(i) = 1 And moyindz(i) = 2 Then
                                ' In this block the label is centred horizontally on the marker's
                                ' left edge, and its bottom is half a marker height above the
                                ' marker's top, so it sits above the point.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 1 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 1 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 2 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 3 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 2 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 1 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 2 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 1 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 1 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If

                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                            'trou conjugue pyramidale
                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////

                            If moyindx(i) = 5 And moyindy(i) = 2 And moyindz(i) = 1 Then
                                ' In this block the label starts half a marker width beyond the
                                ' marker's right edge, at the same height offset as the left-hand
                                ' labels, so it sits to the right of the point.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 3 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 4 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 4 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 4 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 3 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 3 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 3 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 2 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 2 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If

                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                            'trou conjugue zone axe
                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////

                            If moyindx(i) = 1 And moyindy(i) = 5 And moyindz(i) = 5 Then 'zone
                                ' The zone triples, with equal second and third index, use the
                                ' same left-hand placement as the first block.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 4 And moyindz(i) = 4 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 3 And moyindz(i) = 3 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 2 And moyindz(i) = 2 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 5 And moyindz(i) = 5 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 3 And moyindz(i) = 3 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 4 And moyindz(i) = 4 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 5 And moyindz(i) = 5 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 5 And moyindz(i) = 5 Then 'zone
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            'plan de haut
                            If moyindx(i) = 1 And moyindy(i) = 5 And moyindz(i) = 1 Then
                                ' The triples under this heading and the intermediate one that
                                ' follows use the right-hand placement.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 4 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 3 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If

                            'plan de hauteur intermédiaire
                            If moyindx(i) = 2 And moyindy(i) = 5 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 2 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 5 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 3 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 4 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 5 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If

                            'plan du bas
                            If moyindx(i) = 1 And moyindy(i) = 1 And moyindz(i) = 5 Then
                                ' Under this heading the label's top is half a marker height below
                                ' the marker's bottom, centred on its left edge. Several triples
                                ' in this block, such as 33.5, 33.4, 22.1, 44.1, 33.2, 55.2 and
                                ' 55.4, use the above-the-point placement instead.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 1 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 1 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 2 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 1 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 3 And moyindz(i) = 5 Then
                                ' This triple and the others in this block with the same offset
                                ' are written above the point rather than below.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 2 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 3 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 4 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 2 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 3 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 4 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 5 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 3 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 4 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 5 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 5 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 5 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y - sizetaillelabel.Height - rectangle_trou.Height / 2))
                            End If
                            If moyindx(i) = 1 And moyindy(i) = 1 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width / 2, rectangle_trou.Y + 1.5 * rectangle_trou.Height))
                            End If


                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                            'trou 1er pole pyramidale
                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////

                            If moyindx(i) = 5 And moyindy(i) = 1 And moyindz(i) = 0 Then
                                ' These triples with third index 0 use the right-hand placement.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 1 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 1 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 2 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 2 And moyindy(i) = 1 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If

                            If moyindx(i) = 5 And moyindy(i) = 3 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 3 And moyindy(i) = 2 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 4 And moyindy(i) = 3 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            If moyindx(i) = 5 And moyindy(i) = 4 And moyindz(i) = 0 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X + 1.5 * rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height / 3))
                            End If
                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                            'trou 1er zone moyen
                            '//////////////////////////////////////////////////////////////////////////////////////////////////////////

                            If moyindx(i) = 0 And moyindy(i) = 1 And moyindz(i) = 5 Then
                                ' Triples with first index 0 use the left-hand horizontal offset,
                                ' but the label is raised by its full height, so its bottom lines
                                ' up with the marker's top.
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 1 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 1 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 2 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 1 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 3 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 2 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 3 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 4 And moyindz(i) = 5 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 5 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 4 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 3 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 5 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 2 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 5 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 3 And moyindz(i) = 2 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 4 And moyindz(i) = 3 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 5 And moyindz(i) = 4 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                            If moyindx(i) = 0 And moyindy(i) = 1 And moyindz(i) = 1 Then
                                Me.graphic_wulf.DrawString(moyindx(i).ToString + moyindy(i).ToString + "." + moyindz(i).ToString, my_font_label_2, Brush_Label, New PointF(rectangle_trou.X - sizetaillelabel.Width - rectangle_trou.Width, rectangle_trou.Y - sizetaillelabel.Height))
                            End If
                        End If
                        ' The fonts, brushes and pen are created anew for every marker, so they
                        ' are disposed at the end of each pass before the next triple allocates
                        ' its own.
                        my_font_label_2.Dispose()
                        my_font_label_1.Dispose()
                        Brush_Label.Dispose()
                        Brush_point.Dispose()
                        Pen_contour_point.Dispose()

                    End If
                End If
            Next
        End If

    End Sub
End Class

' Draws, for each grain of one phase, a unit cell turned by the grain's Euler angles, and leaves
' out the faces that lie behind the cell. Each cell is built in pixels. It is a twelve-vertex
' hexagonal prism for the hexagonal system and an eight-vertex parallelepiped for every other
' system. The cell is then rotated, re-centred in depth and projected by dropping Z. Vertices of
' negative depth count as hidden, points where edges cross zero depth clip the face outlines, and
' a rule on the smallest-depth vertices picks which faces are filled and outlined. Faces take an
' IPF, phase or single colour, and the Graphics passed in is disposed on return.
Imports System.Math

Partial Public Class EBSD_Interface
    Inherits Form

    ''' <summary>
    ''' g receives every fill and line, and it is flushed and disposed before the method returns, so
    ''' the caller must not use it afterwards. pos_X and pos_Y are pixel offsets added to every
    ''' projected point, and scale multiplies the pixel ratio. Only grains whose GrPha equals
    ''' laphase are drawn. When PGB is set, i_step and n_step are passed to the progress helpers,
    ''' and the bar is closed at the end only when n_step equals i_step or when n_step is 0.
    ''' </summary>
    Private Sub drawunitcellallgrains_hide(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal laphase As Integer, Optional ByVal PGB As Boolean = False, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0) 'À partir de 13/09/2023
        'Dédié au tracé des cellules unitaires de chaque grain
        'Calcule les sommets et arêtes des polyèdres puis les trace
        'Coloration des faces selon IPF, la phase ou une couleur unique

        ToolStripBtnInfoGrain.Checked = False
        ' Together with the info-grain button cleared on the line above, all four toolbar toggle
        ' buttons are unchecked each time the cells are drawn, whatever their previous state.
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnNeigh.Checked = False

        Me.Cursor = Cursors.Default

        ' The wait cursor covers the whole grain loop. It goes back to the default only after the
        ' pens, brushes and Graphics have been disposed at the end.
        Me.Cursor = Cursors.WaitCursor

        ' BackgroundImage is read without a null check, so PictureBox1 must already hold an image
        ' before this method runs. The same image size also drives the pixel ratio computed below.
        Dim picture_size_X As Integer = PictureBox1.BackgroundImage.Width
        Dim picture_size_Y As Integer = PictureBox1.BackgroundImage.Height
        ' High-quality smoothing and compositing give anti-aliased edges and proper blending of
        ' the translucent fills and lines, whose alpha comes from the transparency control.
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        'rapport of pixel for working in the good scale
        'From step_X to image pixel
        Dim rap2 As Single
        ' rap2 first becomes image pixels per map pixel, measured along the longer side of the
        ' background image. For a 1000 x 600 image of a 500 x 300 map, the width branch is taken
        ' and gives 1000 / 500 = 2.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            rap2 = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            rap2 = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        ' Dividing by stepX turns the ratio into pixels per unit of map length, the unit of XG, YG
        ' and stepX, and scale then zooms it. Continuing the example with stepX = 0.5 and scale =
        ' 1 gives rap2 = 2 / 0.5 * 1 = 4 pixels per unit.
        rap2 = rap2 / lo_EBSD.stepX * scale

        Dim gr_Brush_SELECT, gr_Brush_FILL As SolidBrush
        gr_Brush_SELECT = New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        ' The fill brush starts red, but its colour is set to the grain's face colour before every
        ' fill, so this starting colour never shows on a face.
        gr_Brush_FILL = New SolidBrush(Color.FromArgb(255, 255, 0, 0))

        Dim tr As Integer
        ' tr is the alpha shared by the face fills and the lines. 0 % transparency gives 255
        ' (opaque), 20 % gives 255 * 0.8 = 204, and 100 % gives 0, which makes everything drawn
        ' invisible.
        tr = Convert.ToInt32(255 * (1 - (NUD_unitcell_tranparent.Value / 100)))
        ' tr_face lowers the alpha by half of the remaining transparency and is clamped at zero.
        ' tr = 255 stays 255, tr = 204 gives 204 - 25.5, about 178, and tr = 0 would give -127.5,
        ' so Math.Max returns 0.
        Dim tr_face As Integer = Math.Max(0, tr - (255 - tr) / 2)

        Dim pen_perle, pen_perle_epais As Pen
        pen_perle = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        pen_perle_epais = New Pen(Color.FromArgb(255, 255, 0, 0), 2)
        Dim unit_cell_line_thickness As Single
        ' The default line thickness is one map pixel on screen: rap2 * stepX, which is image
        ' pixels per map pixel times scale, capped at 12. With rap2 = 4 and stepX = 0.5 the lines
        ' are 2 pixels wide, and a heavy zoom stops at 12.
        unit_cell_line_thickness = Math.Min(rap2 * lo_EBSD.stepX, 12)
        ' The custom radio button replaces the automatic thickness with the value typed by the
        ' user, and no cap is applied to it.
        If RB_unitcell_thick_custom.Checked Then
            unit_cell_line_thickness = NUD_unitcell_line_thickness.Value
        End If

        ' The first pen is released before it is replaced, because a Pen holds a GDI+ handle. The
        ' new pen carries the transparency alpha, the unit-cell button colour and the chosen
        ' thickness. It draws both the dotted skeleton and the solid face outlines.
        pen_perle.Dispose()
        pen_perle = New Pen(Color.FromArgb(tr, btn_color_unitcell.BackColor), unit_cell_line_thickness)

        ' scale_micron turns the unit-cell size control into a divisor: a size of 10 gives 20 / 10
        ' = 2. A larger size setting gives a smaller divisor and therefore larger cells.
        Dim scale_micron As Single = 20 / NUD_size_unit_cell.Value
        Dim hexagone_rayon_cristallin, dist_fl_fc, rayon_moyen As Single

        ' facteur is the cell size in pixels. The starting value 40 is replaced for every drawn
        ' grain before it is read.
        Dim facteur As Single = 40
        ' With IPF face colouring, lo_EBSD.IPF_EBSD_Grains is called once, before the grain loop,
        ' with the three IPF controls and the IPF phase control. The faces then read
        ' couleurIPF_grains(i) for each grain inside the loop.
        If RB_unitcell_faces_color_IPF.Checked Then lo_EBSD.IPF_EBSD_Grains(NUD_IPF_1.Value, NUD_IPF_2.Value, NUD_IPF_3.Value, CInt(CSng(IPF_NUDPhase.Value)), True)

        ' The progress bar opens with a label that carries the phase number, together with i_step
        ' and n_step.
        If PGB Then
            debut_PGB("Plotting Cells Phase " & laphase.ToString, i_step, n_step)
        End If
        ' The grain arrays (GrPha, GrEul, GrSize, XG, YG, couleurIPF_grains) are read from 1 to
        ' nbgrain, while les_phases is read from zero, hence GrPha(i) - 1 below.
        For i = 1 To nbgrain
            If PGB Then
                ' Progress is reported for every grain index, including grains of other phases
                ' that are skipped just after.
                active_PGB(i, nbgrain, i_step, n_step)
            End If

            ' Only grains of the requested phase are drawn. Every other grain moves on to the next
            ' index with nothing computed or drawn.
            If GrPha(i) = laphase Then
                ' ***************************************Hexagonal lattice*************************************************
                If lo_EBSD.les_phases(GrPha(i) - 1).SystemCrist = "Hexagonal" Then
                    ' The cell size grows with the grain size as GrSize(i) * rap2 / scale_micron
                    ' and never drops below 10 pixels. With GrSize = 5, rap2 = 4 and scale_micron
                    ' = 2 this gives 10; a grain size of 20 gives 40 pixels.
                    facteur = Math.Max(10, GrSize(i) * rap2 / scale_micron)
                    hexagone_rayon_cristallin = facteur
                    ' The prism height follows the phase's c/a ratio. With a hexagon radius of 10
                    ' pixels and c/a = 1.6 the prism is 16 pixels tall, split evenly above and
                    ' below Z = 0.
                    dist_fl_fc = lo_EBSD.les_phases(GrPha(i) - 1).latt_c / lo_EBSD.les_phases(GrPha(i) - 1).latt_a * hexagone_rayon_cristallin
                    ' rayon_moyen is the apothem, the distance from the centre to the middle of a
                    ' side. For a radius of 10 it is sqrt(3) / 2 * 10, about 8.66.
                    rayon_moyen = Math.Sqrt(3) * hexagone_rayon_cristallin / 2

                    ' MG holds the twelve prism vertices. Vertices 0 to 5 walk round the lower
                    ' hexagon at Z = -height / 2, and 6 to 11 repeat the same ring at Z = +height
                    ' / 2, so vertex k + 6 sits directly over vertex k. Every edge and face table
                    ' below depends on this numbering.
                    Dim MG(11) As vecteur
                    Dim visible(11) As Boolean

                    ' With RB_x_in_a checked, vertices 2 and 5 lie on the Y axis at plus and minus
                    ' the radius, and sides 0-1 and 3-4 are perpendicular to X at the apothem.
                    ' Either way every vertex has its mirror through the origin, so the prism is
                    ' centred before rotation.
                    If RB_x_in_a.Checked Then
                        MG(0).Y = -hexagone_rayon_cristallin / 2
                        MG(0).Z = -dist_fl_fc / 2
                        MG(0).X = -rayon_moyen
                        MG(1).Y = hexagone_rayon_cristallin / 2
                        MG(1).Z = -dist_fl_fc / 2
                        MG(1).X = -rayon_moyen
                        MG(2).Y = hexagone_rayon_cristallin
                        MG(2).Z = -dist_fl_fc / 2
                        MG(2).X = 0
                        MG(3).Y = hexagone_rayon_cristallin / 2
                        MG(3).Z = -dist_fl_fc / 2
                        MG(3).X = rayon_moyen
                        MG(4).Y = -hexagone_rayon_cristallin / 2
                        MG(4).Z = -dist_fl_fc / 2
                        MG(4).X = rayon_moyen
                        MG(5).Y = -hexagone_rayon_cristallin
                        MG(5).Z = -dist_fl_fc / 2
                        MG(5).X = 0

                        MG(6).Y = -hexagone_rayon_cristallin / 2
                        MG(6).Z = dist_fl_fc / 2
                        MG(6).X = -rayon_moyen
                        MG(7).Y = hexagone_rayon_cristallin / 2
                        MG(7).Z = dist_fl_fc / 2
                        MG(7).X = -rayon_moyen
                        MG(8).Y = hexagone_rayon_cristallin
                        MG(8).Z = dist_fl_fc / 2
                        MG(8).X = 0
                        MG(9).Y = hexagone_rayon_cristallin / 2
                        MG(9).Z = dist_fl_fc / 2
                        MG(9).X = rayon_moyen
                        MG(10).Y = -hexagone_rayon_cristallin / 2
                        MG(10).Z = dist_fl_fc / 2
                        MG(10).X = rayon_moyen
                        MG(11).Y = -hexagone_rayon_cristallin
                        MG(11).Z = dist_fl_fc / 2
                        MG(11).X = 0
                    Else
                        ' This is the same ring with X and Y exchanged: vertices 2 and 5 now lie
                        ' on the X axis. For a radius of 10 and a height of 16, vertex 2 sits at
                        ' (10, 0, -8).
                        MG(0).X = -hexagone_rayon_cristallin / 2
                        MG(0).Z = -dist_fl_fc / 2
                        MG(0).Y = -rayon_moyen
                        MG(1).X = hexagone_rayon_cristallin / 2
                        MG(1).Z = -dist_fl_fc / 2
                        MG(1).Y = -rayon_moyen
                        MG(2).X = hexagone_rayon_cristallin
                        MG(2).Z = -dist_fl_fc / 2
                        MG(2).Y = 0
                        MG(3).X = hexagone_rayon_cristallin / 2
                        MG(3).Z = -dist_fl_fc / 2
                        MG(3).Y = rayon_moyen
                        MG(4).X = -hexagone_rayon_cristallin / 2
                        MG(4).Z = -dist_fl_fc / 2
                        MG(4).Y = rayon_moyen
                        MG(5).X = -hexagone_rayon_cristallin
                        MG(5).Z = -dist_fl_fc / 2
                        MG(5).Y = 0

                        MG(6).X = -hexagone_rayon_cristallin / 2
                        MG(6).Z = dist_fl_fc / 2
                        MG(6).Y = -rayon_moyen
                        MG(7).X = hexagone_rayon_cristallin / 2
                        MG(7).Z = dist_fl_fc / 2
                        MG(7).Y = -rayon_moyen
                        MG(8).X = hexagone_rayon_cristallin
                        MG(8).Z = dist_fl_fc / 2
                        MG(8).Y = 0
                        MG(9).X = hexagone_rayon_cristallin / 2
                        MG(9).Z = dist_fl_fc / 2
                        MG(9).Y = rayon_moyen
                        MG(10).X = -hexagone_rayon_cristallin / 2
                        MG(10).Z = dist_fl_fc / 2
                        MG(10).Y = rayon_moyen
                        MG(11).X = -hexagone_rayon_cristallin
                        MG(11).Z = dist_fl_fc / 2
                        MG(11).Y = 0
                    End If

                    Dim sigma_x1(2, 2) As Single

                    sigma_x1 = EULER(GrEul(i).fi1, GrEul(i).fi, GrEul(i).fi2)  'renvoie la matrice depuis les angles d'euler

                    ' The Euler matrix is composed with a half turn about Y and then passed
                    ' through rotate_repere_frame_user. Only after these three steps is it applied
                    ' to the vertices, and the depth tests below read the rotated Z values.
                    sigma_x1 = Public_Functions.rotate_repere_axe_angle(Math.PI, "Y", sigma_x1)
                    sigma_x1 = Public_Functions.rotate_repere_frame_user(sigma_x1)

                    ' Each vertex is multiplied by the combined matrix. Because the prism is
                    ' symmetric about the origin, the rotation keeps it centred in X and Y on the
                    ' point where it will be placed.
                    For n_trie = 0 To 11
                        MG(n_trie) = Public_Functions.RotVECT(sigma_x1, MG(n_trie))         'multiplication du vecteur par la matrice d'euler
                    Next

                    Dim MIN, max As Single

                    ' MIN and MAX start at the opposite extremes of Single, so the first vertex
                    ' replaces both of them.
                    MIN = Single.MaxValue
                    max = Single.MinValue

                    For n_trie = 0 To 11
                        If MIN > MG(n_trie).Z Then
                            MIN = MG(n_trie).Z
                        End If
                        If max < MG(n_trie).Z Then
                            max = MG(n_trie).Z
                        End If
                        'Calcul du min et max en Z
                    Next
                    For n_trie = 0 To 11
                        ' Subtracting max - (max - MIN) / 2, which equals (max + MIN) / 2, makes
                        ' the depth range symmetric about zero. Depths from -3 to 7 have a
                        ' midpoint of 2 and become -5 to 5. The visibility tests that follow rely
                        ' on the zero plane cutting the cell through the middle of its depth
                        ' range.
                        MG(n_trie).Z = MG(n_trie).Z - (max - (max - MIN) / 2)
                        'translation de la figure pour la centrer sur le max et min de ses positions en z
                    Next


                    For n_trie = 0 To 11
                        ' A vertex counts as visible when its centred depth is zero or positive;
                        ' only a strictly negative depth hides it. These flags decide which
                        ' corners enter the face outlines built further down.
                        visible(n_trie) = True
                        'cellule derrière la grain faces et pointillés
                        If MG(n_trie).Z < 0 Then visible(n_trie) = False
                    Next


                    'Algo pour determiner les surfaces visibles ou non
                    'une arete commune à deux surfaces et l'ensemble projeté est inscriptible
                    'si les 2 surfaces commune sont visibles
                    'si l'arête n'est pas inscriptible, alors au moins une des deux faces est non visible
                    Dim summit_inter(17) As vecteur, visible_edge(17) As Boolean
                    ' Eighteen edges are tested in turn. summit_inter 0 to 5 are the lower ring
                    ' edges k to k + 1 (5 closing back to 0), 6 to 11 are the upper ring edges (11
                    ' closing to 6), and 12 to 17 are the vertical edges k to k + 6. For each edge
                    ' A-B, the point where its line reaches zero depth is stored, and visible_edge
                    ' says whether that point lies on the edge itself.
                    Dim indice_A, indice_B, indice_C As Integer

                    indice_C = 0
                    indice_A = 0
                    indice_B = 1
                    Dim param, AB_sq, AC_sq As Single
                    ' param places the zero-depth point along A to B. With Z(A) = -2 and Z(B) = 6,
                    ' param = 2 / 8 = 0.25, a quarter of the way from A. If both ends have the
                    ' same depth, the floating-point division gives infinity or NaN instead of
                    ' throwing, and the test below then rejects the crossing.
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    ' AC_sq and AB_sq are squared lengths. Since C - A is param times B - A, AC_sq
                    ' equals param squared times AB_sq.
                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    ' Together the two checks accept exactly 0 < param <= 1. The length test keeps
                    ' param within -1 to 1, and the dot product, which equals param * AB_sq,
                    ' removes zero and negative values. A crossing is therefore flagged when the
                    ' depth changes sign along the edge or when B lies exactly at zero. When A
                    ' sits at zero, param is 0 and that point is covered by A's own vertex flag.
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Lower ring edge from 1 to 2. Its crossing goes between corners 1 and 2 in
                    ' the outlines of side face 1-2-8-7 and of the lower hexagon.
                    indice_C = 1
                    indice_A = 1
                    indice_B = 2
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If


                    ' Lower ring edge from 2 to 3, shared by side face 3-2-8-9 and the lower
                    ' hexagon.
                    indice_C = 2
                    indice_A = 2
                    indice_B = 3
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Lower ring edge from 3 to 4, shared by side face 4-3-9-10 and the lower
                    ' hexagon.
                    indice_C = 3
                    indice_A = 3
                    indice_B = 4
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Lower ring edge from 4 to 5, shared by side face 4-5-11-10 and the lower
                    ' hexagon.
                    indice_C = 4
                    indice_A = 4
                    indice_B = 5
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge 5 to 0 closes the lower ring. It belongs to side face 5-0-6-11 and to
                    ' the lower hexagon.
                    indice_C = 5
                    indice_A = 5
                    indice_B = 0
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' The upper ring edges start here with 6 to 7, used by side face 0-1-7-6 and
                    ' by the upper hexagon. Slots 6 to 11 mirror slots 0 to 5 one level up.
                    indice_C = 6
                    indice_A = 6
                    indice_B = 7
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Upper ring edge from 7 to 8, shared by side face 1-2-8-7 and the upper
                    ' hexagon.
                    indice_C = 7
                    indice_A = 7
                    indice_B = 8
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Upper ring edge from 8 to 9, shared by side face 3-2-8-9 and the upper
                    ' hexagon.
                    indice_C = 8
                    indice_A = 8
                    indice_B = 9
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If


                    ' Upper ring edge from 9 to 10, shared by side face 4-3-9-10 and the upper
                    ' hexagon.
                    indice_C = 9
                    indice_A = 9
                    indice_B = 10
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Upper ring edge from 10 to 11, shared by side face 4-5-11-10 and the upper
                    ' hexagon.
                    indice_C = 10
                    indice_A = 10
                    indice_B = 11
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge 11 to 6 closes the upper ring. It belongs to side face 5-0-6-11 and to
                    ' the upper hexagon.
                    indice_C = 11
                    indice_A = 11
                    indice_B = 6
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' The vertical edges begin here. Slot 12 joins lower vertex 0 to vertex 6
                    ' directly above it and is shared by side faces 0-1-7-6 and 5-0-6-11. From
                    ' this slot on, the slot index no longer equals indice_A, so both ends are set
                    ' separately.
                    indice_C = 12

                    indice_A = 0
                    indice_B = 6
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Vertical edge from 1 to 7, shared by side faces 1-2-8-7 and 0-1-7-6.
                    indice_C = 13
                    indice_A = 1
                    indice_B = 7
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Vertical edge from 2 to 8, shared by side faces 1-2-8-7 and 3-2-8-9.
                    indice_C = 14
                    indice_A = 2
                    indice_B = 8
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Vertical edge from 3 to 9, shared by side faces 3-2-8-9 and 4-3-9-10.
                    indice_C = 15
                    indice_A = 3
                    indice_B = 9
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Vertical edge from 4 to 10, shared by side faces 4-5-11-10 and 4-3-9-10.
                    indice_C = 16
                    indice_A = 4
                    indice_B = 10
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Vertical edge from 5 to 11, the last of the eighteen, shared by side faces
                    ' 5-0-6-11 and 4-5-11-10.
                    indice_C = 17
                    indice_A = 5
                    indice_B = 11
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)
                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2
                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    Dim X2(11) As PointF

                    'ici ajout du centre des grains pour le tracer en valeurs pixels sur l'image
                    For n_trie = 0 To 11
                        ' The screen position is the rotated X and Y, plus the grain centre in
                        ' pixels (XG and YG scaled by rap2 like stepX), plus the caller's offset,
                        ' plus half a map step to reach the middle of the map pixel. Depth is
                        ' dropped, so the projection is parallel. With XG = 10, rap2 = 4, pos_X =
                        ' 0 and stepX = 0.5, the centre falls at x = 40 + 1 = 41.
                        X2(n_trie) = New PointF(MG(n_trie).X + XG(i) * rap2 + pos_X + lo_EBSD.stepX / 2 * rap2, MG(n_trie).Y + YG(i) * rap2 + pos_Y + lo_EBSD.stepY / 2 * rap2)
                    Next

                    pen_perle_epais.Width = unit_cell_line_thickness

                    Dim X3(17) As PointF

                    For n_trie = 0 To 17
                        ' The crossing points get the same offset as the vertices, so both kinds
                        ' can be mixed inside one face outline.
                        X3(n_trie) = New PointF(summit_inter(n_trie).X + XG(i) * rap2 + pos_X + lo_EBSD.stepX / 2 * rap2, summit_inter(n_trie).Y + YG(i) * rap2 + pos_Y + lo_EBSD.stepY / 2 * rap2)
                    Next


                    'Now we can sort vertex and edges for the cont color algorithum
                    Dim valeur1 As Single
                    valeur1 = 200000000

                    valeur1 = 2000000

                    Dim ind_lowest As Integer
                    ' This finds the vertex with the smallest centred depth. The starting value
                    ' 2000000 is replaced by the first vertex whose depth lies below it.
                    For n_trie = 0 To 11   'find lowest value index in Z
                        If MG(n_trie).Z < valeur1 Then
                            valeur1 = MG(n_trie).Z
                            ind_lowest = n_trie
                        End If
                    Next
                    Dim ind_highest As Integer
                    ' Despite its name, ind_highest receives the second-smallest depth on the same
                    ' hexagon as ind_lowest. The smallest vertex is lifted out of the running, and
                    ' only its own ring, 0 to 5 or 6 to 11, is scanned again.
                    If ind_lowest < 6 Then   'find the next lowest value index in Z on the same base
                        valeur1 = 2000000
                        ' Writing 2000000 into the depth removes the smallest vertex from the
                        ' second search. This happens after X2 and X3 are built, so the projected
                        ' points do not change.
                        MG(ind_lowest).Z = 2000000
                        For n_trie = 0 To 5
                            If MG(n_trie).Z < valeur1 Then
                                valeur1 = MG(n_trie).Z
                                ind_highest = n_trie
                            End If
                        Next
                    Else
                        valeur1 = 2000000
                        MG(ind_lowest).Z = 2000000
                        For n_trie = 6 To 11
                            If MG(n_trie).Z < valeur1 Then
                                valeur1 = MG(n_trie).Z
                                ind_highest = n_trie
                            End If
                        Next
                    End If
                    Dim edge(8) As List(Of PointF)

                    ' Each face has one outline buffer of up to eight points. CELL10 to CELL15 are
                    ' the six side faces, and CELL16 and CELL17 are the lower and upper hexagons.
                    ' Points are appended in walking order round the face, with corners and
                    ' crossings alternating, so the points follow the face boundary in sequence.
                    Dim CELL10(7) As PointF
                    Dim CELL11(7) As PointF
                    Dim CELL12(7) As PointF
                    Dim CELL13(7) As PointF
                    Dim CELL14(7) As PointF
                    Dim CELL15(7) As PointF
                    Dim CELL16(7) As PointF
                    Dim CELL17(7) As PointF
                    ' ind_points_cell(k) is the index of the last point written into face k's
                    ' buffer. A value of -1 means no point yet, and a value of 2 or more, meaning
                    ' three points, is needed before the face is drawn.
                    Dim ind_points_cell(7) As Integer
                    Dim ind_points_i As Integer

                    '**********************Cells 1*********************
                    ' Draw Edges as points
                    ind_points_i = 0
                    ' Side face 1-2-8-7 is walked 1, 2, 8, 7 and back to 1. Each visible corner is
                    ' appended, and between two corners the flagged crossing of the edge joining
                    ' them. A hidden corner is simply skipped, so the outline runs from the last
                    ' visible point to the crossing where the edge passes below zero depth.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(1) Then
                        ' Incrementing before writing turns the -1 start into slot 0 for the first
                        ' point, and each further point takes the next slot.
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(1)
                    End If

                    'Detect visible edge
                    If visible_edge(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(1)
                    End If

                    If visible(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(2)
                    End If

                    If visible_edge(14) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(14)
                    End If

                    If visible(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(8)
                    End If

                    'Detect visible edge
                    If visible_edge(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(7)
                    End If

                    If visible(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(7)
                    End If

                    'Detect visible edge
                    If visible_edge(13) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(13)
                    End If

                    '**********************Cells 2*********************
                    ' Draw Edges as points
                    ind_points_i = 1
                    ' Side face 0-1-7-6 is walked 0, 1, 7, 6, with crossings 0 (edge 0-1), 13
                    ' (1-7), 6 (6-7) and 12 (0-6) between its corners. Crossing 6 was computed
                    ' from 6 towards 7, but as a point on that edge it fits between 7 and 6 in
                    ' either direction.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(0)
                    End If

                    'Detect visible edge
                    If visible_edge(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(0)
                    End If

                    If visible(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(1)
                    End If

                    If visible_edge(13) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(13)
                    End If

                    If visible(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(7)
                    End If

                    'Detect visible edge
                    If visible_edge(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(6)
                    End If

                    If visible(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(6)
                    End If

                    'Detect visible edge
                    If visible_edge(12) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(12)
                    End If


                    '**********************Cells 3*********************
                    ' Draw Edges as points
                    ind_points_i = 2
                    ' Side face 5-0-6-11 is walked 5, 0, 6, 11, with crossings 5 (edge 5-0), 12
                    ' (0-6), 11 (11-6) and 17 (5-11).
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(5)
                    End If

                    'Detect visible edge
                    If visible_edge(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(5)
                    End If

                    If visible(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(0)
                    End If

                    If visible_edge(12) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(12)
                    End If

                    If visible(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(6)
                    End If

                    'Detect visible edge
                    If visible_edge(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(11)
                    End If

                    If visible(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(11)
                    End If

                    'Detect visible edge
                    If visible_edge(17) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(17)
                    End If


                    '**********************Cells 4*********************
                    ' Draw Edges as points
                    ind_points_i = 3
                    ' Side face 4-5-11-10 is walked 4, 5, 11, 10, with crossings 4, 17, 10 and 16
                    ' on the edges between those corners.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(4)
                    End If

                    'Detect visible edge
                    If visible_edge(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(4)
                    End If

                    If visible(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(5)
                    End If

                    'Detect visible edge
                    If visible_edge(17) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(17)
                    End If

                    If visible(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(11)
                    End If

                    'Detect visible edge
                    If visible_edge(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(10)
                    End If

                    If visible(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(10)
                    End If

                    'Detect visible edge
                    If visible_edge(16) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(16)
                    End If

                    '**********************Cells 5*********************
                    ' Draw Edges as points
                    ind_points_i = 4
                    ' Side face 4-3-9-10 is walked 4, 3, 9, 10. Crossing 3 is on lower edge 3-4,
                    ' 15 on vertical 3-9, 9 on upper edge 9-10, and 16 on vertical 4-10.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(4)
                    End If

                    'Detect visible edge
                    If visible_edge(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(3)
                    End If

                    If visible(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(3)
                    End If

                    'Detect visible edge
                    If visible_edge(15) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(15)
                    End If

                    If visible(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(9)
                    End If

                    'Detect visible edge
                    If visible_edge(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(9)
                    End If

                    If visible(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(10)
                    End If
                    'Detect visible edge
                    If visible_edge(16) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(16)
                    End If

                    '**********************Cells 6*********************
                    ' Draw Edges as points
                    ind_points_i = 5
                    ' Side face 3-2-8-9 is walked 3, 2, 8, 9, with crossings 2 (edge 2-3), 14
                    ' (2-8), 8 (8-9) and 15 (3-9).
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(3)
                    End If

                    'Detect visible edge
                    If visible_edge(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(2)
                    End If

                    If visible(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(2)
                    End If

                    'Detect visible edge
                    If visible_edge(14) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(14)
                    End If

                    If visible(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(8)
                    End If

                    'Detect visible edge
                    If visible_edge(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(8)
                    End If

                    If visible(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(9)
                    End If

                    'Detect visible edge
                    If visible_edge(15) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(15)
                    End If

                    '**********************Cells 7*********************
                    ' Draw Edges as points
                    ind_points_i = 6
                    ' The lower hexagon is walked 0 to 5, with each ring crossing between
                    ' consecutive corners. A flat cut meets the outline of a convex face at most
                    ' twice, so the corners and crossings of this ring stay within the eight
                    ' slots.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X2(0)
                    End If

                    'Detect visible edge
                    If visible_edge(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X3(0)
                    End If

                    If visible(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X2(1)
                    End If

                    'Detect visible edge
                    If visible_edge(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X3(1)
                    End If

                    If visible(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X2(2)
                    End If

                    'Detect visible edge
                    If visible_edge(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X3(2)
                    End If

                    If visible(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X2(3)
                    End If

                    'Detect visible edge
                    If visible_edge(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X3(3)
                    End If

                    If visible(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X2(4)
                    End If

                    'Detect visible edge
                    If visible_edge(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X3(4)
                    End If

                    If visible(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X2(5)
                    End If

                    'Detect visible edge
                    If visible_edge(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL16(ind_points_cell(ind_points_i)) = X3(5)
                    End If

                    '**********************Cells 8*********************
                    ' Draw Edges as points
                    ind_points_i = 7
                    ' The upper hexagon is walked 6 to 11, with ring crossings 6 to 11 between
                    ' consecutive corners, mirroring the lower hexagon.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X2(6)
                    End If

                    'Detect visible edge
                    If visible_edge(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X3(6)
                    End If

                    If visible(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X2(7)
                    End If

                    'Detect visible edge
                    If visible_edge(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X3(7)
                    End If

                    If visible(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X2(8)
                    End If

                    'Detect visible edge
                    If visible_edge(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X3(8)
                    End If

                    If visible(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X2(9)
                    End If

                    'Detect visible edge
                    If visible_edge(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X3(9)
                    End If

                    If visible(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X2(10)
                    End If

                    'Detect visible edge
                    If visible_edge(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X3(10)
                    End If

                    If visible(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X2(11)
                    End If

                    'Detect visible edge
                    If visible_edge(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL17(ind_points_cell(ind_points_i)) = X3(11)
                    End If


                    Dim couleurIPF As Color
                    ' All drawing for this grain, skeleton included, sits inside this check. With
                    ' the faces box unchecked, the hexagonal cell is still computed but nothing is
                    ' drawn for it.
                    If CB_draw_unit_cell_faces.Checked Then
                        ' The fill colour follows whichever colour option is checked, each with
                        ' alpha tr: the grain's IPF colour, the phase colour or the single colour
                        ' button. If none is checked, couleurIPF keeps the default Color value,
                        ' whose alpha is zero, so the fills show nothing.
                        If RB_unitcell_faces_color_IPF.Checked Then couleurIPF = Color.FromArgb(tr, couleurIPF_grains(i).R, couleurIPF_grains(i).G, couleurIPF_grains(i).B)
                        If RB_unitcell_faces_color_phase.Checked Then couleurIPF = Color.FromArgb(tr, lo_EBSD.les_phases(GrPha(i) - 1).couleur)
                        If RB_unitcell_faces_color_single.Checked Then couleurIPF = Color.FromArgb(tr, btn_color_unitcell_faces.BackColor)
                        ' The optional skeleton draws every edge of the six side faces as dotted
                        ' lines, hidden edges included. It is drawn before the faces, so the
                        ' translucent fills and solid outlines land on top of it.
                        If CB_skeleton.Checked Then

                            Dim vertex_1, vertex_2, vertex_3, vertex_4, vertex_5,
                                vertex_6 As Boolean
                            ' All six vertex flags are set to true, so each conditional DrawLine
                            ' below draws its segment.
                            vertex_1 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_2 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_3 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_4 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_5 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_6 = True
                            'cellule derrière la grain faces et pointillés

                            Dim cell_wire_draw_1, cell_wire_draw_2, cell_wire_draw_3, cell_wire_draw_4, cell_wire_draw_5, cell_wire_draw_6 As PointF()
                            ReDim cell_wire_draw_1(3)
                            ReDim cell_wire_draw_2(3)
                            ReDim cell_wire_draw_3(3)
                            ReDim cell_wire_draw_4(3)
                            ReDim cell_wire_draw_5(3)
                            ReDim cell_wire_draw_6(3)
                            ' The six quads are the six side faces with the same corners as the
                            ' face buffers. Together their sides cover all eighteen edges, and
                            ' each vertical edge is drawn twice because it belongs to two quads.
                            cell_wire_draw_1(0) = X2(1)
                            cell_wire_draw_1(1) = X2(2)
                            cell_wire_draw_1(2) = X2(8)
                            cell_wire_draw_1(3) = X2(7)
                            cell_wire_draw_2(0) = X2(0)
                            cell_wire_draw_2(1) = X2(1)
                            cell_wire_draw_2(2) = X2(7)
                            cell_wire_draw_2(3) = X2(6)
                            cell_wire_draw_3(0) = X2(5)
                            cell_wire_draw_3(1) = X2(0)
                            cell_wire_draw_3(2) = X2(6)
                            cell_wire_draw_3(3) = X2(11)
                            cell_wire_draw_4(0) = X2(4)
                            cell_wire_draw_4(1) = X2(5)
                            cell_wire_draw_4(2) = X2(11)
                            cell_wire_draw_4(3) = X2(10)
                            cell_wire_draw_5(0) = X2(3)
                            cell_wire_draw_5(1) = X2(4)
                            cell_wire_draw_5(2) = X2(10)
                            cell_wire_draw_5(3) = X2(9)
                            cell_wire_draw_6(0) = X2(2)
                            cell_wire_draw_6(1) = X2(3)
                            cell_wire_draw_6(2) = X2(9)
                            cell_wire_draw_6(3) = X2(8)
                            ' The shared pen is switched to dots for the skeleton only.
                            pen_perle.DashStyle = Drawing2D.DashStyle.Dot
                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_1(0), cell_wire_draw_1(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_1(1), cell_wire_draw_1(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_1(2), cell_wire_draw_1(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_1(3), cell_wire_draw_1(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_2(0), cell_wire_draw_2(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_2(1), cell_wire_draw_2(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_2(2), cell_wire_draw_2(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_2(3), cell_wire_draw_2(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_3(0), cell_wire_draw_3(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_3(1), cell_wire_draw_3(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_3(2), cell_wire_draw_3(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_3(3), cell_wire_draw_3(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_4(0), cell_wire_draw_4(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_4(1), cell_wire_draw_4(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_4(2), cell_wire_draw_4(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_4(3), cell_wire_draw_4(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_5(0), cell_wire_draw_5(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_5(1), cell_wire_draw_5(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_5(2), cell_wire_draw_5(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_5(3), cell_wire_draw_5(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_6(0), cell_wire_draw_6(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_6(1), cell_wire_draw_6(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_6(2), cell_wire_draw_6(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_6(3), cell_wire_draw_6(0))


                            ' The dash style must go back to solid here, because the same pen
                            ' draws the face outlines next and would otherwise draw them dotted.
                            pen_perle.DashStyle = Drawing2D.DashStyle.Solid


                        End If

                        'Select: draw the color of each face according to the position of the lowest vertices of the cell unit
                        Dim cell_draw_true(7) As Boolean
                        ' A side face is drawn only when neither of the two smallest-depth
                        ' corners, ind_lowest and ind_highest, is one of its four corners. For
                        ' face 0, with corners 1, 2, 7 and 8, both indices must lie elsewhere.
                        cell_draw_true(0) = False
                        If Not ind_lowest = 1 And Not ind_lowest = 2 And Not ind_lowest = 7 And Not ind_lowest = 8 And (Not ind_highest = 1 And Not ind_highest = 2 And Not ind_highest = 7 And Not ind_highest = 8) Then cell_draw_true(0) = True

                        cell_draw_true(1) = False
                        ' Face 1 (corners 0, 1, 6, 7) and the next one, face 2 (corners 0, 5, 6,
                        ' 11), follow the same rule. For example, with the two smallest depths at
                        ' vertices 4 and 5, faces 2, 3 and 4 are rejected because they touch 4 or
                        ' 5, while faces 0, 1 and 5 remain.
                        If ind_lowest <> 0 And Not ind_lowest = 1 And Not ind_lowest = 7 And Not ind_lowest = 6 And (ind_highest <> 0 And Not ind_highest = 1 And Not ind_highest = 7 And Not ind_highest = 6) Then cell_draw_true(1) = True

                        cell_draw_true(2) = False
                        If ind_lowest <> 0 And Not ind_lowest = 5 And Not ind_lowest = 11 And Not ind_lowest = 6 And (ind_highest <> 0 And Not ind_highest = 5 And Not ind_highest = 11 And Not ind_highest = 6) Then cell_draw_true(2) = True

                        cell_draw_true(3) = False
                        If Not ind_lowest = 4 And Not ind_lowest = 5 And Not ind_lowest = 11 And Not ind_lowest = 10 And (Not ind_highest = 4 And Not ind_highest = 5 And Not ind_highest = 11 And Not ind_highest = 10) Then cell_draw_true(3) = True

                        cell_draw_true(4) = False
                        If Not ind_lowest = 4 And Not ind_lowest = 3 And Not ind_lowest = 9 And Not ind_lowest = 10 And (Not ind_highest = 4 And Not ind_highest = 3 And Not ind_highest = 9 And Not ind_highest = 10) Then cell_draw_true(4) = True

                        cell_draw_true(5) = False
                        If Not ind_lowest = 2 And Not ind_lowest = 3 And Not ind_lowest = 9 And Not ind_lowest = 8 And (Not ind_highest = 2 And Not ind_highest = 3 And Not ind_highest = 9 And Not ind_highest = 8) Then cell_draw_true(5) = True

                        cell_draw_true(6) = False
                        ' The hexagons depend on which base holds the two smallest depths. The
                        ' lower hexagon (buffer 6) is drawn only when both indices are on the
                        ' upper ring, and the upper hexagon (buffer 7) only when both are on the
                        ' lower ring. ind_highest is always searched on the same ring as
                        ' ind_lowest, so exactly one hexagon passes. In the 4 and 5 example the
                        ' upper hexagon is drawn along with three side faces.
                        If ind_lowest > 5 And ind_highest > 5 Then cell_draw_true(6) = True

                        cell_draw_true(7) = False
                        If ind_lowest < 6 And ind_highest < 6 Then cell_draw_true(7) = True

                        ' A face also needs at least three outline points, that is ind_points_cell
                        ' of 2 or more, because fewer points enclose no area. This can still
                        ' reject a face that the depth rule accepted.
                        If ind_points_cell(0) < 2 Then cell_draw_true(0) = False
                        If ind_points_cell(1) < 2 Then cell_draw_true(1) = False
                        If ind_points_cell(2) < 2 Then cell_draw_true(2) = False
                        If ind_points_cell(3) < 2 Then cell_draw_true(3) = False
                        If ind_points_cell(4) < 2 Then cell_draw_true(4) = False
                        If ind_points_cell(5) < 2 Then cell_draw_true(5) = False
                        If ind_points_cell(6) < 2 Then cell_draw_true(6) = False
                        If ind_points_cell(7) < 2 Then cell_draw_true(7) = False


                        ' The brush takes this grain's face colour now, replacing the previous
                        ' grain's colour.
                        gr_Brush_FILL.Color = couleurIPF
                        ' Each outline is copied into an array sized to its point count, so
                        ' FillPolygon and the outline loop see only filled slots. A face with no
                        ' points has ind_points_cell = -1, which declares an empty array and skips
                        ' the copy loop.
                        Dim cell10_draw(ind_points_cell(0)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(0)
                            cell10_draw(ind_points_pt) = CELL10(ind_points_pt)
                        Next
                        ' All eight buffers are filled first, one face after another, with the
                        ' translucent brush.
                        If cell_draw_true(0) Then g.FillPolygon(gr_Brush_FILL, cell10_draw)

                        Dim cell11_draw(ind_points_cell(1)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(1)
                            cell11_draw(ind_points_pt) = CELL11(ind_points_pt)
                        Next
                        If cell_draw_true(1) Then g.FillPolygon(gr_Brush_FILL, cell11_draw)


                        Dim cell12_draw(ind_points_cell(2)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(2)
                            cell12_draw(ind_points_pt) = CELL12(ind_points_pt)
                        Next
                        If cell_draw_true(2) Then g.FillPolygon(gr_Brush_FILL, cell12_draw)


                        Dim cell13_draw(ind_points_cell(3)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(3)
                            cell13_draw(ind_points_pt) = CELL13(ind_points_pt)
                        Next
                        If cell_draw_true(3) Then g.FillPolygon(gr_Brush_FILL, cell13_draw)

                        Dim cell14_draw(ind_points_cell(4)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(4)
                            cell14_draw(ind_points_pt) = CELL14(ind_points_pt)
                        Next
                        If cell_draw_true(4) Then g.FillPolygon(gr_Brush_FILL, cell14_draw)

                        Dim cell15_draw(ind_points_cell(5)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(5)
                            cell15_draw(ind_points_pt) = CELL15(ind_points_pt)
                        Next
                        If cell_draw_true(5) Then g.FillPolygon(gr_Brush_FILL, cell15_draw)

                        Dim cell16_draw(ind_points_cell(6)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(6)
                            cell16_draw(ind_points_pt) = CELL16(ind_points_pt)
                        Next
                        If cell_draw_true(6) Then g.FillPolygon(gr_Brush_FILL, cell16_draw)

                        Dim cell17_draw(ind_points_cell(7)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(7)
                            cell17_draw(ind_points_pt) = CELL17(ind_points_pt)
                        Next
                        If cell_draw_true(7) Then g.FillPolygon(gr_Brush_FILL, cell17_draw)

                        ' Outlines are drawn only after every fill, so no later fill covers a line
                        ' already drawn. The loop joins each point to the next one.
                        If cell_draw_true(0) Then
                            For ind_edge = 0 To ind_points_cell(0) - 1
                                g.DrawLine(pen_perle, cell10_draw(ind_edge), cell10_draw(ind_edge + 1))
                            Next
                            ' This last line closes the outline from the final point back to the
                            ' first.
                            g.DrawLine(pen_perle, cell10_draw(ind_points_cell(0)), cell10_draw(0))
                        End If

                        If cell_draw_true(1) Then
                            For ind_edge = 0 To ind_points_cell(1) - 1
                                g.DrawLine(pen_perle, cell11_draw(ind_edge), cell11_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell11_draw(ind_points_cell(1)), cell11_draw(0))
                        End If

                        If cell_draw_true(2) Then
                            For ind_edge = 0 To ind_points_cell(2) - 1
                                g.DrawLine(pen_perle, cell12_draw(ind_edge), cell12_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell12_draw(ind_points_cell(2)), cell12_draw(0))
                        End If

                        If cell_draw_true(3) Then
                            For ind_edge = 0 To ind_points_cell(3) - 1
                                g.DrawLine(pen_perle, cell13_draw(ind_edge), cell13_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell13_draw(ind_points_cell(3)), cell13_draw(0))
                        End If

                        If cell_draw_true(4) Then
                            For ind_edge = 0 To ind_points_cell(4) - 1
                                g.DrawLine(pen_perle, cell14_draw(ind_edge), cell14_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell14_draw(ind_points_cell(4)), cell14_draw(0))
                        End If

                        If cell_draw_true(5) Then
                            For ind_edge = 0 To ind_points_cell(5) - 1
                                g.DrawLine(pen_perle, cell15_draw(ind_edge), cell15_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell15_draw(ind_points_cell(5)), cell15_draw(0))
                        End If

                        If cell_draw_true(6) Then
                            For ind_edge = 0 To ind_points_cell(6) - 1
                                g.DrawLine(pen_perle, cell16_draw(ind_edge), cell16_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell16_draw(ind_points_cell(6)), cell16_draw(0))
                        End If


                        If cell_draw_true(7) Then
                            For ind_edge = 0 To ind_points_cell(7) - 1
                                g.DrawLine(pen_perle, cell17_draw(ind_edge), cell17_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell17_draw(ind_points_cell(7)), cell17_draw(0))
                        End If
                        Dim cellOK_draw(3) As PointF
                    End If
                Else
                    ' *********************************************************************Cubic or tetragonal************************
                    Dim edge(5) As List(Of PointF)

                    ' This branch handles every system other than hexagonal with a parallelepiped
                    ' of eight vertices, twelve edges and six faces. Each face outline is again
                    ' held in an eight-slot buffer.
                    Dim CELL10(7) As PointF
                    Dim CELL11(7) As PointF
                    Dim CELL12(7) As PointF
                    Dim CELL13(7) As PointF
                    Dim CELL14(7) As PointF
                    Dim CELL15(7) As PointF
                    Dim cosal, cosbe, cosga As Single
                    Dim sinal, sinbe, singa As Single
                    Dim MG(7) As vecteur
                    Dim indice_A, indice_B, indice_C As Integer

                    ' These are the lattice lengths and angles of the grain's phase. The angles
                    ' are in degrees and are converted to radians further down.
                    Dim a As Single = lo_EBSD.les_phases(GrPha(i) - 1).latt_a
                    Dim b As Single = lo_EBSD.les_phases(GrPha(i) - 1).Latt_b
                    Dim c As Single = lo_EBSD.les_phases(GrPha(i) - 1).latt_c
                    Dim al As Single = lo_EBSD.les_phases(GrPha(i) - 1).latt_al
                    Dim be As Single = lo_EBSD.les_phases(GrPha(i) - 1).latt_be
                    Dim ga As Single = lo_EBSD.les_phases(GrPha(i) - 1).latt_ga

                    ' The size rule is the same as for the prism: GrSize(i) * rap2 / scale_micron,
                    ' with a floor of 10 pixels.
                    facteur = Math.Max(10, GrSize(i) * rap2 / scale_micron)

                    Dim max_side_unitcell As Single = a

                    max_side_unitcell = Math.Max(max_side_unitcell, b)
                    max_side_unitcell = Math.Max(max_side_unitcell, c)
                    ' Dividing by the longest side makes the longest edge exactly facteur pixels,
                    ' whatever the lattice units. For a = 3, b = 3 and c = 5 this gives 0.6, 0.6
                    ' and 1, so with facteur = 20 the edges are 12, 12 and 20 pixels.
                    a /= max_side_unitcell
                    b /= max_side_unitcell
                    c /= max_side_unitcell

                    'despite of the name of the variables, b and c are inverted here
                    Dim d = b
                    b = c
                    c = d
                    ' Swapping be and ga along with b and c keeps each angle paired with the same
                    ' two lattice lengths after the exchange; al, between the two swapped lengths,
                    ' stays as it is.
                    Dim e = be
                    be = ga
                    ga = e
                    ' These are the cosines and sines of the three angles in radians. For 90
                    ' degrees the cosine is a tiny rounding value near zero, not exactly zero.
                    cosal = Cos(al * PI / 180)
                    cosbe = Cos(be * PI / 180)
                    cosga = Cos(ga * PI / 180)
                    sinal = Sin(al * PI / 180)
                    sinbe = Sin(be * PI / 180)
                    singa = Sin(ga * PI / 180)


                    ' The first edge vector lies along X with length a * facteur.
                    Dim ax As Single = a * facteur
                    Dim ay As Single = 0
                    Dim az As Single = 0

                    ' The second edge lies in the XY plane at angle ga from the first, so a right
                    ' angle puts it on Y.
                    Dim bx As Single = b * cosga * facteur
                    Dim by As Single = b * singa * facteur
                    Dim bz As Single = 0

                    ' The third edge follows the usual parallelepiped construction. cx and cy set
                    ' its angles with the first two edges to be and al, and cz carries the
                    ' remaining length out of the plane. For a cube with facteur = 10, the three
                    ' vectors are (10, 0, 0), (0, 10, 0) and (0, 0, 10), up to rounding.
                    Dim cx As Single = c * cosbe * facteur
                    Dim cy As Single = c * (cosal - (cosbe * cosga)) / singa * facteur
                    ' The square root holds 1 - cos² al - cos² be - cos² ga + 2 cos al cos be cos
                    ' ga, written here with sin² ga. Angles that cannot close a cell make this
                    ' negative, and Math.Sqrt then returns NaN, which spreads to every vertex that
                    ' uses the third edge.
                    Dim cz As Single = c * Math.Sqrt(singa * singa - cosal * cosal - cosbe * cosbe + 2 * cosal * cosbe * cosga) / singa * facteur

                    'Attention modifié le 30/10/2020
                    ' dois ton faire l'axeX en premier ? ou est ce que c'est indifferent,
                    'z doit il toujours etre dans le demi espace Z>0 comme dessous, cela revient à respecter g2 ?

                    MG(0).X = 0
                    ' Vertex 0 is the origin, 1 is the first edge, 3 the third edge and 2 their
                    ' sum. Vertex 4 is the second edge, 5 the first plus the second, 6 all three,
                    ' and 7 the second plus the third. So 0-1-2-3 is one face, 4-5-6-7 is the
                    ' parallel face moved by the second edge, and each k is joined to k + 4.
                    MG(0).Y = 0
                    MG(0).Z = 0
                    MG(1).X = ax
                    MG(1).Y = ay
                    MG(1).Z = az
                    MG(2).X = ax + cx
                    MG(2).Y = ay + cy
                    MG(2).Z = az + cz
                    MG(3).X = cx
                    MG(3).Y = cy
                    MG(3).Z = cz
                    MG(4).X = bx
                    MG(4).Y = by
                    MG(4).Z = bz
                    MG(5).X = ax + bx
                    MG(5).Y = ay + by
                    MG(5).Z = az + bz
                    MG(6).X = ax + bx + cx
                    MG(6).Y = ay + by + cy
                    MG(6).Z = az + bz + cz
                    MG(7).X = bx + cx
                    MG(7).Y = by + cy
                    MG(7).Z = bz + cz

                    Dim MAX, MIN As Single

                    For n_trie = 0 To 7
                        ' The vertices are shifted by (ax / 2, bx / 2, cx / 2) before rotation.
                        ' Any translation is undone later, in depth by the min/max recentring and
                        ' on screen by the bounding-box recentring. This shift therefore changes
                        ' only the point the rotation turns about, not where the cell lands.
                        MG(n_trie).X = MG(n_trie).X - ax / 2
                        MG(n_trie).Y = MG(n_trie).Y - bx / 2
                        MG(n_trie).Z = MG(n_trie).Z - cx / 2
                    Next

                    Dim sigma_x1 As Array

                    ' The orientation chain is the same as for the prism: Euler matrix, half turn
                    ' about Y, then rotate_repere_frame_user, before the matrix is applied to each
                    ' vertex.
                    sigma_x1 = EULER(GrEul(i).fi1, GrEul(i).fi, GrEul(i).fi2)  'renvoie la matrice depuis les angles d'euler

                    sigma_x1 = Public_Functions.rotate_repere_axe_angle(Math.PI, "Y", sigma_x1)
                    sigma_x1 = Public_Functions.rotate_repere_frame_user(sigma_x1)
                    For n_trie = 0 To 7
                        MG(n_trie) = Public_Functions.RotVECT(sigma_x1, MG(n_trie))         'multiplication du vecteur par la matrice d'euler
                    Next

                    ' The depth recentring matches the prism's: the midpoint of the Z range is
                    ' subtracted, so depth zero cuts the cell through the middle of its extent.
                    MIN = Single.MaxValue
                    MAX = Single.MinValue
                    For n_trie = 0 To 7
                        If MIN > MG(n_trie).Z Then
                            MIN = MG(n_trie).Z
                        End If
                        If MAX < MG(n_trie).Z Then
                            MAX = MG(n_trie).Z
                        End If
                        'Calcul du min et max en Z
                    Next
                    For n_trie = 0 To 7
                        MG(n_trie).Z = MG(n_trie).Z - (MAX - (MAX - MIN) / 2)
                        'translation de la figure pour la centrer sur le max et min de ses positions en z
                    Next

                    Dim visible(7) As Boolean

                    ' Visibility follows the same rule as for the prism: only a strictly negative
                    ' depth hides a corner.
                    For n_trie = 0 To 7
                        visible(n_trie) = True
                        'cellule derrière la grain faces et pointillés
                        If MG(n_trie).Z < 0 Then visible(n_trie) = False
                    Next

                    ' Twelve edges are tested with the same zero-depth crossing scheme as the
                    ' prism. Slots 0 to 3 are the ring 0-1-2-3 (3 back to 0), 4 to 7 are the ring
                    ' 4-5-6-7 (7 back to 4), and 8 to 11 are the edges k to k + 4.
                    Dim summit_inter(11) As vecteur
                    Dim visible_edge(11) As Boolean

                    'Algo pour determiner les surfaces visibles ou non
                    'une arete commune à deux surfaces et l'ensemble projeté est inscriptible
                    'si les 2 surfaces commune sont visibles
                    'si l'arête n'est pas inscriptible, alors au moins une des deux faces est non visible
                    Dim AC_sq As Single

                    indice_C = 0
                    indice_A = 0
                    indice_B = 1

                    ' The first ring edge, 0 to 1, is shared by faces 0-4-5-1 and 0-1-2-3. param,
                    ' AC_sq and AB_sq mean the same as in the prism branch.
                    Dim param As Single = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    Dim AB_sq As Single = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge from 1 to 2, shared by faces 1-2-6-5 and 0-1-2-3.
                    indice_C = 1
                    indice_A = 1
                    indice_B = 2
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge from 2 to 3, shared by faces 6-2-3-7 and 0-1-2-3.
                    indice_C = 2
                    indice_A = 2
                    indice_B = 3
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If


                    ' Edge 3 to 0 closes the first ring. It belongs to faces 0-3-7-4 and 0-1-2-3.
                    indice_C = 3
                    indice_A = 3
                    indice_B = 0
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge 4 to 5 starts the second ring and is shared by faces 0-4-5-1 and
                    ' 4-5-6-7.
                    indice_C = 4
                    indice_A = 4
                    indice_B = 5
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge from 5 to 6, shared by faces 1-2-6-5 and 4-5-6-7.
                    indice_C = 5
                    indice_A = 5
                    indice_B = 6
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge from 6 to 7, shared by faces 6-2-3-7 and 4-5-6-7.
                    indice_C = 6
                    indice_A = 6
                    indice_B = 7
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Edge 7 to 4 closes the second ring and is shared by faces 0-3-7-4 and
                    ' 4-5-6-7.
                    indice_C = 7
                    indice_A = 7
                    indice_B = 4
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If


                    ' The connecting edges begin here. Slot 8 joins 0 to 4 and belongs to faces
                    ' 0-3-7-4 and 0-4-5-1. From here on the slot index differs from indice_A.
                    indice_C = 8
                    indice_A = 0
                    indice_B = 4
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Connecting edge from 1 to 5, shared by faces 1-2-6-5 and 0-4-5-1.
                    indice_C = 9
                    indice_A = 1
                    indice_B = 5
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Connecting edge from 2 to 6, shared by faces 1-2-6-5 and 6-2-3-7.
                    indice_C = 10
                    indice_A = 2
                    indice_B = 6
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If

                    ' Connecting edge from 3 to 7, shared by faces 6-2-3-7 and 0-3-7-4.
                    indice_C = 11
                    indice_A = 3
                    indice_B = 7
                    param = -MG(indice_A).Z / (MG(indice_B).Z - MG(indice_A).Z)

                    summit_inter(indice_C).X = MG(indice_A).X + (MG(indice_B).X - MG(indice_A).X) * param
                    summit_inter(indice_C).Y = MG(indice_A).Y + (MG(indice_B).Y - MG(indice_A).Y) * param
                    summit_inter(indice_C).Z = MG(indice_A).Z + (MG(indice_B).Z - MG(indice_A).Z) * param

                    AC_sq = (summit_inter(indice_C).X - MG(indice_A).X) ^ 2 + (summit_inter(indice_C).Y - MG(indice_A).Y) ^ 2 + (summit_inter(indice_C).Z - MG(indice_A).Z) ^ 2
                    AB_sq = (MG(indice_B).X - MG(indice_A).X) ^ 2 + (MG(indice_B).Y - MG(indice_A).Y) ^ 2 + (MG(indice_B).Z - MG(indice_A).Z) ^ 2

                    visible_edge(indice_C) = False
                    If AC_sq <= AB_sq And ((summit_inter(indice_C).X - MG(indice_A).X) * (MG(indice_B).X - MG(indice_A).X) + (summit_inter(indice_C).Y - MG(indice_A).Y) * (MG(indice_B).Y - MG(indice_A).Y) + (summit_inter(indice_C).Z - MG(indice_A).Z) * (MG(indice_B).Z - MG(indice_A).Z)) > 0 Then
                        visible_edge(indice_C) = True
                    End If
                    Dim X2(7) As PointF

                    'ici ajout du centre des grains pour le tracer en valeurs pixels sur l'image
                    For n_trie = 0 To 7
                        ' The projection is the same as for the prism: rotated X and Y, plus the
                        ' grain centre in pixels, the caller's offset and half a map step, with
                        ' depth dropped.
                        X2(n_trie) = New PointF(MG(n_trie).X + XG(i) * rap2 + pos_X + lo_EBSD.stepX / 2 * rap2, MG(n_trie).Y + YG(i) * rap2 + pos_Y + lo_EBSD.stepY / 2 * rap2)
                    Next

                    'recentrage de la projection de la cellule sur le centre du grain
                    Dim x_min As Single = Single.MaxValue
                    ' After its shift and rotation the parallelepiped is not in general centred on
                    ' the origin, so the projected outline is re-centred on the grain. Its
                    ' bounding box is measured first.
                    Dim y_min As Single = Single.MaxValue
                    Dim x_max As Single = Single.MinValue
                    Dim y_max As Single = Single.MinValue
                    For n_trie = 0 To 7
                        If X2(n_trie).X < x_min Then x_min = X2(n_trie).X
                        If X2(n_trie).Y < y_min Then y_min = X2(n_trie).Y
                        If X2(n_trie).X > x_max Then x_max = X2(n_trie).X
                        If X2(n_trie).Y > y_max Then y_max = X2(n_trie).Y
                    Next
                    Dim half_width As Single = (x_max - x_min) / 2
                    Dim half_height As Single = (y_max - y_min) / 2
                    Dim centre_shift As PointF
                    ' centre_shift is the gap between the box centre and the grain's target point.
                    ' For example, a box from x = 100 to 140 has centre 120. With a target of 115
                    ' the shift is 5, and subtracting it moves the box to 95 to 135, centred on
                    ' 115.
                    centre_shift.X = x_min + half_width - XG(i) * rap2 - pos_X - lo_EBSD.stepX * rap2 / 2
                    centre_shift.Y = y_min + half_height - YG(i) * rap2 - pos_Y - lo_EBSD.stepY * rap2 / 2
                    For n_trie = 0 To 7
                        ' Subtracting the same shift from every corner moves the box centre onto
                        ' the grain centre without changing the shape.
                        X2(n_trie).X = X2(n_trie).X - centre_shift.X
                        X2(n_trie).Y = X2(n_trie).Y - centre_shift.Y
                    Next

                    pen_perle_epais.Width = unit_cell_line_thickness

                    Dim X3(11) As PointF

                    For n_trie = 0 To 11
                        ' The crossing points take the same centre_shift as the vertices, so they
                        ' stay on the edges they were computed on.
                        X3(n_trie) = New PointF(summit_inter(n_trie).X + XG(i) * rap2 + pos_X - centre_shift.X + lo_EBSD.stepX / 2 * rap2, summit_inter(n_trie).Y + YG(i) * rap2 + pos_Y - centre_shift.Y + lo_EBSD.stepY / 2 * rap2)
                    Next

                    'les deux sommets les plus proches du centre de la projection, on garde celui de plus petit Z
                    Dim min_dist As Single = 200000000
                    Dim vertex_used(7) As Boolean
                    Dim vertex_order(7) As Integer
                    Dim mean_dist(7) As Single
                    ' mean_dist(v) adds up the screen distances from v to all eight projected
                    ' corners and divides by 7. Since v's distance to itself is zero, the result
                    ' is its mean distance to the other seven corners.
                    For ind_v1 = 0 To 7
                        For ind_v2 = 0 To 7
                            mean_dist(ind_v1) = mean_dist(ind_v1) + Math.Sqrt((X2(ind_v1).X - X2(ind_v2).X) ^ 2 + (X2(ind_v1).Y - X2(ind_v2).Y) ^ 2) / 7
                        Next
                    Next
                    Dim ind_closest_1, ind_closest_2 As Integer
                    ' The corner with the smallest mean distance is picked first. On a tie the
                    ' lower index is kept, because the comparison is strict.
                    For n_trie = 0 To 7
                        If mean_dist(n_trie) < min_dist Then
                            min_dist = mean_dist(n_trie)
                            ind_closest_1 = n_trie
                        End If
                    Next
                    ' Raising the first pick to 20000000 takes it out of the second scan, which
                    ' then finds the next smallest mean.
                    mean_dist(ind_closest_1) = 20000000
                    min_dist = 2000000
                    For n_trie = 0 To 7
                        If mean_dist(n_trie) < min_dist Then
                            min_dist = mean_dist(n_trie)
                            ind_closest_2 = n_trie
                        End If
                    Next
                    Dim ind_front As Integer
                    ' Of the two picks, the one with the smaller depth becomes ind_front. On a tie
                    ' in depth the second pick is chosen.
                    If MG(ind_closest_1).Z < MG(ind_closest_2).Z Then
                        ind_front = ind_closest_1
                    Else
                        ind_front = ind_closest_2
                    End If

                    ' ind_points_cell has the same meaning as in the prism branch, here for six
                    ' faces.
                    Dim ind_points_cell(5) As Integer
                    Dim ind_points_i As Integer

                    '**********************Cells 1*********************
                    ' Draw Edges as points
                    ind_points_i = 0
                    ' Face 1-2-6-5 (buffer CELL10) is walked 1, 2, 6, 5, with crossings 1 (edge
                    ' 1-2), 10 (2-6), 5 (5-6) and 9 (1-5) between its corners.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(1)
                    End If

                    'Detect visible edge
                    If visible_edge(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(1)
                    End If

                    If visible(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(2)
                    End If

                    'Detect visible edge
                    If visible_edge(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(10)
                    End If

                    If visible(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(6)
                    End If

                    'Detect visible edge
                    If visible_edge(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(5)
                    End If

                    If visible(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X2(5)
                    End If

                    'Detect visible edge
                    If visible_edge(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL10(ind_points_cell(ind_points_i)) = X3(9)
                    End If

                    '**********************Cells 2*********************
                    ' Draw Edges as points
                    ind_points_i = 1
                    ' Face 6-2-3-7 (CELL11) is walked 6, 2, 3, 7, with crossings 10, 2, 11 and 6
                    ' on the edges between those corners.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(6)
                    End If

                    'Detect visible edge
                    If visible_edge(10) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(10)
                    End If

                    If visible(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(2)
                    End If

                    'Detect visible edge
                    If visible_edge(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(2)
                    End If

                    If visible(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(3)
                    End If

                    'Detect visible edge
                    If visible_edge(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(11)
                    End If

                    If visible(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X2(7)
                    End If

                    'Detect visible edge
                    If visible_edge(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL11(ind_points_cell(ind_points_i)) = X3(6)
                    End If


                    '**********************Cells 3*********************
                    ' Draw Edges as points
                    ind_points_i = 2
                    ' Face 0-3-7-4 (CELL12) is walked 0, 3, 7, 4, with crossings 3 (edge 3-0), 11
                    ' (3-7), 7 (7-4) and 8 (0-4).
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(0)
                    End If

                    'Detect visible edge
                    If visible_edge(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(3)
                    End If

                    If visible(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(3)
                    End If

                    'Detect visible edge
                    If visible_edge(11) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(11)
                    End If

                    If visible(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(7)
                    End If

                    'Detect visible edge
                    If visible_edge(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(7)
                    End If

                    If visible(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X2(4)
                    End If

                    'Detect visible edge
                    If visible_edge(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL12(ind_points_cell(ind_points_i)) = X3(8)
                    End If


                    '**********************Cells 4*********************
                    ' Draw Edges as points
                    ind_points_i = 3
                    ' Face 0-4-5-1 (CELL13) is walked 0, 4, 5, 1, with crossings 8, 4, 9 and 0 on
                    ' the edges between those corners.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(0)
                    End If

                    'Detect visible edge
                    If visible_edge(8) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(8)
                    End If

                    If visible(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(4)
                    End If

                    'Detect visible edge
                    If visible_edge(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(4)
                    End If

                    If visible(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(5)
                    End If

                    'Detect visible edge
                    If visible_edge(9) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(9)
                    End If

                    If visible(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X2(1)
                    End If

                    'Detect visible edge
                    If visible_edge(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL13(ind_points_cell(ind_points_i)) = X3(0)
                    End If

                    '**********************Cells 5*********************
                    ' Draw Edges as points
                    ind_points_i = 4
                    ' Face 4-5-6-7 (CELL14), the second ring, is walked in index order with
                    ' crossings 4 to 7.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(4)
                    End If

                    'Detect visible edge
                    If visible_edge(4) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(4)
                    End If

                    If visible(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(5)
                    End If

                    'Detect visible edge
                    If visible_edge(5) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(5)
                    End If

                    If visible(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(6)
                    End If

                    'Detect visible edge
                    If visible_edge(6) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(6)
                    End If

                    If visible(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X2(7)
                    End If

                    'Detect visible edge
                    If visible_edge(7) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL14(ind_points_cell(ind_points_i)) = X3(7)
                    End If

                    '**********************Cells 6*********************
                    ' Draw Edges as points
                    ind_points_i = 5
                    ' Face 0-1-2-3 (CELL15), the first ring, is walked in index order with
                    ' crossings 0 to 3.
                    ind_points_cell(ind_points_i) = -1

                    'Detect visible vertex
                    If visible(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(0)
                    End If

                    'Detect visible edge
                    If visible_edge(0) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(0)
                    End If

                    If visible(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(1)
                    End If

                    'Detect visible edge
                    If visible_edge(1) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(1)
                    End If

                    If visible(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(2)
                    End If

                    'Detect visible edge
                    If visible_edge(2) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(2)
                    End If

                    If visible(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X2(3)
                    End If

                    'Detect visible edge
                    If visible_edge(3) Then
                        ind_points_cell(ind_points_i) += 1
                        CELL15(ind_points_cell(ind_points_i)) = X3(3)
                    End If


                    Dim couleurIPF As Color
                    ' As for the prism, the faces, outlines and skeleton are drawn only when the
                    ' faces box is checked.
                    If CB_draw_unit_cell_faces.Checked Then


                        ' The colour choice is the same as for the prism, including the zero-alpha
                        ' default when no option is checked.
                        If RB_unitcell_faces_color_IPF.Checked Then couleurIPF = Color.FromArgb(tr, couleurIPF_grains(i).R, couleurIPF_grains(i).G, couleurIPF_grains(i).B)
                        If RB_unitcell_faces_color_phase.Checked Then couleurIPF = Color.FromArgb(tr, lo_EBSD.les_phases(GrPha(i) - 1).couleur)
                        If RB_unitcell_faces_color_single.Checked Then couleurIPF = Color.FromArgb(tr, btn_color_unitcell_faces.BackColor)
                        ' The dotted skeleton covers all six faces and is drawn first, so fills
                        ' and outlines land on top of it. All vertex flags are true, so every edge
                        ' is drawn, each one twice because it belongs to two quads.
                        If CB_skeleton.Checked Then

                            Dim vertex_1, vertex_2, vertex_3, vertex_4, vertex_5,
                                vertex_6 As Boolean
                            vertex_1 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_2 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_3 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_4 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_5 = True
                            'cellule derrière la grain faces et pointillés
                            vertex_6 = True
                            'cellule derrière la grain faces et pointillés

                            Dim cell_wire_draw_1, cell_wire_draw_2, cell_wire_draw_3, cell_wire_draw_4, cell_wire_draw_5, cell_wire_draw_6 As PointF()
                            ReDim cell_wire_draw_1(3)
                            ReDim cell_wire_draw_2(3)
                            ReDim cell_wire_draw_3(3)
                            ReDim cell_wire_draw_4(3)
                            ReDim cell_wire_draw_5(3)
                            ReDim cell_wire_draw_6(3)
                            cell_wire_draw_1(0) = X2(1)
                            cell_wire_draw_1(1) = X2(2)
                            cell_wire_draw_1(2) = X2(6)
                            cell_wire_draw_1(3) = X2(5)
                            cell_wire_draw_2(0) = X2(6)
                            cell_wire_draw_2(1) = X2(2)
                            cell_wire_draw_2(2) = X2(3)
                            cell_wire_draw_2(3) = X2(7)
                            cell_wire_draw_3(0) = X2(0)
                            cell_wire_draw_3(1) = X2(3)
                            cell_wire_draw_3(2) = X2(7)
                            cell_wire_draw_3(3) = X2(4)
                            cell_wire_draw_4(0) = X2(0)
                            cell_wire_draw_4(1) = X2(4)
                            cell_wire_draw_4(2) = X2(5)
                            cell_wire_draw_4(3) = X2(1)
                            cell_wire_draw_5(0) = X2(4)
                            cell_wire_draw_5(1) = X2(5)
                            cell_wire_draw_5(2) = X2(6)
                            cell_wire_draw_5(3) = X2(7)
                            cell_wire_draw_6(0) = X2(0)
                            cell_wire_draw_6(1) = X2(1)
                            cell_wire_draw_6(2) = X2(2)
                            cell_wire_draw_6(3) = X2(3)
                            ' Dots are used for the skeleton only.
                            pen_perle.DashStyle = Drawing2D.DashStyle.Dot
                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_1(0), cell_wire_draw_1(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_1(1), cell_wire_draw_1(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_1(2), cell_wire_draw_1(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_1(3), cell_wire_draw_1(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_2(0), cell_wire_draw_2(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_2(1), cell_wire_draw_2(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_2(2), cell_wire_draw_2(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_2(3), cell_wire_draw_2(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_3(0), cell_wire_draw_3(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_3(1), cell_wire_draw_3(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_3(2), cell_wire_draw_3(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_3(3), cell_wire_draw_3(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_4(0), cell_wire_draw_4(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_4(1), cell_wire_draw_4(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_4(2), cell_wire_draw_4(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_4(3), cell_wire_draw_4(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_5(0), cell_wire_draw_5(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_5(1), cell_wire_draw_5(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_5(2), cell_wire_draw_5(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_5(3), cell_wire_draw_5(0))

                            If vertex_1 And vertex_2 Then g.DrawLine(pen_perle, cell_wire_draw_6(0), cell_wire_draw_6(1))
                            If vertex_2 And vertex_3 Then g.DrawLine(pen_perle, cell_wire_draw_6(1), cell_wire_draw_6(2))
                            If vertex_3 And vertex_4 Then g.DrawLine(pen_perle, cell_wire_draw_6(2), cell_wire_draw_6(3))
                            If vertex_4 And vertex_1 Then g.DrawLine(pen_perle, cell_wire_draw_6(3), cell_wire_draw_6(0))


                            ' Back to solid, because the face outlines drawn next share this pen.
                            pen_perle.DashStyle = Drawing2D.DashStyle.Solid


                        End If

                        'une face est tracée si elle a au moins 3 points et contient le sommet le plus en avant
                        gr_Brush_FILL.Color = couleurIPF
                        ' Each face is copied into an array of exactly its size, as in the prism
                        ' branch. A face with no points gives an empty array.
                        Dim cell10_draw(ind_points_cell(0)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(0)
                            cell10_draw(ind_points_pt) = CELL10(ind_points_pt)
                        Next
                        ' A face is filled when it has at least three points and ind_front lies on
                        ' the opposite face. Here face 1-2-6-5 needs ind_front to be 0, 3, 4 or 7.
                        ' Each corner belongs to three faces, so exactly three faces pass the
                        ' corner test: those that do not touch ind_front. For example, ind_front =
                        ' 6 selects faces 0-3-7-4, 0-4-5-1 and 0-1-2-3.
                        If ind_points_cell(0) > 1 And (ind_front = 0 Or ind_front = 4 Or ind_front = 3 Or ind_front = 7) Then g.FillPolygon(gr_Brush_FILL, cell10_draw)

                        Dim cell11_draw(ind_points_cell(1)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(1)
                            cell11_draw(ind_points_pt) = CELL11(ind_points_pt)
                        Next
                        ' Face 6-2-3-7 is accepted when ind_front is on the opposite face 0-4-5-1.
                        If ind_points_cell(1) > 1 And (ind_front = 0 Or ind_front = 4 Or ind_front = 1 Or ind_front = 5) Then g.FillPolygon(gr_Brush_FILL, cell11_draw)


                        Dim cell12_draw(ind_points_cell(2)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(2)
                            cell12_draw(ind_points_pt) = CELL12(ind_points_pt)
                        Next
                        ' Face 0-3-7-4 is accepted when ind_front is on the opposite face 1-2-6-5.
                        If ind_points_cell(2) > 1 And (ind_front = 1 Or ind_front = 2 Or ind_front = 6 Or ind_front = 5) Then g.FillPolygon(gr_Brush_FILL, cell12_draw)


                        Dim cell13_draw(ind_points_cell(3)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(3)
                            cell13_draw(ind_points_pt) = CELL13(ind_points_pt)
                        Next
                        ' Face 0-4-5-1 is accepted when ind_front is on the opposite face 6-2-3-7.
                        If ind_points_cell(3) > 1 And (ind_front = 2 Or ind_front = 3 Or ind_front = 7 Or ind_front = 6) Then g.FillPolygon(gr_Brush_FILL, cell13_draw)

                        Dim cell14_draw(ind_points_cell(4)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(4)
                            cell14_draw(ind_points_pt) = CELL14(ind_points_pt)
                        Next
                        ' Face 4-5-6-7 is accepted when ind_front is on the opposite ring 0-1-2-3.
                        If ind_points_cell(4) > 1 And (ind_front = 0 Or ind_front = 1 Or ind_front = 2 Or ind_front = 3) Then g.FillPolygon(gr_Brush_FILL, cell14_draw)

                        Dim cell15_draw(ind_points_cell(5)) As PointF
                        For ind_points_pt = 0 To ind_points_cell(5)
                            cell15_draw(ind_points_pt) = CELL15(ind_points_pt)
                        Next
                        ' Face 0-1-2-3 is accepted when ind_front is on the opposite ring 4-5-6-7.
                        If ind_points_cell(5) > 1 And (ind_front = 4 Or ind_front = 5 Or ind_front = 6 Or ind_front = 7) Then g.FillPolygon(gr_Brush_FILL, cell15_draw)

                        ' The outlines repeat the same acceptance tests and come after all fills.
                        ' Each outline is closed by a last line back to its first point.
                        If ind_points_cell(0) > 1 And (ind_front = 0 Or ind_front = 4 Or ind_front = 3 Or ind_front = 7) Then
                            For ind_edge = 0 To ind_points_cell(0) - 1
                                g.DrawLine(pen_perle, cell10_draw(ind_edge), cell10_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell10_draw(ind_points_cell(0)), cell10_draw(0))
                        End If


                        If ind_points_cell(1) > 1 And (ind_front = 0 Or ind_front = 4 Or ind_front = 1 Or ind_front = 5) Then
                            For ind_edge = 0 To ind_points_cell(1) - 1
                                g.DrawLine(pen_perle, cell11_draw(ind_edge), cell11_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell11_draw(ind_points_cell(1)), cell11_draw(0))
                        End If

                        If ind_points_cell(2) > 1 And (ind_front = 1 Or ind_front = 2 Or ind_front = 6 Or ind_front = 5) Then
                            For ind_edge = 0 To ind_points_cell(2) - 1
                                g.DrawLine(pen_perle, cell12_draw(ind_edge), cell12_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell12_draw(ind_points_cell(2)), cell12_draw(0))
                        End If


                        If ind_points_cell(3) > 1 And (ind_front = 2 Or ind_front = 3 Or ind_front = 7 Or ind_front = 6) Then
                            For ind_edge = 0 To ind_points_cell(3) - 1
                                g.DrawLine(pen_perle, cell13_draw(ind_edge), cell13_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell13_draw(ind_points_cell(3)), cell13_draw(0))
                        End If

                        If ind_points_cell(4) > 1 And (ind_front = 0 Or ind_front = 1 Or ind_front = 2 Or ind_front = 3) Then
                            For ind_edge = 0 To ind_points_cell(4) - 1
                                g.DrawLine(pen_perle, cell14_draw(ind_edge), cell14_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell14_draw(ind_points_cell(4)), cell14_draw(0))
                        End If

                        If ind_points_cell(5) > 1 And (ind_front = 4 Or ind_front = 5 Or ind_front = 6 Or ind_front = 7) Then
                            For ind_edge = 0 To ind_points_cell(5) - 1
                                g.DrawLine(pen_perle, cell15_draw(ind_edge), cell15_draw(ind_edge + 1))
                            Next
                            g.DrawLine(pen_perle, cell15_draw(ind_points_cell(5)), cell15_draw(0))
                        End If

                        Dim cellOK_draw(3) As PointF

                    End If

                End If
            End If
        Next


        ' Flush sends any pending drawing, and then the Graphics received from the caller is
        ' disposed here, so the caller must not draw on g after this call.
        g.Flush()
        g.Dispose()
        ' Both brushes and both pens were created by this method and are released here.
        gr_Brush_SELECT.Dispose()
        gr_Brush_FILL.Dispose()
        pen_perle.Dispose()
        pen_perle_epais.Dispose()
        ' And binds tighter than Or, so fin_PGB runs in two cases: when PGB is set on the last
        ' step (n_step equal to i_step), or whenever n_step is 0, the default, even with PGB
        ' false.
        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()
        ' The cursor returns to the default only after every drawing resource has been released.
        Me.Cursor = Cursors.Default

    End Sub
End Class

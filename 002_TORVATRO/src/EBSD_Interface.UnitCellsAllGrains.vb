' Draws a small 3D unit-cell glyph at the centroid of every grain of one phase, turned by that
' grain's Euler angles. A phase whose crystal system is exactly "Hexagonal" gets a 12-corner prism
' sized from c/a. Every other phase gets an 8-corner parallelepiped built from its lattice lengths
' and angles. Both paths use the same rotation chain and then drop Z to project the corners onto
' the map. They can fill translucent faces, and they then draw the edges, skipping those that meet
' the corners treated as hidden. Scale and appearance come from the form's controls, and the
' routine disposes the Graphics it is given.
Imports System.Math
Imports System.Runtime.InteropServices.ComTypes
Imports System.Text
Imports System.Threading.Thread

Partial Public Class EBSD_Interface

#Region "Draw EBSD"


#Region "Draw EBSD Maps"
#Region "Draw EBSD Map Points"
#End Region


#End Region

#Region "draw unit cell"


#Region "drawing unit cell"
    ''' <summary>
    ''' pos_X and pos_Y are added to every projected point, scale multiplies the map-to-screen
    ''' factor, and laphase is the 1-based phase number compared with GrPha. PGB together with
    ''' i_step and n_step drives progress reporting when a multi-phase drawing is split into steps.
    ''' The caller must not use g afterwards, because it is disposed at the end.
    ''' </summary>
    Private Sub drawunitcellallgrains(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal laphase As Integer, Optional ByVal PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        '### my old idea requiring construction des unit cell with lines ###
        ToolStripBtnInfoGrain.Checked = False
        ' Clears the checked state of these toolbar toggles, together with the grain-info button
        ' above, before any drawing starts.
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnNeigh.Checked = False

        Me.Cursor = Cursors.Default
        ' The wait cursor stays for the whole grain loop and is set back to Default only at the
        ' very end.
        Me.Cursor = Cursors.WaitCursor

        Dim image_width = PictureBox1.BackgroundImage.Width
        Dim image_height = PictureBox1.BackgroundImage.Height

        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality

        Dim Xscale As Single
        ' The factor comes from whichever image side is longer. For example, an image 1000 pixels
        ' wide with NbpixX = 200 gives 5 screen pixels per map pixel.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            Xscale = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            Xscale = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        ' Dividing by stepX turns the factor into screen pixels per map length unit, and scale
        ' then enlarges it. With 5, stepX = 0.5 and scale = 1 this gives 10, so a centroid XG of
        ' 12.3 lands at 123 pixels plus the offsets.
        Xscale = Xscale / lo_EBSD.stepX * scale

        Dim IPF_RED As SolidBrush
        Dim IPF_GREEN As SolidBrush

        IPF_GREEN = New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        IPF_RED = New SolidBrush(Color.FromArgb(255, 255, 0, 0))

        Dim pen_IPF_BLUE As Pen
        Dim pen_IPF_RED As Pen

        ' Maps the percentage control to an alpha value that is shared by the edge pen and the
        ' face brushes. A value of 0 gives 255 (opaque), 100 gives 0, and 30 gives 255 * 0.7 =
        ' 178.5, which Convert.ToInt32 rounds to the even 178.
        Dim Transparency_level As Integer = System.Convert.ToInt32(255 * (1 - (NUD_unitcell_tranparent.Value / 100)))
        pen_IPF_BLUE = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        pen_IPF_RED = New Pen(Color.FromArgb(255, 255, 0, 0), 2)
        ' The default edge width is one map step in screen pixels, capped at 12. With Xscale = 10
        ' and stepX = 0.5 it is 5.
        Dim line_thickness As Single = Min(Xscale * lo_EBSD.stepX, 12)

        ' The custom thickness replaces the computed one entirely, so the cap of 12 does not apply
        ' to it.
        If RB_unitcell_thick_custom.Checked = True Then
            line_thickness = NUD_unitcell_line_thickness.Value
        End If
        ' Every edge of every cell is drawn with this single pen, in the colour of the unit-cell
        ' button at the shared alpha.
        Dim pen_cell = New Pen(Color.FromArgb(Transparency_level, btn_color_unitcell.BackColor), line_thickness)

        ' A larger size setting gives a smaller divisor and therefore a bigger cell. A setting of
        ' 4 gives 20 / 4 = 5. The control must not be zero, because it is used as a divisor.
        Dim diametre_mes As Single = 20 / NUD_size_unit_cell.Value ' mesure du diametre du cercle (ex 1 donne 1/4 du daimetr3 du pixel)

        Dim IPF_R, IPF_G, IPF_B As Single

        Dim lataille_avant As Integer

        Dim le_code_IPF As Integer

        Dim r As Single = 40


        ' Called once, before the loop, and only when faces are to be IPF-coloured. The face
        ' branch later reads couleurIPF_grains(i) for each grain.
        If RB_unitcell_faces_color_IPF.Checked = True Then
            lo_EBSD.IPF_EBSD_Grains(NUD_IPF_1.Value, NUD_IPF_2.Value,
              NUD_IPF_3.Value, CSng(IPF_NUDPhase.Value), True)
        End If

        ' The progress display is started once per call, labelled with the phase number, and is
        ' advanced once per grain in the loop below.
        If PGB = True Then
            debut_PGB("Plotting Cells Phase " & laphase.ToString, i_step, n_step)
        End If


        ' Grains are indexed from 1 to nbgrain. Progress advances for every grain, including
        ' grains of other phases that draw nothing.
        For i = 1 To nbgrain

            If PGB = True Then
                active_PGB(i, nbgrain, i_step, n_step)
            End If

            ' GrPha holds 1-based phase numbers, hence the -1 when indexing les_phases. Grains of
            ' any other phase are skipped.
            If GrPha(i) = laphase Then
                ' The branch is chosen by exact string match on the crystal system. Any other
                ' value, including another spelling of hexagonal, falls to the general
                ' parallelepiped branch.
                Select Case lo_EBSD.les_phases(GrPha(i) - 1).SystemCrist
                    Case "Hexagonal"

                        ' The glyph size grows with the grain size but is never below 10 pixels.
                        ' For example, grsize = 3, Xscale = 10 and diametre_mes = 5 gives 6, which
                        ' is raised to 10.
                        r = Max(10, grsize(i) * Xscale / diametre_mes)

                        Dim hexa_r = r ' hexagon radius
                        ' The prism height follows the phase's c/a ratio. With r = 10 and c/a =
                        ' 1.6 the two hexagonal caps lie 16 pixels apart.
                        Dim hexa_h As Single = lo_EBSD.les_phases(GrPha(i) - 1).latt_c / lo_EBSD.les_phases(GrPha(i) - 1).latt_a * hexa_r
                        ' Distance from the hexagon centre to the middle of a side, sqrt(3)/2 * r.
                        ' For r = 10 this is about 8.66.
                        Dim hauteur_cote As Single = Sqrt(3) * hexa_r / 2

                        ' Corners 0 to 5 form the lower hexagon at Z = -h/2 and corners 6 to 11
                        ' the upper one at +h/2. Corner k + 6 sits directly above corner k, which
                        ' the face tables below depend on.
                        Dim v(11) As vecteur

                        ' The two layouts are the same hexagon turned by 90 degrees. In this
                        ' branch two corners lie on the ±Y axis (v(2) and v(5)); in the other they
                        ' lie on the ±X axis.
                        If RB_x_in_a.Checked = True Then
                            v(0).Y = -hexa_r / 2 : v(0).Z = -hexa_h / 2 : v(0).X = -hauteur_cote
                            v(1).Y = hexa_r / 2 : v(1).Z = -hexa_h / 2 : v(1).X = -hauteur_cote
                            v(2).Y = hexa_r : v(2).Z = -hexa_h / 2 : v(2).X = 0
                            v(3).Y = hexa_r / 2 : v(3).Z = -hexa_h / 2 : v(3).X = hauteur_cote
                            v(4).Y = -hexa_r / 2 : v(4).Z = -hexa_h / 2 : v(4).X = hauteur_cote
                            v(5).Y = -hexa_r : v(5).Z = -hexa_h / 2 : v(5).X = 0

                            v(6).Y = -hexa_r / 2 : v(6).Z = hexa_h / 2 : v(6).X = -hauteur_cote
                            v(7).Y = hexa_r / 2 : v(7).Z = hexa_h / 2 : v(7).X = -hauteur_cote
                            v(8).Y = hexa_r : v(8).Z = hexa_h / 2 : v(8).X = 0
                            v(9).Y = hexa_r / 2 : v(9).Z = hexa_h / 2 : v(9).X = hauteur_cote
                            v(10).Y = -hexa_r / 2 : v(10).Z = hexa_h / 2 : v(10).X = hauteur_cote
                            v(11).Y = -hexa_r : v(11).Z = hexa_h / 2 : v(11).X = 0
                        Else

                            'if x is horizontal vesruz vector is reversed

                            v(0).X = -hexa_r / 2 : v(0).Z = -hexa_h / 2 : v(0).Y = -hauteur_cote
                            v(1).X = hexa_r / 2 : v(1).Z = -hexa_h / 2 : v(1).Y = -hauteur_cote
                            v(2).X = hexa_r : v(2).Z = -hexa_h / 2 : v(2).Y = 0
                            v(3).X = hexa_r / 2 : v(3).Z = -hexa_h / 2 : v(3).Y = hauteur_cote
                            v(4).X = -hexa_r / 2 : v(4).Z = -hexa_h / 2 : v(4).Y = hauteur_cote
                            v(5).X = -hexa_r : v(5).Z = -hexa_h / 2 : v(5).Y = 0

                            v(6).X = -hexa_r / 2 : v(6).Z = hexa_h / 2 : v(6).Y = -hauteur_cote
                            v(7).X = hexa_r / 2 : v(7).Z = hexa_h / 2 : v(7).Y = -hauteur_cote
                            v(8).X = hexa_r : v(8).Z = hexa_h / 2 : v(8).Y = 0
                            v(9).X = hexa_r / 2 : v(9).Z = hexa_h / 2 : v(9).Y = hauteur_cote
                            v(10).X = -hexa_r / 2 : v(10).Z = hexa_h / 2 : v(10).Y = hauteur_cote
                            v(11).X = -hexa_r : v(11).Z = hexa_h / 2 : v(11).Y = 0

                        End If

                        Dim repere(2, 2) As Single

                        ' The cell frame is the Euler matrix of the grain, then turned by pi about
                        ' Y, then passed through the user frame rotation. The parallelepiped
                        ' branch repeats this same chain so both glyph types agree.
                        repere = EULER(GrEul(i).fi1, GrEul(i).fi, GrEul(i).fi2)
                        repere = rotate_repere_axe_angle(PI, "Y", repere)
                        repere = rotate_repere_frame_user(repere)

                        ' Every corner is rotated in place, so from here on v holds rotated
                        ' coordinates, and their Z is used for the hidden-corner choice.
                        For hexa_i = 0 To 11
                            v(hexa_i) = RotVECT(repere, v(hexa_i))
                        Next

                        Dim P(11) As PointF
                        For hexa_i = 0 To 11
                            ' Orthographic projection: Z is dropped and X/Y are shifted to the
                            ' grain centroid in screen pixels, plus pos_X/pos_Y and half a step.
                            ' Both axes use half of stepX here.
                            P(hexa_i) = New PointF(v(hexa_i).X + XG(i) * Xscale + pos_X + (lo_EBSD.stepX / 2) * Xscale,
                                                                           v(hexa_i).Y + YG(i) * Xscale + pos_Y + (lo_EBSD.stepX / 2) * Xscale)
                        Next

                        Dim minimun As Single
                        minimun = 200000000
                        ' The starting value is a sentinel far larger than any corner Z at glyph
                        ' scale, so the first corner always replaces it.
                        minimun = 2000000
                        Dim lamin As Integer

                        ' lamin is the corner with the smallest rotated Z. On ties the lower index
                        ' wins, because the comparison is strict.
                        For hexa_i = 0 To 11
                            If v(hexa_i).Z < minimun Then
                                minimun = v(hexa_i).Z
                                lamin = hexa_i
                            End If
                        Next

                        Dim second_lamin As Integer

                        ' The second hidden corner is searched only within the same hexagon as
                        ' lamin. Overwriting v(lamin).Z with the sentinel removes lamin from that
                        ' search, and v is not used again in this branch.
                        If lamin < 6 Then
                            minimun = 2000000
                            v(lamin).Z = minimun
                            For hexa_i = 0 To 5
                                If v(hexa_i).Z < minimun Then minimun = v(hexa_i).Z : second_lamin = hexa_i
                            Next
                        Else
                            minimun = 2000000
                            v(lamin).Z = 2000000
                            For hexa_i = 6 To 11
                                If v(hexa_i).Z < minimun Then minimun = v(hexa_i).Z : second_lamin = hexa_i
                            Next
                        End If

                        Dim face(8) As List(Of PointF)

                        Dim pStart(3) As PointF
                        Dim pStart2(3) As PointF
                        Dim pStart3(3) As PointF
                        Dim pStart4(3) As PointF
                        Dim pStart5(3) As PointF
                        Dim pStart6(3) As PointF

                        ' The six side faces are quads (k, k+1, k+7, k+6) around the prism,
                        ' wrapping from corner 5 back to corner 0. Together their edges cover all
                        ' six bottom edges, all six top edges and all six vertical edges.
                        pStart(0) = P(1)
                        pStart(1) = P(2)
                        pStart(2) = P(8)
                        pStart(3) = P(7)

                        pStart2(0) = P(0)
                        pStart2(1) = P(1)
                        pStart2(2) = P(7)
                        pStart2(3) = P(6)

                        pStart3(0) = P(5)
                        pStart3(1) = P(0)
                        pStart3(2) = P(6)
                        pStart3(3) = P(11)

                        pStart4(0) = P(4)
                        pStart4(1) = P(5)
                        pStart4(2) = P(11)
                        pStart4(3) = P(10)

                        pStart5(0) = P(3)
                        pStart5(1) = P(4)
                        pStart5(2) = P(10)
                        pStart5(3) = P(9)

                        pStart6(0) = P(2)
                        pStart6(1) = P(3)
                        pStart6(2) = P(9)
                        pStart6(3) = P(8)

                        If CB_draw_unit_cell_faces.Checked = True Then
                            Dim faces_color As Color
                            ' Only one colour source is applied, and later checks override earlier
                            ' ones. If no option is checked, faces_color keeps its default Color
                            ' value, whose alpha is zero.
                            If RB_unitcell_faces_color_IPF.Checked = True Then

                                faces_color = Color.FromArgb(Transparency_level,
                                                            CInt(couleurIPF_grains(i).R),
                                                            CInt(couleurIPF_grains(i).G),
                                                            CInt(couleurIPF_grains(i).B))

                            End If

                            If RB_unitcell_faces_color_phase.Checked = True Then
                                faces_color = Color.FromArgb(Transparency_level, lo_EBSD.les_phases(GrPha(i) - 1).couleur)
                            End If

                            If RB_unitcell_faces_color_single.Checked = True Then
                                faces_color = Color.FromArgb(Transparency_level, btn_color_unitcell_faces.BackColor)
                            End If


                            ' All eight faces are filled in a fixed order with one translucent
                            ' brush. Overlapping faces therefore darken each other rather than
                            ' being depth-sorted.
                            Dim faces_brush As New SolidBrush(faces_color)
                            Dim Pstart_f(3) As PointF
                            Pstart_f(0) = pStart(0)
                            Pstart_f(1) = pStart(1)
                            Pstart_f(2) = pStart(2)
                            Pstart_f(3) = pStart(3)
                            g.FillPolygon(faces_brush, Pstart_f)

                            Pstart_f(0) = pStart2(0)
                            Pstart_f(1) = pStart2(1)
                            Pstart_f(2) = pStart2(2)
                            Pstart_f(3) = pStart2(3)
                            g.FillPolygon(faces_brush, Pstart_f)

                            Pstart_f(0) = pStart3(0)
                            Pstart_f(1) = pStart3(1)
                            Pstart_f(2) = pStart3(2)
                            Pstart_f(3) = pStart3(3)
                            g.FillPolygon(faces_brush, Pstart_f)

                            Pstart_f(0) = pStart4(0)
                            Pstart_f(1) = pStart4(1)
                            Pstart_f(2) = pStart4(2)
                            Pstart_f(3) = pStart4(3)
                            g.FillPolygon(faces_brush, Pstart_f)

                            Pstart_f(0) = pStart5(0)
                            Pstart_f(1) = pStart5(1)
                            Pstart_f(2) = pStart5(2)
                            Pstart_f(3) = pStart5(3)
                            g.FillPolygon(faces_brush, Pstart_f)

                            Pstart_f(0) = pStart6(0)
                            Pstart_f(1) = pStart6(1)
                            Pstart_f(2) = pStart6(2)
                            Pstart_f(3) = pStart6(3)
                            g.FillPolygon(faces_brush, Pstart_f)

                            'hexagons
                            Dim pStart_g(5) As PointF
                            ' The two hexagonal caps are filled but never outlined on their own,
                            ' because the side quads already contain every cap edge.
                            pStart_g(0) = P(0)
                            pStart_g(1) = P(1)
                            pStart_g(2) = P(2)
                            pStart_g(3) = P(3)
                            pStart_g(4) = P(4)
                            pStart_g(5) = P(5)

                            g.FillPolygon(faces_brush, pStart_g)

                            pStart_g(0) = P(6)
                            pStart_g(1) = P(7)
                            pStart_g(2) = P(8)
                            pStart_g(3) = P(9)
                            pStart_g(4) = P(10)
                            pStart_g(5) = P(11)

                            g.FillPolygon(faces_brush, pStart_g)
                            ' One brush is created and disposed per grain, since its colour can
                            ' differ from grain to grain.
                            faces_brush.Dispose()

                        End If

                        ' Each flag array marks which of a face's four corners may have edges
                        ' drawn; index 4 is never read. All flags start True, so without filled
                        ' faces the complete wireframe is drawn.
                        Dim vis(4) As Boolean
                        Dim vis2(4) As Boolean
                        Dim vis3(4) As Boolean
                        Dim vis4(4) As Boolean
                        Dim vis5(4) As Boolean
                        Dim vis6(4) As Boolean


                        For hexa_i = 0 To 3
                            vis(hexa_i) = True
                            vis2(hexa_i) = True
                            vis3(hexa_i) = True
                            vis4(hexa_i) = True
                            vis5(hexa_i) = True
                            vis6(hexa_i) = True
                        Next

                        ' Corner flags are cleared only when faces are filled. Any edge touching
                        ' lamin or second_lamin is then suppressed in every face that contains
                        ' that corner. The point reassignments here repeat the values set above.
                        If CB_draw_unit_cell_faces.Checked = True Then

                            pStart(0) = P(1)
                            If lamin = 1 Or second_lamin = 1 Then vis(0) = False
                            pStart(1) = P(2)
                            If lamin = 2 Or second_lamin = 2 Then vis(1) = False
                            pStart(2) = P(8)
                            If lamin = 8 Or second_lamin = 8 Then vis(2) = False
                            pStart(3) = P(7)
                            If lamin = 7 Or second_lamin = 7 Then vis(3) = False

                            pStart2(0) = P(0)
                            If lamin = 0 Or second_lamin = 0 Then vis2(0) = False
                            pStart2(1) = P(1)
                            If lamin = 1 Or second_lamin = 1 Then vis2(1) = False
                            pStart2(2) = P(7)
                            If lamin = 7 Or second_lamin = 7 Then vis2(2) = False
                            pStart2(3) = P(6)
                            If lamin = 6 Or second_lamin = 6 Then vis2(3) = False

                            pStart3(0) = P(5)
                            If lamin = 5 Or second_lamin = 5 Then vis3(0) = False
                            pStart3(1) = P(0)
                            If lamin = 0 Or second_lamin = 0 Then vis3(1) = False
                            pStart3(2) = P(6)
                            If lamin = 6 Or second_lamin = 6 Then vis3(2) = False
                            pStart3(3) = P(11)
                            If lamin = 11 Or second_lamin = 11 Then vis3(3) = False

                            pStart4(0) = P(4)
                            If lamin = 4 Or second_lamin = 4 Then vis4(0) = False
                            pStart4(1) = P(5)
                            If lamin = 5 Or second_lamin = 5 Then vis4(1) = False
                            pStart4(2) = P(11)
                            If lamin = 11 Or second_lamin = 11 Then vis4(2) = False
                            pStart4(3) = P(10)
                            If lamin = 10 Or second_lamin = 10 Then vis4(3) = False

                            pStart5(0) = P(3)
                            If lamin = 3 Or second_lamin = 3 Then vis5(0) = False
                            pStart5(1) = P(4)
                            If lamin = 4 Or second_lamin = 4 Then vis5(1) = False
                            pStart5(2) = P(10)
                            If lamin = 10 Or second_lamin = 10 Then vis5(2) = False
                            pStart5(3) = P(9)
                            If lamin = 9 Or second_lamin = 9 Then vis5(3) = False

                            pStart6(0) = P(2)
                            If lamin = 2 Or second_lamin = 2 Then vis6(0) = False
                            pStart6(1) = P(3)
                            If lamin = 3 Or second_lamin = 3 Then vis6(1) = False
                            pStart6(2) = P(9)
                            If lamin = 9 Or second_lamin = 9 Then vis6(2) = False
                            pStart6(3) = P(8)
                            If lamin = 8 Or second_lamin = 8 Then vis6(3) = False
                        End If


                        ' An edge is drawn only when both of its end corners are still flagged
                        ' visible. Vertical edges belong to two side quads and are drawn twice,
                        ' which deepens translucent pens.
                        If vis(0) And vis(1) Then g.DrawLine(pen_cell, pStart(0), pStart(1))
                        If vis(1) And vis(2) Then g.DrawLine(pen_cell, pStart(1), pStart(2))
                        If vis(2) And vis(3) Then g.DrawLine(pen_cell, pStart(2), pStart(3))
                        If vis(3) And vis(0) Then g.DrawLine(pen_cell, pStart(3), pStart(0))

                        If vis2(0) And vis2(1) Then g.DrawLine(pen_cell, pStart2(0), pStart2(1))
                        If vis2(1) And vis2(2) Then g.DrawLine(pen_cell, pStart2(1), pStart2(2))
                        If vis2(2) And vis2(3) Then g.DrawLine(pen_cell, pStart2(2), pStart2(3))
                        If vis2(3) And vis2(0) Then g.DrawLine(pen_cell, pStart2(3), pStart2(0))

                        If vis3(0) And vis3(1) Then g.DrawLine(pen_cell, pStart3(0), pStart3(1))
                        If vis3(1) And vis3(2) Then g.DrawLine(pen_cell, pStart3(1), pStart3(2))
                        If vis3(2) And vis3(3) Then g.DrawLine(pen_cell, pStart3(2), pStart3(3))
                        If vis3(3) And vis3(0) Then g.DrawLine(pen_cell, pStart3(3), pStart3(0))

                        If vis4(0) And vis4(1) Then g.DrawLine(pen_cell, pStart4(0), pStart4(1))
                        If vis4(1) And vis4(2) Then g.DrawLine(pen_cell, pStart4(1), pStart4(2))
                        If vis4(2) And vis4(3) Then g.DrawLine(pen_cell, pStart4(2), pStart4(3))
                        If vis4(3) And vis4(0) Then g.DrawLine(pen_cell, pStart4(3), pStart4(0))

                        If vis5(0) And vis5(1) Then g.DrawLine(pen_cell, pStart5(0), pStart5(1))
                        If vis5(1) And vis5(2) Then g.DrawLine(pen_cell, pStart5(1), pStart5(2))
                        If vis5(2) And vis5(3) Then g.DrawLine(pen_cell, pStart5(2), pStart5(3))
                        If vis5(3) And vis5(0) Then g.DrawLine(pen_cell, pStart5(3), pStart5(0))

                        If vis6(0) And vis6(1) Then g.DrawLine(pen_cell, pStart6(0), pStart6(1))
                        If vis6(1) And vis6(2) Then g.DrawLine(pen_cell, pStart6(1), pStart6(2))
                        If vis6(2) And vis6(3) Then g.DrawLine(pen_cell, pStart6(2), pStart6(3))
                        If vis6(3) And vis6(0) Then g.DrawLine(pen_cell, pStart6(3), pStart6(0))

                    ' The general branch builds a parallelepiped from a, b, c and alpha, beta,
                    ' gamma, so cubic, tetragonal, orthorhombic and lower-symmetry phases all use
                    ' it.
                    Case Else

                        Dim face(5) As List(Of PointF)
                        Dim pStart(3) As PointF
                        Dim pStart2(3) As PointF
                        Dim pStart3(3) As PointF
                        Dim pStart4(3) As PointF
                        Dim pStart5(3) As PointF
                        Dim pStart6(3) As PointF

                        ' The angles are taken in degrees; they are converted to radians below.
                        Dim a = lo_EBSD.les_phases(GrPha(i) - 1).latt_a
                        Dim b = lo_EBSD.les_phases(GrPha(i) - 1).Latt_b
                        Dim c = lo_EBSD.les_phases(GrPha(i) - 1).latt_c
                        Dim alfa = lo_EBSD.les_phases(GrPha(i) - 1).latt_al
                        Dim beta = lo_EBSD.les_phases(GrPha(i) - 1).latt_be
                        Dim gamma = lo_EBSD.les_phases(GrPha(i) - 1).latt_ga


                        r = Max(10, grsize(i) * Xscale / diametre_mes)

                        ' The lengths are normalised by the largest one, so the longest cell edge
                        ' equals r. For example, a = 4, b = 5, c = 10 becomes 0.4, 0.5, 1.
                        Dim re = a
                        re = Max(re, b)
                        re = Max(re, c)
                        a = a / re
                        b = b / re
                        c = c / re

                        ' b and c are exchanged, and beta is exchanged with gamma into gamma_actu.
                        ' The second basis vector therefore takes the original c length with the
                        ' original beta angle, and the third takes the original b length with the
                        ' original gamma. The variable gamma itself keeps its original value and
                        ' is not used afterwards.
                        Dim temp = b
                        b = c
                        c = temp
                        temp = beta
                        beta = gamma
                        Dim gamma_actu = temp

                        Dim CosAlfa As Single = Cos(alfa * PI / 180)
                        Dim cosbeta As Single = Cos(beta * PI / 180)
                        Dim cosGamma As Single = Cos(gamma_actu * PI / 180)
                        Dim Sinalfa As Single = Sin(alfa * PI / 180)
                        Dim sinBeta As Single = Sin(beta * PI / 180)
                        Dim sinGamma As Single = Sin(gamma_actu * PI / 180)

                        ' Standard crystal-to-Cartesian construction: va lies along X and vb lies
                        ' in the XY plane at gamma_actu from va. For a cubic cell with all angles
                        ' 90 degrees the cosines are 0 and the sines 1, giving va = (a*r, 0, 0),
                        ' vb = (0, b*r, 0) and vc = (0, 0, c*r).
                        Dim va_x = a * r
                        Dim va_y As Single = 0
                        Dim va_z As Single = 0

                        Dim vb_x = b * cosGamma * r
                        Dim vb_y = b * sinGamma * r
                        Dim vb_z As Single = 0

                        Dim vc_x = c * cosbeta * r
                        Dim vc_y = c * (CosAlfa - cosbeta * cosGamma) / sinGamma * r
                        ' vc's Z is its out-of-plane part, c * sqrt(1 - cos²α - cos²β - cos²γ +
                        ' 2cosα cosβ cosγ) / sinγ, written with sin²γ in place of 1 - cos²γ. The
                        ' square root needs a positive argument, which any valid set of cell
                        ' angles gives.
                        Dim vc_z2 As Single = c * Sqrt(sinGamma * sinGamma - CosAlfa * CosAlfa - cosbeta * cosbeta + 2 * CosAlfa * cosbeta * cosGamma) / sinGamma * r

                        Dim v(7) As vecteur

                        ' Corner layout: 0 is the origin, 1 = va, 2 = va + vc, 3 = vc, and 4 to 7
                        ' are corners 0 to 3 shifted by vb. Corners 0 to 3 therefore form the face
                        ' at the start of vb and corners 4 to 7 the opposite face.
                        v(0).X = 0 : v(0).Y = 0 : v(0).Z = 0
                        v(1).X = va_x : v(1).Y = va_y : v(1).Z = va_z ' -z means out of the page
                        v(2).X = va_x + vc_x : v(2).Y = va_y + vc_y : v(2).Z = va_z + vc_z2
                        v(3).X = vc_x : v(3).Y = vc_y : v(3).Z = vc_z2


                        v(4).X = vb_x : v(4).Y = vb_y : v(4).Z = vb_z
                        v(5).X = va_x + vb_x : v(5).Y = va_y + vb_y : v(5).Z = va_z + vb_z
                        v(6).X = va_x + vb_x + vc_x : v(6).Y = va_y + vb_y + vc_y : v(6).Z = va_z + vb_z + vc_z2
                        v(7).X = vb_x + vc_x : v(7).Y = vb_y + vc_y : v(7).Z = vb_z + vc_z2

                        ' Each corner is shifted by half of va_x on X, half of vb_x on Y and half
                        ' of vc_x on Z. The final screen position is set later by the bounding-box
                        ' recentring, so only the Z shift still matters, and it is the same for
                        ' all eight corners.
                        For alpha_i = 0 To 7
                            v(alpha_i).X = v(alpha_i).X - (va_x) / 2
                            v(alpha_i).Y = v(alpha_i).Y - (vb_x) / 2
                            v(alpha_i).Z = v(alpha_i).Z - (vc_x) / 2
                        Next

                        Dim repere As Array

                        ' Same three-step rotation chain as the hexagonal branch, applied to each
                        ' of the eight corners.
                        repere = EULER(GrEul(i).fi1, GrEul(i).fi, GrEul(i).fi2)
                        repere = rotate_repere_axe_angle(PI, "Y", repere)
                        repere = rotate_repere_frame_user(repere)

                        v(0) = RotVECT(repere, v(0))
                        v(1) = RotVECT(repere, v(1))
                        v(2) = RotVECT(repere, v(2))
                        v(3) = RotVECT(repere, v(3))
                        v(4) = RotVECT(repere, v(4))
                        v(5) = RotVECT(repere, v(5))
                        v(6) = RotVECT(repere, v(6))
                        v(7) = RotVECT(repere, v(7))

                        Dim P(7) As PointF
                        For alpha_i = 0 To 7
                            ' First projection: Z is dropped, and the grain centroid offset uses
                            ' half of stepX on X and half of stepY on Y. The points are moved
                            ' again below.
                            P(alpha_i) = New PointF(v(alpha_i).X + XG(i) * Xscale + pos_X + (lo_EBSD.stepX * Xscale) / 2,
                                                                           v(alpha_i).Y + YG(i) * Xscale + pos_Y + (lo_EBSD.stepY * Xscale) / 2)
                        Next

                        Dim x_min As Single
                        Dim y_min As Single
                        Dim x_max As Single
                        Dim y_max As Single

                        ' The extremes start at the opposite limits of Single, so the first
                        ' projected corner sets all four.
                        x_min = Single.MaxValue

                        y_min = Single.MaxValue
                        x_max = Single.MinValue
                        y_max = Single.MinValue


                        ' Axis-aligned bounding box of the eight projected corners, whose centre
                        ' is used to place the glyph.
                        For j = 0 To 7
                            If P(j).X < x_min Then
                                x_min = P(j).X
                            End If
                            If P(j).Y < y_min Then
                                y_min = P(j).Y
                            End If

                            If P(j).X > x_max Then
                                x_max = P(j).X
                            End If

                            If P(j).Y > y_max Then
                                y_max = P(j).Y
                            End If
                        Next

                        Dim halfX As Single
                        halfX = (x_max - x_min) / 2
                        Dim halfY = (y_max - y_min) / 2

                        Dim bottom_left As New PointF
                        ' Each point is moved so that the centre of the projected bounding box
                        ' lands at XG(i)*Xscale plus pos_X and half a stepX, and YG(i)*Xscale plus
                        ' pos_Y and half a stepY.
                        bottom_left.X = x_min + halfX - XG(i) * Xscale - pos_X - (lo_EBSD.stepX * Xscale / 2)
                        bottom_left.Y = y_min + halfY - YG(i) * Xscale - pos_Y - (lo_EBSD.stepY * Xscale / 2)

                        ' Applying the offset moves the whole projected cell rigidly, so its shape
                        ' and the relative corner positions are unchanged.
                        For j = 0 To 7
                            P(j).X = P(j).X - bottom_left.X
                            P(j).Y = P(j).Y - bottom_left.Y
                        Next

                        Dim minimun As Single
                        minimun = 200000000

                        Dim distance_min(7) As Boolean
                        Dim index(7) As Integer
                        Dim distance(7) As Single
                        Dim index_first As Integer
                        Dim index_second As Integer

                        ' distance(j) becomes corner j's mean on-screen distance to the other
                        ' seven corners. The sum runs over all eight, but the self term is 0,
                        ' hence the divisor 7. The array starts at zero, which the running sum
                        ' relies on.
                        For j = 0 To 7
                            For k = 0 To 7
                                distance(j) = distance(j) + Sqrt(((P(j).X - P(k).X) ^ 2 + (P(j).Y - P(k).Y) ^ 2)) / 7
                            Next
                        Next

                        ' index_first is the corner that projects nearest the middle of the glyph.
                        ' On ties the lower index wins.
                        For j = 0 To 7
                            If distance(j) < minimun Then
                                minimun = distance(j)
                                index_first = j
                            End If
                        Next

                        ' The chosen corner is pushed out with a sentinel so the next scan finds
                        ' the runner-up.
                        distance(index_first) = 20000000

                        minimun = 2000000
                        For j = 0 To 7
                            If distance(j) < minimun Then
                                minimun = distance(j)
                                index_second = j
                            End If
                        Next
                        Dim index_final As Integer

                        ' Of the two most central corners, the one with the smaller rotated Z is
                        ' treated as hidden. For a cube seen down its a+b+c diagonal, corners 0
                        ' and 6 both project to the centre, so Z alone decides which one.
                        If v(index_first).Z < v(index_second).Z Then
                            index_final = index_first
                        Else
                            index_final = index_second
                        End If

                        ' The six quads are the parallelepiped faces: 1-2-6-5 at the end of va,
                        ' 6-2-3-7 at the end of vc, 0-3-7-4 at the origin side of va, 0-4-5-1 at
                        ' the origin side of vc, 4-5-6-7 at the end of vb, and 0-1-2-3 at the
                        ' origin side of vb.
                        pStart(0) = P(1)
                        pStart(1) = P(2)
                        pStart(2) = P(6)
                        pStart(3) = P(5)

                        pStart2(0) = P(6)
                        pStart2(1) = P(2)
                        pStart2(2) = P(3)
                        pStart2(3) = P(7)

                        pStart3(0) = P(0)
                        pStart3(1) = P(3)
                        pStart3(2) = P(7)
                        pStart3(3) = P(4)

                        pStart4(0) = P(0)
                        pStart4(1) = P(4)
                        pStart4(2) = P(5)
                        pStart4(3) = P(1)

                        pStart5(0) = P(4)
                        pStart5(1) = P(5)
                        pStart5(2) = P(6)
                        pStart5(3) = P(7)

                        pStart6(0) = P(0)
                        pStart6(1) = P(1)
                        pStart6(2) = P(2)
                        pStart6(3) = P(3)


                        ' Same colour rules and same defaulted-colour case as the hexagonal
                        ' branch.
                        If CB_draw_unit_cell_faces.Checked = True Then

                            Dim faces_color As Color
                            If RB_unitcell_faces_color_IPF.Checked = True Then

                                faces_color = Color.FromArgb(Transparency_level,
                                                            CInt(couleurIPF_grains(i).R),
                                                            CInt(couleurIPF_grains(i).G),
                                                            CInt(couleurIPF_grains(i).B))

                            End If

                            If RB_unitcell_faces_color_phase.Checked = True Then
                                faces_color = Color.FromArgb(Transparency_level, lo_EBSD.les_phases(GrPha(i) - 1).couleur)
                            End If

                            If RB_unitcell_faces_color_single.Checked = True Then
                                faces_color = Color.FromArgb(Transparency_level, btn_color_unitcell_faces.BackColor)
                            End If

                            ' All six faces are filled with one brush in fixed order, without
                            ' depth sorting, and the brush is disposed at the end of the grain.
                            Dim faces_brush As New SolidBrush(faces_color)
                            Dim pstart_f(3) As PointF
                            pstart_f(0) = pStart(0)
                            pstart_f(1) = pStart(1)
                            pstart_f(2) = pStart(2)
                            pstart_f(3) = pStart(3)
                            g.FillPolygon(faces_brush, pstart_f)

                            pstart_f(0) = pStart2(0)
                            pstart_f(1) = pStart2(1)
                            pstart_f(2) = pStart2(2)
                            pstart_f(3) = pStart2(3)
                            g.FillPolygon(faces_brush, pstart_f)

                            pstart_f(0) = pStart3(0)
                            pstart_f(1) = pStart3(1)
                            pstart_f(2) = pStart3(2)
                            pstart_f(3) = pStart3(3)
                            g.FillPolygon(faces_brush, pstart_f)

                            pstart_f(0) = pStart4(0)
                            pstart_f(1) = pStart4(1)
                            pstart_f(2) = pStart4(2)
                            pstart_f(3) = pStart4(3)
                            g.FillPolygon(faces_brush, pstart_f)


                            pstart_f(0) = pStart5(0)
                            pstart_f(1) = pStart5(1)
                            pstart_f(2) = pStart5(2)
                            pstart_f(3) = pStart5(3)
                            g.FillPolygon(faces_brush, pstart_f)


                            pstart_f(0) = pStart6(0)
                            pstart_f(1) = pStart6(1)
                            pstart_f(2) = pStart6(2)
                            pstart_f(3) = pStart6(3)
                            g.FillPolygon(faces_brush, pstart_f)
                            faces_brush.Dispose()

                        End If

                        ' All corner flags start True, so the full twelve-edge wireframe is drawn
                        ' when faces are not filled. Index 4 is never read.
                        Dim vis(4) As Boolean
                        Dim vis2(4) As Boolean
                        Dim vis3(4) As Boolean
                        Dim vis4(4) As Boolean
                        Dim vis5(4) As Boolean
                        Dim vis6(4) As Boolean
                        For j = 0 To 3
                            vis(j) = True
                            vis2(j) = True
                            vis3(j) = True
                            vis4(j) = True
                            vis5(j) = True
                            vis6(j) = True
                        Next

                        ' Unlike the hexagonal branch, only one corner, index_final, is hidden. It
                        ' appears in three faces, and every edge touching it is suppressed in each
                        ' of them.
                        If CB_draw_unit_cell_faces.Checked = True Then


                            pStart(0) = P(1)
                            If index_final = 1 Then
                                vis(0) = False
                            End If

                            pStart(1) = P(2)
                            If index_final = 2 Then
                                vis(1) = False
                            End If
                            pStart(2) = P(6)
                            If index_final = 6 Then
                                vis(2) = False
                            End If
                            pStart(3) = P(5)
                            If index_final = 5 Then
                                vis(3) = False
                            End If

                            pStart2(0) = P(6)
                            If index_final = 6 Then
                                vis2(0) = False
                            End If
                            pStart2(1) = P(2)
                            If index_final = 2 Then
                                vis2(1) = False
                            End If
                            pStart2(2) = P(3)
                            If index_final = 3 Then
                                vis2(2) = False
                            End If
                            pStart2(3) = P(7)
                            If index_final = 7 Then
                                vis2(3) = False
                            End If

                            pStart3(0) = P(0)
                            If index_final = 0 Then
                                vis3(0) = False
                            End If
                            pStart3(1) = P(3)
                            If index_final = 3 Then
                                vis3(1) = False
                            End If
                            pStart3(2) = P(7)
                            If index_final = 7 Then
                                vis3(2) = False
                            End If
                            pStart3(3) = P(4)
                            If index_final = 4 Then
                                vis3(3) = False
                            End If

                            pStart4(0) = P(0)
                            If index_final = 0 Then
                                vis4(0) = False
                            End If
                            pStart4(1) = P(4)
                            If index_final = 4 Then
                                vis4(1) = False
                            End If
                            pStart4(2) = P(5)
                            If index_final = 5 Then
                                vis4(2) = False
                            End If
                            pStart4(3) = P(1)
                            If index_final = 1 Then
                                vis4(3) = False
                            End If

                            pStart5(0) = P(4)
                            If index_final = 4 Then
                                vis5(0) = False
                            End If
                            pStart5(1) = P(5)
                            If index_final = 5 Then
                                vis5(1) = False
                            End If
                            pStart5(2) = P(6)
                            If index_final = 6 Then
                                vis5(2) = False
                            End If
                            pStart5(3) = P(7)
                            If index_final = 7 Then
                                vis5(3) = False
                            End If

                            pStart6(0) = P(0)
                            If index_final = 0 Then
                                vis6(0) = False
                            End If
                            pStart6(1) = P(1)
                            If index_final = 1 Then
                                vis6(1) = False
                            End If
                            pStart6(2) = P(2)
                            If index_final = 2 Then
                                vis6(2) = False
                            End If
                            pStart6(3) = P(3)
                            If index_final = 3 Then
                                vis6(3) = False
                            End If


                        End If

                        ' Each edge is shared by two faces and is therefore drawn twice when both
                        ' of its corners are visible.
                        If vis(0) And vis(1) Then g.DrawLine(pen_cell, pStart(0), pStart(1))
                        If vis(1) And vis(2) Then g.DrawLine(pen_cell, pStart(1), pStart(2))
                        If vis(2) And vis(3) Then g.DrawLine(pen_cell, pStart(2), pStart(3))
                        If vis(3) And vis(0) Then g.DrawLine(pen_cell, pStart(3), pStart(0))

                        If vis2(0) And vis2(1) Then g.DrawLine(pen_cell, pStart2(0), pStart2(1))
                        If vis2(1) And vis2(2) Then g.DrawLine(pen_cell, pStart2(1), pStart2(2))
                        If vis2(2) And vis2(3) Then g.DrawLine(pen_cell, pStart2(2), pStart2(3))
                        If vis2(3) And vis2(0) Then g.DrawLine(pen_cell, pStart2(3), pStart2(0))

                        If vis3(0) And vis3(1) Then g.DrawLine(pen_cell, pStart3(0), pStart3(1))
                        If vis3(1) And vis3(2) Then g.DrawLine(pen_cell, pStart3(1), pStart3(2))
                        If vis3(2) And vis3(3) Then g.DrawLine(pen_cell, pStart3(2), pStart3(3))
                        If vis3(3) And vis3(0) Then g.DrawLine(pen_cell, pStart3(3), pStart3(0))

                        If vis4(0) And vis4(1) Then g.DrawLine(pen_cell, pStart4(0), pStart4(1))
                        If vis4(1) And vis4(2) Then g.DrawLine(pen_cell, pStart4(1), pStart4(2))
                        If vis4(2) And vis4(3) Then g.DrawLine(pen_cell, pStart4(2), pStart4(3))
                        If vis4(3) And vis4(0) Then g.DrawLine(pen_cell, pStart4(3), pStart4(0))

                        If vis5(0) And vis5(1) Then g.DrawLine(pen_cell, pStart5(0), pStart5(1))
                        If vis5(1) And vis5(2) Then g.DrawLine(pen_cell, pStart5(1), pStart5(2))
                        If vis5(2) And vis5(3) Then g.DrawLine(pen_cell, pStart5(2), pStart5(3))
                        If vis5(3) And vis5(0) Then g.DrawLine(pen_cell, pStart5(3), pStart5(0))

                        If vis6(0) And vis6(1) Then g.DrawLine(pen_cell, pStart6(0), pStart6(1))
                        If vis6(1) And vis6(2) Then g.DrawLine(pen_cell, pStart6(1), pStart6(2))
                        If vis6(2) And vis6(3) Then g.DrawLine(pen_cell, pStart6(2), pStart6(3))
                        If vis6(3) And vis6(0) Then g.DrawLine(pen_cell, pStart6(3), pStart6(0))

                End Select
            End If
        Next


        ' Pending drawing is flushed before the Graphics and all pens and brushes created here are
        ' released. Because g is disposed, the caller needs a new Graphics for any further
        ' drawing.
        g.Flush()
        g.Dispose()
        IPF_RED.Dispose()
        IPF_GREEN.Dispose()
        pen_IPF_BLUE.Dispose()
        pen_IPF_RED.Dispose()
        pen_cell.Dispose()

        ' And binds tighter than Or, so the progress display is closed when PGB is set and this is
        ' the last step, and also whenever n_step is 0, which is its default.
        If PGB = True And n_step = i_step Or n_step = 0 Then
            fin_PGB()
        End If

        ' Restores the default cursor that was replaced by the wait cursor at the start.
        Me.Cursor = Cursors.Default


    End Sub
#End Region

#End Region

#End Region

End Class

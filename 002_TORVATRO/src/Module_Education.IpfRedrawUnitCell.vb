' Draws crystal-orientation graphics for the education form. Two helpers refresh three picture
' boxes, each paired with its own X/Y/Z numeric inputs, by passing them to draw_axes_IPF or,
' together with the three Euler-angle inputs and the current phase, to draw_IPF. The main routine
' paints a wireframe unit cell of la_phase_courante onto a caller-supplied Graphics. It draws a
' hexagonal prism when SystemCrist is "Hexagonal" and otherwise a parallelepiped built from the
' lattice lengths and angles. Corners are transformed by a matrix built from EULER and the shared
' mat_rot_frame, projected by dropping Z, centred on a point, optionally filled, then outlined.
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the axes of each of the three IPF picture boxes, pairing PB_IPF_n with the
    ''' NUD_IPF_X_n, Y_n and Z_n values. The three calls are independent of one another, so the
    ''' order of the boxes does not matter.
    ''' </summary>
    Private Sub redraw_IPF_axes()
        draw_axes_IPF(PB_IPF_1, NUD_IPF_X_1.Value, NUD_IPF_Y_1.Value, NUD_IPF_Z_1.Value)
        draw_axes_IPF(PB_IPF_2, NUD_IPF_X_2.Value, NUD_IPF_Y_2.Value, NUD_IPF_Z_2.Value)
        draw_axes_IPF(PB_IPF_3, NUD_IPF_X_3.Value, NUD_IPF_Y_3.Value, NUD_IPF_Z_3.Value)
    End Sub

    ''' <summary>
    ''' For each picture box, passes the shared angles NUD_phi1, NUD_phi0 and NUD_phi2 and the
    ''' current phase to draw_IPF, plus that box's own X/Y/Z triplet. All three boxes use the same
    ''' orientation and phase and differ only in their triplet.
    ''' </summary>
    Private Sub redraw_IPF_proj()
        draw_IPF(NUD_phi1.Value, NUD_phi0.Value, NUD_phi2.Value, la_phase_courante, NUD_IPF_X_1.Value, NUD_IPF_Y_1.Value, NUD_IPF_Z_1.Value, PB_IPF_1)
        draw_IPF(NUD_phi1.Value, NUD_phi0.Value, NUD_phi2.Value, la_phase_courante, NUD_IPF_X_2.Value, NUD_IPF_Y_2.Value, NUD_IPF_Z_2.Value, PB_IPF_2)
        draw_IPF(NUD_phi1.Value, NUD_phi0.Value, NUD_phi2.Value, la_phase_courante, NUD_IPF_X_3.Value, NUD_IPF_Y_3.Value, NUD_IPF_Z_3.Value, PB_IPF_3)
    End Sub

    ''' <summary>
    ''' Draws one unit cell of the current phase into g, centred on (pos_X, pos_Y), sized from grsiz
    ''' and oriented by phi1, phi0 and phi2. Nothing is returned; the only output is what is painted
    ''' on g, which stays owned by the caller and is not disposed here. CB_draw_faces and RB_y_in_a
    ''' are read straight from the form, so their current state changes the drawing without being
    ''' passed in.
    ''' </summary>
    Public Sub drawunitcell_local_info(ByVal XXX As Integer, ByVal YYY As Integer, ByVal phi1 As Single, ByVal phi0 As Single, ByVal phi2 As Single, ByVal g As Graphics, ByVal grsiz As Single, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal tranparence As Integer, ByVal couleurtrait As Color)
        Dim Solidbrush_Face_teinte_rouge As New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        Dim Solidbrush_Face_teinte_verte As New SolidBrush(Color.FromArgb(255, 255, 0, 0))
        ' Every edge in both branches is drawn with this pen: its alpha is tranparence and its RGB
        ' comes from couleurtrait. tranparence must lie in 0–255, or Color.FromArgb throws before
        ' anything is drawn.
        Dim Pen_liaison_noire_epaisse_2 As New Pen(Color.FromArgb(tranparence, couleurtrait.R, couleurtrait.G, couleurtrait.B), 2)
        Dim Pen_liaison_noire_epaisse_L_2 As New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim Pen_liaison_noire_epaisse_R_2 As New Pen(Color.FromArgb(255, 255, 0, 0), 2)
        ' The 40 default is overwritten in both branches: grsiz*2/3 for the hexagon side, and
        ' grsiz for the parallelepiped scale.
        Dim sideLength As Single = 40
        Dim sol As String = la_phase_courante.SystemCrist

        ' Any SystemCrist value other than "Hexagonal" goes to the parallelepiped branch, which
        ' builds the cell from all six lattice parameters.
        If sol = "Hexagonal" Then
            ' Side a is two thirds of grsiz and c keeps the phase's c/a ratio. For example, grsiz
            ' 60 and c/a 1.6 give a hexagon side of 40 and a prism height of 64.
            sideLength = grsiz * 2 / 3
            Dim sideLength_a As Single = sideLength
            Dim sideLength_c As Single = la_phase_courante.latt_c / la_phase_courante.latt_a * sideLength_a

            ' Distance from the hexagon centre to a flat side, about 34.64 for a side of 40. With
            ' corners at ±a on one axis and (±a/2, ±height) elsewhere, every neighbouring pair of
            ' corners is a apart, so the hexagon is regular.
            Dim height As Single = CSng(Math.Sqrt(3) * sideLength_a / 2)

            ' Twelve corners centred on the origin. Indices 0–5 walk round the hexagon at Z =
            ' -c/2, and 6–11 repeat the same in-plane positions at Z = +c/2, so corner k+6 sits
            ' directly above corner k. The face tables below rely on that pairing.
            Dim Allcornersglobal_dir_r(11) As vecteur

            ' With RB_y_in_a checked, corners 2, 5, 8 and 11 lie on the X axis and edge 0–1 runs
            ' parallel to X.
            If RB_y_in_a.Checked Then
                Allcornersglobal_dir_r(0).X = -sideLength_a / 2
                Allcornersglobal_dir_r(0).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(0).Y = -height
                Allcornersglobal_dir_r(1).X = sideLength_a / 2
                Allcornersglobal_dir_r(1).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(1).Y = -height
                Allcornersglobal_dir_r(2).X = sideLength_a
                Allcornersglobal_dir_r(2).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(2).Y = 0
                Allcornersglobal_dir_r(3).X = sideLength_a / 2
                Allcornersglobal_dir_r(3).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(3).Y = height
                Allcornersglobal_dir_r(4).X = -sideLength_a / 2
                Allcornersglobal_dir_r(4).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(4).Y = height
                Allcornersglobal_dir_r(5).X = -sideLength_a
                Allcornersglobal_dir_r(5).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(5).Y = 0

                Allcornersglobal_dir_r(6).X = -sideLength_a / 2
                Allcornersglobal_dir_r(6).Z = sideLength_c / 2
                Allcornersglobal_dir_r(6).Y = -height
                Allcornersglobal_dir_r(7).X = sideLength_a / 2
                Allcornersglobal_dir_r(7).Z = sideLength_c / 2
                Allcornersglobal_dir_r(7).Y = -height
                Allcornersglobal_dir_r(8).X = sideLength_a
                Allcornersglobal_dir_r(8).Z = sideLength_c / 2
                Allcornersglobal_dir_r(8).Y = 0
                Allcornersglobal_dir_r(9).X = sideLength_a / 2
                Allcornersglobal_dir_r(9).Z = sideLength_c / 2
                Allcornersglobal_dir_r(9).Y = height
                Allcornersglobal_dir_r(10).X = -sideLength_a / 2
                Allcornersglobal_dir_r(10).Z = sideLength_c / 2
                Allcornersglobal_dir_r(10).Y = height
                Allcornersglobal_dir_r(11).X = -sideLength_a
                Allcornersglobal_dir_r(11).Z = sideLength_c / 2
                Allcornersglobal_dir_r(11).Y = 0
            Else
                Allcornersglobal_dir_r(0).Y = -sideLength_a / 2
                Allcornersglobal_dir_r(0).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(0).X = -height
                Allcornersglobal_dir_r(1).Y = sideLength_a / 2
                Allcornersglobal_dir_r(1).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(1).X = -height
                Allcornersglobal_dir_r(2).Y = sideLength_a
                Allcornersglobal_dir_r(2).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(2).X = 0
                Allcornersglobal_dir_r(3).Y = sideLength_a / 2
                Allcornersglobal_dir_r(3).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(3).X = height
                Allcornersglobal_dir_r(4).Y = -sideLength_a / 2
                Allcornersglobal_dir_r(4).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(4).X = height
                Allcornersglobal_dir_r(5).Y = -sideLength_a
                Allcornersglobal_dir_r(5).Z = -sideLength_c / 2
                Allcornersglobal_dir_r(5).X = 0

                Allcornersglobal_dir_r(6).Y = -sideLength_a / 2
                Allcornersglobal_dir_r(6).Z = sideLength_c / 2
                Allcornersglobal_dir_r(6).X = -height
                Allcornersglobal_dir_r(7).Y = sideLength_a / 2
                Allcornersglobal_dir_r(7).Z = sideLength_c / 2
                Allcornersglobal_dir_r(7).X = -height
                Allcornersglobal_dir_r(8).Y = sideLength_a
                Allcornersglobal_dir_r(8).Z = sideLength_c / 2
                Allcornersglobal_dir_r(8).X = 0
                Allcornersglobal_dir_r(9).Y = sideLength_a / 2
                Allcornersglobal_dir_r(9).Z = sideLength_c / 2
                Allcornersglobal_dir_r(9).X = height
                Allcornersglobal_dir_r(10).Y = -sideLength_a / 2
                Allcornersglobal_dir_r(10).Z = sideLength_c / 2
                Allcornersglobal_dir_r(10).X = height
                Allcornersglobal_dir_r(11).Y = -sideLength_a
                Allcornersglobal_dir_r(11).Z = sideLength_c / 2
                Allcornersglobal_dir_r(11).X = 0
            End If

            ' EULER builds the orientation matrix from the three given angles, in the order phi1,
            ' phi0, phi2. The blocks that follow only re-express it in other frames before any
            ' corner is touched.
            Dim mat_rot_g1 As Array
            mat_rot_g1 = EULER(phi1, phi0, phi2)
            Dim mat_rot_Disp_frame_tempo(2, 2) As Single
            Dim MatRotDisp_frame As Array
            Dim mat_rot_Disp_frame(8) As Single
            'attention Bunge Euler
            'redressement
            Dim Phi1_frame As Single = 0
            Dim Phi As Single = 0
            Dim Phi2_frame As Single = 0
            ' Each block replaces mat_rot_g1 by transpose(T)·mat_rot_g1·T. Here T comes from
            ' EULER1D with the frame angles, is passed through clean_mat_rot with tolerance
            ' 0.000001, and is reshaped to 3×3. The blocks run in sequence, so their order fixes
            ' the final matrix.
            mat_rot_Disp_frame_tempo = mat1D_to_mat2D(clean_mat_rot(EULER1D(Phi1_frame, Phi, Phi2_frame), 0.000001))
            MatRotDisp_frame = matmul(mat_rot_g1, mat_rot_Disp_frame_tempo, 2)
            mat_rot_g1 = matmul(mattrans(mat_rot_Disp_frame_tempo, 2), MatRotDisp_frame, 2)

            Phi1_frame = 0
            Phi = 0
            Phi2_frame = 0
            mat_rot_Disp_frame_tempo = mat1D_to_mat2D(clean_mat_rot(EULER1D(Phi1_frame, Phi, Phi2_frame), 0.000001))
            MatRotDisp_frame = matmul(mat_rot_g1, mat_rot_Disp_frame_tempo, 2)
            mat_rot_g1 = matmul(mattrans(mat_rot_Disp_frame_tempo, 2), MatRotDisp_frame, 2)

            Phi1_frame = 0
            ' The third change of frame uses Phi = π with both other frame angles at zero. The
            ' parallelepiped branch applies the same π step after a single all-zero block.
            Phi = CSng(Math.PI)
            Phi2_frame = 0
            mat_rot_Disp_frame_tempo = mat1D_to_mat2D(clean_mat_rot(EULER1D(Phi1_frame, Phi, Phi2_frame), 0.000001))
            MatRotDisp_frame = matmul(mat_rot_g1, mat_rot_Disp_frame_tempo, 2)
            mat_rot_g1 = matmul(mattrans(mat_rot_Disp_frame_tempo, 2), MatRotDisp_frame, 2)

            Dim MatRotDisp_unit_Frame(2, 2) As Single
            ' mat_rot_frame is read from outside this method and reshaped by mat1D_to_mat2D into F
            ' for a last change of frame: mat_rot_g11 = transpose(F)·g1·F. Changing mat_rot_frame
            ' elsewhere therefore changes the orientation of every cell drawn afterwards.
            MatRotDisp_unit_Frame = mat1D_to_mat2D(mat_rot_frame)
            Dim MatRotDisp_unit_Frame_final As Array
            Dim mat_rot_g11 As Array
            MatRotDisp_unit_Frame_final = matmul(mat_rot_g1, MatRotDisp_unit_Frame, 2)
            mat_rot_g11 = matmul(mattrans(MatRotDisp_unit_Frame, 2), MatRotDisp_unit_Frame_final, 2)

            ' All 12 corners go through RotVECT with the same combined matrix mat_rot_g11. The
            ' coordinates are replaced in place, so the unrotated layout is gone after this loop.
            For n = 0 To 11
                Allcornersglobal_dir_r(n) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(n))
            Next

            ' flatrotationangle is 0, so the Z terms in the projection vanish. Each screen point
            ' is simply the rotated X and Y, an orthographic view along Z.
            Dim flatrotationangle As Single = 0
            Dim twoDPoints(11) As PointF
            ' Each screen point is the rotated X/Y shifted by pos minus sideLength/2. The
            ' recentring below cancels that shift, leaving final point = rotated X/Y −
            ' bounding-box centre + pos, so only the rotated shape decides the drawing.
            For n = 0 To 11
                twoDPoints(n) = New PointF(
                    -(flatrotationangle) * Allcornersglobal_dir_r(n).Z + Allcornersglobal_dir_r(n).X - sideLength / 2 + pos_X,
                    -(flatrotationangle) * Allcornersglobal_dir_r(n).Z + Allcornersglobal_dir_r(n).Y - sideLength / 2 + pos_Y)
            Next

            ' Bounding-box search over the projected points. The ±200000 starting values assume
            ' every coordinate lies inside that range.
            Dim minx As Single = 200000
            Dim miny As Single = 200000
            Dim maxx As Single = -200000
            Dim maxy As Single = -200000

            For n = 0 To 11
                If twoDPoints(n).X < minx Then minx = twoDPoints(n).X
                If twoDPoints(n).Y < miny Then miny = twoDPoints(n).Y
                If twoDPoints(n).X > maxx Then maxx = twoDPoints(n).X
                If twoDPoints(n).Y > maxy Then maxy = twoDPoints(n).Y
            Next

            ' Centre of the bounding box; for example, X from 30 to 110 gives 70.
            Dim cent_pos_x As Single = minx + (maxx - minx) / 2
            Dim cent_pos_y As Single = miny + (maxy - miny) / 2

            ' Moves the bounding-box centre onto (pos_X, pos_Y). With the numbers above and pos_X
            ' 100, every X gains 30 and the box spans 60 to 140, whatever the orientation.
            For n = 0 To 11
                twoDPoints(n).X = twoDPoints(n).X + pos_X - cent_pos_x
                twoDPoints(n).Y = twoDPoints(n).Y + pos_Y - cent_pos_y
            Next

            'determination du voisou coins inferieurs petit z
            Dim coin_a_supprimer_local_value_temp As Single = 200000000
            coin_a_supprimer_local_value_temp = 2000000

            ' Finds the corner with the lowest rotated Z. The strict < keeps the first index on
            ' ties, and r stays 0 if no Z is below 2000000.
            Dim r As Integer
            For n = 0 To 11
                If Allcornersglobal_dir_r(n).Z < coin_a_supprimer_local_value_temp Then
                    coin_a_supprimer_local_value_temp = Allcornersglobal_dir_r(n).Z
                    r = n
                End If
            Next

            ' The lowest corner's Z is overwritten with the 2000000 sentinel, so the scan over its
            ' own ring (0–5 if r < 6, else 6–11) yields the next-lowest Z in that ring. The
            ' overwrite happens after twoDPoints was filled, so the drawn positions do not change.
            If r < 6 Then
                coin_a_supprimer_local_value_temp = 2000000
                Allcornersglobal_dir_r(r).Z = 2000000
                For n = 0 To 5
                    If Allcornersglobal_dir_r(n).Z < coin_a_supprimer_local_value_temp Then
                        coin_a_supprimer_local_value_temp = Allcornersglobal_dir_r(n).Z
                    End If
                Next
            Else
                coin_a_supprimer_local_value_temp = 2000000
                Allcornersglobal_dir_r(r).Z = 2000000
                For n = 6 To 11
                    If Allcornersglobal_dir_r(n).Z < coin_a_supprimer_local_value_temp Then
                        coin_a_supprimer_local_value_temp = Allcornersglobal_dir_r(n).Z
                    End If
                Next
            End If

            Dim A_draw(8) As List(Of PointF)

            'tri des coin pour definir les coins qui sont sur les face a colorier

            'face avant
            Dim frontface(3) As PointF
            'face arriere
            Dim backface(3) As PointF
            'face gauche
            Dim leftface(3) As PointF
            'face droite
            Dim rightface(3) As PointF
            'face haut
            Dim topface(3) As PointF
            'face basse
            Dim bottomface(3) As PointF

            ' Despite their names, these six quads are the prism's six lateral rectangles. Quad k
            ' joins bottom-ring edge k→k+1 to top-ring corners k+7 and k+6: front is k=1, left
            ' k=0, back k=5 (wrapping 5→0 and 11→6), right k=4, top k=3 and bottom k=2. The
            ' hexagonal caps are filled separately.
            frontface(0) = twoDPoints(1)
            frontface(1) = twoDPoints(2)
            frontface(2) = twoDPoints(8)
            frontface(3) = twoDPoints(7)
            leftface(0) = twoDPoints(0)
            leftface(1) = twoDPoints(1)
            leftface(2) = twoDPoints(7)
            leftface(3) = twoDPoints(6)
            backface(0) = twoDPoints(5)
            backface(1) = twoDPoints(0)
            backface(2) = twoDPoints(6)
            backface(3) = twoDPoints(11)
            rightface(0) = twoDPoints(4)
            rightface(1) = twoDPoints(5)
            rightface(2) = twoDPoints(11)
            rightface(3) = twoDPoints(10)
            topface(0) = twoDPoints(3)
            topface(1) = twoDPoints(4)
            topface(2) = twoDPoints(10)
            topface(3) = twoDPoints(9)
            bottomface(0) = twoDPoints(2)
            bottomface(1) = twoDPoints(3)
            bottomface(2) = twoDPoints(9)
            bottomface(3) = twoDPoints(8)

            ' Faces are filled in DodgerBlue at alpha 128 and painted before any edge, so the
            ' outlines land on top. Translucent fills blend, so areas covered by several faces
            ' appear more strongly tinted.
            If CB_draw_faces.Checked = True Then
                Dim SplidBrushApha As Color = Color.FromArgb(128, Color.DodgerBlue)
                Dim faceBrush As New SolidBrush(SplidBrushApha)

                ' Draw the cube's six faces.
                Dim facepoints(3) As PointF

                facepoints(0) = frontface(0)
                facepoints(1) = frontface(1)
                facepoints(2) = frontface(2)
                facepoints(3) = frontface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = leftface(0)
                facepoints(1) = leftface(1)
                facepoints(2) = leftface(2)
                facepoints(3) = leftface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = backface(0)
                facepoints(1) = backface(1)
                facepoints(2) = backface(2)
                facepoints(3) = backface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = rightface(0)
                facepoints(1) = rightface(1)
                facepoints(2) = rightface(2)
                facepoints(3) = rightface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = topface(0)
                facepoints(1) = topface(1)
                facepoints(2) = topface(2)
                facepoints(3) = topface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = bottomface(0)
                facepoints(1) = bottomface(1)
                facepoints(2) = bottomface(2)
                facepoints(3) = bottomface(3)
                g.FillPolygon(faceBrush, facepoints)

                ' The two hexagonal caps, ring 0–5 and ring 6–11, are filled as six-point polygons
                ' with the same brush. The brush is disposed straight after, because a new one is
                ' created on every call.
                Dim allfacepoints(5) As PointF
                allfacepoints(0) = twoDPoints(0)
                allfacepoints(1) = twoDPoints(1)
                allfacepoints(2) = twoDPoints(2)
                allfacepoints(3) = twoDPoints(3)
                allfacepoints(4) = twoDPoints(4)
                allfacepoints(5) = twoDPoints(5)
                g.FillPolygon(faceBrush, allfacepoints)
                allfacepoints(0) = twoDPoints(6)
                allfacepoints(1) = twoDPoints(7)
                allfacepoints(2) = twoDPoints(8)
                allfacepoints(3) = twoDPoints(9)
                allfacepoints(4) = twoDPoints(10)
                allfacepoints(5) = twoDPoints(11)
                g.FillPolygon(faceBrush, allfacepoints)
                faceBrush.Dispose()
            End If

            Dim draw_face1(4) As Boolean, draw_face2(4) As Boolean, draw_face3(4) As Boolean
            Dim draw_face4(4) As Boolean, draw_face5(4) As Boolean, draw_face6(4) As Boolean

            ' Flag n marks corner n of a face as drawable, and an edge is drawn only when both its
            ' end flags are True. All start True, and in this branch nothing clears them.
            For n = 0 To 3
                draw_face1(n) = True
                draw_face2(n) = True
                draw_face3(n) = True
                draw_face4(n) = True
                draw_face5(n) = True
                draw_face6(n) = True

            Next

            If CB_draw_faces.Checked = True Then
                'la derniere face ne doit pas etre dessine si elle fait face a l'observateur
                'trouvons la face qui l'est 
            End If

            ' Each quad emits its four edges, so the prism's 18 edges come from 24 DrawLine calls.
            ' Each cap edge is drawn once, and each of the six vertical edges is shared by two
            ' neighbouring quads and drawn twice.
            If (draw_face1(0) = True And draw_face1(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(0), frontface(1))
            If (draw_face1(1) = True And draw_face1(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(1), frontface(2))
            If (draw_face1(2) = True And draw_face1(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(2), frontface(3))
            If (draw_face1(3) = True And draw_face1(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(3), frontface(0))

            If (draw_face2(0) = True And draw_face2(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(0), leftface(1))
            If (draw_face2(1) = True And draw_face2(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(1), leftface(2))
            If (draw_face2(2) = True And draw_face2(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(2), leftface(3))
            If (draw_face2(3) = True And draw_face2(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(3), leftface(0))

            If (draw_face3(0) = True And draw_face3(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(0), backface(1))
            If (draw_face3(1) = True And draw_face3(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(1), backface(2))
            If (draw_face3(2) = True And draw_face3(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(2), backface(3))
            If (draw_face3(3) = True And draw_face3(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(3), backface(0))

            If (draw_face4(0) = True And draw_face4(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(0), rightface(1))
            If (draw_face4(1) = True And draw_face4(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(1), rightface(2))
            If (draw_face4(2) = True And draw_face4(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(2), rightface(3))
            If (draw_face4(3) = True And draw_face4(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(3), rightface(0))

            If (draw_face5(0) = True And draw_face5(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(0), topface(1))
            If (draw_face5(1) = True And draw_face5(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(1), topface(2))
            If (draw_face5(2) = True And draw_face5(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(2), topface(3))
            If (draw_face5(3) = True And draw_face5(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(3), topface(0))

            If (draw_face6(0) = True And draw_face6(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(0), bottomface(1))
            If (draw_face6(1) = True And draw_face6(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(1), bottomface(2))
            If (draw_face6(2) = True And draw_face6(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(2), bottomface(3))
            If (draw_face6(3) = True And draw_face6(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(3), bottomface(0))


        Else

            Dim a_draw(5) As List(Of PointF)

            'tri des coin pour definir les coins qui sont sur les face a colorier

            'face avant
            Dim frontface(3) As PointF
            'face arriere
            Dim backface(3) As PointF
            'face gauche
            Dim leftface(3) As PointF
            'face droite
            Dim rightface(3) As PointF
            'face haut
            Dim topface(3) As PointF
            'face basse
            Dim bottomface(3) As PointF


            ' The parallelepiped is built from the phase's three lattice lengths and three angles;
            ' the angles are treated as degrees below.
            Dim a, b, c, al, be, ga As Single
            a = la_phase_courante.latt_a
            b = la_phase_courante.Latt_b
            c = la_phase_courante.latt_c
            al = la_phase_courante.latt_al
            be = la_phase_courante.latt_be
            ga = la_phase_courante.latt_ga

            sideLength = grsiz
            Dim ratio As Single
            ' Lengths are divided by the longest one, so the biggest edge equals sideLength
            ' (grsiz). For example, a = 4, b = 5, c = 10 become 0.4, 0.5 and 1. If all three
            ' lengths are 0, the Single divisions give NaN and so do the corner coordinates.
            ratio = a
            ratio = Math.Max(ratio, b)
            ratio = Math.Max(ratio, c)

            a = a / ratio
            b = b / ratio
            c = c / ratio

            'transformation manuelle 
            Dim inter_ang As Single
            ' Swaps b with c and be with ga, so vector n2 below is built from the phase's c and n3
            ' from its b. Because be (angle a–c) and ga (angle a–b) are swapped along with the
            ' lengths, each angle still pairs with the edges it lies between.
            inter_ang = b
            b = c
            c = inter_ang
            inter_ang = be
            be = ga
            ga = inter_ang

            ' Angles in degrees are converted to radians; the cosines and sines are stored as
            ' Single.
            Dim ca As Single = Math.Cos(al * Math.PI / 180)
            Dim cb As Single = Math.Cos(be * Math.PI / 180)
            Dim cc As Single = Math.Cos(ga * Math.PI / 180)

            Dim sa As Single = Math.Sin(al * Math.PI / 180)
            Dim sb As Single = Math.Sin(be * Math.PI / 180)
            Dim sc As Single = Math.Sin(ga * Math.PI / 180)

            'z vers le haut
            'X vers l'arriere
            'y vers la droite

            Dim n1xp As Single, n1yp As Single, n1zp As Single
            ' Edge vector n1 lies along X with length a·sideLength.
            n1xp = a * sideLength
            n1yp = 0
            n1zp = 0

            Dim n2xp As Single, n2yp As Single, n2zp As Single
            ' n2 lies in the XY plane at angle ga from n1, with zero Z. For example, ga = 100°
            ' gives the direction (-0.174, 0.985, 0).
            n2xp = b * cc * sideLength
            n2yp = b * sc * sideLength
            n2zp = 0

            Dim n3xp As Single, n3yp As Single, n3zp As Single
            ' n3 takes its X from cos be and its Y from (cos al − cos be·cos ga)/sin ga, and the
            ' remainder goes into Z. Worked: a=5, b=6, c=7, β=100°, others 90°. After scaling and
            ' swapping, c ≈ 0.857 and n3 = (0, 0, 0.857·sideLength) points straight up, while n2 =
            ' (cos100°, sin100°, 0)·sideLength.
            n3xp = c * cb * sideLength
            n3yp = c * (ca - cb * cc) / sc * sideLength
            ' The square-root argument equals 1 − cos²al − cos²be − cos²ga + 2·cos al·cos be·cos
            ' ga. Angle sets that cannot close a cell make it negative, so Math.Sqrt returns NaN.
            ' A ga of 0° or 180° makes sc zero, which gives non-finite values.
            n3zp = c * Math.Sqrt(sc * sc - ca * ca - cb * cb + 2 * ca * cb * cc) / sc * sideLength

            ' remplissage 3D
            Dim Allcornersglobal_dir_r(7) As vecteur
            ' Corners: 0 at the origin, 1 = n1, 2 = n1+n3, 3 = n3, 4 = n2, 5 = n1+n2, 6 =
            ' n1+n2+n3, 7 = n2+n3. Corners 0–3 are the n1/n3 face through the origin, and 4–7 are
            ' that face shifted by n2.
            Allcornersglobal_dir_r(0).X = 0
            Allcornersglobal_dir_r(0).Y = 0
            Allcornersglobal_dir_r(0).Z = 0
            Allcornersglobal_dir_r(1).X = n1xp
            Allcornersglobal_dir_r(1).Y = n1yp
            Allcornersglobal_dir_r(1).Z = n1zp
            Allcornersglobal_dir_r(2).X = n1xp + n3xp
            Allcornersglobal_dir_r(2).Y = n1yp + n3yp
            Allcornersglobal_dir_r(2).Z = n1zp + n3zp
            Allcornersglobal_dir_r(3).X = n3xp
            Allcornersglobal_dir_r(3).Y = n3yp
            Allcornersglobal_dir_r(3).Z = n3zp

            Allcornersglobal_dir_r(4).X = n2xp
            Allcornersglobal_dir_r(4).Y = n2yp
            Allcornersglobal_dir_r(4).Z = n2zp
            Allcornersglobal_dir_r(5).X = n1xp + n2xp
            Allcornersglobal_dir_r(5).Y = n1yp + n2yp
            Allcornersglobal_dir_r(5).Z = n1zp + n2zp
            Allcornersglobal_dir_r(6).X = n1xp + n2xp + n3xp
            Allcornersglobal_dir_r(6).Y = n1yp + n2yp + n3yp
            Allcornersglobal_dir_r(6).Z = n1zp + n2zp + n3zp
            Allcornersglobal_dir_r(7).X = n2xp + n3xp
            Allcornersglobal_dir_r(7).Y = n2yp + n3yp
            Allcornersglobal_dir_r(7).Z = n2zp + n3zp

            Dim mat_rot_g1 As Array
            ' Same orientation pipeline as the hexagonal branch, but with two frame blocks: one
            ' all-zero, then one with Phi = π.
            mat_rot_g1 = EULER(phi1, phi0, phi2)

            Dim mat_rot_Disp_frame_tempo(2, 2) As Single
            Dim MatRotDisp_frame As Array
            Dim mat_rot_Disp_frame(8) As Single

            'redressement des grains pour ne pavoir qu'une rotation de phi1 phi etphi2

            'attention Bunge Euler(gamma)
            'redressement
            Dim Phi1_frame As Single = 0
            Dim Phi As Single = 0
            Dim Phi2_frame As Single = 0
            mat_rot_Disp_frame_tempo = mat1D_to_mat2D(clean_mat_rot(EULER1D(Phi1_frame, Phi, Phi2_frame), 0.000001))
            MatRotDisp_frame = matmul(mat_rot_g1, mat_rot_Disp_frame_tempo, 2)
            mat_rot_g1 = matmul(mattrans(mat_rot_Disp_frame_tempo, 2), MatRotDisp_frame, 2)

            Phi1_frame = 0
            Phi = CSng(Math.PI)
            Phi2_frame = 0
            mat_rot_Disp_frame_tempo = mat1D_to_mat2D(clean_mat_rot(EULER1D(Phi1_frame, Phi, Phi2_frame), 0.000001))
            MatRotDisp_frame = matmul(mat_rot_g1, mat_rot_Disp_frame_tempo, 2)
            mat_rot_g1 = matmul(mattrans(mat_rot_Disp_frame_tempo, 2), MatRotDisp_frame, 2)


            'passage du maillage sur l'orientation de la phase
            Dim MatRotDisp_unit_Frame(2, 2) As Single
            ' Final change of frame by mat_rot_frame, exactly as for the hexagon: mat_rot_g11 =
            ' transpose(F)·g1·F.
            MatRotDisp_unit_Frame = mat1D_to_mat2D(mat_rot_frame)
            Dim MatRotDisp_unit_Frame_final As Array
            Dim mat_rot_g11 As Array
            MatRotDisp_unit_Frame_final = matmul(mat_rot_g1, MatRotDisp_unit_Frame, 2)
            mat_rot_g11 = matmul(mattrans(MatRotDisp_unit_Frame, 2), MatRotDisp_unit_Frame_final, 2)

            ' All eight corners are replaced by their RotVECT images. Both the 2D projection and
            ' the hidden-corner Z comparison read these rotated values.
            Allcornersglobal_dir_r(0) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(0))
            Allcornersglobal_dir_r(1) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(1))
            Allcornersglobal_dir_r(2) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(2))
            Allcornersglobal_dir_r(3) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(3))

            Allcornersglobal_dir_r(4) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(4))
            Allcornersglobal_dir_r(5) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(5))
            Allcornersglobal_dir_r(6) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(6))
            Allcornersglobal_dir_r(7) = RotVECT(mat_rot_g11, Allcornersglobal_dir_r(7))

            Dim flatrotationangle As Single = 0

            Dim twoDPoints(7) As PointF
            ' Same orthographic projection as in the hexagonal branch. Only rotated X and Y count,
            ' and the sideLength/2 and pos offsets are undone by the recentring.
            twoDPoints(0) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(0).Z + Allcornersglobal_dir_r(0).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(0).Z + Allcornersglobal_dir_r(0).Y - sideLength / 2 + pos_Y)
            twoDPoints(1) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(1).Z + Allcornersglobal_dir_r(1).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(1).Z + Allcornersglobal_dir_r(1).Y - sideLength / 2 + pos_Y)
            twoDPoints(2) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(2).Z + Allcornersglobal_dir_r(2).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(2).Z + Allcornersglobal_dir_r(2).Y - sideLength / 2 + pos_Y)
            twoDPoints(3) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(3).Z + Allcornersglobal_dir_r(3).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(3).Z + Allcornersglobal_dir_r(3).Y - sideLength / 2 + pos_Y)
            twoDPoints(4) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(4).Z + Allcornersglobal_dir_r(4).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(4).Z + Allcornersglobal_dir_r(4).Y - sideLength / 2 + pos_Y)
            twoDPoints(5) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(5).Z + Allcornersglobal_dir_r(5).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(5).Z + Allcornersglobal_dir_r(5).Y - sideLength / 2 + pos_Y)
            twoDPoints(6) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(6).Z + Allcornersglobal_dir_r(6).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(6).Z + Allcornersglobal_dir_r(6).Y - sideLength / 2 + pos_Y)
            twoDPoints(7) = New PointF(
                -(flatrotationangle) * Allcornersglobal_dir_r(7).Z + Allcornersglobal_dir_r(7).X - sideLength / 2 + pos_X,
                -(flatrotationangle) * Allcornersglobal_dir_r(7).Z + Allcornersglobal_dir_r(7).Y - sideLength / 2 + pos_Y)

            'centrer le polygone
            Dim minx As Single = 200000
            Dim miny As Single = 200000
            Dim maxx As Single = -200000
            Dim maxy As Single = -200000

            ' Bounding box of the eight projected corners, used to put its centre on (pos_X,
            ' pos_Y). A cube seen face-on, for example, ends up with its square centred exactly
            ' there.
            For n = 0 To 7
                If twoDPoints(n).X < minx Then minx = twoDPoints(n).X
                If twoDPoints(n).Y < miny Then miny = twoDPoints(n).Y
                If twoDPoints(n).X > maxx Then maxx = twoDPoints(n).X
                If twoDPoints(n).Y > maxy Then maxy = twoDPoints(n).Y
            Next

            Dim cent_pos_x As Single = minx + (maxx - minx) / 2
            Dim cent_pos_y As Single = miny + (maxy - miny) / 2

            For n = 0 To 7
                twoDPoints(n).X = twoDPoints(n).X + pos_X - cent_pos_x
                twoDPoints(n).Y = twoDPoints(n).Y + pos_Y - cent_pos_y
            Next

            'determination du voisin de k parmi les 8 sommets en terme de distance
            Dim coin_a_supprimer_local_value_temp As Single = 200000000
            ' Every entry of coin_plus_proche_valeur starts at zero, which the accumulation below
            ' depends on. coin_a_cacher ends up holding the corner whose bottom-face edges may be
            ' suppressed.
            Dim coin_plus_proche(7) As Boolean, coin_plus_petit_z(7) As Integer, coin_plus_proche_valeur(7) As Single
            Dim coin_plus_proche_index As Integer
            Dim last_to_draw As Integer
            Dim coin_a_cacher As Integer
            For kk = 0 To 7
                'trouver les coin le plus proche de A-B-C-D-E-F-G-H
                For kkkk = 0 To 7
                    ' Sums the 2D distances from corner kk to all eight corners and divides by 7.
                    ' The self-distance is 0, so the result is the mean distance to the other
                    ' seven. A corner projected inside the outline scores low; for a cube seen
                    ' along a body diagonal, the two corners on that diagonal land on the centre
                    ' and tie.
                    coin_plus_proche_valeur(kk) = coin_plus_proche_valeur(kk) + Math.Sqrt((twoDPoints(kk).X - twoDPoints(kkkk).X) ^ 2 + (twoDPoints(kk).Y - twoDPoints(kkkk).Y) ^ 2) / 7
                Next
            Next
            'determination du voisin plus proche de k parmi les 8 sommets
            For kk = 0 To 7
                'trouver les coin le plus proche de A-B-C-D-E-F-G-H
                If coin_plus_proche_valeur(kk) < coin_a_supprimer_local_value_temp Then
                    ' Keeps the corner with the smallest mean distance; the strict < keeps the
                    ' lower index on a tie.
                    coin_a_supprimer_local_value_temp = coin_plus_proche_valeur(kk)
                    coin_plus_proche_index = kk
                End If
            Next

            'determination du voisin de k parmi les 8 sommets en terme de distance
            coin_plus_proche_valeur(coin_plus_proche_index) = 20000000
            ' The first pick is parked at 20000000, so this second pass (threshold 2000000)
            ' returns the next-smallest mean distance as last_to_draw. If no mean distance is
            ' below 2000000, last_to_draw stays 0.
            coin_a_supprimer_local_value_temp = 2000000
            'determination du voisin plus proche de k parmi les 8 sommets
            For kk = 0 To 7
                'trouver les coin le plus proche de A-B-C-D-E-F-G-H
                If coin_plus_proche_valeur(kk) < coin_a_supprimer_local_value_temp Then
                    coin_a_supprimer_local_value_temp = coin_plus_proche_valeur(kk)
                    last_to_draw = kk
                End If
            Next

            'comparer le dernier sommet calcule et le plus proche des 7 autres
            If (Allcornersglobal_dir_r(coin_plus_proche_index).Z < Allcornersglobal_dir_r(last_to_draw).Z) Then
                ' Of the two most central corners, the one with the smaller rotated Z becomes
                ' coin_a_cacher. When the Z values are equal, last_to_draw is chosen.
                coin_a_cacher = coin_plus_proche_index
            Else
                coin_a_cacher = last_to_draw
            End If

            'definir un parrallepede 3D
            frontface(0) = twoDPoints(1)
            ' Face quads by corner index. Front 1,2,6,5 and back 0,3,7,4 are opposite across n1;
            ' left 6,2,3,7 and right 0,4,5,1 across n3; top 4,5,6,7 and bottom 0,1,2,3 across n2.
            ' The names need not match the side seen on screen.
            frontface(1) = twoDPoints(2)
            frontface(2) = twoDPoints(6)
            frontface(3) = twoDPoints(5)
            leftface(0) = twoDPoints(6)
            leftface(1) = twoDPoints(2)
            leftface(2) = twoDPoints(3)
            leftface(3) = twoDPoints(7)
            backface(0) = twoDPoints(0)
            backface(1) = twoDPoints(3)
            backface(2) = twoDPoints(7)
            backface(3) = twoDPoints(4)
            rightface(0) = twoDPoints(0)
            rightface(1) = twoDPoints(4)
            rightface(2) = twoDPoints(5)
            rightface(3) = twoDPoints(1)
            topface(0) = twoDPoints(4)
            topface(1) = twoDPoints(5)
            topface(2) = twoDPoints(6)
            topface(3) = twoDPoints(7)
            bottomface(0) = twoDPoints(0)
            bottomface(1) = twoDPoints(1)
            bottomface(2) = twoDPoints(2)
            bottomface(3) = twoDPoints(3)

            ' Same translucent fill as the hexagon, covering six quads with no caps, and painted
            ' before the edges.
            If CB_draw_faces.Checked = True Then
                Dim SplidBrushApha As Color = Color.FromArgb(128, Color.DodgerBlue)
                Dim faceBrush As New SolidBrush(SplidBrushApha)

                ' Draw the cube's six faces.
                Dim facepoints(3) As PointF

                facepoints(0) = frontface(0)
                facepoints(1) = frontface(1)
                facepoints(2) = frontface(2)
                facepoints(3) = frontface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = leftface(0)
                facepoints(1) = leftface(1)
                facepoints(2) = leftface(2)
                facepoints(3) = leftface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = backface(0)
                facepoints(1) = backface(1)
                facepoints(2) = backface(2)
                facepoints(3) = backface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = rightface(0)
                facepoints(1) = rightface(1)
                facepoints(2) = rightface(2)
                facepoints(3) = rightface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = topface(0)
                facepoints(1) = topface(1)
                facepoints(2) = topface(2)
                facepoints(3) = topface(3)
                g.FillPolygon(faceBrush, facepoints)
                facepoints(0) = bottomface(0)
                facepoints(1) = bottomface(1)
                facepoints(2) = bottomface(2)
                facepoints(3) = bottomface(3)
                g.FillPolygon(faceBrush, facepoints)
                faceBrush.Dispose()
            End If

            Dim draw_face1(4) As Boolean, draw_face2(4) As Boolean, draw_face3(4) As Boolean, draw_face4(4) As Boolean, draw_face5(4) As Boolean, draw_face6(4) As Boolean
            ' Corner flags per face, all set to True first; an edge is drawn only when both of its
            ' end flags are True.
            For n = 0 To 3
                draw_face1(n) = True
                draw_face2(n) = True
                draw_face3(n) = True
                draw_face4(n) = True
                draw_face5(n) = True
                draw_face6(n) = True
            Next
            'la derniere face ne doit pas etre dessine si elle fait face a l'observateur
            'trouvons la face qui l'est 
            'ajout des differnets tests
            If CB_draw_faces.Checked = True Then
                ' Only when faces are filled: if coin_a_cacher is one of 0–3, the bottom face's
                ' flag for that corner is cleared, which skips the two bottom-face edges meeting
                ' there. For corners 4–7 nothing changes. The bottomface reassignments repeat the
                ' values set above.
                bottomface(0) = twoDPoints(0)
                If coin_a_cacher = 0 Then draw_face6(0) = False
                bottomface(1) = twoDPoints(1)
                If coin_a_cacher = 1 Then draw_face6(1) = False
                bottomface(2) = twoDPoints(2)
                If coin_a_cacher = 2 Then draw_face6(2) = False
                bottomface(3) = twoDPoints(3)
                If coin_a_cacher = 3 Then draw_face6(3) = False
            End If

            ' Each face emits its four edges subject to its own flags, so every parallelepiped
            ' edge is issued once by each of the two faces that share it.
            If (draw_face1(0) = True And draw_face1(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(0), frontface(1))
            If (draw_face1(1) = True And draw_face1(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(1), frontface(2))
            If (draw_face1(2) = True And draw_face1(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(2), frontface(3))
            If (draw_face1(3) = True And draw_face1(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, frontface(3), frontface(0))

            If (draw_face2(0) = True And draw_face2(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(0), leftface(1))
            If (draw_face2(1) = True And draw_face2(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(1), leftface(2))
            If (draw_face2(2) = True And draw_face2(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(2), leftface(3))
            If (draw_face2(3) = True And draw_face2(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, leftface(3), leftface(0))

            If (draw_face3(0) = True And draw_face3(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(0), backface(1))
            If (draw_face3(1) = True And draw_face3(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(1), backface(2))
            If (draw_face3(2) = True And draw_face3(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(2), backface(3))
            If (draw_face3(3) = True And draw_face3(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, backface(3), backface(0))

            If (draw_face4(0) = True And draw_face4(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(0), rightface(1))
            If (draw_face4(1) = True And draw_face4(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(1), rightface(2))
            If (draw_face4(2) = True And draw_face4(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(2), rightface(3))
            If (draw_face4(3) = True And draw_face4(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, rightface(3), rightface(0))

            If (draw_face5(0) = True And draw_face5(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(0), topface(1))
            If (draw_face5(1) = True And draw_face5(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(1), topface(2))
            If (draw_face5(2) = True And draw_face5(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(2), topface(3))
            If (draw_face5(3) = True And draw_face5(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, topface(3), topface(0))

            If (draw_face6(0) = True And draw_face6(1) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(0), bottomface(1))
            If (draw_face6(1) = True And draw_face6(2) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(1), bottomface(2))
            If (draw_face6(2) = True And draw_face6(3) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(2), bottomface(3))
            If (draw_face6(3) = True And draw_face6(0) = True) Then g.DrawLine(Pen_liaison_noire_epaisse_2, bottomface(3), bottomface(0))
        End If

        ' All brushes and pens created at the top are disposed after either branch; g belongs to
        ' the caller and is left open.
        Solidbrush_Face_teinte_rouge.Dispose()
        Solidbrush_Face_teinte_verte.Dispose()
        Pen_liaison_noire_epaisse_2.Dispose()
        Pen_liaison_noire_epaisse_L_2.Dispose()
        Pen_liaison_noire_epaisse_R_2.Dispose()

        ' Sets the form's cursor back to the default after drawing, whatever it was before the
        ' call.
        Me.Cursor = Cursors.Default
    End Sub

End Class

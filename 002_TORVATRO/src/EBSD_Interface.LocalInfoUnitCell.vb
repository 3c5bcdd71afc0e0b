' Draws one crystal unit cell as a 2-D wire frame, optionally with translucent faces, onto a
' Graphics surface that the caller supplies, as part of the EBSD_Interface form. The phase's
' crystal system picks the shape: a hexagonal prism sized by the c/a ratio, or otherwise a
' parallelepiped built from all six lattice parameters. In both cases the 3-D corners are rotated
' by a matrix built from the three Euler angles, a half turn about Y and the user frame. They are
' then projected by dropping Z and shifted so the drawing's bounding box is centred on the
' requested position. Face colour comes from the couleurIPF entry at (XXX, YYY) or from a form
' button, and edges use a pen whose alpha is the caller's transparency.
Imports NationalInstruments.DAQmx
Imports System.Management
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports Accord.Imaging
Imports System.Math

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Paints straight onto g without clearing it, so whatever the caller drew before stays
    ''' underneath. grsiz sets the drawn size: for the prism the a edge is two thirds of grsiz, and
    ''' otherwise the longest lattice edge equals grsiz. pos_X and pos_Y give the centre of the
    ''' drawing's bounding box, and tranparence (0 to 255) is the alpha of the edge pen. laphase
    ''' must name an entry of lo_EBSD.les_phases, because both branches read its lattice data.
    ''' </summary>
    Public Sub drawunitcell_local_info(XXX As Integer, YYY As Integer, phi1 As Single, phi0 As Single, phi2 As Single, laphase As String, g As Graphics, grsiz As Single, pos_X As Single, pos_Y As Single, tranparence As Integer) 'dessin du réf local d'orientation

        Dim indexface As Integer
        Dim t_image_width As Integer
        Dim t_image_heigth As Integer
        t_image_width = PictureBox1.BackgroundImage.Width
        t_image_heigth = PictureBox1.BackgroundImage.Height
        Dim myBrusholdshclu As New SolidBrush(Color.FromArgb(96, &HAD, &HFF, &H2F))
        Dim myBrusholdxyz1 As New SolidBrush(Color.FromArgb(255, &HFF, &H0, &H0))
        ' This is the only pen that draws edges. Its width comes from NUD_unitcell_line_thickness
        ' and its colour is GhostWhite with the caller's alpha, so tranparence = 0 hides every
        ' outline while the face fills are still painted.
        Dim myPenXYZ1 As New Pen(Color.FromArgb(tranparence, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), NUD_unitcell_line_thickness.Value)
        Dim myPenshclu As New Pen(Color.FromArgb(255, &HAD, &HFF, &H2F), 2)
        Dim myPenoldxyz1 As New Pen(Color.FromArgb(255, &HFF, &H0, &H0), 2)

        Dim taillegrain As Single = 40

        Dim choice As String
        ' SystemCrist decides the geometry. Only a value equal to "Hexagonal" takes the prism
        ' branch; every other value, cubic included, takes the general parallelepiped branch.
        choice = lo_EBSD.les_phases(laphase).SystemCrist

        If choice = "Hexagonal" Then
            ' The prism's a edge is two thirds of grsiz, and c is scaled by the phase's c/a ratio.
            ' For example, grsiz = 60 gives a = 40, and a ratio of 1.6 then gives c = 64.
            taillegrain = grsiz * 2 / 3
            Dim w_latt_a As Single
            Dim w_latt_c As Single

            w_latt_a = taillegrain
            w_latt_c = lo_EBSD.les_phases(laphase).latt_c / lo_EBSD.les_phases(laphase).latt_a * w_latt_a
            Dim w_vec() As vecteur
            Dim w1 As Single

            ' w1 is sqrt(3)/2 times a, the distance from the hexagon's centre to the middle of an
            ' edge. For a = 40 it is about 34.64, so the hexagon spans 80 between opposite corners
            ' and about 69.3 between opposite flat sides.
            w1 = System.Math.Sqrt(3) * w_latt_a / 2
            ' There are twelve corners. Indices 0 to 5 go round the bottom hexagon at Z = -c/2,
            ' and 6 to 11 go round the top one at Z = +c/2, with corner i+6 directly above corner
            ' i. The face lists below depend on this numbering, so both branches of the If must
            ' keep it.
            ReDim w_vec(11)
            ' The radio button only changes how the hexagon sits in its plane. When it is checked,
            ' corners 2, 5, 8 and 11 lie on the X axis and edges 0-1 and 3-4 run parallel to X.
            ' Otherwise every corner has X and Y swapped, which gives the same outline turned by
            ' 90 degrees, with those corners on the Y axis.
            If RB_y_in_a.Checked Then


                w_vec(0).X = -w_latt_a / 2
                w_vec(0).Z = -w_latt_c / 2
                w_vec(0).Y = -w1

                w_vec(1).X = w_latt_a / 2
                w_vec(1).Z = -w_latt_c / 2
                w_vec(1).Y = -w1

                w_vec(2).X = w_latt_a
                w_vec(2).Z = -w_latt_c / 2
                w_vec(2).Y = 0

                w_vec(3).X = w_latt_a / 2
                w_vec(3).Z = -w_latt_c / 2
                w_vec(3).Y = w1

                w_vec(4).X = -w_latt_a / 2
                w_vec(4).Z = -w_latt_c / 2
                w_vec(4).Y = w1

                w_vec(5).X = -w_latt_a
                w_vec(5).Z = -w_latt_c / 2
                w_vec(5).Y = 0

                w_vec(6).X = -w_latt_a / 2
                w_vec(6).Z = w_latt_c / 2
                w_vec(6).Y = -w1

                w_vec(7).X = w_latt_a / 2
                w_vec(7).Z = w_latt_c / 2
                w_vec(7).Y = -w1

                w_vec(8).X = w_latt_a
                w_vec(8).Z = w_latt_c / 2
                w_vec(8).Y = 0

                w_vec(9).X = w_latt_a / 2
                w_vec(9).Z = w_latt_c / 2
                w_vec(9).Y = w1

                w_vec(10).X = -w_latt_a / 2
                w_vec(10).Z = w_latt_c / 2
                w_vec(10).Y = w1

                w_vec(11).X = -w_latt_a
                w_vec(11).Z = w_latt_c / 2
                w_vec(11).Y = 0
            Else

                w_vec(0).Y = -w_latt_a / 2
                w_vec(0).Z = -w_latt_c / 2
                w_vec(0).X = -w1

                w_vec(1).Y = w_latt_a / 2
                w_vec(1).Z = -w_latt_c / 2
                w_vec(1).X = -w1

                w_vec(2).Y = w_latt_a
                w_vec(2).Z = -w_latt_c / 2
                w_vec(2).X = 0

                w_vec(3).Y = w_latt_a / 2
                w_vec(3).Z = -w_latt_c / 2
                w_vec(3).X = w1

                w_vec(4).Y = -w_latt_a / 2
                w_vec(4).Z = -w_latt_c / 2
                w_vec(4).X = w1

                w_vec(5).Y = -w_latt_a
                w_vec(5).Z = -w_latt_c / 2
                w_vec(5).X = 0

                w_vec(6).Y = -w_latt_a / 2
                w_vec(6).Z = w_latt_c / 2
                w_vec(6).X = -w1

                w_vec(7).Y = w_latt_a / 2
                w_vec(7).Z = w_latt_c / 2
                w_vec(7).X = -w1

                w_vec(8).Y = w_latt_a
                w_vec(8).Z = w_latt_c / 2
                w_vec(8).X = 0

                w_vec(9).Y = w_latt_a / 2
                w_vec(9).Z = w_latt_c / 2
                w_vec(9).X = w1

                w_vec(10).Y = -w_latt_a / 2
                w_vec(10).Z = w_latt_c / 2
                w_vec(10).X = w1

                w_vec(11).Y = -w_latt_a
                w_vec(11).Z = w_latt_c / 2
                w_vec(11).X = 0
            End If

            Dim w_mat As System.Array
            'affectation du tableau de sortie

            w_mat = EULER(phi1, phi0, phi2)
            ' The matrix from the Euler angles is given a half turn (PI) about Y and then the
            ' user-chosen frame, in that order. Rotations do not commute, so reordering these
            ' calls would change the drawn orientation.
            w_mat = rotate_repere_axe_angle(PI, "Y", w_mat)
            w_mat = rotate_repere_frame_user(w_mat)


            Dim w As Integer
            For w = 0 To 11
                ' Each corner is replaced by its rotated copy. The prism was built centred on the
                ' origin, so rotating it keeps it centred there.
                w_vec(w) = RotVECT(w_mat, w_vec(w))
            Next w

            ' w_zoom is 0, so the -w_zoom*Z terms vanish and the projection is orthographic:
            ' screen X and Y are just the rotated X and Y, and Z is dropped. A non-zero value
            ' would shift both screen axes by the same multiple of Z.
            Dim w_zoom As Single = 0
            Dim w_pointf(11) As PointF


            For w = 0 To 11
                ' The -taillegrain/2 + pos offsets added here are cancelled by the re-centring
                ' below, because the bounding-box midpoint carries exactly the same offsets.
                w_pointf(w) = New PointF(-w_zoom * w_vec(w).Z + w_vec(w).X - taillegrain / 2 + pos_X, -w_zoom * w_vec(w).Z + w_vec(w).Y - taillegrain / 2 + pos_Y)
            Next w

            ' These four values form the bounding box of the projected corners. The +/-200000 seed
            ' values assume every coordinate lies inside that range.
            Dim min_X As Single = 200000
            Dim min_Y As Single = 200000
            Dim max_X As Single = -200000
            Dim max_Y As Single = -200000

            For w = 0 To 11
                If w_pointf(w).X < min_X Then
                    min_X = w_pointf(w).X
                End If
                If w_pointf(w).Y < min_Y Then
                    min_Y = w_pointf(w).Y
                End If
                If w_pointf(w).X > max_X Then
                    max_X = w_pointf(w).X
                End If
                If w_pointf(w).Y > max_Y Then
                    max_Y = w_pointf(w).Y
                End If
            Next w
            ' Shifting every point by pos minus this midpoint puts the box centre exactly on
            ' (pos_X, pos_Y). For example, if X runs from 70 to 150 then w_moy_x = 110, so with
            ' pos_X = 100 every X moves by -10 and the box spans 60 to 140.
            Dim w_moy_x As Single = min_X + (max_X - min_X) / 2
            Dim w_moy_y As Single = min_Y + (max_Y - min_Y) / 2


            For w = 0 To 11
                w_pointf(w) = New PointF(w_pointf(w).X + pos_X - w_moy_x, w_pointf(w).Y + pos_Y - w_moy_y)
            Next w

            Dim w_depthmin As Single = 200000 * 1000
            w_depthmin = 200000 * 10
            For w = 0 To 11
                If w_vec(w).Z < w_depthmin Then
                    w_depthmin = w_vec(w).Z
                    indexface = w
                End If
            Next w
            If indexface < 6 Then
                w_depthmin = 200000 * 10
                w_vec(indexface).Z = 200000 * 10
                For w = 0 To 5
                    If w_vec(w).Z < w_depthmin Then
                        w_depthmin = w_vec(w).Z
                    End If
                Next w
            Else
                w_depthmin = 200000 * 10
                w_vec(indexface).Z = 200000 * 10
                For w = 6 To 11
                    If w_vec(w).Z < w_depthmin Then
                        w_depthmin = w_vec(w).Z
                    End If
                Next w
            End If
            Dim w_limit(8) As List(Of PointF)
            ' Each side face is a quad that joins bottom edge i to i+1 with the top edge above it,
            ' traced back from i+7 to i+6; indices wrap from 5 to 0 and from 11 to 6. The corners
            ' are listed in order round each quad so FillPolygon gets an outline that does not
            ' cross itself. For example, face 3 is 5, 0, 6, 11.
            Dim w_pointface1(3), w_pointface2(3), w_pointface3(3), w_pointface4(3), w_pointface5(3), w_pointface6(3) As PointF
            w_pointface1(0) = w_pointf(1)
            w_pointface1(1) = w_pointf(2)
            w_pointface1(2) = w_pointf(8)
            w_pointface1(3) = w_pointf(7)
            w_pointface2(0) = w_pointf(0)
            w_pointface2(1) = w_pointf(1)
            w_pointface2(2) = w_pointf(7)
            w_pointface2(3) = w_pointf(6)
            w_pointface3(0) = w_pointf(5)
            w_pointface3(1) = w_pointf(0)
            w_pointface3(2) = w_pointf(6)
            w_pointface3(3) = w_pointf(11)
            w_pointface4(0) = w_pointf(4)
            w_pointface4(1) = w_pointf(5)
            w_pointface4(2) = w_pointf(11)
            w_pointface4(3) = w_pointf(10)
            w_pointface5(0) = w_pointf(3)
            w_pointface5(1) = w_pointf(4)
            w_pointface5(2) = w_pointf(10)
            w_pointface5(3) = w_pointf(9)
            w_pointface6(0) = w_pointf(2)
            w_pointface6(1) = w_pointf(3)
            w_pointface6(2) = w_pointf(9)
            w_pointface6(3) = w_pointf(8)


            ' Faces are filled before the edges are drawn, so the outlines end up on top. The
            ' faces are painted in a fixed order with no depth sorting, and because their alpha is
            ' 128, overlapping faces blend and the farther ones still show through.
            If CB_draw_faces_local_info.Checked Then
                Dim w_colorface As Color

                ' With IPF colouring, only the RGB of the couleurIPF entry at (XXX, YYY) is kept
                ' and alpha is forced to 128. Otherwise the face button's colour is used with the
                ' same alpha.
                If CB_IPF_color_local_info.Checked = True Then
                    w_colorface = Color.FromArgb(128, couleurIPF(XXX, YYY).R, couleurIPF(XXX, YYY).G, couleurIPF(XXX, YYY).B)
                Else
                    w_colorface = Color.FromArgb(128, btn_color_unitcell_faces.BackColor)
                End If


                ' One four-point buffer is refilled for each face. FillPolygon paints during the
                ' call, so overwriting the buffer afterwards does not change a face that is
                ' already drawn.
                Dim Listpointface(3) As PointF
                Dim w_brushface As New SolidBrush(w_colorface)

                Listpointface(0) = w_pointface1(0)
                Listpointface(1) = w_pointface1(1)
                Listpointface(2) = w_pointface1(2)
                Listpointface(3) = w_pointface1(3)

                g.FillPolygon(w_brushface, Listpointface)
                Listpointface(0) = w_pointface2(0)
                Listpointface(1) = w_pointface2(1)
                Listpointface(2) = w_pointface2(2)
                Listpointface(3) = w_pointface2(3)

                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = w_pointface3(0)
                Listpointface(1) = w_pointface3(1)
                Listpointface(2) = w_pointface3(2)
                Listpointface(3) = w_pointface3(3)

                g.FillPolygon(w_brushface, Listpointface)
                Listpointface(0) = w_pointface4(0)
                Listpointface(1) = w_pointface4(1)
                Listpointface(2) = w_pointface4(2)
                Listpointface(3) = w_pointface4(3)

                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = w_pointface5(0)
                Listpointface(1) = w_pointface5(1)
                Listpointface(2) = w_pointface5(2)
                Listpointface(3) = w_pointface5(3)

                g.FillPolygon(w_brushface, Listpointface)
                Listpointface(0) = w_pointface6(0)
                Listpointface(1) = w_pointface6(1)
                Listpointface(2) = w_pointface6(2)
                Listpointface(3) = w_pointface6(3)

                g.FillPolygon(w_brushface, Listpointface)

                ' These are the two hexagonal caps, bottom 0 to 5 and top 6 to 11, each already
                ' listed in order round its rim.
                Dim w_listpoint(5) As PointF

                w_listpoint(0) = w_pointf(0)
                w_listpoint(1) = w_pointf(1)
                w_listpoint(2) = w_pointf(2)
                w_listpoint(3) = w_pointf(3)
                w_listpoint(4) = w_pointf(4)
                w_listpoint(5) = w_pointf(5)
                g.FillPolygon(w_brushface, w_listpoint)

                w_listpoint(0) = w_pointf(6)
                w_listpoint(1) = w_pointf(7)
                w_listpoint(2) = w_pointf(8)
                w_listpoint(3) = w_pointf(9)
                w_listpoint(4) = w_pointf(10)
                w_listpoint(5) = w_pointf(11)
                g.FillPolygon(w_brushface, w_listpoint)
                w_brushface.Dispose()
            End If

            ' Each face has one flag per corner, and an edge is drawn only when the flags at both
            ' of its ends are True. Only slots 0 to 3 are used. In this branch no flag is ever
            ' cleared, so all 24 quad edges are drawn: each vertical edge is drawn twice because
            ' neighbouring side faces share it, and the cap rims come from the quads' bottom and
            ' top edges.
            Dim stroke_xyz1(4), stroke_shclu(4), stroke_xyz2(4), stroke_zxy1(4), stroke_zxy2(4), stroke_zchu(4) As Boolean
            Dim w_index As Integer
            For w_index = 0 To 3
                stroke_xyz1(w_index) = True
                stroke_shclu(w_index) = True
                stroke_xyz2(w_index) = True
                stroke_zxy1(w_index) = True
                stroke_zxy2(w_index) = True
                stroke_zchu(w_index) = True
            Next w_index
            If CB_draw_faces_local_info.Checked = True Then
                'do nothing
            End If

            ' This draws the outline of side face 1 (corners 1, 2, 8, 7). The five blocks after it
            ' repeat the same four-edge pattern for faces 2 to 6.
            If stroke_xyz1(0) And stroke_xyz1(1) Then
                g.DrawLine(myPenXYZ1, w_pointface1(0), w_pointface1(1))
            End If
            If stroke_xyz1(1) And stroke_xyz1(2) Then
                g.DrawLine(myPenXYZ1, w_pointface1(1), w_pointface1(2))
            End If
            If stroke_xyz1(2) And stroke_xyz1(3) Then
                g.DrawLine(myPenXYZ1, w_pointface1(2), w_pointface1(3))
            End If
            If stroke_xyz1(3) And stroke_xyz1(0) Then
                g.DrawLine(myPenXYZ1, w_pointface1(3), w_pointface1(0))
            End If

            If stroke_shclu(0) And stroke_shclu(1) Then
                g.DrawLine(myPenXYZ1, w_pointface2(0), w_pointface2(1))
            End If
            If stroke_shclu(1) And stroke_shclu(2) Then
                g.DrawLine(myPenXYZ1, w_pointface2(1), w_pointface2(2))
            End If
            If stroke_shclu(2) And stroke_shclu(3) Then
                g.DrawLine(myPenXYZ1, w_pointface2(2), w_pointface2(3))
            End If
            If stroke_shclu(3) And stroke_shclu(0) Then
                g.DrawLine(myPenXYZ1, w_pointface2(3), w_pointface2(0))
            End If

            If stroke_xyz2(0) And stroke_xyz2(1) Then
                g.DrawLine(myPenXYZ1, w_pointface3(0), w_pointface3(1))
            End If
            If stroke_xyz2(1) And stroke_xyz2(2) Then
                g.DrawLine(myPenXYZ1, w_pointface3(1), w_pointface3(2))
            End If
            If stroke_xyz2(2) And stroke_xyz2(3) Then
                g.DrawLine(myPenXYZ1, w_pointface3(2), w_pointface3(3))
            End If
            If stroke_xyz2(3) And stroke_xyz2(0) Then
                g.DrawLine(myPenXYZ1, w_pointface3(3), w_pointface3(0))
            End If

            If stroke_zxy1(0) And stroke_zxy1(1) Then
                g.DrawLine(myPenXYZ1, w_pointface4(0), w_pointface4(1))
            End If
            If stroke_zxy1(1) And stroke_zxy1(2) Then
                g.DrawLine(myPenXYZ1, w_pointface4(1), w_pointface4(2))
            End If
            If stroke_zxy1(2) And stroke_zxy1(3) Then
                g.DrawLine(myPenXYZ1, w_pointface4(2), w_pointface4(3))
            End If
            If stroke_zxy1(3) And stroke_zxy1(0) Then
                g.DrawLine(myPenXYZ1, w_pointface4(3), w_pointface4(0))
            End If

            If stroke_zxy2(0) And stroke_zxy2(1) Then
                g.DrawLine(myPenXYZ1, w_pointface5(0), w_pointface5(1))
            End If
            If stroke_zxy2(1) And stroke_zxy2(2) Then
                g.DrawLine(myPenXYZ1, w_pointface5(1), w_pointface5(2))
            End If
            If stroke_zxy2(2) And stroke_zxy2(3) Then
                g.DrawLine(myPenXYZ1, w_pointface5(2), w_pointface5(3))
            End If
            If stroke_zxy2(3) And stroke_zxy2(0) Then
                g.DrawLine(myPenXYZ1, w_pointface5(3), w_pointface5(0))
            End If

            If stroke_zchu(0) And stroke_zchu(1) Then
                g.DrawLine(myPenXYZ1, w_pointface6(0), w_pointface6(1))
            End If
            If stroke_zchu(1) And stroke_zchu(2) Then
                g.DrawLine(myPenXYZ1, w_pointface6(1), w_pointface6(2))
            End If
            If stroke_zchu(2) And stroke_zchu(3) Then
                g.DrawLine(myPenXYZ1, w_pointface6(2), w_pointface6(3))
            End If
            If stroke_zchu(3) And stroke_zchu(0) Then
                g.DrawLine(myPenXYZ1, w_pointface6(3), w_pointface6(0))
            End If
        Else
            Dim hkl_limit(5) As List(Of PointF)
            Dim hkl_pointface1(3), hkl_pointface2(3), hkl_pointface3(3), hkl_pointface4(3), hkl_pointface5(3), hkl_pointface6(3) As PointF

            Dim w_fact As System.Single
            Dim w_latt_a As System.Single
            Dim w_latt_b As System.Single
            Dim w_latt_c As System.Single
            Dim w_latt_al As System.Single
            Dim w_latt_be As System.Single
            Dim w_latt_ga As System.Single
            Dim w_temp1 As System.Single

            'set parameters 
            w_latt_a = lo_EBSD.les_phases(laphase).latt_a
            w_latt_b = lo_EBSD.les_phases(laphase).Latt_b
            w_latt_c = lo_EBSD.les_phases(laphase).latt_c
            w_latt_al = lo_EBSD.les_phases(laphase).latt_al
            w_latt_be = lo_EBSD.les_phases(laphase).latt_be
            w_latt_ga = lo_EBSD.les_phases(laphase).latt_ga

            ' Here the longest lattice edge is drawn at the full grsiz, with no two-thirds factor
            ' as in the prism branch.
            taillegrain = grsiz

            ' Lengths are divided by the longest of a, b and c, so the longest becomes 1. For
            ' example, a = 3, b = 4, c = 5 becomes 0.6, 0.8, 1.0. The maximum must be positive,
            ' otherwise the ratios are not finite.
            w_fact = w_latt_a
            w_fact = Max(w_fact, w_latt_b)
            w_fact = Max(w_fact, w_latt_c)

            w_latt_a = w_latt_a / w_fact
            w_latt_b = w_latt_b / w_fact
            w_latt_c = w_latt_c / w_fact
            'invert b and c
            w_temp1 = w_latt_b
            ' b and c are swapped, together with beta and gamma. As a result, the second drawn
            ' edge takes the stored c length and the third takes the stored b length; in the
            ' example above, B gets 1.0 and the third edge 0.8. Alpha, the angle between the two
            ' swapped edges, keeps its value.
            w_latt_b = w_latt_c
            w_latt_c = w_temp1
            w_temp1 = w_latt_be
            w_latt_be = w_latt_ga
            w_latt_ga = w_temp1

            'cos
            Dim w_cosa, w_cosb, w_cosg As System.Single
            ' The lattice angles are stored in degrees and converted to radians here.
            w_cosa = Cos(w_latt_al * PI / 180)
            w_cosb = Cos(w_latt_be * PI / 180)
            w_cosg = Cos(w_latt_ga * PI / 180)
            'sin
            Dim w_sina, w_sinb, w_sing As System.Single
            w_sina = Sin(w_latt_al * PI / 180)
            w_sinb = Sin(w_latt_be * PI / 180)
            w_sing = Sin(w_latt_ga * PI / 180)

            Dim X_A, Y_A, Z_A, X_B, Y_B, Z_B, X_D, Y_D, Z_D As Single
            ' The basis is built so that A lies along X, and B lies in the XY plane at angle gamma
            ' from A. The dot products work out so that the third edge D makes angle beta with A
            ' and angle alpha with B. As a check, equal lengths with all angles at 90 degrees and
            ' grsiz = 40 give A = (40,0,0), B = (0,40,0) and D = (0,0,40).
            X_A = w_latt_a * taillegrain ' vecteur X
            Y_A = 0
            Z_A = 0
            X_B = w_latt_b * w_cosg * taillegrain 'vecteur Y
            Y_B = w_latt_b * w_sing * taillegrain
            Z_B = 0
            X_D = w_latt_c * w_cosb * taillegrain 'vecteur Z
            ' These terms divide by sin gamma, so a gamma of 0 or 180 degrees gives non-finite
            ' coordinates. A set of three angles that cannot form a cell makes the square root's
            ' argument negative, which yields NaN for Z_D.
            Y_D = w_latt_c * (w_cosa - w_cosb * w_cosg) / w_sing * taillegrain
            Z_D = w_latt_c * Sqrt(w_sing * w_sing - w_cosa * w_cosa - w_cosb * w_cosb + 2 * w_cosa * w_cosb * w_cosg) / w_sing * taillegrain
            ' The eight corners are 0 = origin, 1 = A, 2 = A+D, 3 = D, 4 = B, 5 = A+B, 6 = A+B+D
            ' and 7 = B+D. Corners 0 to 3 form the face with no B component, and 4 to 7 are that
            ' face shifted by B. Unlike the prism, this cell starts at a corner rather than at its
            ' centre.
            Dim w_vec(7) As vecteur
            w_vec(0).X = 0
            w_vec(0).Y = 0
            w_vec(0).Z = 0

            w_vec(1).X = X_A
            w_vec(1).Y = Y_A
            w_vec(1).Z = Z_A

            w_vec(2).X = X_A + X_D
            w_vec(2).Y = Y_A + Y_D
            w_vec(2).Z = Z_A + Z_D

            w_vec(3).X = X_D
            w_vec(3).Y = Y_D
            w_vec(3).Z = Z_D

            w_vec(4).X = X_B
            w_vec(4).Y = Y_B
            w_vec(4).Z = Z_B

            w_vec(5).X = X_A + X_B
            w_vec(5).Y = Y_A + Y_B
            w_vec(5).Z = Z_A + Z_B

            w_vec(6).X = X_A + X_B + X_D
            w_vec(6).Y = Y_A + Y_B + Y_D
            w_vec(6).Z = Z_A + Z_B + Z_D

            w_vec(7).X = X_B + X_D
            w_vec(7).Y = Y_B + Y_D
            w_vec(7).Z = Z_B + Z_D

            Dim w_mat As System.Array
            'affectation du tableau de sortie

            w_mat = EULER(phi1, phi0, phi2)
            ' The same three-step rotation as in the prism branch is applied, in the same order.
            w_mat = rotate_repere_axe_angle(PI, "Y", w_mat)
            w_mat = rotate_repere_frame_user(w_mat)


            Dim w As Integer
            For w = 0 To 7
                w_vec(w) = RotVECT(w_mat, w_vec(w))
            Next w

            ' This is the same orthographic projection: w_zoom = 0 drops Z, and the constant
            ' offsets are cancelled by the re-centring.
            Dim w_zoom As Single = 0
            Dim w_pointf(7) As PointF


            For w = 0 To 7
                w_pointf(w) = New PointF(-w_zoom * w_vec(w).Z + w_vec(w).X - taillegrain / 2 + pos_X, -w_zoom * w_vec(w).Z + w_vec(w).Y - taillegrain / 2 + pos_Y)
            Next w

            Dim min_X As Single = 200000
            Dim min_Y As Single = 200000
            Dim max_X As Single = -200000
            Dim max_Y As Single = -200000

            For w = 0 To 7
                If w_pointf(w).X < min_X Then
                    min_X = w_pointf(w).X
                End If
                If w_pointf(w).Y < min_Y Then
                    min_Y = w_pointf(w).Y
                End If
                If w_pointf(w).X > max_X Then
                    max_X = w_pointf(w).X
                End If
                If w_pointf(w).Y > max_Y Then
                    max_Y = w_pointf(w).Y
                End If
            Next w
            ' Re-centring matters more here because the cell was built from a corner. Without it,
            ' the drawing would sit off pos by as much as a whole projected cell.
            Dim w_moy_x As Single = min_X + (max_X - min_X) / 2
            Dim w_moy_y As Single = min_Y + (max_Y - min_Y) / 2


            For w = 0 To 7
                w_pointf(w) = New PointF(w_pointf(w).X + pos_X - w_moy_x, w_pointf(w).Y + pos_Y - w_moy_y)
            Next w

            Dim w_depthmin As Single = 200000 * 1000
            Dim W1(7) As Boolean
            Dim W2(7) As Integer
            Dim W3(7) As Single
            Dim index0, index1, index2 As Integer
            Dim w_i, w_j As Integer
            For w_i = 0 To 7
                For w_j = 0 To 7
                    ' W3(i) adds up the projected distances from corner i to all eight corners,
                    ' where its distance to itself is 0, and divides by 7. That gives its mean
                    ' distance to the other seven corners. W3 starts at zero because a new array
                    ' is zero-filled.
                    W3(w_i) = W3(w_i) + (Math.Sqrt((w_pointf(w_i).X - w_pointf(w_j).X) ^ 2 + (w_pointf(w_i).Y - w_pointf(w_j).Y) ^ 2)) / 7
                Next w_j
            Next w_i
            ' index1 is the corner with the smallest mean distance, and ties go to the lower index
            ' because the test is a strict <. For a cube viewed along the A+B+D diagonal, corners
            ' 0 and 6 project onto the same central point, so they become index1 and index2.
            For w = 0 To 7
                If W3(w) < w_depthmin Then
                    w_depthmin = W3(w)
                    index1 = w
                End If
            Next w
            ' The first winner is set to 20000000 so that the second search finds a different
            ' corner. This assumes real mean distances stay below that value.
            W3(index1) = 20000000
            w_depthmin = 200000 * 10
            For w = 0 To 7
                If W3(w) < w_depthmin Then
                    w_depthmin = W3(w)
                    index2 = w
                End If
            Next w

            ' index0 is whichever of the two central corners has the smaller rotated Z. If the two
            ' Z values are equal, index2 is chosen.
            If w_vec(index1).Z < w_vec(index2).Z Then
                index0 = index1
            Else
                index0 = index2
            End If

            ' The faces by corners are: 1 = +A side (1,2,6,5), 2 = +D side (6,2,3,7), 3 = side
            ' without A (0,3,7,4), 4 = side without D (0,4,5,1), 5 = +B side (4,5,6,7) and 6 =
            ' side without B (0,1,2,3). Each is listed in order round its rim for FillPolygon.
            hkl_pointface1(0) = w_pointf(1)
            hkl_pointface1(1) = w_pointf(2)
            hkl_pointface1(2) = w_pointf(6)
            hkl_pointface1(3) = w_pointf(5)
            hkl_pointface2(0) = w_pointf(6)
            hkl_pointface2(1) = w_pointf(2)
            hkl_pointface2(2) = w_pointf(3)
            hkl_pointface2(3) = w_pointf(7)
            hkl_pointface3(0) = w_pointf(0)
            hkl_pointface3(1) = w_pointf(3)
            hkl_pointface3(2) = w_pointf(7)
            hkl_pointface3(3) = w_pointf(4)
            hkl_pointface4(0) = w_pointf(0)
            hkl_pointface4(1) = w_pointf(4)
            hkl_pointface4(2) = w_pointf(5)
            hkl_pointface4(3) = w_pointf(1)
            hkl_pointface5(0) = w_pointf(4)
            hkl_pointface5(1) = w_pointf(5)
            hkl_pointface5(2) = w_pointf(6)
            hkl_pointface5(3) = w_pointf(7)
            hkl_pointface6(0) = w_pointf(0)
            hkl_pointface6(1) = w_pointf(1)
            hkl_pointface6(2) = w_pointf(2)
            hkl_pointface6(3) = w_pointf(3)
            ' Filling works as in the prism branch: a fixed order, alpha 128, and either the IPF
            ' colour or the button colour.
            If CB_draw_faces_local_info.Checked = True Then
                Dim w_colorface As Color

                If CB_IPF_color_local_info.Checked = True Then
                    w_colorface = Color.FromArgb(128, couleurIPF(XXX, YYY).R, couleurIPF(XXX, YYY).G, couleurIPF(XXX, YYY).B)
                Else
                    w_colorface = Color.FromArgb(128, btn_color_unitcell_faces.BackColor)
                End If

                Dim Listpointface(3) As PointF
                Dim w_brushface As New SolidBrush(w_colorface)

                Listpointface(0) = hkl_pointface1(0)
                Listpointface(1) = hkl_pointface1(1)
                Listpointface(2) = hkl_pointface1(2)
                Listpointface(3) = hkl_pointface1(3)

                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = hkl_pointface2(0)
                Listpointface(1) = hkl_pointface2(1)
                Listpointface(2) = hkl_pointface2(2)
                Listpointface(3) = hkl_pointface2(3)
                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = hkl_pointface3(0)
                Listpointface(1) = hkl_pointface3(1)
                Listpointface(2) = hkl_pointface3(2)
                Listpointface(3) = hkl_pointface3(3)
                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = hkl_pointface4(0)
                Listpointface(1) = hkl_pointface4(1)
                Listpointface(2) = hkl_pointface4(2)
                Listpointface(3) = hkl_pointface4(3)
                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = hkl_pointface5(0)
                Listpointface(1) = hkl_pointface5(1)
                Listpointface(2) = hkl_pointface5(2)
                Listpointface(3) = hkl_pointface5(3)
                g.FillPolygon(w_brushface, Listpointface)

                Listpointface(0) = hkl_pointface6(0)
                Listpointface(1) = hkl_pointface6(1)
                Listpointface(2) = hkl_pointface6(2)
                Listpointface(3) = hkl_pointface6(3)
                g.FillPolygon(w_brushface, Listpointface)
                w_brushface.Dispose()
            End If

            ' These are per-corner edge flags as in the prism branch; an edge is drawn only when
            ' both of its end flags are True, and only slots 0 to 3 are used.
            Dim stroke_xyz1(4), stroke_shclu(4), stroke_xyz2(4), stroke_zxy1(4), stroke_zxy2(4), stroke_zchu(4) As Boolean
            Dim w_index As Integer
            For w_index = 0 To 3
                stroke_xyz1(w_index) = True
                stroke_shclu(w_index) = True
                stroke_xyz2(w_index) = True
                stroke_zxy1(w_index) = True
                stroke_zxy2(w_index) = True
                stroke_zchu(w_index) = True
            Next w_index
            ' When faces are filled and index0 is one of face 6's corners 0 to 3, that corner's
            ' flag is cleared. This removes the two face-6 outline segments that meet there; for
            ' example, index0 = 2 drops segments 1-2 and 2-3. If index0 is 4 to 7, no flag
            ' changes. The other faces draw their own edges regardless of these flags.
            If CB_draw_faces_local_info.Checked = True Then
                hkl_pointface6(0) = w_pointf(0)
                If index0 = 0 Then stroke_zchu(0) = False
                hkl_pointface6(1) = w_pointf(1)
                If index0 = 1 Then stroke_zchu(1) = False
                hkl_pointface6(2) = w_pointf(2)
                If index0 = 2 Then stroke_zchu(2) = False
                hkl_pointface6(3) = w_pointf(3)
                If index0 = 3 Then stroke_zchu(3) = False
            End If

            ' This draws the edges of face 1. The following blocks handle faces 2 to 6 the same
            ' way, and face 6 is the only one whose segments can be switched off.
            If stroke_xyz1(0) And stroke_xyz1(1) Then
                g.DrawLine(myPenXYZ1, hkl_pointface1(0), hkl_pointface1(1))
            End If
            If stroke_xyz1(1) And stroke_xyz1(2) Then
                g.DrawLine(myPenXYZ1, hkl_pointface1(1), hkl_pointface1(2))
            End If
            If stroke_xyz1(2) And stroke_xyz1(3) Then
                g.DrawLine(myPenXYZ1, hkl_pointface1(2), hkl_pointface1(3))
            End If
            If stroke_xyz1(3) And stroke_xyz1(0) Then
                g.DrawLine(myPenXYZ1, hkl_pointface1(3), hkl_pointface1(0))
            End If

            If stroke_shclu(0) And stroke_shclu(1) Then
                g.DrawLine(myPenXYZ1, hkl_pointface2(0), hkl_pointface2(1))
            End If
            If stroke_shclu(1) And stroke_shclu(2) Then
                g.DrawLine(myPenXYZ1, hkl_pointface2(1), hkl_pointface2(2))
            End If
            If stroke_shclu(2) And stroke_shclu(3) Then
                g.DrawLine(myPenXYZ1, hkl_pointface2(2), hkl_pointface2(3))
            End If
            If stroke_shclu(3) And stroke_shclu(0) Then
                g.DrawLine(myPenXYZ1, hkl_pointface2(3), hkl_pointface2(0))
            End If

            If stroke_xyz2(0) And stroke_xyz2(1) Then
                g.DrawLine(myPenXYZ1, hkl_pointface3(0), hkl_pointface3(1))
            End If
            If stroke_xyz2(1) And stroke_xyz2(2) Then
                g.DrawLine(myPenXYZ1, hkl_pointface3(1), hkl_pointface3(2))
            End If
            If stroke_xyz2(2) And stroke_xyz2(3) Then
                g.DrawLine(myPenXYZ1, hkl_pointface3(2), hkl_pointface3(3))
            End If
            If stroke_xyz2(3) And stroke_xyz2(0) Then
                g.DrawLine(myPenXYZ1, hkl_pointface3(3), hkl_pointface3(0))
            End If

            If stroke_zxy1(0) And stroke_zxy1(1) Then
                g.DrawLine(myPenXYZ1, hkl_pointface4(0), hkl_pointface4(1))
            End If
            If stroke_zxy1(1) And stroke_zxy1(2) Then
                g.DrawLine(myPenXYZ1, hkl_pointface4(1), hkl_pointface4(2))
            End If
            If stroke_zxy1(2) And stroke_zxy1(3) Then
                g.DrawLine(myPenXYZ1, hkl_pointface4(2), hkl_pointface4(3))
            End If
            If stroke_zxy1(3) And stroke_zxy1(0) Then
                g.DrawLine(myPenXYZ1, hkl_pointface4(3), hkl_pointface4(0))
            End If

            If stroke_zxy2(0) And stroke_zxy2(1) Then
                g.DrawLine(myPenXYZ1, hkl_pointface5(0), hkl_pointface5(1))
            End If
            If stroke_zxy2(1) And stroke_zxy2(2) Then
                g.DrawLine(myPenXYZ1, hkl_pointface5(1), hkl_pointface5(2))
            End If
            If stroke_zxy2(2) And stroke_zxy2(3) Then
                g.DrawLine(myPenXYZ1, hkl_pointface5(2), hkl_pointface5(3))
            End If
            If stroke_zxy2(3) And stroke_zxy2(0) Then
                g.DrawLine(myPenXYZ1, hkl_pointface5(3), hkl_pointface5(0))
            End If

            If stroke_zchu(0) And stroke_zchu(1) Then
                g.DrawLine(myPenXYZ1, hkl_pointface6(0), hkl_pointface6(1))
            End If
            If stroke_zchu(1) And stroke_zchu(2) Then
                g.DrawLine(myPenXYZ1, hkl_pointface6(1), hkl_pointface6(2))
            End If
            If stroke_zchu(2) And stroke_zchu(3) Then
                g.DrawLine(myPenXYZ1, hkl_pointface6(2), hkl_pointface6(3))
            End If
            If stroke_zchu(3) And stroke_zchu(0) Then
                g.DrawLine(myPenXYZ1, hkl_pointface6(3), hkl_pointface6(0))
            End If
        End If

        ' The pens and brushes created at the top are released here, after whichever branch ran.
        myBrusholdshclu.Dispose()
        myBrusholdxyz1.Dispose()
        myPenXYZ1.Dispose()
        myPenshclu.Dispose()
        myPenoldxyz1.Dispose()

        ' The form's cursor is set to the default arrow after drawing, whatever it was when the
        ' method was entered.
        Me.Cursor = Cursors.Default
    End Sub
End Class

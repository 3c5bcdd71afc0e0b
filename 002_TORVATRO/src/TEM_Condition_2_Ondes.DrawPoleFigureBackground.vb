' Paints the background of a circular pole-figure plot: a dark disc, coloured zones marking the
' directions allowed by the tilt limits, rim ticks, two centre axes and an optional Wulff net. One
' routine does all of it. Two radio buttons on the form pick one of four zone layouts, and numeric
' controls set the zone transparency, the line thickness and the tilt angle of the curved
' boundaries. Each direction reaches the screen by the same steps: multiply by a ROTW matrix, swap
' X and Z with a sign change, fold onto one hemisphere and place at radius R·tan(θ/2). Drawing
' order matters because later fills in the background colour cut holes in earlier zones, and the
' ticks, axes and net are drawn last so they sit on top.
Imports System.Math

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws every background layer onto gfdp. lapicbox only supplies the size used to place the
    ''' disc, and decalage is overwritten inside, so its incoming value has no effect. maxalpha and
    ''' maxbeta are in degrees and shape the zones. lacouleur, latransparence (0–255) and
    ''' epaisseurtrait style the ticks and axes, and the Wulf_ arguments orient the first net pass
    ''' and size its dots. The method also reads RB_TWO_BEAMS, RB_Condition_Double_TILT,
    ''' NUD_zone_trans, NUD_zone_line_thick, NUD_max_alpha_tilt and CB_Show_Wulf directly, so the
    ''' result depends on those controls at call time.
    ''' </summary>
    Sub trace_fond_FDP_to_graph(ByVal gfdp As Graphics, ByVal decalage As Single, ByVal lacouleur As Color, ByVal latransparence As Integer, ByVal epaisseurtrait As Single,
                                ByVal lapicbox As PictureBox, ByVal Wulf_axeX As Single, ByVal Wulf_axeY As Single, ByVal Wulf_axeZ As Single, ByVal Wulf_Rot As Single,
                                ByVal Wulf_Trait As Single,
                                ByVal maxalpha As Single, ByVal maxbeta As Single)
        Dim R As Single
        Dim xg As Single
        Dim xd As Single
        Dim yg As Single
        Dim yd As Single
        Dim X0 As Single
        Dim Y0 As Single

        ' The margin around the disc is fixed at 25 pixels whatever the caller passed; further
        ' down, decalage is reset to 2 and reused as the tick length unit.
        decalage = 25

        ' R is the largest radius that leaves the margin on both sides of the smaller dimension.
        ' Example: a 400×300 box gives min(300−50, 400−50)/2 = 125.
        R = Math.Min(lapicbox.Height - (2 * decalage), lapicbox.Width - (2 * decalage)) / 2
        X0 = (lapicbox.Width - R - decalage)
        Y0 = (lapicbox.Height / 2)

        ' The centre is the middle of the box, so the earlier X0 value is replaced. For the
        ' 400×300 example, X0 = 200 and Y0 = 150, which gives xg = 75, xd = 325, yg = 25 and yd =
        ' 275 as the bounding square of the disc.
        X0 = (lapicbox.Width / 2)
        xg = X0 - R
        xd = xg + R * 2
        yg = Y0 - R
        yd = yg + R * 2
        ' RCercle is an integer Rectangle, so the Single bounds are rounded to whole pixels when
        ' they are assigned; every full-disc fill, pie and arc below uses these rounded bounds.
        Dim RCercle As Rectangle
        RCercle.X = xg
        RCercle.Y = yg
        RCercle.Width = R * 2
        RCercle.Height = R * 2
        gfdp.DrawEllipse(New Pen(Color.GhostWhite, 2), RCercle)

        Dim R1 As Single 'largeur de la zone colorée alpha
        Dim R0 As Single 'distance des 1ers arcs par rapport à Y0
        Dim X00 As Single
        Dim Y00 As Single
        Dim RR As RectangleF

        ' Turns the transparency percentage into a GDI+ alpha. Example: 40 gives 255 × 0.6 = 153,
        ' and 25 gives 191.25, which is rounded to 191. The result must stay within 0–255 for
        ' Color.FromArgb, so the control is expected to stay within 0–100.
        Dim transparence_zone As Integer = (255D * (1 - (NUD_zone_trans.Value / 100))) 'transparence

        'calcul de la zone spéculaire 
        '************************
        Dim ROTmat(2, 2) As Single
        Dim rotaxeX As Single
        Dim rotaxeY As Single
        Dim rotaxeZ As Single
        Dim rotangle As Single
        Dim norm As Single
        Dim laposition_point_Prim As vecteur
        Dim val1 As Single
        Dim val2 As Single
        Dim val3 As Single
        Dim xx As Single
        Dim yy As Single
        Dim zz As Single
        Dim xa As Single
        Dim ya As Single
        Dim za As Single
        Dim alpha As Single
        Dim beta As Single
        Dim gama As Single
        Dim TETA As Single
        Dim phi As Single
        Dim coordXF As Single
        Dim coordYF As Single
        Dim permut As Single

        ' Zone line width and the diameter of each plotted curve dot, taken from the numeric
        ' control.
        Dim Wulf_spot_Taille As Single = NUD_zone_line_thick.Value
        Dim myPen As Drawing.Pen

        ' A wide, mostly transparent pen used for either the horizontal guide line or the rim,
        ' depending on the branch; it is disposed and replaced by the caller's pen before the
        ' ticks are drawn.
        myPen = New Pen(Color.FromArgb(64, Color.GhostWhite), 12)


        ' Dark disc background. The same colour is used again further down to punch holes in zones
        ' already drawn, so the cut-outs blend with this fill.
        gfdp.FillEllipse(New SolidBrush(Color.FromArgb(255, 43, 51, 59)), RCercle)

        ' Four layouts follow: two-beam or not, each split into double tilt and single tilt. Each
        ' layout draws its zones only when maxalpha is positive, so a zero or negative maxalpha
        ' leaves just the plain disc.
        If RB_TWO_BEAMS.Checked = True Then
            If RB_Condition_Double_TILT.Checked = True Then
                ' Translucent horizontal diameter, drawn before the zones so they paint over it.
                gfdp.DrawLine(myPen, New PointF(xg, Y0), New PointF(xd, Y0))
                If maxalpha > 0 Then
                    ' R0 is the diameter of the circle lying maxalpha degrees from the centre in
                    ' stereographic projection. Example: R = 125 and maxalpha = 30 give 2 × 125 ×
                    ' tan(15°) ≈ 67.0, so R1 ≈ 33.5.
                    R0 = 2 * R * Tan(maxalpha * PI / 180 / 2)
                    R1 = R0 / 2
                    X00 = X0 - R1
                    Y00 = Y0 - R1
                    RR.X = X00
                    RR.Y = Y00
                    RR.Width = R0
                    RR.Height = R0
                    ' GDI+ angles run clockwise from the +x axis with y pointing down, so a start
                    ' of 270−maxbeta and a sweep of 2·maxbeta centre the arc on the top of the
                    ' inner circle. The next call, starting at 90−maxbeta, centres it on the
                    ' bottom. Example: maxbeta = 20 gives top arc 250°–290° and bottom arc
                    ' 70°–110°.
                    gfdp.DrawArc(New Pen(Color.OrangeRed, Wulf_spot_Taille), RR, (90 - maxbeta) + 180, 2 * maxbeta)
                    gfdp.DrawArc(New Pen(Color.OrangeRed, Wulf_spot_Taille), RR, 90 - maxbeta, 2 * maxbeta)
                    Dim RRR As Rectangle
                    RRR.X = RR.X
                    RRR.Y = RR.Y
                    RRR.Width = RR.Width
                    RRR.Height = RR.Height
                    ' FillPie takes an integer Rectangle here, not a RectangleF, so the inner
                    ' circle bounds are copied into RRR before filling the two orange sectors.
                    gfdp.FillPie(New SolidBrush(Color.FromArgb(transparence_zone, Color.OrangeRed)), RRR, (90 - maxbeta) + 180, 2 * maxbeta)
                    gfdp.FillPie(New SolidBrush(Color.FromArgb(transparence_zone, Color.OrangeRed)), RRR, 90 - maxbeta, 2 * maxbeta)

                    ' Sin and Cos need radians, so maxbeta is converted here and converted back to
                    ' degrees after the two diagonal lines.
                    maxbeta = (maxbeta * PI) / 180
                    Dim DX1 As Single
                    Dim DY1 As Single
                    Dim point1 As PointF
                    Dim point2 As PointF
                    Dim point3 As PointF
                    Dim point4 As PointF

                    ' With DX1 = R1·sin(maxbeta) and DY1 = R1·cos(maxbeta), point1 and point2 are
                    ' the ends of the top arc and point3 and point4 are the ends of the bottom
                    ' arc. The two lines through the centre therefore form the straight sides of
                    ' the orange sectors.
                    DX1 = R1 * Math.Sin(maxbeta)
                    DY1 = R1 * Math.Cos(maxbeta)
                    point1.X = X0 - DX1
                    point1.Y = Y0 - DY1
                    point2.X = X0 + DX1
                    point2.Y = Y0 - DY1
                    point3.X = X0 + DX1
                    point3.Y = Y0 + DY1
                    point4.X = X0 - DX1
                    point4.Y = Y0 + DY1
                    gfdp.DrawLine(New Pen(Color.OrangeRed, Wulf_spot_Taille), point1, point3)
                    gfdp.DrawLine(New Pen(Color.OrangeRed, Wulf_spot_Taille), point2, point4)


                    ' Back in degrees, the blue sectors start at −maxbeta and 180−maxbeta and span
                    ' 2·maxbeta, so they are centred on the horizontal axis and cover the full
                    ' disc radius.
                    maxbeta = (maxbeta * 180) / PI
                    gfdp.FillPie(New SolidBrush(Color.FromArgb(transparence_zone, Color.DodgerBlue)), RCercle, (-maxbeta) + 180, 2 * maxbeta)
                    gfdp.FillPie(New SolidBrush(Color.FromArgb(transparence_zone, Color.DodgerBlue)), RCercle, (-maxbeta), 2 * maxbeta)
                    gfdp.DrawArc(New Pen(Color.DodgerBlue, Wulf_spot_Taille), RCercle, (-maxbeta) + 180, 2 * maxbeta)
                    gfdp.DrawArc(New Pen(Color.DodgerBlue, Wulf_spot_Taille), RCercle, (-maxbeta), 2 * maxbeta)
                    'plot des headlights
                    DX1 = R * Math.Sin(PI / 2 - ((maxbeta * PI) / 180))
                    ' Here DX1 = R·cos(maxbeta) and DY1 = R·sin(maxbeta), so the points lie on the
                    ' rim at ±maxbeta from the horizontal. The two diagonals trace the straight
                    ' edges of the blue sectors.
                    DY1 = R * Math.Cos(PI / 2 - ((maxbeta * PI) / 180))
                    point1.X = X0 - DX1
                    point1.Y = Y0 - DY1
                    point2.X = X0 + DX1
                    point2.Y = Y0 - DY1
                    point3.X = X0 + DX1
                    point3.Y = Y0 + DY1
                    point4.X = X0 - DX1
                    point4.Y = Y0 + DY1
                    gfdp.DrawLine(New Pen(Color.DodgerBlue, Wulf_spot_Taille), point1, point3)
                    gfdp.DrawLine(New Pen(Color.DodgerBlue, Wulf_spot_Taille), point2, point4)
                    ' The unit X vector is the rotation axis; with the fixed 90° angle it feeds
                    ' ROTW, and the resulting matrix is applied to every curve point below.
                    laposition_point_Prim.X = 1
                    laposition_point_Prim.Y = 0
                    laposition_point_Prim.Z = 0

                    ' The zone curves use a fixed 90-degree angle held in a local, so the
                    ' caller's Wulf_Rot stays intact for the Wulff net below.
                    Dim Zone_Rot As Single = 90
                    rotaxeX = laposition_point_Prim.X
                    rotaxeY = laposition_point_Prim.Y
                    rotaxeZ = laposition_point_Prim.Z
                    rotangle = (Zone_Rot * PI) / 180
                    ' Normalising a vector that is already unit length leaves it unchanged; the
                    ' step keeps the same form as the Wulff net setup, where the axis comes from
                    ' the caller.
                    norm = Math.Sqrt(rotaxeX * rotaxeX + rotaxeY * rotaxeY + rotaxeZ * rotaxeZ)
                    rotaxeX = rotaxeX / norm
                    rotaxeY = rotaxeY / norm
                    rotaxeZ = rotaxeZ / norm
                    ' ROTW receives the axis components in Z, X, Y order followed by the angle in
                    ' radians, and returns the 3×3 array used in the matrix products below.
                    ROTmat = ROTW(rotaxeZ, rotaxeX, rotaxeY, rotangle)

                    ' Collects one boundary curve followed by the other as a single vertex list,
                    ' so the area between them can be filled as one polygon after both loops.
                    Dim listpoints As New List(Of PointF)
                    Dim SB_dot As New SolidBrush(Color.GreenYellow)

                    ' Samples angle in 0.1° steps from 0 up to just under 180, tracing half a
                    ' circle. Each pass plots a dot on both boundary curves.
                    For angle As Double = 0 To 180 - 0.1 Step 0.1
                        ' The tilt for the curves comes from the control, not from maxalpha. This
                        ' first curve uses the negative tilt and the second curve further down
                        ' uses the positive one.
                        alpha = -NUD_max_alpha_tilt.Value * PI / 180
                        beta = angle * PI / 180
                        ' (cos β, −sin α·sin β, cos α·sin β) is a unit vector on a great circle
                        ' through ±X, tilted by α about the X axis. β = 0 gives (1,0,0) and β =
                        ' 180° gives (−1,0,0).
                        xa = Cos(beta)
                        ya = -Sin(alpha) * Sin(beta)
                        za = Cos(alpha) * Sin(beta)

                        ' Row-vector-times-matrix product: each output component takes one column
                        ' of ROTmat. Keeping this index order matters, because swapping it would
                        ' apply the transposed matrix.
                        xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                        yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                        zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                        'on remet -Z en X et X en Z 
                        '********************************
                        permut = xx
                        ' After the swap, a vector along +X lands at the disc centre (x = 0, z =
                        ' 1), and one along +Z lands on the left rim (x = −1, z = 0).
                        xx = -zz
                        zz = permut

                        ' Small components are clamped so that val2/val1 never divides by zero.
                        ' val1 becomes +0.001 whatever its sign. val2 and val3 keep their sign,
                        ' but an exact zero stays zero because Sign(0) is 0.
                        If Abs(xx) < 0.001 Then
                            val1 = 0.001
                        Else
                            val1 = xx
                        End If

                        If Abs(yy) < 0.001 Then
                            val2 = 0.001 * Sign(yy)
                        Else
                            val2 = yy
                        End If

                        If Abs(zz) < 0.001 Then
                            val3 = 0.001 * Sign(zz)
                        Else
                            val3 = zz
                        End If

                        ' Directions with negative z are folded onto the upper hemisphere by
                        ' taking their opposite vector. The zenith becomes π − acos(z), here, and
                        ' gama gains π further down. Example: (0.6, 0, −0.8) gives θ = acos(0.8) ≈
                        ' 36.9° and is plotted where (−0.6, 0, 0.8) would be.
                        If val3 < 0 Then
                            TETA = (Math.PI - Math.Acos(val3)) 'zenith
                        Else
                            TETA = Math.Acos(val3) 'zenith
                        End If

                        ' Atan only returns −90° to 90°, so adding π when x is negative extends
                        ' the azimuth to the full circle. Example: (−1, 0, 0) gives π + atan(0) =
                        ' π, which is the left side.
                        If val1 < 0 Then
                            phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                        Else
                            phi = Math.Atan((val2) / (val1)) 'azimuth
                        End If

                        ' The half-turn completes the fold to the opposite vector begun with the
                        ' zenith, so lower-hemisphere points appear on the opposite side of the
                        ' centre.
                        If val3 < 0 Then
                            gama = phi + (Math.PI) 'azimuth de sortie
                        Else
                            gama = phi 'azimuth de sortie
                        End If

                        ' Stereographic placement, radius R·tan(θ/2). θ = 0 maps to the centre and
                        ' θ = 90° maps to the rim, since tan 45° = 1. Example: (1,0,0) after the
                        ' swap has θ = 90° and gama = π, so it lands at (X0 − R, Y0).
                        coordXF = (R * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (R * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        ' Each sample is drawn as a filled dot of diameter Wulf_spot_Taille
                        ' centred on the projected point; the dense 0.1° sampling makes the dots
                        ' read as a continuous line.
                        RR.X = coordXF - Wulf_spot_Taille / 2
                        RR.Y = coordYF - Wulf_spot_Taille / 2
                        RR.Width = Wulf_spot_Taille
                        RR.Height = Wulf_spot_Taille
                        gfdp.FillEllipse(SB_dot, RR)

                        'plot du 2ème dot
                        listpoints.Add(New PointF(coordXF, coordYF))

                        ' Same half circle at the opposite tilt. In this first loop only the
                        ' negative-tilt points go into listpoints.
                        alpha = NUD_max_alpha_tilt.Value * PI / 180
                        beta = angle * PI / 180
                        xa = Cos(beta)
                        ya = -Sin(alpha) * Sin(beta)
                        za = Cos(alpha) * Sin(beta)

                        xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                        yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                        zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                        'on remet -Z en X et X en Z 
                        '********************************
                        permut = xx
                        xx = -zz
                        zz = permut

                        If Abs(xx) < 0.001 Then
                            val1 = 0.001
                        Else
                            val1 = xx
                        End If

                        If Abs(yy) < 0.001 Then
                            val2 = 0.001 * Sign(yy)
                        Else
                            val2 = yy
                        End If

                        If Abs(zz) < 0.001 Then
                            val3 = 0.001 * Sign(zz)
                        Else
                            val3 = zz
                        End If

                        If val3 < 0 Then
                            TETA = (Math.PI - Math.Acos(val3)) 'zenith
                        Else
                            TETA = Math.Acos(val3) 'zenith
                        End If

                        If val1 < 0 Then
                            phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                        Else
                            phi = Math.Atan((val2) / (val1)) 'azimuth
                        End If

                        If val3 < 0 Then
                            gama = phi + (Math.PI) 'azimuth de sortie
                        Else
                            gama = phi 'azimuth de sortie
                        End If

                        coordXF = (R * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (R * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        RR.X = coordXF - Wulf_spot_Taille / 2
                        RR.Y = coordYF - Wulf_spot_Taille / 2
                        RR.Width = Wulf_spot_Taille
                        RR.Height = Wulf_spot_Taille

                        gfdp.FillEllipse(SB_dot, RR)

                    Next

                    ' The second pass repeats both curves. This time only the positive-tilt points
                    ' are appended, so listpoints holds the whole negative-tilt curve followed by
                    ' the whole positive-tilt curve, both in increasing angle order.
                    For angle As Double = 0 To 180 - 0.1 Step 0.1
                        alpha = -NUD_max_alpha_tilt.Value * PI / 180
                        beta = angle * PI / 180
                        xa = Cos(beta)
                        ya = -Sin(alpha) * Sin(beta)
                        za = Cos(alpha) * Sin(beta)

                        xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                        yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                        zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                        'on remet -Z en X et X en Z 
                        '********************************
                        permut = xx
                        xx = -zz
                        zz = permut

                        If Abs(xx) < 0.001 Then
                            val1 = 0.001
                        Else
                            val1 = xx
                        End If

                        If Abs(yy) < 0.001 Then
                            val2 = 0.001 * Sign(yy)
                        Else
                            val2 = yy
                        End If

                        If Abs(zz) < 0.001 Then
                            val3 = 0.001 * Sign(zz)
                        Else
                            val3 = zz
                        End If

                        If val3 < 0 Then
                            TETA = (Math.PI - Math.Acos(val3)) 'zenith
                        Else
                            TETA = Math.Acos(val3) 'zenith
                        End If

                        If val1 < 0 Then
                            phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                        Else
                            phi = Math.Atan((val2) / (val1)) 'azimuth
                        End If

                        If val3 < 0 Then
                            gama = phi + (Math.PI) 'azimuth de sortie
                        Else
                            gama = phi 'azimuth de sortie
                        End If

                        coordXF = (R * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (R * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        RR.X = coordXF - Wulf_spot_Taille / 2
                        RR.Y = coordYF - Wulf_spot_Taille / 2
                        RR.Width = Wulf_spot_Taille
                        RR.Height = Wulf_spot_Taille

                        gfdp.FillEllipse(SB_dot, RR)

                        'plot du 2ème dot
                        alpha = NUD_max_alpha_tilt.Value * PI / 180
                        ' Positive-tilt curve again, the one whose points are collected in this
                        ' pass.
                        beta = angle * PI / 180
                        xa = Cos(beta)
                        ya = -Sin(alpha) * Sin(beta)
                        za = Cos(alpha) * Sin(beta)

                        xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                        yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                        zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                        'on remet -Z en X et X en Z 
                        '********************************
                        permut = xx
                        xx = -zz
                        zz = permut

                        If Abs(xx) < 0.001 Then
                            val1 = 0.001
                        Else
                            val1 = xx
                        End If

                        If Abs(yy) < 0.001 Then
                            val2 = 0.001 * Sign(yy)
                        Else
                            val2 = yy
                        End If

                        If Abs(zz) < 0.001 Then
                            val3 = 0.001 * Sign(zz)
                        Else
                            val3 = zz
                        End If

                        If val3 < 0 Then
                            TETA = (Math.PI - Math.Acos(val3)) 'zenith
                        Else
                            TETA = Math.Acos(val3) 'zenith
                        End If

                        If val1 < 0 Then
                            phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                        Else
                            phi = Math.Atan((val2) / (val1)) 'azimuth
                        End If

                        If val3 < 0 Then
                            gama = phi + (Math.PI) 'azimuth de sortie
                        Else
                            gama = phi 'azimuth de sortie
                        End If

                        coordXF = (R * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (R * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        RR.X = coordXF - Wulf_spot_Taille / 2
                        RR.Y = coordYF - Wulf_spot_Taille / 2
                        RR.Width = Wulf_spot_Taille
                        RR.Height = Wulf_spot_Taille

                        gfdp.FillEllipse(SB_dot, RR)
                        ' Appending after the whole first loop keeps the two curves as separate
                        ' runs in the vertex list rather than interleaving them.
                        listpoints.Add(New PointF(coordXF, coordYF))

                    Next
                    ' The dot brush is needed only for the two sampling loops, so it is released
                    ' before the polygon fill.
                    SB_dot.Dispose()
                    ' Copies the list into the array form FillPolygon expects, keeping the point
                    ' order that defines the polygon outline.
                    Dim ptsA(listpoints.Count - 1) As PointF
                    For lapointeur As Integer = 0 To listpoints.Count - 1
                        ptsA(lapointeur) = listpoints(lapointeur)
                    Next

                    ' Fills the area outlined by the two tilted curves with the zone alpha, on top
                    ' of the orange and blue sectors.
                    gfdp.FillPolygon(New SolidBrush(Color.FromArgb(transparence_zone, Color.GreenYellow)), ptsA)


                End If

            Else
                ' In single tilt, the translucent pen traces the rim instead of a horizontal line.
                gfdp.DrawEllipse(myPen, RCercle)
                If maxalpha > 0 Then
                    ' This circle lies 90−maxalpha degrees from the centre. Example: R = 125 and
                    ' maxalpha = 30 give 2 × 125 × tan(30°) ≈ 144.3, so R1 ≈ 72.2.
                    R0 = 2 * R * Tan(((90 - maxalpha)) * PI / 180 / 2)
                    R1 = R0 / 2
                    X00 = X0 - R1
                    Y00 = Y0 - R1
                    RR.X = X00
                    RR.Y = Y00
                    RR.Width = R0
                    RR.Height = R0
                    ' 28/03/2026 changement COLOR_CONDI_2_ONDES par transparence_zone partout

                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(transparence_zone, Color.DodgerBlue)), RCercle)
                    ' The whole disc was just tinted blue, so filling the inner circle with the
                    ' background colour leaves a blue ring between that circle and the rim.
                    ' Reversing these two fills would hide the hole.
                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(255, 43, 51, 59)), RR)
                    ' Blue outline on the inner edge of the ring.
                    gfdp.DrawEllipse(New Pen(Color.DodgerBlue, Wulf_spot_Taille), RR)

                    'Détailler les coordonnées
                    '***************************
                    laposition_point_Prim.X = 1
                    laposition_point_Prim.Y = 0
                    laposition_point_Prim.Z = 0

                    ' As in the double-tilt branch, a local holds the fixed 90 degrees.
                    Dim Zone_Rot As Single = 90
                    rotaxeX = laposition_point_Prim.X
                    rotaxeY = laposition_point_Prim.Y
                    rotaxeZ = laposition_point_Prim.Z
                    rotangle = (Zone_Rot * PI) / 180
                    norm = Math.Sqrt(rotaxeX * rotaxeX + rotaxeY * rotaxeY + rotaxeZ * rotaxeZ)
                    rotaxeX = rotaxeX / norm
                    rotaxeY = rotaxeY / norm
                    rotaxeZ = rotaxeZ / norm
                    ' Same fixed 90° matrix about X as the double-tilt branch, so the curves use
                    ' the same screen orientation.
                    ROTmat = ROTW(rotaxeZ, rotaxeX, rotaxeY, rotangle)

                    ' Each list gathers one curve; each is later closed with half of the rim to
                    ' make its own polygon.
                    Dim listpoints1 As New List(Of PointF)
                    Dim listpoints2 As New List(Of PointF)

                    For angle As Double = 0 To 180 - 0.1 Step 0.1
                        ' Here the tilt is measured from 90°. Example: a control value of 30 gives
                        ' α = 60° for this curve and 120° for the second one, and a value of 0
                        ' makes the two curves coincide.
                        alpha = ((PI / 2) - (NUD_max_alpha_tilt.Value) * PI / 180)
                        beta = angle * PI / 180
                        xa = Cos(beta)
                        ya = -Sin(alpha) * Sin(beta)
                        za = Cos(alpha) * Sin(beta)


                        xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                        yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                        zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                        'on remet -Z en X et X en Z 
                        '********************************
                        permut = xx
                        xx = -zz
                        zz = permut

                        If Abs(xx) < 0.001 Then
                            val1 = 0.001
                        Else
                            val1 = xx
                        End If

                        If Abs(yy) < 0.001 Then
                            val2 = 0.001 * Sign(yy)
                        Else
                            val2 = yy
                        End If

                        If Abs(zz) < 0.001 Then
                            val3 = 0.001 * Sign(zz)
                        Else
                            val3 = zz
                        End If

                        If val3 < 0 Then
                            TETA = (Math.PI - Math.Acos(val3)) 'zenith
                        Else
                            TETA = Math.Acos(val3) 'zenith
                        End If

                        If val1 < 0 Then
                            phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                        Else
                            phi = Math.Atan((val2) / (val1)) 'azimuth
                        End If

                        If val3 < 0 Then
                            gama = phi + (Math.PI) 'azimuth de sortie
                        Else
                            gama = phi 'azimuth de sortie
                        End If

                        coordXF = (R * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (R * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        ' Points of the 90°−tilt curve go to listpoints2, which is later closed
                        ' with the lower half of the rim.
                        listpoints2.Add(New PointF(coordXF, coordYF))
                        RR.X = coordXF - Wulf_spot_Taille / 2
                        RR.Y = coordYF - Wulf_spot_Taille / 2
                        RR.Width = Wulf_spot_Taille
                        RR.Height = Wulf_spot_Taille
                        gfdp.FillEllipse(New SolidBrush(Color.GreenYellow), RR)

                        'plot du 2ème dot
                        alpha = ((PI / 2) + (NUD_max_alpha_tilt.Value) * PI / 180)
                        ' The 90°+tilt curve is computed the same way.
                        beta = angle * PI / 180
                        xa = Cos(beta)
                        ya = -Sin(alpha) * Sin(beta)
                        za = Cos(alpha) * Sin(beta)

                        xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                        yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                        zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                        'on remet -Z en X et X en Z 
                        '********************************
                        permut = xx
                        xx = -zz
                        zz = permut

                        If Abs(xx) < 0.001 Then
                            val1 = 0.001
                        Else
                            val1 = xx
                        End If

                        If Abs(yy) < 0.001 Then
                            val2 = 0.001 * Sign(yy)
                        Else
                            val2 = yy
                        End If

                        If Abs(zz) < 0.001 Then
                            val3 = 0.001 * Sign(zz)
                        Else
                            val3 = zz
                        End If

                        If val3 < 0 Then
                            TETA = (Math.PI - Math.Acos(val3)) 'zenith
                        Else
                            TETA = Math.Acos(val3) 'zenith
                        End If

                        If val1 < 0 Then
                            phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                        Else
                            phi = Math.Atan((val2) / (val1)) 'azimuth
                        End If

                        If val3 < 0 Then
                            gama = phi + (Math.PI) 'azimuth de sortie
                        Else
                            gama = phi 'azimuth de sortie
                        End If

                        coordXF = (R * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (R * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        ' Points of the 90°+tilt curve go to listpoints1, which is later closed
                        ' with the upper half of the rim.
                        listpoints1.Add(New PointF(coordXF, coordYF))
                        RR.X = coordXF - Wulf_spot_Taille / 2
                        RR.Y = coordYF - Wulf_spot_Taille / 2
                        RR.Width = Wulf_spot_Taille
                        RR.Height = Wulf_spot_Taille
                        gfdp.FillEllipse(New SolidBrush(Color.GreenYellow), RR)

                    Next
                    ' Adds 181 rim points from 0° to 180° inclusive. With y pointing down, sin is
                    ' positive there, so the arc runs through the lower half of the disc from the
                    ' right edge to the left edge.
                    For angle As Integer = 0 To 180
                        alpha = angle * PI / 180
                        listpoints2.Add(New PointF((R * Math.Cos(alpha) + X0), (R * Math.Sin(alpha) + Y0)))
                    Next


                    ' Vertex array for the region bounded by the first curve and the lower rim
                    ' arc.
                    Dim ptsA(listpoints2.Count - 1) As PointF

                    For lapointeur As Integer = 0 To listpoints2.Count - 1
                        ptsA(lapointeur) = listpoints2(lapointeur)
                    Next

                    ' Adds 181 rim points from 180° to 360°, the upper half of the disc, to close
                    ' the second curve's polygon.
                    For angle As Integer = 180 To (360)
                        alpha = angle * PI / 180
                        listpoints1.Add(New PointF((R * Math.Cos(alpha) + X0), (R * Math.Sin(alpha) + Y0)))
                    Next
                    Dim ptsB(listpoints1.Count - 1) As PointF
                    For lapointeur As Integer = 0 To listpoints1.Count - 1
                        ptsB(lapointeur) = listpoints1(lapointeur)
                    Next

                    '28/03/2026 CHangement COLOR_CONDI_2_ONDES par transparence_zone dans le FillPolygon ci-dessous
                    gfdp.FillPolygon(New SolidBrush(Color.FromArgb(transparence_zone, Color.GreenYellow)), ptsB)
                    ' Both polygons use the same translucent green, so where they overlap the
                    ' colour builds up.
                    gfdp.FillPolygon(New SolidBrush(Color.FromArgb(transparence_zone, Color.GreenYellow)), ptsA)

                End If
            End If
        Else
            ' Non-two-beam double tilt: green sectors within ±maxbeta of the vertical, trimmed to
            ' the band between the 90−maxalpha circle and the rim.
            If RB_Condition_Double_TILT.Checked = True Then
                If maxalpha > 0 Then
                    ' Same 90−maxalpha circle as the two-beam single-tilt case. Example: maxalpha
                    ' = 30 on R = 125 gives a diameter of about 144.3.
                    R0 = 2 * R * Tan(((90 - maxalpha)) * PI / 180 / 2)
                    R1 = R0 / 2
                    X00 = X0 - R1
                    Y00 = Y0 - R1
                    RR.X = X00
                    RR.Y = Y00
                    RR.Width = R0
                    RR.Height = R0
                    ' Full-radius sectors centred on the top and bottom of the disc; the inner
                    ' part is cut away later by the background fill.
                    gfdp.FillPie(New SolidBrush(Color.FromArgb(transparence_zone, Color.GreenYellow)), RCercle, (90 - maxbeta) + 180, 2 * maxbeta)
                    gfdp.FillPie(New SolidBrush(Color.FromArgb(transparence_zone, Color.GreenYellow)), RCercle, 90 - maxbeta, 2 * maxbeta)
                    ' The conversion to radians and back leaves maxbeta in degrees for the DrawPie
                    ' calls that follow.
                    maxbeta = (maxbeta * PI) / 180
                    maxbeta = (maxbeta * 180) / PI
                    ' The inner pie outline uses double width. The background fill that follows
                    ' hides its radial edges and the inner half of its arc stroke, leaving a
                    ' visible edge about as wide as the outer one.
                    gfdp.DrawPie(New Pen(Color.GreenYellow, Wulf_spot_Taille * 2), RR, (90 - maxbeta) + 180, 2 * maxbeta)
                    gfdp.DrawPie(New Pen(Color.GreenYellow, Wulf_spot_Taille * 2), RR, 90 - maxbeta, 2 * maxbeta)
                    gfdp.DrawPie(New Pen(Color.GreenYellow, Wulf_spot_Taille), RCercle, (90 - maxbeta) + 180, 2 * maxbeta)
                    gfdp.DrawPie(New Pen(Color.GreenYellow, Wulf_spot_Taille), RCercle, 90 - maxbeta, 2 * maxbeta)
                    ' Punches out the inner circle in the background colour, so only the ring
                    ' sectors beyond 90−maxalpha stay green.
                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(255, 43, 51, 59)), RR)
                End If

            Else
                ' Non-two-beam single tilt: one green disc holding every direction within maxalpha
                ' of the centre.
                If maxalpha > 0 Then
                    ' Example: maxalpha = 30 on R = 125 gives a disc of diameter about 67.0,
                    ' radius about 33.5, centred on the plot.
                    R0 = 2 * R * Tan(maxalpha * PI / 180 / 2)
                    R1 = R0 / 2
                    X00 = X0 - R1
                    Y00 = Y0 - R1
                    RR.X = X00
                    RR.Y = Y00
                    RR.Width = R0
                    RR.Height = R0
                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(transparence_zone, Color.GreenYellow)), RR)
                    gfdp.DrawEllipse(New Pen(Color.GreenYellow, Wulf_spot_Taille), RR)
                End If

            End If
        End If


        ' The translucent pen is replaced by one in the caller's colour, alpha and width, which
        ' styles the ticks, the axes and the disposal at the end.
        myPen.Dispose()
        myPen = New Drawing.Pen(Color.FromArgb(latransparence, lacouleur), epaisseurtrait)
        'Ticks
        decalage = 2

        ' One tick every 15° from 0 through 360 inclusive, 25 passes in all; the first and last
        ' ticks fall on the same spot.
        Dim tickinc As Integer = 0

        Do
            Dim rayonExt As Single = R
            ' With decalage now 2, each tick runs from the rim inward by 6 pixels. Example: R =
            ' 125 gives ticks from radius 125 to 119.
            Dim rayonInt As Single = R - (3 * decalage)
            Dim x11 As Single = rayonExt * Math.Cos((tickinc) * PI / 180) + X0
            Dim y11 As Single = rayonExt * Math.Sin((tickinc) * PI / 180) + Y0

            Dim x21 As Single = rayonInt * Math.Cos((tickinc) * PI / 180) + X0
            Dim y21 As Single = rayonInt * Math.Sin((tickinc) * PI / 180) + Y0


            gfdp.DrawLine(myPen, New PointF(x11, y11), New PointF(x21, y21))
            tickinc = tickinc + 15
        Loop While tickinc <= 360

        ' Horizontal and vertical diameters through the centre, drawn over the zones in the
        ' caller's style.
        gfdp.DrawLine(myPen, New PointF(xg, Y0), New PointF(xd, Y0))
        gfdp.DrawLine(myPen, New PointF(X0, yd), New PointF(X0, yg))

        'code Wulfe
        '************************************
        If CB_Show_Wulf.Checked Then
            ' frac_Wulf_eps is √2 and only enters the equal-area placement, where R·√2·sin(θ/2)
            ' also reaches the rim at θ = 90°.
            Dim frac_Wulf_eps As Single = Math.Sqrt(2)
            Dim Wulf_step As Integer = 1
            Dim Wulf_eps As Single = R
            Dim RRR As RectangleF
            ' Each net dot is nearly transparent (alpha 18), so the net stays faint over the
            ' zones.
            Dim SB As New SolidBrush(Color.FromArgb(18, Color.GhostWhite))
            ' Set True here and not changed below, so the net points are placed with the
            ' stereographic R·tan(θ/2) used for the zones.
            Dim mod_Wulf_Mercatt As Boolean = True
            ' Spacing between net lines, in degrees. The outer loops go from 0 to 170, which gives
            ' 18 lines per family, and each line is sampled at 1° steps from 0 to 179.
            Dim Wulf_step_angle As Single = 10

            'Code profil "rapide"
            'si mod_Wulf_Mercatt est True indique type "Mercatt" car palier d'angle fixe et
            'donc pas des points équidistants plus serrés aux extrémités hauts et bas
            'ainsi les zones grises sont équidistantes et d'aires égales excepté les extrémités
            'haut et bas
            'si mod_Wulf_Mercatt est Faslse alors type "Equal areas" car angle rentre point Z faible
            'provoqent de la non-équidistance

            '***************************

            '******************
            laposition_point_Prim.X = Wulf_axeX
            laposition_point_Prim.Y = Wulf_axeY
            laposition_point_Prim.Z = Wulf_axeZ

            ' The caller's axis is normalised before ROTW. An all-zero axis makes norm zero and
            ' the divisions yield NaN, which then flows into every net coordinate, so a non-zero
            ' axis is required.
            rotaxeX = laposition_point_Prim.X
            rotaxeY = laposition_point_Prim.Y
            rotaxeZ = laposition_point_Prim.Z
            rotangle = (Wulf_Rot * PI) / 180
            norm = Math.Sqrt(rotaxeX * rotaxeX + rotaxeY * rotaxeY + rotaxeZ * rotaxeZ)
            rotaxeX = rotaxeX / norm
            rotaxeY = rotaxeY / norm
            rotaxeZ = rotaxeZ / norm
            ROTmat = ROTW(rotaxeZ, rotaxeX, rotaxeY, rotangle)
            ' First family: circles centred on the X axis. Each value of angle fixes how far from
            ' that axis its circle lies.
            For angle As Single = 0 To (180 - Wulf_step_angle) Step Wulf_step_angle
                alpha = (angle * PI / 180)
                For ibeta As Integer = 0 To (180 - Wulf_step) Step Wulf_step
                    'On avance par tranches de 10° pour avoir une trame de fond assez grossière au sein des indications graphiques
                    beta = (ibeta * PI / 180)
                    ' x = cos α is constant while β varies, so every sample of this inner loop
                    ' sits α from the X axis. β from 0 to 179° traces half of that circle.
                    xa = Math.Cos(alpha)
                    ya = Math.Sin(alpha) * Math.Sin(beta)
                    za = Math.Sin(alpha) * Math.Cos(beta)

                    xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                    yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                    zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                    'on remet -Z en X et X en Z 
                    '********************************
                    permut = xx
                    xx = -zz
                    zz = permut

                    ' Same clamping and hemisphere folding as for the zone curves, so net dots and
                    ' zone boundaries share one projection.
                    If Abs(xx) < 0.001 Then
                        val1 = 0.001
                    Else
                        val1 = xx
                    End If

                    If Abs(yy) < 0.001 Then
                        val2 = 0.001 * Sign(yy)
                    Else
                        val2 = yy
                    End If

                    If Abs(zz) < 0.001 Then
                        val3 = 0.001 * Sign(zz)
                    Else
                        val3 = zz
                    End If

                    If val3 < 0 Then
                        TETA = (Math.PI - Math.Acos(val3)) 'zenith
                    Else
                        TETA = Math.Acos(val3) 'zenith
                    End If

                    If val1 < 0 Then
                        phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                    Else
                        phi = Math.Atan((val2) / (val1)) 'azimuth
                    End If

                    If val3 < 0 Then
                        gama = phi + (Math.PI) 'azimuth de sortie
                    Else
                        gama = phi 'azimuth de sortie
                    End If

                    ' Stereographic branch with Wulf_eps = R, matching the radius scale of the
                    ' zone curves so the net lines up with them.
                    If mod_Wulf_Mercatt = True Then
                        coordXF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        ' Dots of diameter Wulf_Trait centred on the projected point; 18 × 180 =
                        ' 3240 dots per family.
                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)

                    Else
                        coordXF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)
                    End If

                Next

            Next
            ' Second family: half great circles through ±X, each tilted by angle about the X axis,
            ' the same form as the zone boundary curves.
            For angle As Single = 0 To (180 - Wulf_step_angle) Step Wulf_step_angle
                alpha = (angle * PI / 180)
                For ibeta As Integer = 0 To (180 - Wulf_step) Step Wulf_step
                    'On avance par tranches de 10° pour avoir une trame de fond assez grossière au sein des indications graphiques
                    beta = (ibeta * PI / 180)
                    ' β = 0 and β = 180° both fall on the X axis, so every circle of this family
                    ' passes through the same two poles.
                    xa = Math.Cos(beta)
                    ya = -Math.Sin(alpha) * Math.Sin(beta)
                    za = Math.Cos(alpha) * Math.Sin(beta)

                    xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                    yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                    zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                    'on remet -Z en X et X en Z 
                    '********************************
                    permut = xx
                    xx = -zz
                    zz = permut

                    If Abs(xx) < 0.001 Then
                        val1 = 0.001
                    Else
                        val1 = xx
                    End If

                    If Abs(yy) < 0.001 Then
                        val2 = 0.001 * Sign(yy)
                    Else
                        val2 = yy
                    End If

                    If Abs(zz) < 0.001 Then
                        val3 = 0.001 * Sign(zz)
                    Else
                        val3 = zz
                    End If

                    If val3 < 0 Then
                        TETA = (Math.PI - Math.Acos(val3)) 'zenith
                    Else
                        TETA = Math.Acos(val3) 'zenith
                    End If

                    If val1 < 0 Then
                        phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                    Else
                        phi = Math.Atan((val2) / (val1)) 'azimuth
                    End If

                    If val3 < 0 Then
                        gama = phi + (Math.PI) 'azimuth de sortie
                    Else
                        gama = phi 'azimuth de sortie
                    End If

                    ' Stereographic placement again, matching the first family so the two sets of
                    ' net lines meet on the same points.
                    If mod_Wulf_Mercatt = True Then
                        coordXF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)

                    Else
                        coordXF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)
                    End If

                Next

            Next


            'Code profil "rapide"
            'si mod_Wulf_Mercatt est True indique type "Mercatt" car palier d'angle fixe et
            'donc pas des points équidistants plus serrés aux extrémités hauts et bas
            'ainsi les zones grises sont équidistantes et d'aires égales excepté les extrémités
            'haut et bas
            'si mod_Wulf_Mercatt est Faslse alors type "Equal areas" car angle rentre point Z faible
            'provoqent de la non-équidistance

            '***************************
            Wulf_step_angle = 10
            '******************

            laposition_point_Prim.X = Wulf_axeX
            laposition_point_Prim.Y = Wulf_axeY
            laposition_point_Prim.Z = Wulf_axeZ

            ' The second net pass ignores the caller's orientation. Wulf_Rot is overwritten with
            ' 90 and the axis is fixed to X, the same matrix the zone curves use, so this copy of
            ' the net lines up with the zones.
            Wulf_Rot = 90
            rotaxeX = 1
            rotaxeY = 0
            rotaxeZ = 0
            rotangle = (Wulf_Rot * PI) / 180
            norm = Math.Sqrt(rotaxeX * rotaxeX + rotaxeY * rotaxeY + rotaxeZ * rotaxeZ)
            rotaxeX = rotaxeX / norm
            rotaxeY = rotaxeY / norm
            rotaxeZ = rotaxeZ / norm
            ' Rebuilds ROTmat from the fixed axis; the two families below are then drawn with it.
            ROTmat = ROTW(rotaxeZ, rotaxeX, rotaxeY, rotangle)

            ' Third family, the same circles about the X axis as the first, now under the fixed
            ' matrix.
            For angle As Single = 0 To (180 - Wulf_step_angle) Step Wulf_step_angle
                alpha = (angle * PI / 180)
                For ibeta As Integer = 0 To (180 - Wulf_step) Step Wulf_step
                    'On avance par tranches de 10° pour avoir une trame de fond assez grossière au sein des indications graphiques
                    beta = (ibeta * PI / 180)
                    xa = Math.Cos(alpha)
                    ya = Math.Sin(alpha) * Math.Sin(beta)
                    za = Math.Sin(alpha) * Math.Cos(beta)

                    xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                    yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                    zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                    'on remet -Z en X et X en Z 
                    '********************************
                    permut = xx
                    xx = -zz
                    zz = permut

                    If Abs(xx) < 0.001 Then
                        val1 = 0.001
                    Else
                        val1 = xx
                    End If

                    If Abs(yy) < 0.001 Then
                        val2 = 0.001 * Sign(yy)
                    Else
                        val2 = yy
                    End If

                    If Abs(zz) < 0.001 Then
                        val3 = 0.001 * Sign(zz)
                    Else
                        val3 = zz
                    End If

                    If val3 < 0 Then
                        TETA = (Math.PI - Math.Acos(val3)) 'zenith
                    Else
                        TETA = Math.Acos(val3) 'zenith
                    End If

                    If val1 < 0 Then
                        phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                    Else
                        phi = Math.Atan((val2) / (val1)) 'azimuth
                    End If

                    If val3 < 0 Then
                        gama = phi + (Math.PI) 'azimuth de sortie
                    Else
                        gama = phi 'azimuth de sortie
                    End If

                    If mod_Wulf_Mercatt = True Then
                        coordXF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)

                    Else
                        coordXF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)
                    End If

                Next

            Next
            ' Fourth family, the same great circles through ±X as the second, under the fixed
            ' matrix.
            For angle As Single = 0 To (180 - Wulf_step_angle) Step Wulf_step_angle
                alpha = (angle * PI / 180)
                For ibeta As Integer = 0 To (180 - Wulf_step) Step Wulf_step
                    'On avance par tranches de 10° pour avoir une trame de fond assez grossière au sein des indications graphiques
                    beta = (ibeta * PI / 180)
                    xa = Math.Cos(beta)
                    ya = -Math.Sin(alpha) * Math.Sin(beta)
                    za = Math.Cos(alpha) * Math.Sin(beta)

                    xx = ROTmat(0, 0) * xa + ROTmat(1, 0) * ya + ROTmat(2, 0) * za
                    yy = ROTmat(0, 1) * xa + ROTmat(1, 1) * ya + ROTmat(2, 1) * za
                    zz = ROTmat(0, 2) * xa + ROTmat(1, 2) * ya + ROTmat(2, 2) * za

                    'on remet -Z en X et X en Z 
                    '********************************
                    permut = xx
                    xx = -zz
                    zz = permut

                    If Abs(xx) < 0.001 Then
                        val1 = 0.001
                    Else
                        val1 = xx
                    End If

                    If Abs(yy) < 0.001 Then
                        val2 = 0.001 * Sign(yy)
                    Else
                        val2 = yy
                    End If

                    If Abs(zz) < 0.001 Then
                        val3 = 0.001 * Sign(zz)
                    Else
                        val3 = zz
                    End If

                    If val3 < 0 Then
                        TETA = (Math.PI - Math.Acos(val3)) 'zenith
                    Else
                        TETA = Math.Acos(val3) 'zenith
                    End If

                    If val1 < 0 Then
                        phi = (Math.PI + Math.Atan((val2) / (val1))) 'azimuth
                    Else
                        phi = Math.Atan((val2) / (val1)) 'azimuth
                    End If

                    If val3 < 0 Then
                        gama = phi + (Math.PI) 'azimuth de sortie
                    Else
                        gama = phi 'azimuth de sortie
                    End If

                    If mod_Wulf_Mercatt = True Then
                        coordXF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * Math.Tan(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)

                    Else
                        coordXF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Cos(gama)) + X0
                        coordYF = (Wulf_eps * frac_Wulf_eps * Math.Sin(TETA / (2)) * Math.Sin(gama)) + Y0

                        RRR.X = coordXF - Wulf_Trait / 2
                        RRR.Y = coordYF - Wulf_Trait / 2
                        RRR.Width = Wulf_Trait
                        RRR.Height = Wulf_Trait

                        gfdp.FillEllipse(SB, RRR)
                    End If

                Next

            Next


            '***************************
            'fin du code
            SB.Dispose()
        End If
        ' Releases the pen in the caller's style, created just before the ticks.
        myPen.Dispose()

    End Sub
End Class

' Draws the digital image correlation subsets over the PB_TAB_DIC_Kiku picture box and keeps their
' sizes within the Kiku_W by Kiku_H pattern. The plot routine reads the shared TAB_DIC_* settings
' (centre, shape, sizes, distortion model, colours) and paints the initial-guess square and the
' subpixel-registration region. When the Brown–Conrady model is chosen, it bends the region's
' outline through that distortion first. The bounds check uses the centre typed into the controls
' and returns True, after a message, when the initial-guess square or the active registration
' shape would cross the pattern edge. The adjust routine shrinks the stored sizes and controls of
' the inactive shapes to fit the current centre, clearing the shared EventsOn flag while it writes
' so that handlers guarded by it, like the group-number one here, do nothing.
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports Accord.Video.FFMPEG
Imports System.Speech.Synthesis
Imports System.Runtime.InteropServices

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


#Region "Tab 6 - DIC : variables"

    '---------------------------------------------------------------------------
    'ACQ TAB

    'Event

    'DIC

    '---------------------------------------------------------------------------
#End Region


#Region "Tab 6 - DIC : plot"

    ''' <summary>
    ''' Paints the overlays straight onto the picture box surface, first the initial-guess square
    ''' and then the registration region, each only when its Plot flag is set.
    ''' </summary>
    Private Sub TAB_DIC___Subsets___Plot()

        Dim NbPts_Tot As Integer

        Dim cx As Single
        Dim cy As Single

        ' Disposed at the end of the method.
        Dim G As Graphics = PB_TAB_DIC_Kiku.CreateGraphics

        If (TAB_DIC_PlotIG) Then
            ' Only the two FFT-based initial-guess methods get a square, of side TAB_DIC_IGCC_Size
            ' and centred on the registration centre.
            If (TAB_DIC_IG_Method = "FFT_FMT_CC" Or TAB_DIC_IG_Method = "FFTCC_ONLY") Then
                Call Graphics___draw_Rectangle_FromItsCentre(G, PB_TAB_DIC_Kiku_Ratio, TAB_DIC_SR_X0_X, TAB_DIC_SR_X0_Y, TAB_DIC_IGCC_Size, TAB_DIC_IGCC_Size, TAB_DIC_PlotIG_Color, 2, TAB_DIC_PlotIG_Fill)
            End If
        End If

        If (TAB_DIC_PlotSR) Then
            ' With the algorithm set to "NONE_", no registration region is drawn at all.
            If (TAB_DIC_SR_Algo <> "NONE_") Then
                Select Case TAB_DIC_OptDist_Model
                    ' Without distortion the shape helpers take the pattern coordinates and
                    ' PB_TAB_DIC_Kiku_Ratio and do their own scaling.
                    Case "NO_CORRECTION_"
                        Select Case TAB_DIC_SR_Shape
                            Case "RECTANGLE"
                                Call Graphics___draw_Rectangle_FromItsCentre(G, PB_TAB_DIC_Kiku_Ratio, TAB_DIC_SR_X0_X, TAB_DIC_SR_X0_Y, TAB_DIC_SR_Rect_W, TAB_DIC_SR_Rect_H, TAB_DIC_PlotSR_Color, 2, TAB_DIC_PlotSR_Fill)
                            Case "ELLIPSE__"
                                Call Graphics___draw_EllipseF_FromItsCentre(G, PB_TAB_DIC_Kiku_Ratio, TAB_DIC_SR_X0_X, TAB_DIC_SR_X0_Y, TAB_DIC_SR_Ellipse_W, TAB_DIC_SR_Ellipse_H, TAB_DIC_PlotSR_Color, 2, TAB_DIC_PlotSR_Fill)
                            Case "DONUT____"
                                Call Graphics___draw_DonutF_FromItsCentre(G, PB_TAB_DIC_Kiku_Ratio, TAB_DIC_SR_X0_X, TAB_DIC_SR_X0_Y, TAB_DIC_SR_Donut_Rint, TAB_DIC_SR_Donut_Rext, TAB_DIC_PlotSR_Color, 2, TAB_DIC_PlotSR_Fill)
                        End Select

                    ' Here the outline is sampled as a polygon in pattern pixel coordinates, each
                    ' vertex is distorted, and only then is it scaled to the box.
                    Case "BROWN_CONRADY_"
                        cx = TAB_DIC_SR_X0_X
                        cy = TAB_DIC_SR_X0_Y

                        ' NbPts is the number of segments per ring for the ellipse and donut, and
                        ' NbPts_0 the number of segments per rectangle edge.
                        Dim Polygon(0 To 0) As PointF
                        Dim NbPts As Integer = 360
                        Dim NbPts_0 As Integer = 50
                        Dim Width As Integer = 2
                        Dim BC_ki_10 As Single
                        Dim BC_ki_20 As Single
                        Dim BC_ki_30 As Single
                        Dim BC_Pi_10 As Single
                        Dim BC_Pi_20 As Single
                        Dim BC_Pi_30 As Single
                        Dim Ri_2 As Single
                        Dim Ri_4 As Single
                        Dim Ri_6 As Single
                        Dim xd As Single
                        Dim yd As Single

                        Select Case TAB_DIC_SR_Shape
                            Case "RECTANGLE"
                                Dim Rect_W As Single = TAB_DIC_SR_Rect_W
                                Dim Rect_H As Single = TAB_DIC_SR_Rect_H
                                Dim x0 As Single = cx - Rect_W / 2
                                Dim y0 As Single = cy - Rect_H / 2
                                Dim PtsX_nb As Integer = NbPts_0
                                Dim PtsY_nb As Integer = NbPts_0
                                ' 2*50 + 2*50 = 200 points. The top edge takes 51 (both corners),
                                ' the right side 49 interior points, the bottom 51 and the left
                                ' 49, which fills indices 0 to 199 exactly.
                                NbPts_Tot = 2 * PtsX_nb + 2 * PtsY_nb
                                ReDim Polygon(0 To NbPts_Tot - 1)
                                Dim i As Integer
                                Dim Increment As Single
                                i = -1

                                ' Edges are densely sampled rather than given as four corners so
                                ' that the distortion can curve each straight side.
                                Increment = Rect_W / PtsX_nb
                                For n = 0 To PtsX_nb
                                    i = i + 1
                                    Polygon(i).X = x0 + (n * Increment)
                                    Polygon(i).Y = y0
                                Next n

                                Increment = Rect_H / PtsY_nb
                                For n = 1 To PtsY_nb - 1
                                    i = i + 1
                                    Polygon(i).X = x0 + Rect_W
                                    Polygon(i).Y = y0 + (n * Increment)
                                Next n

                                Increment = Rect_W / PtsX_nb
                                ' The bottom edge and left side run backwards so the points
                                ' continue around the outline in a single loop.
                                For n = PtsX_nb To 0 Step -1
                                    i = i + 1
                                    Polygon(i).X = x0 + (n * Increment)
                                    Polygon(i).Y = y0 + Rect_H
                                Next n

                                Increment = Rect_H / PtsY_nb
                                For n = PtsY_nb - 1 To 1 Step -1
                                    i = i + 1
                                    Polygon(i).X = x0
                                    Polygon(i).Y = y0 + (n * Increment)
                                Next n

                            Case "ELLIPSE__"
                                ' 361 points for angles 0 to 360 degrees, so the last point
                                ' repeats the first. The widths are halved because the settings
                                ' hold full axes, not semi-axes.
                                NbPts_Tot = NbPts + 1
                                ReDim Polygon(0 To NbPts_Tot - 1)
                                Dim Angle_i As Single = 2 * Math.PI / NbPts
                                Dim Ellipse_W As Single = TAB_DIC_SR_Ellipse_W / 2
                                Dim Ellipse_H As Single = TAB_DIC_SR_Ellipse_H / 2

                                For i = 0 To NbPts_Tot - 1
                                    Polygon(i).X = cx + Ellipse_W * Math.Cos(i * Angle_i)
                                    Polygon(i).Y = cy + Ellipse_H * Math.Sin(i * Angle_i)
                                Next i

                            Case "DONUT____"
                                ' 722 points: the outer ring (indices 0 to 360), then the inner
                                ' ring (361 to 721). The donut settings are radii and are used
                                ' unhalved.
                                NbPts_Tot = 2 * NbPts + 2
                                ReDim Polygon(0 To NbPts_Tot - 1)
                                Dim Angle_i As Single = 2 * Math.PI / NbPts
                                Dim Donut_R As Single
                                Dim iDDP As Integer = -1

                                Donut_R = TAB_DIC_SR_Donut_Rext
                                For i = 0 To NbPts
                                    iDDP = iDDP + 1
                                    Polygon(iDDP).X = cx + Donut_R * Math.Cos(i * Angle_i)
                                    Polygon(iDDP).Y = cy + Donut_R * Math.Sin(i * Angle_i)
                                Next i
                                Donut_R = TAB_DIC_SR_Donut_Rint
                                For i = 0 To NbPts
                                    iDDP = iDDP + 1
                                    Polygon(iDDP).X = cx + Donut_R * Math.Cos(i * Angle_i)
                                    Polygon(iDDP).Y = cy + Donut_R * Math.Sin(i * Angle_i)
                                Next i
                        End Select

                        ' Coefficients are multiplied only for display, to make weak distortion
                        ' visible. Max(1, …) means a plot factor below 1 never weakens them.
                        BC_ki_10 = TAB_DIC_OptDist_BC_Ki(0) * Math.Max(1, TAB_DIC_OptDist_PlotFact)
                        BC_ki_20 = TAB_DIC_OptDist_BC_Ki(1) * Math.Max(1, TAB_DIC_OptDist_PlotFact)
                        BC_ki_30 = TAB_DIC_OptDist_BC_Ki(2) * Math.Max(1, TAB_DIC_OptDist_PlotFact)
                        BC_Pi_10 = TAB_DIC_OptDist_BC_Pi(0) * Math.Max(1, TAB_DIC_OptDist_PlotFact)
                        BC_Pi_20 = TAB_DIC_OptDist_BC_Pi(1) * Math.Max(1, TAB_DIC_OptDist_PlotFact)
                        BC_Pi_30 = TAB_DIC_OptDist_BC_Pi(2) * Math.Max(1, TAB_DIC_OptDist_PlotFact)

                        Dim Xi_X As Single
                        Dim Xi_Y As Single

                        ' Distortion is taken about this optical centre, not the subset centre.
                        Xi_X = TAB_DIC_OptDist_Xopt_X
                        Xi_Y = TAB_DIC_OptDist_Xopt_Y

                        For i = 0 To NbPts_Tot - 1
                            xd = Polygon(i).X
                            yd = Polygon(i).Y
                            ' This is simply dx² + dy². For example, a vertex 100 px right of the
                            ' centre gives 10000.
                            Ri_2 = (CSng(Math.Sqrt((xd - Xi_X) ^ 2 + (yd - Xi_Y) ^ 2))) ^ 2
                            Ri_4 = (Ri_2) ^ 2
                            Ri_6 = Ri_4 * Ri_2
                            ' Radial term plus tangential term. Worked example: with only k1 =
                            ' 1e-6 and dx = 100, dy = 0, the shift is 100 * 1e-6 * 10000 = 1 px
                            ' outward, or 10 px with a plot factor of 10. With all coefficients
                            ' zero the point is unchanged.
                            Polygon(i).X = xd + (xd - Xi_X) * (BC_ki_10 * Ri_2 + BC_ki_20 * Ri_4 + BC_ki_30 * Ri_6) + (BC_Pi_10 * (Ri_2 + 2 * (xd - Xi_X) ^ 2) + 2 * BC_Pi_20 * (xd - Xi_X) * (yd - Xi_Y)) * (1 + BC_Pi_30 * Ri_2)
                            Polygon(i).Y = yd + (yd - Xi_Y) * (BC_ki_10 * Ri_2 + BC_ki_20 * Ri_4 + BC_ki_30 * Ri_6) + (BC_Pi_20 * (Ri_2 + 2 * (yd - Xi_Y) ^ 2) + 2 * BC_Pi_10 * (xd - Xi_X) * (yd - Xi_Y)) * (1 + BC_Pi_30 * Ri_2)
                            ' Converts to picture-box pixels and clamps each coordinate to one
                            ' pixel beyond the box, so strongly exaggerated distortion cannot send
                            ' vertices far off the control.
                            Polygon(i).X = Math.Min(Math.Max(-1, Polygon(i).X * PB_TAB_DIC_Kiku_Ratio), Kiku_W * PB_TAB_DIC_Kiku_Ratio + 1)
                            Polygon(i).Y = Math.Min(Math.Max(-1, Polygon(i).Y * PB_TAB_DIC_Kiku_Ratio), Kiku_H * PB_TAB_DIC_Kiku_Ratio + 1)
                        Next i

                        Select Case TAB_DIC_SR_Shape
                            Case "DONUT____"
                                ' Each donut ring closes on itself, so it is drawn as its own
                                ' polyline. Drawing the 722 points as one polygon would also draw
                                ' the joins between the rings.
                                Dim Polygon_ As Point()
                                ReDim Polygon_(0 To NbPts)
                                For i = 0 To NbPts
                                    Polygon_(i).X = CInt(Polygon(i).X)
                                    Polygon_(i).Y = CInt(Polygon(i).Y)
                                Next i
                                Using SR_Pen As New Pen(TAB_DIC_PlotSR_Color, Width)
                                    G.DrawLines(SR_Pen, Polygon_)
                                End Using
                                ' The second ring starts at index NbPts + 1 = 361, the first
                                ' inner-ring point.
                                For i = 0 To NbPts
                                    Polygon_(i).X = CInt(Polygon(i + NbPts + 1).X)
                                    Polygon_(i).Y = CInt(Polygon(i + NbPts + 1).Y)
                                Next i
                                Using SR_Pen As New Pen(TAB_DIC_PlotSR_Color, Width)
                                    G.DrawLines(SR_Pen, Polygon_)
                                End Using
                                If (TAB_DIC_PlotSR_Fill) Then
                                    ' Alpha 32 makes the fill translucent, so the pattern stays
                                    ' visible underneath.
                                    Dim T_Color As Color = Color.FromArgb(32, TAB_DIC_PlotSR_Color.R, TAB_DIC_PlotSR_Color.G, TAB_DIC_PlotSR_Color.B)
                                    Using SR_Brush As New SolidBrush(T_Color)
                                        ' The fill uses all 722 points. The join between the rings
                                        ' lies along the angle-0 radius and is traversed both
                                        ' ways, so GDI+'s default alternate fill mode fills only
                                        ' the band between the rings.
                                        G.FillPolygon(SR_Brush, Polygon)
                                    End Using
                                End If
                            Case Else
                                ' The rectangle and ellipse polygons are a single outline each, so
                                ' the closed polygon call draws them whole.
                                Using SR_Pen As New Pen(TAB_DIC_PlotSR_Color, Width)
                                    G.DrawPolygon(SR_Pen, Polygon)
                                End Using
                                If (TAB_DIC_PlotSR_Fill) Then
                                    Dim T_Color As Color = Color.FromArgb(32, TAB_DIC_PlotSR_Color.R, TAB_DIC_PlotSR_Color.G, TAB_DIC_PlotSR_Color.B)
                                    Using SR_Brush As New SolidBrush(T_Color)
                                        G.FillPolygon(SR_Brush, Polygon)
                                    End Using
                                End If
                        End Select
                End Select
            End If
        End If

        G.Dispose()
    End Sub


    ''' <summary>
    ''' Stores the group number chosen for plotting and redraws the header and every Kiku overlay.
    ''' Programmatic changes made while EventsOn is False are ignored.
    ''' </summary>
    Private Sub NUD_TAB_DIC_PlotRef_GrNb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_TAB_DIC_PlotRef_GrNb.ValueChanged
        If EventsOn = True Then

            ' Values below 1 are raised to 1 before conversion to an integer.
            TAB_DIC_PlotRef_GrNb = Convert.ToInt32(Math.Max(1, NUD_TAB_DIC_PlotRef_GrNb.Value))

            Call Me.TAB_DIC___Update_GUI___PB_Header()
            Call Me.TAB_DIC___Update_GUI___PB_Kiku("all")

        End If
    End Sub

#End Region


#Region "Tab 6 - DIC : initial guess & subpixel registration"
    ''' <summary>
    ''' Returns True, after showing one message, when a subset would leave the pixel range
    ''' 0..Kiku_W-1 by 0..Kiku_H-1 at the centre currently typed into the controls. The
    ''' initial-guess square is checked before the active registration shape.
    ''' </summary>
    Private Function TAB_DIC___Subsets___Detect_If_Goes_Out() As Boolean
        Dim F As Boolean = False
        Dim xi As Single
        Dim xf As Single
        Dim yi As Single
        Dim yf As Single
        Dim Min_x As Integer = 0
        Dim Max_x As Integer = Kiku_W - 1
        Dim Min_y As Integer = 0
        Dim Max_y As Single = Kiku_H - 1
        Dim ih As Integer
        Dim jh As Integer
        Dim Xh As Integer
        Dim Yh As Integer
        Dim CC As Integer
        Dim DD As Integer

        ' The centre comes from the controls, floored with Int, rather than from
        ' TAB_DIC_SR_X0_X/Y, so a value can be checked before it is stored.
        ih = CInt(Int(NUD_TAB_DIC_SR_X0_X.Value))
        jh = CInt(Int(NUD_TAB_DIC_SR_X0_Y.Value))

        If TAB_DIC_IG_Method = "FFT_FMT_CC" Or TAB_DIC_IG_Method = "FFTCC_ONLY" Then
            ' For example, with size 32, DD = 16 and the square spans ih-16 to ih+15. At ih = 10
            ' this gives xi = -6, which fails.
            DD = CInt(NUD_TAB_DIC_IGCC_Size.Value / 2)
            xi = ih - DD
            xf = ih + DD - 1
            yi = jh - DD
            yf = jh + DD - 1
            If (xi < Min_x) Or (xf > Max_x) Or (yi < Min_y) Or (yf > Max_y) Then
                Call MOD_Interface.MsgBox___OK("Impossible. Otherwise the subset considered for the initial guess would come out of the pattern.")
                F = True
            End If
        End If

        If TAB_DIC_SR_Algo <> "NONE_" Then
            ' Once the initial-guess square has failed, the region is not checked, so the user
            ' sees one message only.
            If (F = False) Then
                Select Case TAB_DIC_SR_Shape
                    ' CC and DD are the half-extents left and above the centre, floored.
                    Case "RECTANGLE"
                        Xh = CInt(NUD_TAB_DIC_SR_Rect_W.Value)
                        CC = Math.Floor(Xh / 2)
                        Yh = CInt(NUD_TAB_DIC_SR_Rect_H.Value)
                        DD = Math.Floor(Yh / 2)
                    Case "ELLIPSE__"
                        Xh = CInt(NUD_TAB_DIC_SR_Ellipse_W.Value)
                        CC = Math.Floor(Xh / 2)
                        Yh = CInt(NUD_TAB_DIC_SR_Ellipse_H.Value)
                        DD = Math.Floor(Yh / 2)
                    ' For the donut the outer radius is the half-extent in both directions.
                    Case "DONUT____"
                        Yh = CInt(NUD_TAB_DIC_SR_Donut_Rext.Value)
                        Xh = Yh
                        DD = Yh
                        CC = Yh
                End Select

                xi = ih - CC
                ' The parity term keeps the extent equal to the width. W = 21 gives ih-10 to ih+10
                ' (21 px); W = 20 gives ih-10 to ih+9 (20 px).
                xf = ih + CC - 1 + Xh Mod 2
                yi = jh - DD
                yf = jh + DD - 1 + Yh Mod 2

                If (xi < Min_x) Or (xf > Max_x) Or (yi < Min_y) Or (yf > Max_y) Then
                    Call MOD_Interface.MsgBox___OK("Impossible. Otherwise the subset considered for the subpixel registration would come out of the pattern.")
                    F = True
                End If
            End If
        End If

        Return F
    End Function

    ''' <summary>
    ''' After the centre moves, shrinks every registration shape except the active one so that it
    ''' fits in the pattern, writing both the stored size and its control. The active shape is not
    ''' resized here; Detect_If_Goes_Out reports it instead.
    ''' </summary>
    Private Sub TAB_DIC___X0_Changed___Adjust_Disabled_NUD_SR()
        If TAB_DIC_SR_Algo <> "NONE_" Then

            ' Keeps the control writes below from triggering handlers guarded by EventsOn.
            EventsOn = False

            Dim Min_x As Integer = 0
            Dim Max_x As Integer = Kiku_W - 1
            Dim Min_y As Integer = 0
            Dim Max_y As Single = Kiku_H - 1
            Dim i As Integer
            Dim j As Integer
            Dim W As Integer
            Dim H As Integer
            Dim R As Integer
            Dim R_H As Integer
            Dim xi As Single
            Dim xf As Single
            Dim yi As Single
            Dim yf As Single
            Dim min_xw As Integer
            Dim max_xw As Integer
            Dim min_yw As Integer
            Dim max_yw As Integer

            i = CInt(TAB_DIC_SR_X0_X)
            j = CInt(TAB_DIC_SR_X0_Y)

            If TAB_DIC_SR_Shape <> "RECTANGLE" Then
                W = TAB_DIC_SR_Rect_W
                R = CInt(Int(W / 2))
                H = TAB_DIC_SR_Rect_H
                R_H = CInt(Int(H / 2))

                xi = i - R
                xf = i + R - 1 + W Mod 2
                yi = j - R_H
                yf = j + R_H - 1 + H Mod 2

                min_xw = W
                max_xw = W
                min_yw = H
                max_yw = H

                ' A width that runs off the left edge becomes 2*i, the widest size still starting
                ' at pixel 0. For example, i = 5 and W = 20 gives 10.
                If (xi < Min_x) Then
                    min_xw = 2 * i
                End If
                If (xf > Max_x) Then
                    ' For example, Max_x = 511, i = 505 and W = 20: xf = 514, so the width becomes
                    ' 2*(511-505+1) = 14, spanning 498 to 511.
                    max_xw = 2 * (Max_x - i + 1 - W Mod 2)
                End If
                If (yi < Min_y) Then
                    min_yw = 2 * j
                End If
                If (yf > Max_y) Then
                    max_yw = CInt(2 * (Max_y - j + 1 - H Mod 2))
                End If

                ' The tighter of the two side limits wins. A size that fits keeps its value, since
                ' both limits start at the current size.
                W = Math.Min(min_xw, max_xw)
                H = Math.Min(min_yw, max_yw)

                TAB_DIC_SR_Rect_W = W
                NUD_TAB_DIC_SR_Rect_W.Value = W
                TAB_DIC_SR_Rect_H = H
                NUD_TAB_DIC_SR_Rect_H.Value = H
            End If

            If TAB_DIC_SR_Shape <> "ELLIPSE__" Then
                W = TAB_DIC_SR_Ellipse_W
                R = CInt(Int(W / 2))
                H = TAB_DIC_SR_Ellipse_H
                R_H = CInt(Int(H / 2))

                xi = i - R
                xf = i + R - 1 + W Mod 2
                yi = j - R_H
                yf = j + R_H - 1 + H Mod 2

                min_xw = W
                max_xw = W
                min_yw = H
                max_yw = H

                If (xi < Min_x) Then
                    min_xw = 2 * i
                End If
                If (xf > Max_x) Then
                    max_xw = 2 * (Max_x - i + 1 - W Mod 2)
                End If
                If (yi < Min_y) Then
                    min_yw = 2 * j
                End If
                If (yf > Max_y) Then
                    max_yw = CInt(2 * (Max_y - j + 1 - H Mod 2))
                End If

                W = Math.Min(min_xw, max_xw)
                H = Math.Min(min_yw, max_yw)

                TAB_DIC_SR_Ellipse_W = W
                NUD_TAB_DIC_SR_Ellipse_W.Value = W
                TAB_DIC_SR_Ellipse_H = H
                NUD_TAB_DIC_SR_Ellipse_H.Value = H
            End If

            ' For the donut the limits are radii, so no factor of 2 is applied. The parity term
            ' uses the old outer radius.
            If TAB_DIC_SR_Shape <> "DONUT____" Then
                R = TAB_DIC_SR_Donut_Rext

                xi = i - R
                xf = i + R - 1 + R Mod 2
                yi = j - R
                yf = j + R - 1 + R Mod 2

                min_xw = R
                max_xw = R
                min_yw = R
                max_yw = R

                If (xi < Min_x) Then
                    min_xw = i
                End If
                If (xf > Max_x) Then
                    max_xw = Max_x - i + 1 - R Mod 2
                End If
                If (yi < Min_y) Then
                    min_yw = j
                End If
                If (yf > Max_y) Then
                    max_yw = CInt(Max_y - j + 1 - R Mod 2)
                End If

                W = Math.Min(min_xw, max_xw)
                H = Math.Min(min_yw, max_yw)
                ' The smaller of the horizontal and vertical limits becomes the new outer radius.
                R = Math.Min(W, H)

                TAB_DIC_SR_Donut_Rext = R
                NUD_TAB_DIC_SR_Donut_Rext.Value = R

                ' Keeps the inner radius below the outer one. For example, Rext shrunk to 8 with
                ' Rint at 9 sets Rint to 6, never below 0.
                If TAB_DIC_SR_Donut_Rint >= TAB_DIC_SR_Donut_Rext Then
                    TAB_DIC_SR_Donut_Rint = Math.Max(0, TAB_DIC_SR_Donut_Rext - 2)
                    NUD_TAB_DIC_SR_Donut_Rint.Value = TAB_DIC_SR_Donut_Rint
                End If
            End If

            ' Re-enables the guarded handlers only after every control write is done.
            EventsOn = True

        End If

    End Sub
#End Region

End Class

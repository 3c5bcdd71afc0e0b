' Draws image-space overlays (crosses with labels, ellipses, rings, rectangles and single pixels)
' onto a Graphics surface, and tests points against polygons. Every drawing routine multiplies
' image coordinates and sizes by ratio to get display coordinates, while outline pen widths are
' used unscaled. Cross_EstiParam derives cross sizes from the image dimensions, and
' plot_Cross_with_Name combines draw_Cross and draw_Text on a PictureBox. draw_Text measures the
' scaled font through get_String_Size and get_Font_Descent before placing the text. Shape fills
' reuse the outline color at alpha 32, so the image underneath stays visible.
Imports System.Drawing.Drawing2D
Module MOD_Graphics

    ''' <summary>
    ''' sizeL is the arm half-length; sizeS is both the half-length of the thin inner plus and the
    ''' point where the thick outer arms start. The thicknesses are pen widths that draw_Cross never
    ''' scales by ratio.
    ''' </summary>
    Public Structure GraphStr_CrossParameters
        Dim sizeL As Single
        Dim sizeS As Single
        Dim thicknessL As Single
        Dim thicknessS As Single
        Dim color As Color
    End Structure
    ''' <summary>
    ''' decalageX and decalageY are image-space offsets from the anchor and are scaled by ratio when
    ''' drawn. disposition must be one of the codes handled in draw_Text, and font supplies the
    ''' name, style and unscaled point size.
    ''' </summary>
    Public Structure GraphStr_TextRelativPosParameters
        Dim decalageX As Single
        Dim decalageY As Single
        Dim disposition As String
        Dim font As Font
        Dim color As Color
    End Structure

    ''' <summary>
    ''' Sizes the cross from the shorter image side: a 1000×800 image with the default 4% gives
    ''' sizeL 32, sizeS 9.6, and pens 3 and 1. simple sets both thicknesses to 1, which sends
    ''' draw_Cross into its plain-plus branch. The color field is not set here and keeps its default
    ''' value.
    ''' </summary>
    Public Function Graphics___Cross_EstiParam_fct_ImgSize(img_W As Integer, img_H As Integer, Optional fact_prct As Single = 0.04, Optional simple As Boolean = False) As GraphStr_CrossParameters
        Dim my_cross As GraphStr_CrossParameters
        my_cross.sizeL = Math.Min(img_H, img_W) * fact_prct
        my_cross.sizeS = my_cross.sizeL * 0.3
        my_cross.thicknessL = 3
        my_cross.thicknessS = 1
        If simple Then
            my_cross.thicknessL = my_cross.thicknessS
        End If
        Graphics___Cross_EstiParam_fct_ImgSize = my_cross
    End Function

    ''' <summary>
    ''' Position and arm lengths are multiplied by ratio, but pen widths are not. The brush and both
    ''' pens are created on each call and disposed at the end.
    ''' </summary>
    Public Sub Graphics___draw_Cross(ByRef g As Graphics, ratio As Single, pos_X As Single, pos_Y As Single, cross_parameters As GraphStr_CrossParameters)
        '...cross_parameter=(Size_L, Size_S, Thickness_L, Thickness_S, Color)
        pos_X = pos_X * ratio
        pos_Y = pos_Y * ratio
        Dim sizeL, sizeS, thL, thS As Single
        sizeL = cross_parameters.sizeL * ratio
        sizeS = cross_parameters.sizeS * ratio
        thL = cross_parameters.thicknessL
        thS = cross_parameters.thicknessS
        Dim bsh As SolidBrush = New SolidBrush(cross_parameters.color)
        Dim penL As Pen = New Pen(bsh, thL)
        Dim penS As Pen = New Pen(bsh, thS)
        If (sizeL = sizeS) Or (thL = thS) Then              'when it is NOT necessary to plot a "real cross" but just a point
            g.DrawLine(penL, New PointF(pos_X, pos_Y - sizeL), New PointF(pos_X, pos_Y + sizeL))
            g.DrawLine(penL, New PointF(pos_X - sizeL, pos_Y), New PointF(pos_X + sizeL, pos_Y))
        Else '...This plots a "REAL CROSS" with 6 lines in its definition
            ' The thick pen draws only the outer part of each arm, from sizeS to sizeL. The thin
            ' pen then spans ±sizeS through the centre, so only thin lines cross the marked point.
            g.DrawLine(penL, New PointF(pos_X, pos_Y - sizeS), New PointF(pos_X, pos_Y - sizeL))
            g.DrawLine(penL, New PointF(pos_X, pos_Y + sizeL), New PointF(pos_X, pos_Y + sizeS))
            g.DrawLine(penL, New PointF(pos_X - sizeS, pos_Y), New PointF(pos_X - sizeL, pos_Y))
            g.DrawLine(penL, New PointF(pos_X + sizeL, pos_Y), New PointF(pos_X + sizeS, pos_Y))
            g.DrawLine(penS, New PointF(pos_X, pos_Y - sizeS), New PointF(pos_X, pos_Y + sizeS))
            g.DrawLine(penS, New PointF(pos_X - sizeS, pos_Y), New PointF(pos_X + sizeS, pos_Y))
        End If
        penL.Dispose() : penS.Dispose() : bsh.Dispose()
    End Sub


    ''' <summary>
    ''' Empty text draws nothing. The font is rebuilt at SizeInPoints × ratio so labels grow with
    ''' the display scale, and that scaled font is what gets measured and drawn.
    ''' </summary>
    Public Sub Graphics___draw_Text(ByRef g As Graphics, ratio As Single, my_text As String, pos_X As Single, pos_Y As Single, text_parameters As GraphStr_TextRelativPosParameters)
        If my_text <> "" Then
            Dim my_font As Font = New Font(text_parameters.font.Name, text_parameters.font.SizeInPoints * ratio, text_parameters.font.Style)
            Dim sizeT As Size = Graphics___get_String_Size(g, my_text, my_font)

            Dim width_T, height_T As Single
            width_T = sizeT.Width : height_T = sizeT.Height
            pos_X = pos_X * ratio : pos_Y = pos_Y * ratio
            Dim deltaX, deltaY As Single
            deltaX = text_parameters.decalageX * ratio : deltaY = text_parameters.decalageY * ratio
            Dim x_out, y_out As Integer
            ' Each code sets the top-left corner of the text box around the anchor. For example,
            ' ULC with anchor (100,50), ratio 2, offsets 5 and a 40×20 box gives (200−10−40,
            ' 100−10−20) = (150,70). Centred axes use half the box size instead of an offset. Any
            ' other code leaves x_out and y_out at 0.
            Select Case text_parameters.disposition
                Case "ULC" : x_out = pos_X - deltaX - width_T : y_out = pos_Y - deltaY - height_T
                Case "URC" : x_out = pos_X + deltaX : y_out = pos_Y - deltaY - height_T
                Case "BLC" : x_out = pos_X - deltaX - width_T : y_out = pos_Y + deltaY
                Case "BRC" : x_out = pos_X + deltaX : y_out = pos_Y + deltaY
                Case "TOP" : x_out = pos_X - CInt(width_T / 2) : y_out = pos_Y - deltaY - height_T
                Case "BOTTOM" : x_out = pos_X - CInt(width_T / 2) : y_out = pos_Y + deltaY
                Case "LEFT" : x_out = pos_X - deltaX - width_T : y_out = pos_Y - CInt(height_T / 2)
                Case "RIGHT" : x_out = pos_X + deltaX : y_out = pos_Y - CInt(height_T / 2)
                Case "CENTRE" : x_out = pos_X - CInt(width_T / 2) : y_out = pos_Y - CInt(height_T / 2)
            End Select

            ' Both coordinates are then moved up and left by the descent of the scaled font.
            Dim decal_font_descent = Graphics___get_Font_Descent(my_font)
            Dim xT, yT As Single
            xT = x_out - decal_font_descent
            yT = y_out - decal_font_descent

            Using brush As New SolidBrush(text_parameters.color)
                g.DrawString(my_text, my_font, brush, New PointF(xT, yT))
            End Using
            ' Flush forces the pending drawing to run. The scaled font was created here, so it is
            ' disposed here.
            g.Flush()
            my_font.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Measures the bounds of the whole string with MeasureCharacterRanges inside a 32767-unit
    ''' square, counting trailing spaces. It then subtracts half a descent from the width and 2.5
    ''' descents from the height, rounding to Integer. For example, bounds of 52.3×18 with descent
    ''' 2.4 give 51×12. Empty text leaves the default 0×0 Size.
    ''' </summary>
    Public Function Graphics___get_String_Size(ByRef g As Graphics, my_text As String, my_font As Font) As Size
        If my_text <> "" Then
            Dim my_string_format As StringFormat = StringFormat.GenericDefault
            Dim my_goal_rect As RectangleF = New RectangleF(0.0F, 0.0F, 32767.0F, 32767.0F)
            Dim my_char_range() As CharacterRange = {New CharacterRange(0, my_text.Length)}
            my_string_format.SetMeasurableCharacterRanges(my_char_range)
            my_string_format.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
            Dim rect_size_courant_txt As RectangleF
            rect_size_courant_txt = g.MeasureCharacterRanges(my_text, my_font, my_goal_rect, my_string_format)(0).GetBounds(g)

            Dim descent_font = Graphics___get_Font_Descent(my_font)

            Dim F_width As Integer 'size of text to be put!
            Dim F_height As Integer
            F_width = rect_size_courant_txt.Width - descent_font / 2
            F_height = rect_size_courant_txt.Height - 2.5 * descent_font
            Graphics___get_String_Size.Width = F_width
            Graphics___get_String_Size.Height = F_height
        End If
    End Function


    Private Function Graphics___get_Font_Descent(my_font As Font) As Single
        ' Converts the family's cell descent from design units to the font's size unit: size 12,
        ' em height 2048 and descent 400 give 12/2048×400 ≈ 2.34.
        Dim fontHeightPixels As Single = my_font.Size / my_font.FontFamily.GetEmHeight(my_font.Style)
        Return my_font.FontFamily.GetCellDescent(my_font.Style) * fontHeightPixels
    End Function


    ''' <summary>
    ''' Draws on a Graphics created from the control itself, so the marks sit over the displayed
    ''' image without changing it and vanish when the control repaints. The cross is drawn before
    ''' its label, and the Graphics is disposed afterwards.
    ''' </summary>
    Public Sub Graphics___plot_Cross_with_Name(ByRef my_picbox As PictureBox, ratio As Single, x_in_img As Integer, y_in_img As Integer, cross_name As String, my_cross_param As GraphStr_CrossParameters, my_text_param As GraphStr_TextRelativPosParameters)
        Dim g = my_picbox.CreateGraphics

        Graphics___draw_Cross(g, ratio, x_in_img, y_in_img, my_cross_param)
        Graphics___draw_Text(g, ratio, cross_name, x_in_img, y_in_img, my_text_param)
        g.Dispose()
    End Sub


    'Returns > 0 if p is inside the polygon, < 0 if outside, 0 if on its boundary
    Public Function Graphics____get_Position_wrt_Polygon(p As PointF, list_of_vertices As List(Of PointF)) As Integer
        ' Copies the vertices into 1-based arrays shifted so that p is the origin; index 0 is
        ' unused. An empty list skips both loops and returns −1, meaning outside.
        Dim nb_v = list_of_vertices.Count : Dim v_X(nb_v), v_Y(nb_v) As Single
        For e As Integer = 1 To nb_v
            v_X(e) = list_of_vertices(e - 1).X - p.X
            v_Y(e) = list_of_vertices(e - 1).Y - p.Y
        Next e
        'jordan theorem
        Dim t_ij, Q_j_plus_1, Q_j As Integer
        Dim v_X_Q_j_plus_1, v_X_Q_j, v_Y_Q_j_plus_1, v_Y_Q_j As Single
        ' t_ij starts at −1 and flips sign on each crossing of the ray from p along positive Y. An
        ' odd number of crossings ends at +1 (inside) and an even number at −1. The last vertex is
        ' paired with the first to close the polygon.
        t_ij = -1
        For j = 1 To nb_v        '{1,2,...,n}
            Q_j_plus_1 = 1 + (j Mod nb_v)    'j+1
            Q_j = j                             'j

            v_X_Q_j_plus_1 = v_X(Q_j_plus_1)       ' v.X(j+1)
            v_X_Q_j = v_X(Q_j)                      ' v.X(j)
            v_Y_Q_j_plus_1 = v_Y(Q_j_plus_1)   ' v.Y(j+1)
            v_Y_Q_j = v_Y(Q_j)                    ' v.Y(j)

            Dim cond1 As Boolean = (v_Y_Q_j >= 0)
            Dim cond2 As Boolean = (v_Y_Q_j_plus_1 >= 0)
            Dim cond3 As Boolean = (v_X_Q_j >= 0)
            Dim cond4 As Boolean = (v_X_Q_j_plus_1 >= 0)
            ' Skips edges whose two Y values are both negative, and edges whose X values lie on
            ' the same side of 0. Only edges that cross X = 0 go on.
            If Not ((cond1 Or cond2) And (cond3 Or cond4)) Or (cond3 And cond4) Then Continue For
            '1 or 2. Segment j ignored
            If cond1 And cond2 And (cond3 Or cond4) And Not (cond3 And cond4) Then
                t_ij = -t_ij
            Else
                'Compute the intercept
                Dim Prod1, Prod2, Diff2, intercept As Single
                Prod1 = v_Y_Q_j * v_X_Q_j_plus_1
                Prod2 = v_X_Q_j * v_Y_Q_j_plus_1
                Diff2 = v_X_Q_j_plus_1 - v_X_Q_j
                ' This is the Y where the edge meets X = 0. Diff2 is never zero here because the
                ' two X values lie on opposite sides of 0. For example, the ends (−1,−2) and (1,4)
                ' give (−2 − (−4))/2 = 1, a crossing above p. A negative intercept lies off the
                ' ray and is skipped.
                intercept = (Prod1 - Prod2) / Diff2

                If intercept < 0 Then Continue For
                '3. If intercept is zero then p is on the polygon boundary
                If intercept = 0 OrElse Not (intercept > 0) Then
                    t_ij = 0
                    Graphics____get_Position_wrt_Polygon = t_ij
                    Exit Function
                End If
                '4. If intercept is positive then flag crossing
                t_ij = -t_ij
            End If
        Next j                                                      '5. Go back to step 1
        Graphics____get_Position_wrt_Polygon = t_ij                 '6. Return t_ij when all points have been processed
    End Function


    ''' <summary>
    ''' Copies the points into an array, adds them as a closed polygon to a GraphicsPath, and lets
    ''' IsVisible test pt against the filled interior under the path's fill mode. The path is
    ''' disposed before returning.
    ''' </summary>
    Public Function PointInPolygon___IsInside(list_of_points As List(Of PointF), pt As PointF) As Boolean
        Dim flag_is_inside = New GraphicsPath()
        Dim aray_pf(list_of_points.Count - 1) As PointF
        Dim ci As Integer = 0
        For Each pt1 In list_of_points
            aray_pf(ci) = list_of_points(ci)
            ci += 1
        Next
        flag_is_inside.AddPolygon(aray_pf)
        PointInPolygon___IsInside = flag_is_inside.IsVisible(pt)
        flag_is_inside.Dispose()
    End Function


    ''' <summary>
    ''' The corner is the centre minus half the size, and CInt rounds halves to even: centre 10, W 5
    ''' and ratio 2 give X = (10−2)×2 = 16 and width 10. All four values are rounded to Integer. The
    ''' outline is drawn first and the alpha-32 fill over it.
    ''' </summary>
    Public Sub Graphics___draw_Ellipse_FromItsCentre(ByRef g As Graphics, ratio As Single, centre_X As Single, centre_Y As Single, W As Integer, H As Integer, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)
        '...ELLIPSE shape defined with ITS CENTER...
        Dim X_inc, Y_inc, W_inc, H_inc As Integer
        X_inc = (centre_X - CInt(W / 2)) * ratio
        Y_inc = (centre_Y - CInt(H / 2)) * ratio
        W_inc = W * ratio
        H_inc = H * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawEllipse(pn, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
        End Using
        If fill Then
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using bsh As New SolidBrush(ccol)
                g.FillEllipse(bsh, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
            End Using
        End If
        g.Flush()
    End Sub

    ''' <summary>
    ''' Halves the size without rounding, but the results still go through Integer variables, so the
    ''' RectangleF holds whole numbers.
    ''' </summary>
    Public Sub Graphics___draw_EllipseF_FromItsCentre(ByRef g As Graphics, ratio As Single, centre_X As Single, centre_Y As Single, W As Single, H As Single, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)
        '...ELLIPSE shape defined with ITS CENTER...
        Dim X_inc, Y_inc, W_inc, H_inc As Integer
        X_inc = (centre_X - W / 2) * ratio
        Y_inc = (centre_Y - H / 2) * ratio
        W_inc = W * ratio
        H_inc = H * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawEllipse(pn, New RectangleF(X_inc, Y_inc, W_inc, H_inc))
        End Using
        If fill Then
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using bsh As New SolidBrush(ccol)
                g.FillEllipse(bsh, New RectangleF(X_inc, Y_inc, W_inc, H_inc))
            End Using
        End If
        g.Flush()
    End Sub


    ''' <summary>
    ''' Works like the centre-based version, except that the given point is the top-left corner of
    ''' the bounding box.
    ''' </summary>
    Public Sub Graphics___draw_Ellipse_FromItsULC(ByRef g As Graphics, ratio As Single, ULC_X As Single, ULC_Y As Single, W As Integer, H As Integer, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)
        Dim X_inc, Y_inc, W_inc, H_inc As Integer
        X_inc = (ULC_X) * ratio
        Y_inc = (ULC_Y) * ratio
        W_inc = W * ratio
        H_inc = H * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawEllipse(pn, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
        End Using
        If fill Then
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using bsh As New SolidBrush(ccol)
                g.FillEllipse(bsh, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
            End Using
        End If
        g.Flush()
    End Sub


    ''' <summary>
    ''' Draws the outline circles at Rext and Rint. When fill is set, it adds one translucent stroke
    ''' along the mean radius, with a pen as wide as the scaled ring, so the centred stroke covers
    ''' the band between the circles. For example, Rint 10, Rext 20 and ratio 1 give a width-10
    ''' stroke on a radius-15 circle, spanning radii 10 to 20.
    ''' </summary>
    Public Sub Graphics___draw_Donut_FromItsCentre(ByRef g As Graphics, ratio As Single, centre_X As Single, centre_Y As Single, Rint As Integer, Rext As Integer, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)

        'External circle...ELLIPSE shape...
        Dim X_inc_ext, Y_inc_ext As Integer
        X_inc_ext = (centre_X - Rext) * ratio
        Y_inc_ext = (centre_Y - Rext) * ratio
        'Internal circle...ELLIPSE shape...
        Dim X_inc_int, Y_inc_int As Integer
        X_inc_int = (centre_X - Rint) * ratio
        Y_inc_int = (centre_Y - Rint) * ratio
        'Scaled radii
        Dim R_inc_ext, R_inc_int As Integer
        R_inc_ext = Rext * ratio
        R_inc_int = Rint * ratio


        'Creating a Thick Circle

        'avg of both radius
        Dim radiusAvg As Single = (Rint + Rext) / 2
        Dim R_inc_avg, Left, Top As Integer

        'bounding box of the middle of the thick circle
        R_inc_avg = radiusAvg * ratio
        Left = (centre_X - radiusAvg) * ratio
        Top = (centre_Y - radiusAvg) * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawEllipse(pn, New Rectangle(X_inc_ext, Y_inc_ext, 2 * R_inc_ext, 2 * R_inc_ext))

            g.DrawEllipse(pn, New Rectangle(X_inc_int, Y_inc_int, 2 * R_inc_int, 2 * R_inc_int))
        End Using

        If fill Then
            Dim w3 As Integer = (R_inc_ext - R_inc_int) 'Thickness of the circle
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using pn As New Pen(ccol, w3)
                g.DrawEllipse(pn, New Rectangle(Left, Top, 2 * R_inc_avg, 2 * R_inc_avg))
            End Using
        End If

    End Sub

    Public Sub Graphics___draw_DonutF_FromItsCentre(ByRef g As Graphics, ratio As Single, centre_X As Single, centre_Y As Single, Rint As Single, Rext As Single, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)
        'External circle...ELLIPSE shape...
        Dim X_inc_ext, Y_inc_ext As Single
        X_inc_ext = (centre_X - Rext) * ratio
        Y_inc_ext = (centre_Y - Rext) * ratio
        'Internal circle...ELLIPSE shape...
        Dim X_inc_int, Y_inc_int As Single
        X_inc_int = (centre_X - Rint) * ratio
        Y_inc_int = (centre_Y - Rint) * ratio
        'Scaled radii
        Dim R_inc_ext, R_inc_int As Single
        R_inc_ext = Rext * ratio
        R_inc_int = Rint * ratio


        'Creating a Thick Circle

        'avg of both radius
        Dim radiusAvg As Single = (Rint + Rext) / 2
        Dim R_inc_avg, Left, Top As Single

        'bounding box of the middle of the thick circle
        R_inc_avg = radiusAvg * ratio
        Left = (centre_X - radiusAvg) * ratio
        Top = (centre_Y - radiusAvg) * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawEllipse(pn, New RectangleF(X_inc_ext, Y_inc_ext, 2 * R_inc_ext, 2 * R_inc_ext))

            g.DrawEllipse(pn, New RectangleF(X_inc_int, Y_inc_int, 2 * R_inc_int, 2 * R_inc_int))
        End Using

        If fill Then
            ' Positions and radii stay fractional in this version, but the fill pen width is held
            ' in an Integer and so is rounded.
            Dim w3 As Integer = (R_inc_ext - R_inc_int) 'Thickness of the circle
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using pn As New Pen(ccol, w3)
                g.DrawEllipse(pn, New RectangleF(Left, Top, 2 * R_inc_avg, 2 * R_inc_avg))
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Uses the same centre-based placement and rounding as draw_Ellipse_FromItsCentre, with a
    ''' rectangle outline followed by an alpha-32 fill.
    ''' </summary>
    Public Sub Graphics___draw_Rectangle_FromItsCentre(ByRef g As Graphics, ratio As Single, centre_X As Single, centre_Y As Single, W As Integer, H As Integer, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)
        Dim X_inc, Y_inc, W_inc, H_inc As Integer
        X_inc = (centre_X - CInt(W / 2)) * ratio
        Y_inc = (centre_Y - CInt(H / 2)) * ratio
        W_inc = W * ratio
        H_inc = H * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawRectangle(pn, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
        End Using
        If fill Then
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using bsh As New SolidBrush(ccol)
                g.FillRectangle(bsh, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
            End Using
        End If
        g.Flush()
    End Sub

    ''' <summary>
    ''' The corner and size are multiplied by ratio and rounded to Integer.
    ''' </summary>
    Public Sub Graphics___draw_Rectangle_FromItsULC(ByRef g As Graphics, ratio As Single, ULC_X As Single, ULC_Y As Single, W As Integer, H As Integer, my_color As Color, Optional thickness As Single = 2, Optional fill As Boolean = True)
        Dim X_inc, Y_inc, W_inc, H_inc As Integer
        X_inc = ULC_X * ratio
        Y_inc = ULC_Y * ratio
        W_inc = W * ratio
        H_inc = H * ratio

        Using pn As New Pen(my_color, thickness)
            g.DrawRectangle(pn, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
        End Using
        If fill Then
            Dim ccol = Color.FromArgb(32, my_color.R, my_color.G, my_color.B)
            Using bsh As New SolidBrush(ccol)
                g.FillRectangle(bsh, New Rectangle(X_inc, Y_inc, W_inc, H_inc))
            End Using
        End If
        g.Flush()
    End Sub

    ''' <summary>
    ''' Covers one image pixel with a ratio×ratio square: pixel (3,4) at ratio 2.5 fills (7.5,10) to
    ''' (10,12.5). Alpha 120 leaves the image partly visible.
    ''' </summary>
    Public Sub Graphics___draw_Pixel(ByRef g As Graphics, ratio As Single, pos_X As Single, pos_Y As Single, my_color As Color)
        Dim ccol = Color.FromArgb(120, my_color.R, my_color.G, my_color.B)
        Using bsh As New SolidBrush(ccol)
            g.FillRectangle(bsh, New RectangleF(pos_X * ratio, pos_Y * ratio, ratio, ratio))
        End Using
        g.Flush()
    End Sub


End Module

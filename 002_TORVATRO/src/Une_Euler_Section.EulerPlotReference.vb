' Draws the frame and legend of an angle-section plot onto the shared Le_graphics surface: top and
' left axes spanning Ang1_Limit by Ang2_Limit degrees, degree labels, 15-degree ticks, a legend
' chosen by the plot flags, max/min text and the sample name. The layout rests on a margin (xm,
' ym) and a scale rayon in pixels per degree, which are written back to class fields along with
' Label_Size, Ecriture_Font and Ecriture_Symbol_Font, so other drawing that reads them depends on
' this run. Legend content comes from Levels, Couleurs, Nb_Niveaux and the colour-bar settings
' passed to Get_Colorbars_Structure. Nothing is drawn when Le_graphics is Nothing, and any
' exception raised while drawing ends in one error message box.
Partial Public Class Une_Euler_Section


    ''' <summary>
    ''' Every drawing call is guarded by the Nothing check on Le_graphics and by one Try block, so a
    ''' failure anywhere stops the rest of the drawing at that point.
    ''' </summary>
    Sub Euler_Plot_Reference()
        Dim Min_X, Max_X, Min_Y, Max_Y As Single
        Dim Dummy_size As System.Drawing.SizeF
        Dim Largeur_Graphe, Hauteur_Graphe As Single
        If Not Le_graphics Is Nothing Then
            Try

                ' Builds a local pen with Repere_Pen's brush but with the Epaisseur_traits width,
                ' so the shared pen is left unchanged; it is disposed near the end and on the
                ' "Current Map" early exit.
                Dim Reperpen As New Pen(Repere_Pen.Brush, Epaisseur_traits)

                Dim Old_Font As Font = Ecriture_Font
                Ecriture_Font = New Font(Ecriture_FontName, Ecriture_FontSize, FontStyle.Regular)
                If Old_Font IsNot Nothing Then Old_Font.Dispose()
                Old_Font = Ecriture_Symbol_Font
                Ecriture_Symbol_Font = New Font(Ecriture_Symbol_Font.Name, Ecriture_FontSize, FontStyle.Regular)
                Old_Font.Dispose()


                ' The size of "90°" in the base font is the unit for the margins below, so a
                ' larger font widens the margins and shrinks the plot.
                Label_Size = Le_graphics.MeasureString("90°", Ecriture_Font)
                Dim ClipRect As RectangleF = Le_graphics.VisibleClipBounds()

                ' When a colour bar, the max/min text or the axes are shown, room is kept for one
                ' label on the left and two label heights plus 5 pixels at the top and bottom. The
                ' scale is the smaller of the two per-degree fits, so the frame keeps equal pixels
                ' per degree on both axes. Example: a 600x400 area, a 30x15 label and 90° limits
                ' give xm = 32, ym = 17 and rayon = min(568/90, 363/90) * 0.98 ≈ 3.95.
                If Affiche_Colorbar = True Or Affiche_Max_Min = True Or Affiche_Axes = True Then
                    xm = 2 + Label_Size.Width
                    ym = 2 + Label_Size.Height
                    rayon = Math.Min((ClipRect.Width - xm) / Ang1_Limit, (ClipRect.Height - ym - Label_Size.Height - 5) / Ang2_Limit) * 0.98
                Else
                    ' Without labels the margin is 2% of each dimension and the frame fills 95% of
                    ' the area.
                    xm = ClipRect.Width / 50
                    ym = ClipRect.Height / 50
                    rayon = Math.Min(ClipRect.Width / Ang1_Limit, ClipRect.Height / Ang2_Limit) * 0.95
                End If
                ' ClipRect is reused as the plot frame: its origin is the margin and its size is
                ' the angular range times rayon.
                ClipRect.X = xm
                ClipRect.Y = ym
                ClipRect.Width = rayon * Ang1_Limit
                ClipRect.Height = rayon * Ang2_Limit

                ' Only the top and left edges are drawn, so angles grow to the right and downward
                ' from the corner (xm, ym).
                Le_graphics.DrawLine(Reperpen, New PointF(ClipRect.X, ClipRect.Y), New PointF(ClipRect.X + ClipRect.Width, ClipRect.Y))
                Le_graphics.DrawLine(Reperpen, New PointF(ClipRect.X, ClipRect.Y), New PointF(ClipRect.X, ClipRect.Y + ClipRect.Height))

                ' Max_X and Max_Y are the frame size in pixels, measured from the frame corner
                ' rather than from the drawing origin.
                Min_X = 0
                Min_Y = 0
                Max_X = rayon * Ang1_Limit
                Max_Y = rayon * Ang2_Limit

                ' The width of the Ang1_Limit label is used to pull that label left by three
                ' quarters of its width, so it ends near the right end of the top axis.
                Dummy_size = Le_graphics.MeasureString(Ang1_Limit.ToString & "°", Ecriture_Font)

                If Affiche_Axes Then
                    ' Type_Coupe picks which angle symbols label the axes: 0 writes "j2" across
                    ' and "j1" down, 1 writes "j2" across and " f" down, and 2 writes "j1" across
                    ' and " f" down. Any other value draws no axis labels. The zeros sit at the
                    ' corner and the limit labels sit at the far ends.
                    Select Case Type_Coupe
                        Case 0
                            Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width * 3 / 4, Min_Y))
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm + Max_X - Dummy_size.Width * 3 / 4, Min_Y))
                            Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Max_X / 2, Min_Y))
                            Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Label_Size.Height / 2))
                            Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Label_Size.Height / 2 + Max_Y))
                            Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Max_Y / 2))

                        Case 1
                            Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width * 3 / 4, Min_Y))
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm + Max_X - Dummy_size.Width * 3 / 4, Min_Y))
                            Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Max_X / 2, Min_Y))
                            Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Label_Size.Height / 2))
                            Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Label_Size.Height / 2 + Max_Y))
                            Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Max_Y / 2))
                        Case 2
                            Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width * 3 / 4, Min_Y))
                            ' In this case the Ang1_Limit label is placed from Min_X instead of xm
                            ' and is pushed right by three quarters of its width, so it lands past
                            ' the end of the axis rather than just before it.
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Dummy_size.Width * 3 / 4 + Max_X, Min_Y))
                            Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Max_X / 2, Min_Y))
                            Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Label_Size.Height / 2))
                            Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Label_Size.Height / 2 + Max_Y))
                            Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X, Min_Y + Max_Y / 2))
                        Case Else

                    End Select
                Else

                    ' With axes hidden, only the limits and symbols are written, one label height
                    ' lower or half a label width inward, so they sit inside the frame instead of
                    ' in the margin.
                    Select Case Type_Coupe
                        Case 0
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm + Max_X - Dummy_size.Width * 3 / 4, Min_Y + Label_Size.Height))
                            Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Max_X / 2, Min_Y + Label_Size.Height))
                            Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width / 2, Min_Y + Max_Y - Label_Size.Height / 2))
                            Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width / 2, Min_Y + Max_Y / 2))

                        Case 1
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm + Max_X - Dummy_size.Width * 3 / 4, Min_Y + Label_Size.Height))
                            Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Max_X / 2, Min_Y + Label_Size.Height))
                            Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width / 2, Min_Y + Max_Y - Label_Size.Height / 2))
                            Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width / 2, Min_Y + Max_Y / 2))
                        Case 2
                            Le_graphics.DrawString(Ang1_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Dummy_size.Width * 3 / 4 + Max_X, Min_Y + Label_Size.Height))
                            Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Max_X / 2, Min_Y + Label_Size.Height))
                            Le_graphics.DrawString(Ang2_Limit.ToString + "°", Ecriture_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width, Min_Y + Max_Y - Label_Size.Height / 2))
                            Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(Min_X + Label_Size.Width, Min_Y + Max_Y / 2))
                        Case Else

                    End Select
                End If

                Dim i, j As Integer
                Dim Dummy_Font As Font
                ' Tick marks every 15 degrees up to the limit. Each one is rayon pixels long and
                ' points outward from the top axis (here) or the left axis (next loop). A limit
                ' that is not a multiple of 15 gets no tick at its end.
                For k As Single = 0 To Ang1_Limit Step 15
                    Le_graphics.DrawLine(Reperpen, New Point(xm + rayon * k, ym - rayon * 1), New Point(xm + rayon * k, ym + rayon * 0))
                Next
                For k As Single = 0 To Ang2_Limit Step 15
                    Le_graphics.DrawLine(Reperpen, New Point(xm - rayon * 1, ym + rayon * k), New Point(xm, ym + rayon * k))
                Next

                ' Dummy_Font starts at the base size and is disposed and rebuilt several times
                ' below, each time with a new size.
                Dummy_Font = New Font(Ecriture_FontName, Ecriture_FontSize * 1, Ecriture_Font.Style)
                i = 0
                Dim Plot_Type As Integer
                ' The flags are tested in order, so later ones override earlier ones. Fill and
                ' contour together give 1, Plot_Direct gives 4, and Plot_Points forces 2 even over
                ' Plot_Direct. Example: Fill and Contour both true yield 2, then 3, then 1. With
                ' no flag set, Plot_Type stays 0, no legend case matches, and drawing goes
                ' straight to the max/min text.
                If Plot_Fill = True Then Plot_Type = 2
                If Plot_Contour = True Then Plot_Type = 3
                If Plot_Fill_Contour = True Or (Plot_Fill = True And Plot_Contour = True) Then Plot_Type = 1
                If Plot_Direct = True Then Plot_Type = 4
                If Plot_Points = True Then Plot_Type = 2

                ' One brush is reused for every swatch and tick, and only its colour changes
                ' between draws.
                Dim Solid_Brush As New SolidBrush(Color.GhostWhite)

                Dim Fdg_Sup As Single
                Dim Fdg_Inf As Single
                Dim Col() As Color
                Dim Interval() As Single

                ' The same colour-bar query runs twice, once for the colours and once for their
                ' positions. GDI+ ColorBlend needs both arrays to have the same length, with
                ' positions starting at 0 and ending at 1.
                Col = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, Not (colorbar_ODF.Reverse), colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).couleurs
                Interval = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, Not (colorbar_ODF.Reverse), colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).intervals

                Dim ypas As Integer

                Select Case Plot_Type
                    '---Contour et remplissage---
                    Case 1
                        ' Row height of the legend: the plot height split into Nb_Niveaux + 2
                        ' rows, truncated to whole pixels. Example: rayon 3.95, a 90° limit and 10
                        ' levels give 337.7 / 12 → 28, so the bar is 28 wide and 280 tall.
                        ypas = CInt(Int(rayon * Ang2_Limit * 0.95 / (Nb_Niveaux + 2)))
                        i = ypas

                        ' The bar is inset one row from the frame corner, plus 3 pixels and a
                        ' quarter of the font height, so it clears the top axis labels.
                        Dim Color_Rect As New System.Drawing.Rectangle(CInt(xm + ypas), CInt(ym + ypas + 3 + CInt(Ecriture_Font.Height / 4)), CInt(ypas), CInt(ypas * Nb_Niveaux))
                        Dim Couleur_Rectangle As New System.Drawing.Drawing2D.ColorBlend
                        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
                        ' The bar runs from Levels(0) at the bottom to the last level at the top,
                        ' so Levels must hold at least Nb_Niveaux values.
                        Fdg_Sup = Levels(Nb_Niveaux - 1) : Fdg_Inf = Levels(0)
                        Couleur_Rectangle.Colors = Col
                        Couleur_Rectangle.Positions = Interval

                        Select Case colorbar_ODF.progression_type
                            Case "linear"
                                ' The white-to-black colours are placeholders: InterpolationColors
                                ' replaces them with the colour-bar blend, laid out from the top
                                ' of the rectangle to the bottom.
                                MyBrush = New Drawing2D.LinearGradientBrush(Color_Rect, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
                                MyBrush.InterpolationColors = Couleur_Rectangle
                                Le_graphics.FillRectangle(MyBrush, Color_Rect)
                                MyBrush.Dispose()
                            Case "sector"
                                Dim nbseg As Integer
                                Dim _rectangle As New System.Drawing.Rectangle
                                ' "sector" draws one solid band per colour, each of equal height,
                                ' from the top down. The height is converted to whole pixels, so
                                ' 280 / 7 gives bands of 40. When the height does not divide
                                ' evenly, the bands do not exactly fill the bar.
                                nbseg = Col.Count
                                _rectangle.Width = Color_Rect.Width
                                _rectangle.Height = Color_Rect.Height / nbseg
                                _rectangle.X = Color_Rect.X
                                For i2 As Integer = 0 To nbseg - 1
                                    _rectangle.Y = Color_Rect.Y + i2 * _rectangle.Height
                                    Dim MyBrush2 As System.Drawing.SolidBrush = New SolidBrush(Col(i2))
                                    Le_graphics.FillRectangle(MyBrush2, _rectangle)
                                    MyBrush2.Dispose()
                                Next
                        End Select
                        ' The outline is drawn after the fill, so it stays visible over the
                        ' gradient edge.
                        Le_graphics.DrawRectangle(Reperpen, Color_Rect)

                        i = 0

                        Dim Y_Brush As Single
                        For i = Nb_Niveaux - 1 To 0 Step -1
                            ' Each level is placed in proportion to its value between the first
                            ' and last level. Example: levels 0 to 10 on a bar at y = 50 with
                            ' height 280 put level 5 at 50 + 280 * 0.5 = 190. The label is centred
                            ' on that height and a tick in that level's colour is drawn across the
                            ' bar.
                            Y_Brush = Color_Rect.Y + Color_Rect.Height * (1 - (Levels(i) - Levels(0)) / (Levels(Nb_Niveaux - 1) - Levels(0)))
                            Le_graphics.DrawString(Trim(Math.Round(Levels(i), 2).ToString), Ecriture_Font, Ecriture_Brush, New Point(Color_Rect.X + ypas + 5, Y_Brush - Dummy_size.Height / 2))
                            Solid_Brush.Color = Color.FromArgb(255, Couleurs(i).R, Couleurs(i).G, Couleurs(i).B)
                            Using Tick_Pen As New Pen(Solid_Brush)
                                Le_graphics.DrawLine(Tick_Pen, New Point(Color_Rect.X, Y_Brush), New Point(Color_Rect.X + ypas, Y_Brush))
                            End Using
                        Next
                    Case 2
                        ypas = CInt(Int(rayon * Ang2_Limit * 0.95 / (Nb_Niveaux + 2)))

                        ' The label font is scaled so one label fits within 90% of a row, but it
                        ' never grows past the base size. Example: a base size of 10, a measured
                        ' height of 15 and a row of 12 give min(10, 7.2) → 7.
                        Dummy_size = Le_graphics.MeasureString(Trim(Math.Round(Levels(Nb_Niveaux - 1), 1).ToString), Dummy_Font)
                        Dummy_Font.Dispose()
                        Dummy_Font = New Font(Ecriture_FontName, CInt(Math.Min(Ecriture_FontSize, Ecriture_FontSize * ypas * 0.9 / Dummy_size.Height)), Ecriture_Font.Style)

                        i = i + ypas

                        ' Same bar geometry as the contour-and-fill case, but with only the lowest
                        ' and highest level written at the bottom and top edges.
                        Dim Color_Rect As New System.Drawing.Rectangle(CInt(xm + ypas), CInt(ym + ypas + 3 + CInt(Ecriture_Font.Height / 4)), CInt(ypas), CInt(ypas * Nb_Niveaux))
                        Dim Couleur_Rectangle As New System.Drawing.Drawing2D.ColorBlend
                        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
                        Fdg_Sup = Levels(Nb_Niveaux - 1) : Fdg_Inf = Levels(0)
                        Couleur_Rectangle.Colors = Col
                        Couleur_Rectangle.Positions = Interval

                        Select Case colorbar_ODF.progression_type
                            Case "linear"
                                MyBrush = New Drawing2D.LinearGradientBrush(Color_Rect, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
                                MyBrush.InterpolationColors = Couleur_Rectangle
                                Le_graphics.FillRectangle(MyBrush, Color_Rect)
                                MyBrush.Dispose()
                            Case "sector"

                                Dim nbseg As Integer
                                Dim _rectangle As New System.Drawing.Rectangle
                                nbseg = Col.Count
                                _rectangle.Width = Color_Rect.Width
                                _rectangle.Height = Color_Rect.Height / nbseg
                                _rectangle.X = Color_Rect.X
                                For i2 As Integer = 0 To nbseg - 1
                                    _rectangle.Y = Color_Rect.Y + i2 * _rectangle.Height
                                    Dim MyBrush2 As System.Drawing.SolidBrush = New SolidBrush(Col(i2))
                                    Le_graphics.FillRectangle(MyBrush2, _rectangle)
                                    MyBrush2.Dispose()
                                Next

                        End Select

                        Le_graphics.DrawRectangle(Reperpen, Color_Rect)
                        ' The half-height of the last measured label is used as the vertical
                        ' offset, so each label is centred on its edge of the bar.
                        Le_graphics.DrawString(Trim(Math.Round(Fdg_Inf, 2).ToString), Ecriture_Font, Ecriture_Brush, New Point(Color_Rect.X + ypas + 5, CInt(Color_Rect.Y + Color_Rect.Height - Dummy_size.Height / 2)))
                        Le_graphics.DrawString(Trim(Math.Round(Fdg_Sup, 2).ToString), Ecriture_Font, Ecriture_Brush, New Point(Color_Rect.X + ypas + 5, CInt(Color_Rect.Y - Dummy_size.Height / 2)))

                    Case 3
                        ypas = CInt(Int(rayon * Ang2_Limit * 0.95 / (Nb_Niveaux + 2)))

                        ' The measurement uses Levels(i); i was reset to 0 earlier, so the label
                        ' size is taken from the lowest level.
                        Dummy_size = Le_graphics.MeasureString(Trim(Math.Round(Levels(i), 1).ToString), Dummy_Font)
                        Dummy_Font.Dispose()
                        Dummy_Font = New Font(Ecriture_FontName, CInt(Math.Min(Ecriture_FontSize, Ecriture_FontSize * ypas * 0.9 / Dummy_size.Height)), Ecriture_Font.Style)

                        i = 0
                        Dim Niveau As Integer
                        ' One swatch per level, highest level first, each one row lower. The
                        ' swatch is a half-row-high rectangle two rows in from xm, with its value
                        ' written one row further right.
                        For j = 0 To Nb_Niveaux - 1
                            Niveau = Nb_Niveaux - 1 - j
                            i = i + ypas
                            Le_graphics.DrawString(Trim(Math.Round(Levels(Niveau), 1).ToString), Dummy_Font, Ecriture_Brush, New Point(CInt(xm + ypas * 3 + 5), CInt(ym + i + 3)))
                            Solid_Brush.Color = Color.FromArgb(255, Couleurs(Niveau).R, Couleurs(Niveau).G, Couleurs(Niveau).B)
                            Le_graphics.FillRectangle(Solid_Brush, xm + ypas * 2, ym + i + 3 + CInt(Ecriture_Font.Height / 4), ypas, CInt(ypas / 2))
                            Le_graphics.DrawRectangle(Reperpen, xm + ypas * 2, ym + i + 3 + CInt(Ecriture_Font.Height / 4), ypas, CInt(ypas / 2))
                        Next

                        '---Direct projection / interpolation---
                    Case 4
                        ypas = CInt(Int(rayon * Ang2_Limit * 0.95 / (Nb_Niveaux + 2)))

                        Dummy_size = Le_graphics.MeasureString(Trim(Math.Round(Levels(Nb_Niveaux - 1), 1).ToString), Dummy_Font)
                        Dummy_Font.Dispose()
                        Dummy_Font = New Font(Ecriture_FontName, CInt(Math.Min(Ecriture_FontSize, Ecriture_FontSize * ypas * 0.9 / Dummy_size.Height)), Ecriture_Font.Style)

                        i = i + ypas

                        Dim Color_Rect As New System.Drawing.Rectangle(CInt(xm + ypas), CInt(ym + ypas + 3 + CInt(Ecriture_Font.Height / 4)), CInt(ypas), CInt(ypas * Nb_Niveaux))
                        Dim Couleur_Rectangle As New System.Drawing.Drawing2D.ColorBlend
                        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush

                        ' The direct-projection case uses its own colour-bar settings for both
                        ' colours and positions, replacing the ones loaded earlier.
                        Col = Get_Colorbars_Structure(300, 100, colorbar_ODF_DirectProj.name,
                                                      Not (colorbar_ODF_DirectProj.Reverse), colorbar_ODF_DirectProj.custom_color1,
                                                      colorbar_ODF_DirectProj.custom_color2, colorbar_ODF_DirectProj.mono_color,
                                                      colorbar_ODF_DirectProj.progression_type).couleurs
                        Interval = Get_Colorbars_Structure(300, 100, colorbar_ODF_DirectProj.name,
                                                           Not (colorbar_ODF_DirectProj.Reverse), colorbar_ODF_DirectProj.custom_color1,
                                                           colorbar_ODF_DirectProj.custom_color2, colorbar_ODF_DirectProj.mono_color,
                                                           colorbar_ODF_DirectProj.progression_type).intervals

                        ' The bar range comes from the channel chosen for colouring. The
                        ' Euler-angle ranges are converted from radians to degrees, for example
                        ' π/2 becomes 90.
                        Select Case Color_Channel
                            ' For "Current Map", the range is stored in Fdg_Max and Fdg_Min and
                            ' the method returns at once, after disposing the local font, brush
                            ' and pen. No bar, max/min text or sample name is drawn in that case.
                            Case "Current Map"
                                Fdg_Max = lo_ODF_Sections.current_Map_Value_Max
                                Fdg_Min = lo_ODF_Sections.current_Map_Value_Min
                                Dummy_Font.Dispose()
                                Solid_Brush.Dispose()
                                Reperpen.Dispose()
                                Exit Sub
                            Case "Phi1"
                                Fdg_Max = lo_ODF_Sections.Euler_Phi1_Max * 180 / Math.PI
                                Fdg_Min = lo_ODF_Sections.Euler_Phi1_Min * 180 / Math.PI
                            Case "Phi"
                                Fdg_Max = lo_ODF_Sections.Euler_Phi_Max * 180 / Math.PI
                                Fdg_Min = lo_ODF_Sections.Euler_Phi_Min * 180 / Math.PI
                            Case "Phi2"
                                Fdg_Max = lo_ODF_Sections.Euler_Phi2_Max * 180 / Math.PI
                                Fdg_Min = lo_ODF_Sections.Euler_Phi2_Min * 180 / Math.PI
                            Case "Vol. Fraction"
                                Fdg_Max = lo_ODF_Sections.Poids_Max
                                Fdg_Min = lo_ODF_Sections.Poids_Min
                                ' A flat volume-fraction range is widened by 1% on each side so
                                ' the bar has a span. Example: 0.5 and 0.5 become 0.505 and 0.495.
                                ' A range where both values are 0 stays 0.
                                If Fdg_Max = Fdg_Min Then
                                    Fdg_Max = Fdg_Max + Fdg_Max * 0.01
                                    Fdg_Min = Fdg_Min - Fdg_Min * 0.01
                                End If
                            Case Else
                                Fdg_Max = lo_ODF_Sections.current_Map_Value_Max
                                Fdg_Min = lo_ODF_Sections.current_Map_Value_Min

                        End Select

                        Fdg_Sup = Fdg_Max
                        Fdg_Inf = Fdg_Min
                        ' Pending window messages are processed at this point, in the middle of
                        ' drawing, before the bar is painted.
                        System.Windows.Forms.Application.DoEvents()
                        Couleur_Rectangle.Colors = Col
                        Couleur_Rectangle.Positions = Interval

                        Select Case colorbar_ODF_DirectProj.progression_type
                            Case "linear"
                                MyBrush = New Drawing2D.LinearGradientBrush(Color_Rect, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
                                MyBrush.InterpolationColors = Couleur_Rectangle
                                Le_graphics.FillRectangle(MyBrush, Color_Rect)
                                MyBrush.Dispose()
                            Case "sector"

                                Dim nbseg As Integer
                                Dim _rectangle As New System.Drawing.Rectangle
                                nbseg = Col.Count
                                _rectangle.Width = Color_Rect.Width
                                _rectangle.Height = Color_Rect.Height / nbseg
                                _rectangle.X = Color_Rect.X
                                For i2 As Integer = 0 To nbseg - 1
                                    _rectangle.Y = Color_Rect.Y + i2 * _rectangle.Height
                                    Dim MyBrush2 As System.Drawing.SolidBrush = New SolidBrush(Col(i2))
                                    Le_graphics.FillRectangle(MyBrush2, _rectangle)
                                    MyBrush2.Dispose()
                                Next
                        End Select

                        ' As in the fill case, only the range ends are labelled, at the bottom and
                        ' top edges of the bar.
                        Le_graphics.DrawRectangle(Reperpen, Color_Rect)
                        Le_graphics.DrawString(Trim(Math.Round(Fdg_Inf, 2).ToString), Ecriture_Font, Ecriture_Brush, New Point(Color_Rect.X + ypas + 5, CInt(Color_Rect.Y + Color_Rect.Height - Dummy_size.Height / 2)))
                        Le_graphics.DrawString(Trim(Math.Round(Fdg_Sup, 2).ToString), Ecriture_Font, Ecriture_Brush, New Point(Color_Rect.X + ypas + 5, CInt(Color_Rect.Y - Dummy_size.Height / 2)))

                        '---Points---
                    Case 5
                        Dim xpas As Integer
                        xpas = CInt(Int(rayon * Ang1_Limit / (Nb_Niveaux + 2)))

                        i = i + xpas

                        Dim Color_Rect As New System.Drawing.Rectangle(CInt(i), CInt(ym + rayon * Ang1_Limit + 15), CInt(xpas * Nb_Niveaux), 10)
                        Fdg_Sup = Fdg_Max : Fdg_Inf = Levels(1)

                        i = 0
                        For j = 1 To Nb_Niveaux
                            i = i + xpas

                            Le_graphics.DrawString(Trim(Math.Round(Levels(j), 2).ToString), Ecriture_Font, Ecriture_Brush, New Point(i, CInt(ym + rayon * Ang1_Limit + 25)))
                            Solid_Brush.Color = Color.FromArgb(255, Couleurs(j).R, Couleurs(j).G, Couleurs(j).B)
                            Le_graphics.FillEllipse(Solid_Brush, i, CSng(ym + rayon + 15), xpas, 10)

                        Next

                        Solid_Brush.Color = Color.FromArgb(255, Couleurs(1).R, Couleurs(1).G, Couleurs(1).B)
                        Le_graphics.FillEllipse(Solid_Brush, xpas, ym + rayon * Ang1_Limit + 15, xpas, 10)

                End Select

                ' The label font is reset to the base size so the max/min text is measured without
                ' the legend's scaling.
                Dummy_Font.Dispose()
                Dummy_Font = New Font(Ecriture_FontName, Ecriture_FontSize * 1, Ecriture_Font.Style)


                Dim a_text As String
                Dim b_text As String
                ' Fdg_Max and Fdg_Min are class fields and are not assigned for plot types 1 to 3,
                ' so the text shows whatever values they last received. The letters in " mrad" are
                ' not format codes and are copied as they are, so 3.14159 prints as "3.14 mrad".
                If Plot_Direct = True And (Color_Channel = "Omega_1" Or Color_Channel = "Omega_2" Or Color_Channel = "Omega_3") Then
                    a_text = "max = " & Fdg_Max.ToString("##0.00 mrad")
                    b_text = "min = " & Fdg_Min.ToString("##0.00 mrad")

                Else
                    a_text = "max = " & Fdg_Max.ToString("##0.00")
                    b_text = "min = " & Fdg_Min.ToString("##0.00")
                End If

                Dim taille_abscisse As SizeF = Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)
                Dummy_size = Le_graphics.MeasureString(a_text, Ecriture_Font)
                ' The row height is recomputed here, so the text spacing below exists even when no
                ' legend case ran.
                ypas = CInt(Int(rayon * Ang2_Limit * 0.95 / (Nb_Niveaux + 2)))

                Dummy_Font.Dispose()
                ' The max/min font is shrunk with the same rule as the legend labels, so each line
                ' fits within 90% of one row.
                Dummy_Font = New Font(Ecriture_FontName, CInt(Math.Min(Ecriture_FontSize, Ecriture_FontSize * ypas * 0.9 / Dummy_size.Height)), Ecriture_Font.Style)
                Dummy_size = Le_graphics.MeasureString(a_text, Dummy_Font)

                ClipRect.X = xm + rayon * Ang1_Limit / 2
                ClipRect.Y = ym + rayon * Ang2_Limit + 5
                ClipRect.Width = rayon / 5
                ClipRect.Height = rayon * 4 / 3


                Dim Textpos As PointF
                ' The max and min lines start at the horizontal middle of the frame, one row below
                ' the top margin, with ypas + 3 pixels between lines.
                Textpos = New PointF(xm + rayon * Ang1_Limit / 2, ym + ypas + 3)
                Le_graphics.DrawString(a_text, Dummy_Font, Ecriture_Brush, New Point(Textpos.X, Textpos.Y))

                Textpos.Y = Textpos.Y + ypas + 3
                Le_graphics.DrawString(b_text, Dummy_Font, Ecriture_Brush, New Point(Textpos.X, Textpos.Y))

                Textpos.Y = Textpos.Y + ypas + 3

                Dim Echantillonfontsize As Integer
                ' The sample name starts at twice the base size, and the loop below shrinks it
                ' toward the base size.
                Echantillonfontsize = 2 * Ecriture_FontSize


                Dim EchantillonFont As New Font(Ecriture_FontName, Echantillonfontsize, Ecriture_Font.Style)

                Dummy_size = Le_graphics.MeasureString(FileSansExt.Substring(0, FileSansExt.Length), EchantillonFont)
                ' Drops the sample name font by one point until the name fits the plot width or
                ' the size reaches Ecriture_FontSize, the lower bound of the clamp below.
                Do While Dummy_size.Width > rayon * Ang1_Limit And Echantillonfontsize > Ecriture_FontSize
                    Echantillonfontsize -= 1
                    EchantillonFont.Dispose()
                    EchantillonFont = New Font(Ecriture_FontName, Echantillonfontsize, Ecriture_Font.Style)

                    Dummy_size = Le_graphics.MeasureString(FileSansExt.Substring(0, FileSansExt.Length), EchantillonFont)

                Loop
                ' This keeps the size between the base size and twice it; the loop already stops
                ' within that range.
                Echantillonfontsize = Math.Max(Math.Min(Echantillonfontsize, 2 * Ecriture_FontSize), Ecriture_FontSize)
                EchantillonFont.Dispose()
                EchantillonFont = New Font(Ecriture_FontName, Echantillonfontsize, Ecriture_Font.Style)

                ' ----------on écrit le nom de l'échantillon-------------
                Le_graphics.DrawString(FileSansExt.Substring(0, FileSansExt.Length), EchantillonFont, Ecriture_Brush, New Point(xm + ypas, CInt(Le_graphics.VisibleClipBounds.Height - Dummy_size.Height)))
                EchantillonFont.Dispose()
                Dummy_Font.Dispose()
                Solid_Brush.Dispose()
                Reperpen.Dispose()

                ' The message text is drawn only on the call where the flag is set, and clearing
                ' the flag skips it on later redraws until the flag is set again.
                If Affiche_Message = True Then
                    Trace_Texte()
                    Affiche_Message = False
                End If
            Catch ex As Exception
                ' Any exception from the drawing above ends here with a generic message, and
                ' drawing stops at the point of failure.
                MsgBox("Error during plotting Ref. Sys.")
            End Try
        End If
    End Sub


End Class

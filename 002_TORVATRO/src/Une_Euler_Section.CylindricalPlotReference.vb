' Draws the frame of a polar-sector plot onto the shared Le_graphics surface: a graduated arc
' whose angular span is Ang1_Limit and whose radius stands for Ang2_Limit, with an optional grid,
' axis and symbol labels, a title, a curved arrow and a colour scale. Cyl_Plot_Reference first
' rebuilds the fonts, then picks the centre xm, ym and the radius rayon from the clip bounds,
' Type_Coupe and the span. Every later drawing step is placed from those three class fields, which
' stay set after the call. The colour scale depends on the Plot_Direct, Plot_Fill,
' Plot_Fill_Contour, Plot_Points and Plot_Contour flags, and reads Levels, Couleurs, Nb_Niveaux
' and the lo_ODF_Sections arrays. Type_Coupe 0 resets the layout and draws nothing, and any
' exception is reported with one message box.
Partial Public Class Une_Euler_Section
    ''' <summary>
    ''' Does nothing when Le_graphics is Nothing. Several branches return early (Type_Coupe 0, the
    ''' "Current Map" channel, the end of the direct-projection bar), so code added near the end of
    ''' the method does not run on every path.
    ''' </summary>
    Public Sub Cyl_Plot_Reference()

        Dim x As Integer

        Dim largeur_m As Single
        Dim Ang1, Ang2 As Single

        Dim Ang1_pas As Double = 0

        Dim affi As String = ""
        Dim Value1_Width, Value1_Height As Single

        Dim rect_color As New RectangleF


        '****************************************************************************************************************************************************
        '***************************  DESSIN DES ARCS GRADUES **********************************************************************
        '******************************

        If Le_graphics Is Nothing Then Exit Sub

        Try

            Dim pente1 As Single

            ' Repere_Pen1 copies the frame pen's brush at width Epaisseur_traits. The grid step
            ' turns it gray, and it keeps that colour and the arrow cap for all later strokes,
            ' while the outer arc and the fill-mode bar outline use Repere_Pen itself.
            Dim Repere_Pen1 As New System.Drawing.Pen(Repere_Pen.Brush, Epaisseur_traits)

            Dim l_fig As System.Drawing.RectangleF
            ' The whole layout is computed from the visible clip area, so the figure scales with
            ' the current size of the drawing surface.
            l_fig = Le_graphics.VisibleClipBounds

            ' Ecriture_Font and Ecriture_Symbol_Font are rebuilt at Ecriture_FontSize on every
            ' call, keeping their names but forcing the regular style, and the previous instances
            ' are disposed. The symbol font has no Nothing check, so it must exist before the
            ' first call.
            Dim Old_Font As System.Drawing.Font = Ecriture_Font
            Ecriture_Font = New System.Drawing.Font(Ecriture_FontName, Ecriture_FontSize, System.Drawing.FontStyle.Regular)
            If Old_Font IsNot Nothing Then Old_Font.Dispose()
            Old_Font = Ecriture_Symbol_Font
            Ecriture_Symbol_Font = New System.Drawing.Font(Ecriture_Symbol_Font.Name, Ecriture_FontSize, System.Drawing.FontStyle.Regular)
            Old_Font.Dispose()
            ' The fonts two sizes larger serve the title at the top-left corner, so the section
            ' symbol and the word sections stand out from the tick labels.
            Dim Ecriture_Font_Symbol2 = New System.Drawing.Font(Ecriture_Symbol_Font.Name, Ecriture_FontSize + 2, System.Drawing.FontStyle.Regular)
            '------------dimension de la police de caracteres--------------
            Dim Ecriture_Font2 = New System.Drawing.Font(Ecriture_Font.Name, Ecriture_FontSize + 2, System.Drawing.FontStyle.Regular)

            ' "90°" is measured as a typical tick label, and Label_Size then sets the margin the
            ' centre keeps from the right and bottom edges.
            Label_Size = Le_graphics.MeasureString("90°", Ecriture_Font)

            Dim Label_Angle12 = Le_graphics.MeasureString(Ang1_Limit.ToString() + "°", Ecriture_Font)
            Dim Label_Symbol_Size2 = Le_graphics.MeasureString("j2", Ecriture_Symbol_Font)

            Dim bar_width As Single, bar_height As Single
            If Affiche_Colorbar Then

                bar_height = l_fig.Height * 1 * 4 / 3
                bar_width = l_fig.Width / 5

            Else

                bar_height = 0
                bar_width = 0

            End If

            ' Rect2 (integer coordinates) frames the colour bar and Rect3 (floating point) the
            ' arcs, and each is reused for several shapes below.
            Dim Rect2 As New System.Drawing.Rectangle, Rect3 As New System.Drawing.RectangleF

            '-------------------------------------------
            Select Case Type_Coupe

                ' Type 0 has no frame: it resets the shared layout to centre (0,0) and radius 1
                ' and returns before drawing anything.
                Case 0

                    xm = 0
                    ym = 0
                    rayon = 1

                    Exit Sub

                ' Up to 90 degrees the sector is a quarter disc opening up and left from the
                ' centre, so the centre goes to the bottom-right corner. For example, a 400 x 300
                ' clip with an 80 wide bar and a 20 x 12 label gives xm = 400 - 22 - 80 = 298, ym
                ' = 300 - 14 = 286 and rayon = 0.9 * 286 = 257.4.
                Case 1

                    Select Case Ang1_Limit

                        Case Is <= 90

                            xm = l_fig.Width - (2 + Label_Size.Width) - bar_width
                            ym = l_fig.Height - (2 + Label_Size.Height)
                            rayon = Math.Min(xm, ym) * 0.9

                        ' Up to 180 degrees a half disc sits above the centre. The radius is
                        ' fitted to half the free width, then xm is moved to the middle of the
                        ' figure minus a shift that grows with the bar width and the radius.
                        Case Is <= 180
                            xm = (l_fig.Width - bar_width - (2 + Label_Size.Width)) / 2
                            ym = l_fig.Height - (2 + Label_Size.Height)
                            rayon = Math.Min(xm, ym) * 0.9
                            xm = (l_fig.Width / 2 - bar_width * 1.5 * rayon / l_fig.Width)
                            ym = l_fig.Height - (2 + Label_Size.Height)
                        ' Beyond 180 degrees the arc reaches below the horizontal axis, so the
                        ' centre goes to mid-height and the radius is fitted to half the free
                        ' width or to half the height.
                        Case Else
                            xm = (l_fig.Width - bar_width - (2 + Label_Size.Width)) / 2
                            ym = (l_fig.Height) / 2
                            rayon = Math.Min(xm, ym) * 0.9
                            xm = (l_fig.Width / 2 - bar_width * 1 * rayon / l_fig.Width)
                            ym = (l_fig.Height) / 2
                    End Select

                ' Type 2 repeats the type 1 layout. For Type_Coupe values other than 0, 1 and 2 no
                ' case matches, and xm, ym and rayon keep what the previous call left.
                Case 2

                    Select Case Ang1_Limit

                        Case Is <= 90

                            xm = l_fig.Width - (2 + Label_Size.Width) - bar_width
                            ym = l_fig.Height - (2 + Label_Size.Height)
                            rayon = Math.Min(xm, ym) * 0.9

                        Case Is <= 180
                            xm = (l_fig.Width - bar_width - (2 + Label_Size.Width)) / 2
                            ym = l_fig.Height - (2 + Label_Size.Height)
                            rayon = Math.Min(xm, ym) * 0.9
                            xm = (l_fig.Width / 2 - bar_width * 1.5 * rayon / l_fig.Width)
                            ym = l_fig.Height - (2 + Label_Size.Height)
                        Case Else
                            xm = (l_fig.Width - bar_width - (2 + Label_Size.Width)) / 2
                            ym = (l_fig.Height) / 2
                            rayon = Math.Min(xm, ym) * 0.9
                            xm = (l_fig.Width / 2 - bar_width * 1 * rayon / l_fig.Width)
                            ym = (l_fig.Height) / 2
                    End Select
            End Select
            Rect3.X = xm - rayon
            Rect3.Y = ym - rayon

            Select Case Type_Coupe
                Case 0

                    Exit Sub

                ' Which axis lines are drawn depends on the span. Up to 180 degrees only the
                ' radius to the 0 end at the left is drawn; up to 270 the upward radius and the
                ' full horizontal diameter; beyond that both full diameters.
                Case 1

                    Select Case Ang1_Limit

                        Case Is <= 90


                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                        Case Is <= 180
                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                        Case Is <= 270
                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm), CInt(ym - rayon)))
                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                        Case Else

                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym + rayon)), New Point(CInt(xm), CInt(ym - rayon)))
                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                    End Select

                ' Type 2 draws the same axis lines as type 1.
                Case 2

                    Select Case Ang1_Limit
                        Case Is <= 90

                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                        Case Is <= 180

                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                        Case Is <= 270

                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm), CInt(ym - rayon)))
                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                        Case Else

                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym + rayon)), New Point(CInt(xm), CInt(ym - rayon)))
                            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm + rayon), CInt(ym)), New Point(CInt(xm - rayon), CInt(ym)))

                    End Select

            End Select

            '********************************************************************************


            Rect3.X = xm - rayon
            ' Rect3 is the bounding square of the full circle. GDI+ measures arc angles clockwise
            ' on screen from the positive x axis, so starting at 180 and sweeping Ang1_Limit
            ' traces from the left end upward, matching the minus-cosine and minus-sine points
            ' used below.
            Rect3.Y = ym - rayon
            Rect3.Width = 2 * rayon
            Rect3.Height = 2 * rayon

            Le_graphics.DrawArc(Repere_Pen, Rect3, 180, Ang1_Limit)

            ' Closes the sector with the radius at the Ang1_Limit end. x = xm - rayon*cos and y =
            ' ym - rayon*sin put 0 at the left and 90 straight above the centre, because screen y
            ' grows downward.
            Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon * Math.Cos(Ang1_Limit * rad)), CInt(ym - rayon * Math.Sin(Ang1_Limit * rad))))

            ' The grid adds a radial line every 10 units of Ang1 from 0 up to Ang1_Limit, and
            ' concentric arcs for Ang2 = 1, 11, 21 and so on, each at radius rayon * Ang2 /
            ' Ang2_Limit. With Ang2_Limit 90 the last grid arc is at 81/90 of the radius; the
            ' outer rim was already drawn.
            If Affiche_Grille = True Then
                Ang1_pas = 10
                ' The gray stays on Repere_Pen1 after the grid, so the later arrow arcs and the
                ' direct-mode bar outline are gray too whenever the grid is on.
                Repere_Pen1.Color = Color.Gray

                For Ang1 = 0 To Ang1_Limit Step Ang1_pas

                    Le_graphics.DrawLine(Repere_Pen1, New Point(CInt(xm), CInt(ym)), New Point(CInt(xm - rayon * Math.Cos(Ang1 * rad)), CInt(ym - rayon * Math.Sin(Ang1 * rad))))

                Next

                For Ang2 = 1 To Ang2_Limit Step Ang1_pas

                    largeur_m = rayon * Ang2 / Ang2_Limit
                    Rect3.X = xm - largeur_m
                    Rect3.Y = ym - largeur_m
                    Rect3.Width = 2 * largeur_m
                    Rect3.Height = 2 * largeur_m
                    Le_graphics.DrawArc(Repere_Pen1, Rect3, 180, Ang1_Limit)


                Next

            End If


            Label_Angle12 = Le_graphics.MeasureString(Ang1_Limit.ToString() + "°", Ecriture_Font)
            Label_Symbol_Size2 = Le_graphics.MeasureString("j2", Ecriture_Symbol_Font)

            ' label018 measures "90°" and is used to centre the Ang2_Limit label under the rim,
            ' whatever that limit is.
            Dim label09 = Le_graphics.MeasureString("0°", Ecriture_Font)
            Dim label018 = Le_graphics.MeasureString("90°", Ecriture_Font)
            Dim label0180 = Le_graphics.MeasureString("180°", Ecriture_Font)

            Select Case Type_Coupe
                Case 0

                    Exit Sub


                ' Type 1 draws "0°" left of and above the arc's left end, a symbol-font label
                ' outside the rim at 20 degrees and the Ang1_Limit value at the arc's end. Along
                ' the horizontal radius it draws 0 at the centre, Ang2_Limit at the rim and a
                ' symbol at mid radius.
                Case 1

                    Le_graphics.DrawString("0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - label09.Width - 2, ym - Label_Size.Height))

                    Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(20 * rad) - Label_Symbol_Size2.Width - 2, ym - rayon * Math.Sin(20 * rad) - Label_Symbol_Size2.Height / 4 - 2))

                    ' The end label is shifted by range so it sits outside the sector: centred
                    ' above the point up to 90, right and below up to 135, right and above up to
                    ' 180, left and below up to 270. Above 270 no end label is drawn.
                    Select Case Ang1_Limit
                        Case Is <= 90
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - Label_Angle12.Width / 2 - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - Label_Angle12.Height - 2))
                        Case Is <= 135
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                        Case Is <= 180
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - Label_Size.Height))
                        Case Is <= 270
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - Label_Angle12.Width - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                    End Select

                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - label09.Width / 2, ym + 2))

                    Le_graphics.DrawString(" " + Ang2_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - label018.Width / 2, ym + 2))

                    Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xm - rayon / 2 - Label_Symbol_Size2.Width / 2, ym + 2))

                    ' affi carries the title symbol text to the shared title code after this
                    ' Select.
                    affi = "j1 "


                ' Type 2 mirrors type 1, except that the two symbol labels are swapped and the
                ' Ang2_Limit label has no leading space.
                Case 2
                    Le_graphics.DrawString("0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - label09.Width - 2, ym - Label_Size.Height))

                    Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(20 * rad) - Label_Symbol_Size2.Width - 2, ym - rayon * Math.Sin(20 * rad) - Label_Symbol_Size2.Height / 4 - 2))

                    Select Case Ang1_Limit
                        Case Is <= 90
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - Label_Angle12.Width / 2 - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - Label_Angle12.Height - 2))
                        Case Is <= 135
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                        Case Is <= 180
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) + 2, ym - rayon * Math.Sin(Ang1_Limit * rad) - Label_Size.Height))
                        Case Is <= 270
                            Le_graphics.DrawString(Ang1_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon * Math.Cos(Ang1_Limit * rad) - Label_Angle12.Width - 2, ym - rayon * Math.Sin(Ang1_Limit * rad) + 2))
                    End Select


                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xm - label09.Width / 2, ym + 2))

                    Le_graphics.DrawString(Ang2_Limit.ToString() + "°", Ecriture_Font, Ecriture_Brush, New PointF(xm - rayon - label018.Width / 2, ym + 2))

                    Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xm - rayon / 2 - Label_Symbol_Size2.Width / 2, ym + 2))

                    affi = "j2 "

            End Select


            '------------- sub section of the idf
            Dim label = Le_graphics.MeasureString(affi, Ecriture_Font_Symbol2)
            ' The title sits at the top-left corner of the circle's bounding square, centred
            ' vertically on its top edge. " sections" follows at 0.7 of the symbol text's width,
            ' so the two read as one phrase despite their different fonts.
            Le_graphics.DrawString(affi, Ecriture_Font_Symbol2, Ecriture_Brush, xm - rayon, ym - rayon - label.Height / 2)


            affi = " sections"
            Dim Label2 = Le_graphics.MeasureString(affi, Ecriture_Font2)
            Le_graphics.DrawString(affi, Ecriture_Font2, Ecriture_Brush, xm - rayon + label.Width * 0.7, ym - rayon - label.Height / 2)

            ' Radius for the curved arrow: roughly the distance from the centre to the corner of
            ' the 20 degree symbol label, less half that label's width divided by cos 20 degrees,
            ' so the arrow runs on a circle through the label's area.
            largeur_m = Math.Sqrt((rayon * Math.Cos(20 * rad) + Label_Symbol_Size2.Width - 2) ^ 2 + (rayon * Math.Sin(20 * rad) + Label_Symbol_Size2.Height / 4 + 2) ^ 2) - (Label_Symbol_Size2.Width / 2) / Math.Cos(20 * rad)

            Rect3.X = xm - largeur_m
            Rect3.Y = ym - largeur_m
            Rect3.Width = 2 * largeur_m
            Rect3.Height = 2 * largeur_m
            ' pente1 is the angle the label height (stretched by 1/cos 20) subtends at radius
            ' rayon, divided by rad to return to the unit used for the DrawArc angles. It sizes
            ' the gap left around the label.
            pente1 = Math.Atan((Label_Symbol_Size2.Height / Math.Cos(20 * rad)) / rayon) / rad

            ' The arrow is two arcs on that circle with a gap at 200 degrees, the 20 degree mark.
            ' The first runs from 190 to 200 - 0.8*pente1 without a head. The second starts at 200
            ' + 0.2*pente1, runs 10 more and ends in the arrowhead, so the arrow points toward
            ' increasing Ang1.
            Le_graphics.DrawArc(Repere_Pen1, Rect3, 180 + 10, 10 - pente1 * 0.8)


            ' The head is a triangle scaled by rayon/500. CustomLineCap coordinates are also
            ' multiplied by the pen width, so the head grows with Epaisseur_traits as well.
            largeur_m = rayon / 500
            Dim fleche1 As New System.Drawing.Drawing2D.GraphicsPath
            fleche1.AddLine(0, +3 * largeur_m, +3 * largeur_m, -5 * largeur_m)
            fleche1.AddLine(0, +3 * largeur_m, -3 * largeur_m, -5 * largeur_m)
            fleche1.AddLine(-3 * largeur_m, -5 * largeur_m, +3 * largeur_m, -5 * largeur_m)
            ' The cap is set after the first arc so that only the second arc gets a head. It stays
            ' on Repere_Pen1 for every later stroke with that pen.
            Repere_Pen1.CustomEndCap = New System.Drawing.Drawing2D.CustomLineCap(fleche1, Nothing)


            Le_graphics.DrawArc(Repere_Pen1, Rect3, 180 + 20 + pente1 * 0.2, 10)

            Dim colorblend As New System.Drawing.Drawing2D.ColorBlend


            Dim Ecriture_Font3 = New System.Drawing.Font(Ecriture_FontName, Ecriture_FontSize * 1, Ecriture_Font.Style) '----liste fontes Font1
            Dim Ecriture_Pen_Palette = New System.Drawing.Pen(Brushes.Black)

            Dim Rect1 As New Rectangle

            Dim ic1, nb_deg As Integer

            ic1 = 0

            ' The clip height is used below to keep the colour bar's bottom at least 2 units above
            ' the bottom edge.
            rect_color = Le_graphics.VisibleClipBounds


            Dim bar_couleurs() As System.Drawing.Color
            Dim intervals() As Single

            ' Colours and stop positions of the configured colorbar_ODF scale. The structure is
            ' requested twice with the same arguments, once for each member.
            With colorbar_ODF
                bar_couleurs = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                intervals = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            Select Case Type_Coupe

                Case 0

                    Exit Sub

                Case 1

                    ' Up to 90 degrees the bar sits just right of the centre. With the layout
                    ' example above: X = CInt(298 + 25.74) = 324, Y = CInt(max(4, 28.6)) = 29,
                    ' width 32, and height CInt(min(257.4, 300 - 2 - 29)) = 257, so the bottom
                    ' lands at 286.
                    Select Case Ang1_Limit

                        Case Is <= 90
                            Rect2.X = CInt(xm + rayon / 10)
                            Rect2.Y = CInt(Math.Max(4, ym - rayon * 1))
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = CInt(Math.Min(rayon, rect_color.Height - (2) - Rect2.Y))

                        ' Between 90 and 120 degrees the bar goes left of the centre, inside the
                        ' sector, at 0.8 of the radius tall. Above 180 it moves right of the full
                        ' circle and may be up to 4/3 of the radius tall.
                        Case Is <= 120

                            Rect2.X = CInt(xm - rayon / 8 - rayon / 8)
                            Rect2.Y = CInt(ym - rayon * 0.8)
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = Math.Min(rayon, rect_color.Height - (2) - Rect2.Y) * 0.8


                        Case Is <= 180

                            Rect2.X = CInt(xm + rayon / 15)
                            Rect2.Y = CInt(ym - rayon * 0.8)
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = Math.Min(rayon, rect_color.Height - (2) - Rect2.Y) * 0.8


                        Case Else
                            Rect2.X = CInt(xm + rayon + rayon / 8)
                            Rect2.Y = CInt(Math.Max(2, ym - rayon * 1))
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = CInt(Math.Min(rayon * 4 / 3, rect_color.Height - (2) - Rect2.Y))

                    End Select

                Case 2

                    Select Case Ang1_Limit

                        Case Is <= 90
                            Rect2.X = CInt(xm + rayon / 10)
                            Rect2.Y = CInt(Math.Max(4, ym - rayon * 1))
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = CInt(Math.Min(rayon, rect_color.Height - (2) - Rect2.Y))

                        Case Is <= 120

                            Rect2.X = CInt(xm - rayon / 8 - rayon / 8)
                            Rect2.Y = CInt(ym - rayon * 0.8)
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = Math.Min(rayon, rect_color.Height - (2) - Rect2.Y) * 0.8


                        ' For type 2 the 120 to 180 case puts the bar outside the half disc at xm
                        ' + 1.25 * rayon, a full radius tall, unlike type 1.
                        Case Is <= 180

                            Rect2.X = CInt(xm + rayon + rayon / 4)
                            Rect2.Y = CInt(ym - rayon)
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = CInt(Math.Min(rayon, rect_color.Height - (2) - Rect2.Y))


                        Case Else
                            Rect2.X = CInt(xm + rayon + rayon / 8)
                            Rect2.Y = CInt(Math.Max(2, ym - rayon * 1))
                            Rect2.Width = CInt(rayon / 8)
                            Rect2.Height = CInt(Math.Min(rayon * 4 / 3, rect_color.Height - (2) - Rect2.Y))
                    End Select

            End Select


            ' In direct-projection mode the scale range comes from the array named by
            ' Color_Channel, with Euler_Phi1, Euler_Phi and Euler_Phi2 converted by 180/Math.PI.
            ' The bar then uses the colorbar_ODF_DirectProj colours instead of colorbar_ODF.
            If Plot_Direct = True Then

                Rect1 = New Rectangle(ic1, ym + rayon + 15, x * Nb_Niveaux, 10)

                colorblend = New System.Drawing.Drawing2D.ColorBlend

                Select Case Color_Channel


                    ' "Current Map" stores its range and returns at once, so neither the bar nor
                    ' any later label is drawn for it.
                    Case "Current Map"


                        Fdg_Max = lo_ODF_Sections.current_Map_Value.Max()
                        Fdg_Min = lo_ODF_Sections.current_Map_Value.Min()

                        Exit Sub

                    Case "Phi1"

                        Fdg_Max = lo_ODF_Sections.Euler_Phi1.Max() * 180 / Math.PI
                        Fdg_Min = lo_ODF_Sections.Euler_Phi1.Min() * 180 / Math.PI

                    Case "Phi"
                        Fdg_Max = lo_ODF_Sections.Euler_Phi.Max() * 180 / Math.PI
                        Fdg_Min = lo_ODF_Sections.Euler_Phi.Min() * 180 / Math.PI


                    Case "Phi2"
                        Fdg_Max = lo_ODF_Sections.Euler_Phi2.Max() * 180 / Math.PI
                        Fdg_Min = lo_ODF_Sections.Euler_Phi2.Min() * 180 / Math.PI

                    Case "Vol. Fraction"

                        Fdg_Max = lo_ODF_Sections.Poids.Max()
                        Fdg_Min = lo_ODF_Sections.Poids.Min()

                        ' A constant volume fraction is widened by 0.1 percent on each side, so
                        ' for example 2 and 2 become 2.002 and 1.998, giving the bar labels
                        ' distinct ends.
                        If Fdg_Max = Fdg_Min Then
                            Fdg_Max = Fdg_Max + Fdg_Max * 0.001
                            Fdg_Min = Fdg_Min - Fdg_Min * 0.001
                        End If

                    Case Else

                        ' Any other channel also reads the current map values but, unlike "Current
                        ' Map", goes on to draw the bar.
                        Fdg_Max = lo_ODF_Sections.current_Map_Value.Max()
                        Fdg_Min = lo_ODF_Sections.current_Map_Value.Min


                End Select

                Dim FDG_Max_op, FDG_Min_op As Single

                FDG_Max_op = Fdg_Max
                FDG_Min_op = Fdg_Min


                ' Lets the message loop run pending UI events before the bar is painted; handlers
                ' running here already see the new Fdg_Max and Fdg_Min.
                Application.DoEvents()


                '------------Affichage des échelles----------------

                'update color spec

                With colorbar_ODF_DirectProj

                    bar_couleurs = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                    intervals = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals


                End With

                ' InterpolationColors requires as many positions as colours, the first position at
                ' 0 and the last at 1. A structure that breaks this throws and ends in the catch's
                ' message box. In Vertical mode position 0 is the top edge of Rect2.
                colorblend.Colors = bar_couleurs
                colorblend.Positions = intervals

                Dim lgb = New System.Drawing.Drawing2D.LinearGradientBrush(Rect2, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
                lgb.InterpolationColors = colorblend

                Le_graphics.FillRectangle(lgb, Rect2)
                lgb.Dispose()
                Le_graphics.DrawRectangle(Repere_Pen1, Rect2)

                Dim s_max, s_min As String


                ' Precision drops as magnitude grows: below 10 two decimals, below 100 one,
                ' otherwise none. For example, 7.346 gives 7.35 and 42.37 gives 42.4. Negative
                ' values take the first case.
                Select Case FDG_Max_op

                    Case Is < 10

                        s_max = FDG_Max_op.ToString("##0.00")

                    Case Is < 100

                        s_max = FDG_Max_op.ToString("##0.0")

                    Case Else

                        s_max = FDG_Max_op.ToString("##0.")

                End Select

                Select Case FDG_Min_op

                    Case Is < 10

                        s_min = FDG_Min_op.ToString("##0.00")

                    Case Is < 100

                        s_min = FDG_Min_op.ToString("##0.0")

                    Case Else

                        s_min = FDG_Min_op.ToString("##0.")

                End Select

                ' The labels sit right of the bar by a third of the font height, centred
                ' vertically on its bottom edge (minimum) and top edge (maximum).
                Value1_Width = (Rect2.X + Rect2.Width) + (Ecriture_Font.Height / 3)
                Value1_Height = (Rect2.Y + Rect2.Height) - Ecriture_Font.Height / 2

                Le_graphics.DrawString(s_min, Ecriture_Font, Ecriture_Brush, New PointF(Value1_Width, Value1_Height))
                Le_graphics.DrawString(s_max, Ecriture_Font, Ecriture_Brush, New PointF(Value1_Width, Value1_Height - Rect2.Height))



                ' Direct mode ends here, skipping the contour legend, the max/min text and the
                ' message.
                Exit Sub

            End If

            ' Filled, fill-contour and point plots use the colorbar_ODF colours read earlier. Here
            ' the brush is disposed by Using, and the outline is drawn with Repere_Pen rather than
            ' the gray-capable copy.
            If Plot_Fill = True Or Plot_Fill_Contour = True Or Plot_Points = True Then

                Rect1 = New Rectangle(ic1, ym + rayon + 15, x * Nb_Niveaux, 10)
                colorblend = New System.Drawing.Drawing2D.ColorBlend

                colorblend.Colors = bar_couleurs
                colorblend.Positions = intervals

                Using lgb = New System.Drawing.Drawing2D.LinearGradientBrush(Rect2, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
                    lgb.InterpolationColors = colorblend
                    Le_graphics.FillRectangle(lgb, Rect2)

                End Using

                Le_graphics.DrawRectangle(Repere_Pen, Rect2)


                ' Without contours only the end levels are labelled: Levels(Nb_Niveaux - 1) at the
                ' top and Levels(0) at the bottom. Levels must hold at least Nb_Niveaux entries
                ' and Nb_Niveaux must be at least 1. With contours, the per-level labels below
                ' take their place.
                If Plot_Contour = False Then

                    Dim s_max, s_min As String


                    Select Case Levels(Nb_Niveaux - 1)

                        Case Is < 10

                            s_max = Levels(Nb_Niveaux - 1).ToString("##0.00")

                        Case Is < 100

                            s_max = Levels(Nb_Niveaux - 1).ToString("##0.0")

                        Case Else

                            s_max = Levels(Nb_Niveaux - 1).ToString("##0.")

                    End Select

                    Select Case Levels(0)

                        Case Is < 10

                            s_min = Levels(0).ToString("##0.00")

                        Case Is < 100

                            s_min = Levels(0).ToString("##0.0")

                        Case Else

                            s_min = Levels(0).ToString("##0.")

                    End Select

                    Value1_Width = Rect2.X + Rect2.Width + (Ecriture_Font.Height / 3)
                    Value1_Height = Rect2.Y + Rect2.Height - Ecriture_Font.Height / 2

                    Le_graphics.DrawString(s_min, Ecriture_Font, Ecriture_Brush, New PointF(Value1_Width, Value1_Height))
                    Le_graphics.DrawString(s_max, Ecriture_Font, Ecriture_Brush, New PointF(Value1_Width, Value1_Height - Rect2.Height))


                End If


            End If

            ' The contour legend draws one horizontal stroke per level in Couleurs(j), spaced
            ' evenly up Rect2. Stroke width is capped at 0.7 of the level spacing: for example,
            ' height 257 with 10 levels gives a spacing of 28.6 and a cap of 20, so 3 *
            ' Epaisseur_traits wins unless levels are crowded.
            If Plot_Contour = True Then

                'reglage de l'epaisseur minimale des traits
                Ecriture_Pen_Palette.Width = Math.Min(Epaisseur_traits * 3, 0.7 * Rect2.Height / (Nb_Niveaux - 1))

                ' Level labels use a font no larger than Ecriture_FontSize, about 0.9 of the
                ' per-level height and never below 4, rounded by CInt. For example, 0.9 * 257 / 10
                ' = 23.1 leaves a 10 point font unchanged.
                Dim Ecriture_Font_Contour = New System.Drawing.Font(Ecriture_FontName, CInt(Math.Min(Ecriture_FontSize, Math.Max(4, 0.9 * Rect2.Height / (Nb_Niveaux)))), System.Drawing.FontStyle.Regular) '----elaboration contour

                For j = 0 To Nb_Niveaux - 1

                    Value1_Width = Rect2.X
                    ' j = 0 lands on the bottom edge and j = Nb_Niveaux - 1 on the top edge,
                    ' matching the min-at-bottom order of the gradient labels.
                    Value1_Height = Rect2.Y + Rect2.Height - j * Rect2.Height / (Nb_Niveaux - 1)

                    Ecriture_Pen_Palette.Color = Couleurs(j)

                    Le_graphics.DrawLine(Ecriture_Pen_Palette, Value1_Width, Value1_Height, Value1_Width + Rect2.Width, Value1_Height)
                    Dim s_cont As String

                    Select Case Levels(j)

                        Case Is < 10

                            s_cont = Levels(j).ToString("##0.00")

                        Case Is < 100

                            s_cont = Levels(j).ToString("##0.0")

                        Case Else

                            s_cont = Levels(j).ToString("##0.")

                    End Select

                    ' Each level value is formatted like the end labels and centred vertically on
                    ' its stroke, right of the bar.
                    Le_graphics.DrawString(s_cont, Ecriture_Font_Contour, Ecriture_Brush, New Point(Value1_Width + Rect2.Width + (Ecriture_Font_Contour.Height / 3), Value1_Height - Ecriture_Font_Contour.Height / 2))

                Next


            End If

            Ecriture_Font3 = New System.Drawing.Font(Ecriture_FontName, Ecriture_FontSize * 1, Ecriture_Font.Style) '----liste fontes Font1

            '******************************


            Dim strSym_max = "max = " + Fdg_Max.ToString("##0.00")
            ' Fdg_Max and Fdg_Min are assigned only in the direct branch, which always returns
            ' before this point, so here they show whatever values the class fields already held.
            Dim strSym_min = "min = " + Fdg_Min.ToString("##0.00")
            Dim labelX = Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)
            Dim labelmax = Le_graphics.MeasureString(strSym_max, Ecriture_Font)


            ' nb_deg is a line spacing in drawing units: rayon * Ang2_Limit * rad, reduced by 5
            ' percent, split over Nb_Niveaux + 2 slots and truncated by Int.
            nb_deg = Int(rayon * Ang2_Limit * rad * 0.95 / (Nb_Niveaux + 2))
            ' The max/min font shrinks until its measured height fits in 0.9 of nb_deg. A size
            ' that rounds to 0 makes the Font constructor throw, which ends in the catch.
            Ecriture_Font3 = New System.Drawing.Font(Ecriture_FontName, CInt(Math.Min(Ecriture_FontSize, Ecriture_FontSize * nb_deg * 0.9 / labelmax.Height)), Ecriture_Font.Style)
            labelmax = Le_graphics.MeasureString(strSym_max, Ecriture_Font3)
            Rect2.X = CInt(xm + rayon * Ang1_Limit / 2)
            Rect2.Y = CInt(ym + rayon * Ang2_Limit + 5)    '----boite valeurs colorées
            Rect2.Width = CInt(rayon / 5)
            Rect2.Height = CInt(rayon * 4 / 3)
            ' The two lines start at the left side of the circle's bounding square, below the
            ' title, each nb_deg + 3 lower than the one before.
            Value1_Width = xm - rayon
            Value1_Height = ym - rayon + nb_deg + 3

            Le_graphics.DrawString(strSym_max, Ecriture_Font3, Ecriture_Brush, New Point(CInt(Value1_Width), CInt(Value1_Height)))
            Value1_Height = Value1_Height + nb_deg + 3
            Le_graphics.DrawString(strSym_min, Ecriture_Font3, Ecriture_Brush, New Point(CInt(Value1_Width), CInt(Value1_Height)))
            Value1_Height = Value1_Height + nb_deg + 3



            ' Trace_Texte runs once each time Affiche_Message is raised, because the flag is
            ' cleared right after.
            If Affiche_Message = True Then
                Trace_Texte()
                Affiche_Message = False
            End If

        Catch ex As Exception

            ' Any exception, whether from indexing Levels or from building brushes or fonts, stops
            ' the drawing at that point with this one generic message. What was already drawn
            ' stays on Le_graphics.
            MsgBox("Error during plotting Ref. Sys.")

        End Try


    End Sub

End Class

' Draws a two-angle section of a value grid onto Le_graphics and maps mouse positions back to it.
' The pieces are the frame and optional grid, axis labels with 15-unit ticks, contour lines per
' level, two colour-fill variants, and OrangeRed reference curves for cubic phases. All of them
' share the same state: origin XM, YM; Rayon pixels per angle unit; steps Pas_Ang1/Pas_Ang2;
' limits Ang1_Limit/Ang2_Limit; and Levels, Nb_Niveaux and Couleurs. The grid F_de_G is 1-based,
' with node n at angle (n-1)*step, the first angle horizontal and the second vertical. Only
' Euler_Get_Status_Info checks that Le_graphics exists, so the drawing routines must run after it
' is set.
Imports Accord.Math.Transforms

Imports System.Drawing.Imaging

Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' Converts a pixel back to grid angles and the grid value under it. Subtracting XM, YM and
    ''' dividing by Rayon gives angle units: XM=50, Rayon=4 and X=110 give ang_x=15. The value is
    ''' read at node Int(1 + angle/step), which truncates toward the lower node. With Pas_Ang1=5,
    ''' both 15 and 17 read column 4.
    ''' </summary>
    Sub Euler_Get_Status_Info(ByVal X As Single, ByVal Y As Single, ByRef ang_x As Single, ByRef ang_y As Single, ByRef Intens As Single)
        ' Returns without writing the ByRef outputs, so callers keep whatever values they passed
        ' in.
        If Le_graphics Is Nothing Then Exit Sub
        Quel_Rayon()
        Dim px As Single, Py As Single
        px = (X - XM) / Rayon
        Py = (Y - YM) / Rayon
        ' Both bounds are strict, so a point exactly on any frame edge counts as outside.
        If px < Ang1_Limit AndAlso Py < Ang2_Limit AndAlso px > 0 AndAlso Py > 0 Then
            ang_x = px
            ang_y = Py
            ' Any exception from the read reports an intensity of 0 rather than propagating, while
            ' the angles are still returned.
            Try
                Intens = F_de_G(Int(1 + ang_x / Pas_Ang1), Int(1 + ang_y / Pas_Ang2))
            Catch ex As Exception
                Intens = 0
            End Try
        Else
            ' All three outputs set to -1 mark a point outside the frame, which callers can test
            ' for.
            ang_x = -1
            ang_y = -1
            Intens = -1
        End If
    End Sub

    ''' <summary>
    ''' Draws one contour segment per level and triangle. Each cell between nodes (i,j) and
    ''' (i+1,j+1) is split into four triangles that meet at the centre, whose value ff is the mean
    ''' of the four corners. A level crossing two edges of a triangle gives one straight segment,
    ''' located by linear interpolation along those edges. Endpoints stay in angle units until they
    ''' are scaled by Rayon from XM, YM for drawing.
    ''' </summary>
    Private Sub Trace_Niveaux()
        Dim K As Integer
        Dim Fa, Fr, Fc, Fd1 As Single
        Dim Phira1(3), Phirc1(3), Zrc1(3), Phird1(3), Zrd1(3), Phira2(3), Phirc2(3), Zrc2(3), Phird2(3) As Single
        Dim i, j, Ip1, Jp1, Jp2 As Integer
        Dim ff, xx1, xx2, xx3, xx4 As Single
        Dim phir1, phir2, Z1, Z2, DXX1, DXX2, phirm, Phirp, Zm, Zp As Single
        Dim Effacement As Single
        Dim X1, Y1, X2, Y2 As Single
        Dim Deux_points, Deux_points5 As PointF
        Effacement = 0.00001
        ' A zero step would make the node counts below unusable, so nothing is drawn.
        If Pas_Ang1 = 0.0 Or Pas_Ang2 = 0.0 Then Exit Sub
        ' Node count per axis: Ang1_Limit=90 with Pas_Ang1=5 gives 19 nodes, and the loop visits
        ' cells i=1..18. The Single quotient is rounded when it is converted to Integer.
        Dim nx1 As Integer = Ang1_Limit / Pas_Ang1 + 1
        Dim ny1 As Integer = Ang2_Limit / Pas_Ang2 + 1
        For i = 1 To nx1 - 1
            Ip1 = i + 1
            ' phir1 and Z1 are the first-angle positions of the cell's right and left sides; i=3
            ' with step 5 spans 10 to 15. phir2 and Z2 are copies used by the later triangles.
            phir1 = (i) * Pas_Ang1
            Z1 = (i - 1) * Pas_Ang1
            phir2 = phir1
            Z2 = Z1
            For j = 1 To ny1 - 1
                Jp1 = j + 1
                ' Corner names shared by all four triangle passes: Fr=(i,j), Fa=(i+1,j),
                ' Fc=(i+1,j+1), Fd1=(i,j+1).
                Fa = F_de_G(Ip1, j)
                Fr = F_de_G(i, j)
                Fc = F_de_G(Ip1, Jp1)
                Fd1 = F_de_G(i, Jp1)

                ff = 0.25 * (Fa + Fr + Fc + Fd1)
                ' phirm and phirp, copied into Zm and Zp, are the second-angle positions of the
                ' cell's other two sides.
                phirm = (j - 1) * Pas_Ang2
                Zm = phirm
                phirp = phirm + Pas_Ang2
                Zp = phirp

                Dim Egal_Ligne1 As Boolean = ((Math.Abs(Fr - Fa) < Effacement) Or (Math.Abs(Fc - Fa) < Effacement) Or (Math.Abs(Fd1 - Fc) < Effacement) Or (Math.Abs(Fd1 - Fr) < Effacement))

                ' First triangle: Fr, Fa and the centre. Each crossing is held as a pair, second
                ' angle in xx1/xx3 and first angle in xx2/xx4. The value -1000 means "not found
                ' yet", which the > -100 tests rely on because every real coordinate here is
                ' non-negative.
                For K = 0 To Nb_Niveaux - 1

                    Dim Niveau As Single = Levels(K)


                    xx1 = -1000
                    xx3 = -1000

                    ' Crossing on the Fr–Fa side, which lies at second angle Zm. With Fr=2, Fa=6,
                    ' level 3, Z1=10 and step 5, the level is a quarter of the way along, so xx2 =
                    ' 10 + 5*0.25 = 11.25. Because And binds tighter than Or, the test reads
                    ' "level between the two values in either order".
                    If Niveau >= Fr And Niveau <= Fa Or Niveau <= Fr And Niveau >= Fa Then
                        xx1 = Zm
                        xx2 = Z1 + Pas_Ang1 * (Niveau - Fr) / (Fa - Fr)
                    End If
                    ' Crossing on the edge from the Fa corner (phir1, phirm) to the centre, which
                    ' is half a step away on each axis. Hence the /2, and the minus on the first
                    ' angle as it moves back toward the centre. The crossing fills the first slot
                    ' if the Fr–Fa side gave none, otherwise the second.
                    If Niveau >= Fa And Niveau <= ff Or Niveau <= Fa And Niveau >= ff Then

                        If xx1 > -100 Then
                            xx3 = phirm + Pas_Ang2 * (Niveau - Fa) / (ff - Fa) / 2
                            xx4 = phir1 - Pas_Ang1 * (Niveau - Fa) / (ff - Fa) / 2
                        Else
                            xx1 = phirm + Pas_Ang2 * (Niveau - Fa) / (ff - Fa) / 2
                            xx2 = phir1 - Pas_Ang1 * (Niveau - Fa) / (ff - Fa) / 2
                        End If
                    End If
                    ' Third edge, from the Fr corner (Z1, Zm) to the centre.
                    If Niveau >= Fr And Niveau <= ff Or Niveau <= Fr And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = Zm + Pas_Ang2 * (Niveau - Fr) / (ff - Fr) / 2
                            xx4 = Z1 + Pas_Ang1 * (Niveau - Fr) / (ff - Fr) / 2
                        Else
                            Exit For
                        End If

                    End If
                    ' A segment is drawn only when two crossings were found. When a level matches
                    ' all three tests, for example by equalling a corner value, the third crossing
                    ' overwrites the second.
                    If xx1 > -100 And xx3 > -100 Then
                    Else
                        Continue For
                    End If

                    X1 = xx1
                    Y1 = xx2
                    X2 = xx3
                    Y2 = xx4
                    ' The first-angle values (Y1, Y2) become screen X and the second-angle values
                    ' become screen Y, each scaled by Rayon from the frame origin.
                    Deux_points5.X = Y1 * Rayon + XM
                    Deux_points5.Y = X1 * Rayon + YM
                    Deux_points.X = Y2 * Rayon + XM
                    Deux_points.Y = X2 * Rayon + YM
                    ' Couleurs is indexed in step with Levels, so colour K always belongs to level
                    ' K.
                    Contour_Pen.Color = Couleurs(K)
                    Le_graphics.DrawLine(Contour_Pen, Deux_points5, Deux_points)
                Next

                ' Second triangle: Fa, Fc and the centre. The Fa–Fc side lies at first angle
                ' phir1, and its crossing is interpolated along the second angle from phirm.
                For K = 0 To Nb_Niveaux - 1
                    Dim Niveau As Single = Levels(K)
                    xx1 = -1000
                    xx3 = -1000
                    If Niveau >= Fa And Niveau <= Fc Or Niveau <= Fa And Niveau >= Fc Then
                        xx1 = phirm + Pas_Ang2 * (Niveau - Fa) / (Fc - Fa)
                        xx2 = phir1
                    End If
                    If Niveau >= Fc And Niveau <= ff Or Niveau <= Fc And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = phirp - Pas_Ang2 * (Niveau - Fc) / (ff - Fc) / 2
                            xx4 = phir2 - Pas_Ang1 * (Niveau - Fc) / (ff - Fc) / 2
                        Else
                            xx1 = phirp - Pas_Ang2 * (Niveau - Fc) / (ff - Fc) / 2
                            xx2 = phir2 - Pas_Ang1 * (Niveau - Fc) / (ff - Fc) / 2
                        End If
                    End If
                    If Niveau >= Fa And Niveau <= ff Or Niveau <= Fa And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = phirm + Pas_Ang2 * (Niveau - Fa) / (ff - Fa) / 2
                            xx4 = phir1 - Pas_Ang1 * (Niveau - Fa) / (ff - Fa) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If xx1 > -100 And xx3 > -100 Then
                    Else
                        Continue For
                    End If

                    X1 = xx1
                    Y1 = xx2
                    X2 = xx3
                    Y2 = xx4
                    Deux_points5.X = Y1 * Rayon + XM
                    Deux_points5.Y = X1 * Rayon + YM
                    Deux_points.X = Y2 * Rayon + XM
                    Deux_points.Y = X2 * Rayon + YM
                    Contour_Pen.Color = Couleurs(K)
                    Le_graphics.DrawLine(Contour_Pen, Deux_points5, Deux_points)
                Next



                ' Third triangle: Fc, Fd1 and the centre. The Fd1–Fc side lies at second angle
                ' phirp, and its crossing is interpolated from Fd1 at Z2.
                For K = 0 To Nb_Niveaux - 1
                    Dim Niveau As Single = Levels(K)
                    xx1 = -1000
                    xx3 = -1000
                    If Niveau >= Fc And Niveau <= Fd1 Or Niveau <= Fc And Niveau >= Fd1 Then
                        xx1 = phirp
                        xx2 = Z2 + Pas_Ang1 * (Niveau - Fd1) / (Fc - Fd1)
                    End If
                    If Niveau >= Fc And Niveau <= ff Or Niveau <= Fc And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = phirp - Pas_Ang2 * (Niveau - Fc) / (ff - Fc) / 2
                            xx4 = phir2 - Pas_Ang1 * (Niveau - Fc) / (ff - Fc) / 2
                        Else
                            xx1 = phirp - Pas_Ang2 * (Niveau - Fc) / (ff - Fc) / 2
                            xx2 = phir2 - Pas_Ang1 * (Niveau - Fc) / (ff - Fc) / 2
                        End If
                    End If
                    If Niveau >= Fd1 And Niveau <= ff Or Niveau <= Fd1 And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = Zp - Pas_Ang2 * (Niveau - Fd1) / (ff - Fd1) / 2
                            xx4 = Z2 + Pas_Ang1 * (Niveau - Fd1) / (ff - Fd1) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If xx1 > -100 And xx3 > -100 Then
                    Else
                        Continue For
                    End If

                    X1 = xx1
                    Y1 = xx2
                    X2 = xx3
                    Y2 = xx4
                    Deux_points5.X = Y1 * Rayon + XM
                    Deux_points5.Y = X1 * Rayon + YM
                    Deux_points.X = Y2 * Rayon + XM
                    Deux_points.Y = X2 * Rayon + YM
                    Contour_Pen.Color = Couleurs(K)
                    Le_graphics.DrawLine(Contour_Pen, Deux_points5, Deux_points)
                Next

                ' Fourth triangle: Fr, Fd1 and the centre. The Fr–Fd1 side lies at first angle Z1.
                ' Each corner-to-centre edge is computed by the same formula in the two triangles
                ' that share it, so segments meet exactly across triangle boundaries.
                For K = 0 To Nb_Niveaux - 1
                    Dim Niveau As Single = Levels(K)

                    xx1 = -1000
                    xx3 = -1000
                    If Niveau >= Fr And Niveau <= Fd1 Or Niveau <= Fr And Niveau >= Fd1 Then
                        xx1 = Zm + Pas_Ang2 * (Niveau - Fr) / (Fd1 - Fr)
                        xx2 = Z1
                    End If
                    If Niveau >= Fr And Niveau <= ff Or Niveau <= Fr And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = Zm + Pas_Ang2 * (Niveau - Fr) / (ff - Fr) / 2
                            xx4 = Z1 + Pas_Ang1 * (Niveau - Fr) / (ff - Fr) / 2
                        Else
                            xx1 = Zm + Pas_Ang2 * (Niveau - Fr) / (ff - Fr) / 2
                            xx2 = Z1 + Pas_Ang1 * (Niveau - Fr) / (ff - Fr) / 2
                        End If
                    End If
                    If Niveau >= Fd1 And Niveau <= ff Or Niveau <= Fd1 And Niveau >= ff Then
                        If xx1 > -100 Then
                            xx3 = Zp - Pas_Ang2 * (Niveau - Fd1) / (ff - Fd1) / 2
                            xx4 = Z2 + Pas_Ang1 * (Niveau - Fd1) / (ff - Fd1) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If xx1 > -100 And xx3 > -100 Then
                    Else
                        Continue For
                    End If

                    X1 = xx1
                    Y1 = xx2
                    X2 = xx3
                    Y2 = xx4
                    Deux_points5.X = Y1 * Rayon + XM
                    Deux_points5.Y = X1 * Rayon + YM
                    Deux_points.X = Y2 * Rayon + XM
                    Deux_points.Y = X2 * Rayon + YM
                    Contour_Pen.Color = Couleurs(K)
                    Le_graphics.DrawLine(Contour_Pen, Deux_points5, Deux_points)
                Next

            Next
        Next

    End Sub


    ''' <summary>
    ''' Draws the frame, Rayon*limit pixels along each axis from XM, YM, records its size in
    ''' savWref/savHref with savXref/savYref set to 1, and optionally overlays a grid. Rectangle has
    ''' Integer fields, so the Single products are rounded.
    ''' </summary>
    Private Sub Trace_Cases()
        Dim rect As Rectangle
        Dim Repere_Pen2 As New Pen(Repere_Pen.Brush, Epaisseur_traits)
        rect.X = XM
        rect.Y = YM
        rect.Width = Rayon * Ang1_Limit
        rect.Height = Rayon * Ang2_Limit

        Le_graphics.DrawRectangle(Repere_Pen2, rect)
        savXref = 1
        savYref = 1
        savWref = rect.Width
        savHref = rect.Height

        ' Gray lines go at one quarter and three quarters of each side; a limit of 90 puts them at
        ' 22.5 and 67.5. The black centre lines (45 in that case) are drawn last so they sit on
        ' top.
        If Affiche_Grille = True Then
            rect.X = XM
            rect.Y = YM
            rect.Width = Ang1_Limit * Rayon
            rect.Height = Ang2_Limit * Rayon
            Repere_Pen2.Color = Color.Gray
            Le_graphics.DrawLine(Repere_Pen2, New Point(rect.X, rect.Y + rect.Height / 4), New Point(rect.X + rect.Width, rect.Y + rect.Height / 4))
            Le_graphics.DrawLine(Repere_Pen2, New Point(rect.X, rect.Y + rect.Height * 3 / 4), New Point(rect.X + rect.Width, rect.Y + rect.Height * 3 / 4))
            Le_graphics.DrawLine(Repere_Pen2, New Point(rect.X + rect.Width / 4, rect.Y), New Point(rect.X + rect.Width / 4, rect.Y + rect.Height))
            Le_graphics.DrawLine(Repere_Pen2, New Point(rect.X + rect.Width * 3 / 4, rect.Y), New Point(rect.X + rect.Width * 3 / 4, rect.Y + rect.Height))

            Repere_Pen2.Color = Color.Black
            Le_graphics.DrawLine(Repere_Pen2, New Point(rect.X, rect.Y + rect.Height / 2), New Point(rect.X + rect.Width, rect.Y + rect.Height / 2))
            Le_graphics.DrawLine(Repere_Pen2, New Point(rect.X + rect.Width / 2, rect.Y), New Point(rect.X + rect.Width / 2, rect.Y + rect.Height))
        End If
        ' This pen copies Repere_Pen's brush at width Epaisseur_traits and is owned here, which is
        ' why it is disposed while Repere_Pen is left alone.
        Repere_Pen2.Dispose()

    End Sub
    ''' <summary>
    ''' Writes the axis end labels, axis symbols and section caption, then the tick marks.
    ''' Type_Coupe 0, 1 and 2 choose which symbols name the horizontal axis, the vertical axis and
    ''' the fixed angle; any other value leaves the caption empty and draws only the ticks.
    ''' </summary>
    Private Sub Trace_Repere()
        Dim xmin, ymin, x2max, y2max As Single
        Dim La_Str As String = ""
        Dim Long_Str1, Long_Str2 As SizeF
        Dim Repere_Pen2 As New Pen(Repere_Pen.Brush, Epaisseur_traits)

        Try
            xmin = 0
            ymin = 0
            x2max = Rayon * Ang1_Limit
            y2max = Rayon * Ang2_Limit
            ' Size of the limit label, used to pull it back from the right edge so it ends near
            ' the frame corner.
            Long_Str1 = Le_graphics.MeasureString(Ang1_Limit.ToString() & "°", Ecriture_Font)

            Select Case Type_Coupe
                Case 0

                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xmin + Label_Size.Width * 3 / 4, ymin))
                    Le_graphics.DrawString(Ang1_Limit.ToString() & "°", Ecriture_Font, Ecriture_Brush, New PointF((XM + x2max - Long_Str1.Width * 3 / 4), ymin))
                    If Affiche_Colorbar Then
                        Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + x2max * 0.8, ymin))
                    Else
                        Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + x2max * 0.5, ymin))
                    End If

                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xmin, ymin + Label_Size.Height / 2))
                    Le_graphics.DrawString(Ang2_Limit.ToString() & "°", Ecriture_Font, Ecriture_Brush, New PointF(xmin, ymin + Label_Size.Height / 2 + y2max))
                    Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin, ymin + y2max / 2))
                    ' A negative Pas_Ang0 selects the "= S" caption instead of Val_Ang0.
                    ' Trace_Domaine_Fond uses the same sign test to draw nothing.
                    If Pas_Ang0 < 0 Then
                        La_Str = "F = S"
                    Else
                        La_Str = "F = " & Val_Ang0.ToString() & "°"
                    End If
                Case 1
                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xmin + Label_Size.Width * 3 / 4, ymin))
                    Le_graphics.DrawString(Ang1_Limit.ToString() & "°", Ecriture_Font, Ecriture_Brush, New PointF((XM + x2max - Long_Str1.Width * 3 / 4), ymin))
                    If Affiche_Colorbar Then
                        Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + x2max * 0.8, ymin))
                    Else
                        Le_graphics.DrawString("j2", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + x2max * 0.5, ymin))
                    End If
                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xmin, ymin + Label_Size.Height / 2))
                    Le_graphics.DrawString(Ang2_Limit.ToString() & "°", Ecriture_Font, Ecriture_Brush, New PointF(xmin, ymin + Label_Size.Height / 2 + y2max))
                    Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin, ymin + y2max / 2))

                    If Pas_Ang0 < 0 Then
                        La_Str = "j1 = S"
                    Else
                        La_Str = "j1 = " & Val_Ang0.ToString() & "°"
                    End If
                Case 2

                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xmin + Label_Size.Width * 3 / 4, ymin))
                    ' For this type only, the label is placed from xmin plus the frame width and
                    ' pushed right by its own width, instead of being pulled back from XM plus the
                    ' width.
                    Le_graphics.DrawString(Ang1_Limit.ToString() & "°", Ecriture_Font, Ecriture_Brush, New PointF((xmin + Long_Str1.Width * 3 / 4 + x2max), ymin))
                    If Affiche_Colorbar Then
                        Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + x2max * 0.8, ymin))
                    Else
                        Le_graphics.DrawString("j1", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + x2max * 0.5, ymin))
                    End If
                    Le_graphics.DrawString(" 0°", Ecriture_Font, Ecriture_Brush, New PointF(xmin, ymin + Label_Size.Height / 2))
                    Le_graphics.DrawString(Ang2_Limit.ToString() & "°", Ecriture_Font, Ecriture_Brush, New PointF(xmin, ymin + Label_Size.Height / 2 + y2max))
                    Le_graphics.DrawString(" f", Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin, ymin + y2max / 2))

                    If Pas_Ang0 < 0 Then
                        La_Str = "j2 = S"
                    Else
                        La_Str = "j2 = " & Val_Ang0.ToString() & "°"
                    End If
            End Select
            Long_Str2 = Le_graphics.MeasureString(La_Str, Ecriture_Symbol_Font)
            ' With a colour bar the caption shares the top line with the axis labels. Without one
            ' it is centred under the frame, 5 pixels below its bottom edge.
            If Affiche_Colorbar Then
                Le_graphics.DrawString(La_Str, Ecriture_Symbol_Font, Ecriture_Brush, New PointF(xmin + Long_Str1.Width + x2max * 0.35 - Long_Str2.Width / 2, ymin))
            Else
                Le_graphics.DrawString(La_Str, Ecriture_Symbol_Font, Ecriture_Brush, New PointF((XM + Rayon * Ang1_Limit / 2 - Long_Str2.Width / 2), (YM + Rayon * Ang2_Limit + 5)))
            End If

            ' Ticks every 15 units from 0 up to each limit, each one Rayon long (one angle unit)
            ' and placed just outside the frame. They sit above the top edge for the first angle
            ' and left of the left edge for the second; a limit of 90 gives seven ticks.
            Dim i As Single
            For i = 0 To Ang1_Limit Step 15
                Le_graphics.DrawLine(Repere_Pen2, New Point(XM + Rayon * i, YM - Rayon * 1), New Point(XM + Rayon * i, YM))
            Next
            For i = 0 To Ang2_Limit Step 15
                Le_graphics.DrawLine(Repere_Pen2, New Point(XM - Rayon * 1, YM + Rayon * i), New Point(XM, YM + Rayon * i))
            Next

        Catch ex As Exception
            ' Any drawing error shows a single message and abandons the remaining labels. Finally
            ' still disposes the pen, because it also runs on Exit Sub.
            MsgBox(" Error during plotting Ref. Syst.")
            Exit Sub
        Finally
            Repere_Pen2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' For a cubic phase, draws OrangeRed reference curves over the frame; other crystal systems,
    ''' or a negative Pas_Ang0, get nothing. Each curve uses the mapping a -&gt; acos(cos a / sqrt(1
    ''' + cos² a)), which is pi/4 at a=0 and pi/2 at a=pi/2. A value v is placed at rect.Height*v/T2
    ''' down the second-angle axis.
    ''' </summary>
    Private Sub Trace_Domaine_Fond()

        Dim rect As Rectangle
        '''''''''''''''''''''''''''''''''''''''''''''domaine cubique fond trace  pour sample symmetry m3m
        If La_Phase.SystemCrist = "Cubic" Then
            Dim Repere_Pen2 As New Pen(System.Drawing.Color.Black, 1)
            Repere_Pen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

            If Pas_Ang0 < 0 Then
                Exit Sub
            End If
            Select Case Type_Coupe
                Case 0
                    Try
                        rect.X = XM
                        rect.Y = YM
                        rect.Width = Rayon * Ang1_Limit
                        rect.Height = Rayon * Ang2_Limit
                        Dim T1 = (Ang1_Limit * rad)
                        Dim T2 = (Ang2_Limit * rad)
                        Dim T0 = (Val_Ang0 * rad)
                        Dim X1, y1 As Single
                        ' Math.PI*0.5/2 is pi/4, the lowest value the mapping reaches, so a
                        ' smaller T0 has no match and nothing is drawn. The loop samples ii/2 from
                        ' 0 to 90 in half steps (181 samples, scaled by rad) and keeps in N2 the
                        ' sample whose mapped value is closest to T0.
                        If T0 > Math.PI * 0.5 / 2 Then
                            Dim e1 As Single = 1000000
                            Dim N2 As Single
                            Dim ii As Integer
                            For ii = 0 To 180
                                X1 = Math.Cos(ii / 2.0F * rad)
                                y1 = Math.Acos(X1 / Math.Sqrt(1 + X1 * X1))
                                If Math.Abs(y1 - T0) < e1 Then
                                    e1 = Math.Abs(y1 - T0)
                                    N2 = (ii / 2.0F * rad)
                                End If
                            Next
                            ' The two horizontal lines sit at N2 and at pi/2 - N2, mirrored about
                            ' pi/4.
                            Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + rect.Height * N2 / T2), New Point(rect.X + rect.Width, rect.Y + rect.Height * N2 / T2))
                            Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + rect.Height * (Math.PI / 2 - N2) / T2), New Point(rect.X + rect.Width, rect.Y + rect.Height * (Math.PI / 2 - N2) / T2))
                        End If
                    Catch ex As Exception
                    End Try
                ' Traces the mapping as two curves across the full frame width, one pixel column
                ' at a time. Column j uses angle T1*j/Width; one curve takes its cosine and the
                ' other its sine, written as cos(pi/2 - a). Each segment joins column j to j+1.
                ' Errors here are not caught, unlike in cases 0 and 2.
                Case 1
                    rect.X = XM
                    rect.Y = YM
                    rect.Width = Rayon * Ang1_Limit
                    rect.Height = Rayon * Ang2_Limit
                    Dim T1 = (Ang1_Limit * rad)
                    Dim T2 = (Ang2_Limit * rad)
                    Dim X1, y1, X2, y2, x1p, y1p, x2p, y2p As Single
                    For j As Integer = 0 To rect.Width - 1
                        X1 = Math.Cos(T1 * j / rect.Width)
                        y1 = Math.Cos(Math.PI / 2 - T1 * j / rect.Width)
                        X2 = Math.Acos(X1 / Math.Sqrt(1 + X1 * X1))
                        y2 = Math.Acos(y1 / Math.Sqrt(1 + y1 * y1))
                        x1p = Math.Cos(T1 * (j + 1) / rect.Width)
                        y1p = Math.Cos(Math.PI / 2 - T1 * (j + 1) / rect.Width)
                        x2p = Math.Acos(x1p / Math.Sqrt(1 + x1p * x1p))
                        y2p = Math.Acos(y1p / Math.Sqrt(1 + y1p * y1p))
                        Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X + j, rect.Y + rect.Height * y2 / T2), New Point(rect.X + j + 1, rect.Y + rect.Height * y2p / T2))
                        Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X + j, rect.Y + rect.Height * X2 / T2), New Point(rect.X + j + 1, rect.Y + rect.Height * x2p / T2))
                    Next
                ' Applies the mapping once to T0 and once to its complement, and draws each result
                ' as a horizontal line across the frame.
                Case 2
                    Try
                        rect.X = XM
                        rect.Y = YM
                        rect.Width = Rayon * Ang1_Limit
                        rect.Height = Rayon * Ang2_Limit
                        Dim T1 = (Ang1_Limit * rad)
                        Dim T2 = (Ang2_Limit * rad)
                        Dim T0 = (Val_Ang0 * rad)
                        Dim X1, y1, X2, y2 As Single
                        X1 = Math.Cos(T0)
                        y1 = Math.Cos(Math.PI / 2 - T0)
                        X2 = Math.Acos(X1 / Math.Sqrt(1 + X1 * X1))
                        y2 = Math.Acos(y1 / Math.Sqrt(1 + y1 * y1))
                        Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + rect.Height * X2 / T2), New Point(rect.X + rect.Width, rect.Y + rect.Height * X2 / T2))
                        Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + rect.Height * y2 / T2), New Point(rect.X + rect.Width, rect.Y + rect.Height * y2 / T2))
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Colours the frame by refining each grid cell into Ngrid by Ngrid sub-cells. Sub-cell values
    ''' are bilinearly interpolated from the corners, smoothed, and mapped through colorbar_ODF
    ''' between the first and last contour level.
    ''' </summary>
    Private Sub Trace_Fill()

        Dim Rect As New RectangleF
        Dim DePS(3) As Point

        Dim DeuxPoints_A As PointF

        ' Ngrid sets both the refinement per cell and the number of smoothing passes below.
        Dim Ngrid As Integer = 8
        Dim smoothed_pff(,) As Single
        Dim KCol, KLin, J, I As Integer
        Dim coul1, coul2, coul3, coul4 As Color
        Dim Brush As New SolidBrush(coul1)
        Dim Colors_Array(3) As Color
        Dim Intervals_Array() As Single


        Dim R0, R1, R2, R3, R4, RL, RC As Single
        Dim nx1 As Integer = Ang1_Limit / Pas_Ang1 + 1
        Dim ny1 As Integer = Ang2_Limit / Pas_Ang2 + 1
        RL = Ngrid
        RC = Ngrid

        Dim Rx1, Rx2 As Single
        Dim iRx1, iRx2 As Integer
        Dim first_file As Single
        Dim File_smoothed(nx1 * Ngrid - Ngrid - 1, ny1 * Ngrid - Ngrid - 1) As Single


        For i = 0 To nx1 * Ngrid - Ngrid - 1
            ' Fine index i falls in cell iRx1 at offset Rx1 out of Ngrid, and the value is F +
            ' R1*u + R2*v + R3*u*v with u=Rx1/RL and v=Rx2/RC. For example, i=13 gives cell 2,
            ' offset 5 and u=0.625, so corners 4 and 12 along a row give 4 + 8*0.625 = 9. Offsets
            ' only run 0..7, so a far corner's value is reached at offset 0 of the next cell.
            iRx1 = 1 + Int(i / Ngrid)
            Rx1 = i Mod Ngrid
            For j = 0 To ny1 * Ngrid - Ngrid - 1
                iRx2 = 1 + Int(j / Ngrid)
                Rx2 = j Mod Ngrid
                R1 = F_de_G(iRx1 + 1, iRx2) - F_de_G(iRx1, iRx2)
                R2 = F_de_G(iRx1, iRx2 + 1) - F_de_G(iRx1, iRx2)
                R3 = F_de_G(iRx1, iRx2) + F_de_G(iRx1 + 1, iRx2 + 1) - F_de_G(iRx1 + 1, iRx2) - F_de_G(iRx1, iRx2 + 1)
                File_smoothed(i, j) = F_de_G(iRx1, iRx2) + R1 * Rx1 / RL + R2 * Rx2 / RC + R3 * Rx1 * Rx2 / RL / RC

            Next
        Next

        For i = 1 To Ngrid
            ' Eight passes of mcf.smooth2D, each given the array's dimensions and replacing the
            ' array with its result.
            File_smoothed = mcf.smooth2D(File_smoothed, nx1 * Ngrid - Ngrid, ny1 * Ngrid - Ngrid)
        Next


        ' Each sub-cell is one Ngrid-th of a grid step in pixels; step 5 with Rayon 4 gives 2.5
        ' pixels.
        Rect.Width = Pas_Ang1 / Ngrid * rayon
        Rect.Height = Pas_Ang2 / Ngrid * rayon

        With colorbar_ODF
            ' The same arguments are passed twice, once to take the colours and once to take the
            ' interval boundaries.
            Colors_Array = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            Intervals_Array = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With


        For KCol = 0 To (nx1 * Ngrid - Ngrid - 1)
            For KLin = 0 To (ny1 * Ngrid - Ngrid - 1)
                Rect.X = XM + Rect.Width * KCol
                Rect.Y = YM + Rect.Height * KLin

                ' Scaling between Levels(0) and Levels(Nb_Niveaux-1) gives the fill the same range
                ' as the contour levels. KCol runs along the first angle (screen X) and KLin along
                ' the second (screen Y).
                coul1 = Map_colorbar(Levels(0), Levels(Nb_Niveaux - 1), File_smoothed(KCol, KLin), Colors_Array, Intervals_Array, colorbar_ODF.progression_type)
                Brush.Color = coul1
                Le_graphics.FillRectangle(Brush, Rect)

            Next

        Next
        Brush.Dispose()

    End Sub
    ''' <summary>
    ''' Alternative fill: each node value is copied over an Inc_Pix by Inc_Pix block, the block
    ''' image is smoothed eight times, and each sub-cell is coloured with jetcolorbar instead of the
    ''' colorbar_ODF settings.
    ''' </summary>
    Private Sub Trace_Fill_smooth2()

        Dim depl_ydmin, depl_ygmin, depl_xdmin, depl_xgmin As Single
        Dim J, I, K, Kcol, KLin, Inc_Pix, Ncol, Nlin As Integer
        'Un coef de 4 a tendance a rendre le dessin un peu plus flou et ralentir le processus.
        'mais peut etre évite-t-on des erreurs celles-ci? c'est pourquoi je laisse à 4. On peut aussi utiliser 1
        Inc_Pix = 4
        Dim DeuxPoints_Bord_D As PointF

        Dim coull As Color
        Dim Rect As New RectangleF
        ' Here nx1 and ny1 count cells rather than nodes (no +1), so lac has Inc_Pix*cells+1
        ' entries per axis.
        Dim nx1 As Integer = Ang1_Limit / Pas_Ang1
        Dim ny1 As Integer = Ang2_Limit / Pas_Ang2
        Dim lac(nx1 * Inc_Pix, ny1 * Inc_Pix) As Single
        Dim sortez As Boolean
        Try
            For I = 0 To nx1 * Inc_Pix
                For J = 0 To ny1 * Inc_Pix
                    ' Integer division picks the node. With Inc_Pix=4, I=0..3 read node 1 and I=9
                    ' reads node 3. The last index, nx1*4, reads node nx1+1, the final node.
                    lac(I, J) = F_de_G(I \ Inc_Pix + 1, J \ Inc_Pix + 1)
                Next
            Next

        Catch ex As Exception
            ' On any failure a message is shown and the entries not yet written stay 0, which then
            ' enter the smoothing.
            MsgBox("stop")

        End Try

        ' Smoothing eight times spreads the block steps over neighbouring sub-cells; the
        ' dimensions passed match lac's full size.
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)
        lac = mcf.smooth2D(lac, nx1 * Inc_Pix + 1, ny1 * Inc_Pix + 1)

        Rect.Width = Pas_Ang1 * Rayon / Inc_Pix
        Rect.Height = Pas_Ang2 * Rayon / Inc_Pix
        Dim X_Rect, Y_Rect As Single
        Dim Brush_Fill As New SolidBrush(Color.Black)
        ' Drawing stops at index nx1*Inc_Pix-1, so lac's last row and column affect the picture
        ' only through the smoothing. Each rectangle is one Inc_Pix-th of a step in pixels.
        For I = 0 To nx1 * Inc_Pix - 1
            For J = 0 To ny1 * Inc_Pix - 1
                X_Rect = XM + I * Rayon * Pas_Ang1 / Inc_Pix
                Y_Rect = YM + J * Rayon * Pas_Ang2 / Inc_Pix
                Rect.X = X_Rect
                Rect.Y = Y_Rect
                coull = jetcolorbar(Levels(0), Levels(Nb_Niveaux - 1), lac(I, J))
                Brush_Fill.Color = coull
                Le_graphics.FillRectangle(Brush_Fill, Rect)

            Next

        Next
        Brush_Fill.Dispose()

    End Sub
End Class

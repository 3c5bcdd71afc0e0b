' Draws the legend and arrow overlays of an Euler-angle section on the shared Le_graphics surface,
' and computes the layout they rely on. Quel_Rayon sets the margins xm and ym and the pixel scale
' rayon; Trace_Colorbar and both gradient routines place everything from these, so it must run
' before them. The two gradient routines turn a grid of finite differences into start points,
' arrow vectors and colours. They pass these as three parallel lists to QUIVER_EULER_SECTION,
' which draws the arrows. MatToEul_local converts a 3x3 matrix into a TripletEuler, and
' Cyl_Plot_Graphics runs the Cyl_ drawing passes in a fixed order.
Imports System.Drawing.Drawing2D
Partial Public Class Une_Euler_Section

    'Variables graphiques

    'options tracés

    '
    Private Sub Trace_Colorbar()
        ' Occupy_Type picks one of four legend layouts. It stays 0 when no plot flag is set, so no
        ' Case matches and only the font and brush get disposed.
        Dim Occupy_Type As Integer
        Dim RectColor As Rectangle
        Try
            Dim i, l As Integer
            Dim j As Integer = 0
            Dim d As Integer
            Dim sz As SizeF

            Dim tmp_font As Font = New Font(Ecriture_FontName, CSng(Int(Ecriture_FontSize * 0.8)), Ecriture_Font.Style)
            ' The flags are tested in order and the last true one wins. For example, with
            ' Plot_Contour and Plot_Direct both true, the type ends as 4.
            If Plot_Fill Then Occupy_Type = 2
            If Plot_Contour Then Occupy_Type = 3
            If Plot_Points Then Occupy_Type = 2
            If Plot_Fill_Contour Or (Plot_Fill And Plot_Fill_Contour) Then Occupy_Type = 1
            If Plot_Direct Then Occupy_Type = 4

            Dim p1, p2 As Single
            Dim mybrush As LinearGradientBrush
            Dim cb As ColorBlend
            Dim RectDessin As Rectangle
            Dim mybrush2 As SolidBrush = New SolidBrush(Color.GhostWhite)
            ' The bar uses 95% of the plot width rayon*Ang1_Limit, and j adds half of the other 5%
            ' so the bar is centred. For a 400 px width and 10 levels: d = 380/10 = 38, and j = xm
            ' + 10.
            d = Int((rayon * Ang1_Limit * 0.95) / (Nb_Niveaux + 0))
            j = xm + Int(rayon * Ang1_Limit * 0.05 / 2)
            l = 0
            Select Case Occupy_Type
                Case 1

                    ' Here the levels are tick positions, so n levels give n-1 gaps. With 11
                    ' levels over 400 px, d = 38, the bar is 380 px wide, and the ticks fall at j,
                    ' j+38 … j+380.
                    d = Int((rayon * Ang1_Limit * 0.95) / (Nb_Niveaux - 1))     'calcul de la largeur des rectangles
                    ' The bar sits 10 px tall just below the plot, one font height under the
                    ' labels, which are drawn at ym + rayon*Ang2_Limit + 5.
                    RectDessin = New Rectangle(j, Int(ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height), d * (Nb_Niveaux - 1), 10)
                    p1 = Levels(Nb_Niveaux - 1)
                    p2 = Levels(0)

                    'Get_Colorbars_Structure(Largeur, Hauteur, nom barres, inversion, premiere couleur, deuxieme couleur, couleur monochrome ne pas mettre des valeurs vides sinon erreur
                    cb = New ColorBlend
                    With ModulepublicDeclarations.colorbar_ODF

                        ' The colours and positions from Get_Colorbars_Structure become a
                        ' ColorBlend. GDI+ needs both arrays the same length, with positions
                        ' running from 0 to 1; otherwise assigning InterpolationColors throws, and
                        ' the Catch below reports it.
                        Dim toto As une_colorbar = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type)
                        cb.Colors = toto.couleurs
                        cb.Positions = toto.intervals
                        Select Case ModulepublicDeclarations.colorbar_ODF.progression_type
                            Case "linear"
                                ' White and Black only satisfy the constructor;
                                ' InterpolationColors then replaces them with the full blend.
                                mybrush = New LinearGradientBrush(RectDessin, Color.White, Color.Black, LinearGradientMode.Horizontal)
                                mybrush.InterpolationColors = cb
                                Le_graphics.FillRectangle(mybrush, RectDessin)
                                mybrush.Dispose()


                            Case "sector"
                                ' In sector mode every colour gets an equal band of whole pixels.
                                ' For example, 380/6 is stored as 63, so six bands cover 378 px.
                                Dim Nb_Discrete_Color As Integer = toto.couleurs.Count
                                RectColor.Width = RectDessin.Width / Nb_Discrete_Color
                                RectColor.Height = RectDessin.Height
                                RectColor.Y = RectDessin.Y
                                For i = 0 To Nb_Discrete_Color - 1
                                    RectColor.X = RectDessin.X + i * RectColor.Width
                                    mybrush2.Color = toto.couleurs(i)
                                    Le_graphics.FillRectangle(mybrush2, RectColor)
                                Next

                        End Select
                    End With

                    ' Starting at -d makes the first pass put the tick at offset 0, the left edge
                    ' of the bar.
                    l = -d
                    For i = 0 To Nb_Niveaux - 1
                        l = l + d
                        ' Each label is rounded to one decimal and centred on its tick by moving
                        ' it left by half its measured width.
                        sz = Le_graphics.MeasureString(Trim((Math.Round(Levels(i), 1)).ToString), tmp_font)

                        Le_graphics.DrawString(Trim((Math.Round(Levels(i), 1)).ToString), tmp_font, Ecriture_Brush, New Point(l + j - sz.Width / 2, ym + rayon * Ang2_Limit + 5))

                        ' Alpha is forced to 255, so the tick marks are opaque whatever alpha
                        ' Couleurs holds.
                        mybrush2.Color = Color.FromArgb(255, Couleurs(i).R, Couleurs(i).G, Couleurs(i).B)
                        Le_graphics.FillRectangle(mybrush2, l + j, ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height, 3, 10)
                        Le_graphics.DrawRectangle(Pens.Black, l + j, ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height, 3, 10)

                    Next i
                    Le_graphics.DrawRectangle(Pens.Black, RectDessin)
                Case 2

                    ' Layout 2 gives each level its own width d, so the bar is d*Nb_Niveaux wide
                    ' and only its two ends are labelled.
                    d = Int(rayon * Ang1_Limit * 0.95 / (Nb_Niveaux + 0))     'calcul de la largeur des rectangle
                    RectDessin = New Rectangle(j, Int(ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height), d * (Nb_Niveaux), 10)

                    ' p2 (the first level) is written at the left end and p1 (the last level) at
                    ' the right end, both to two decimals.
                    p1 = Levels(Nb_Niveaux - 1)
                    p2 = Levels(0)

                    sz = Le_graphics.MeasureString(Trim((Math.Round(p2, 2)).ToString), tmp_font)
                    Le_graphics.DrawString(Trim((Math.Round(p2, 2)).ToString), tmp_font, Ecriture_Brush, New Point(j - sz.Width / 2, ym + rayon * Ang2_Limit + 5))
                    sz = Le_graphics.MeasureString(Trim((Math.Round(p1, 2)).ToString), tmp_font)
                    Le_graphics.DrawString(Trim((Math.Round(p1, 2)).ToString), tmp_font, Ecriture_Brush, New Point(j + d * (Nb_Niveaux - 0) - sz.Width / 2, ym + rayon * Ang2_Limit + 5))

                    'Get_Colorbars_Structure(Largeur, Hauteur, nom barres, inversion, premiere couleur, deuxieme couleur, couleur monochrome ne pas mettre des valeurs vides sinon erreur
                    cb = New ColorBlend
                    With ModulepublicDeclarations.colorbar_ODF

                        Dim toto As une_colorbar = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type)
                        cb.Colors = toto.couleurs
                        cb.Positions = toto.intervals
                        Select Case ModulepublicDeclarations.colorbar_ODF.progression_type

                            Case "linear"
                                mybrush = New LinearGradientBrush(RectDessin, Color.White, Color.Black, LinearGradientMode.Horizontal)
                                mybrush.InterpolationColors = cb
                                Le_graphics.FillRectangle(mybrush, RectDessin)
                                mybrush.Dispose()

                            Case "sector"
                                Dim Nb_Discrete_Color As Integer = toto.couleurs.Count
                                RectColor.Width = RectDessin.Width / Nb_Discrete_Color
                                RectColor.Height = RectDessin.Height
                                RectColor.Y = RectDessin.Y
                                For i = 0 To Nb_Discrete_Color - 1
                                    RectColor.X = RectDessin.X + i * RectColor.Width
                                    mybrush2.Color = toto.couleurs(i)
                                    Le_graphics.FillRectangle(mybrush2, RectColor)
                                Next

                        End Select
                    End With

                Case 3
                    ' Layout 3 draws one framed box of width d per level, coloured from Couleurs,
                    ' with the label centred at l + d/2 over the box.
                    d = Int(rayon * Ang1_Limit * 0.95 / (Nb_Niveaux + 0))
                    l = -d
                    For i = 0 To Nb_Niveaux - 1
                        l = l + d
                        sz = Le_graphics.MeasureString(Trim((Math.Round(Levels(i), 1)).ToString), tmp_font)
                        Le_graphics.DrawString(Trim((Math.Round(Levels(i), 1)).ToString), tmp_font, Ecriture_Brush, New Point(l + d / 2 + j - sz.Width / 2, ym + rayon * Ang2_Limit + 5))

                        mybrush2.Color = Color.FromArgb(255, Couleurs(i).R, Couleurs(i).G, Couleurs(i).B)
                        Le_graphics.FillRectangle(mybrush2, l + j, ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height, d, 10)
                        Le_graphics.DrawRectangle(Pens.Black, l + j, ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height, d, 10)
                    Next

                Case 4

                    d = Int(rayon * Ang1_Limit * 0.95 / (Nb_Niveaux + 0))     'calcul de la largeur des rectangle

                    RectDessin = New Rectangle(j, Int(ym + rayon * Ang2_Limit + 6 + Ecriture_Font.Height), d * (Nb_Niveaux), 10)
                    ' Layout 4 labels the ends with the Fdg_Min/Fdg_Max range instead of Levels.
                    p1 = Fdg_Max
                    p2 = Fdg_Min
                    ' For "Current Map" no legend is drawn. The font and brush are disposed here
                    ' because Exit Sub skips the disposal after the Select.
                    If Color_Channel = "Current Map" Then tmp_font.Dispose() : mybrush2.Dispose() : Exit Sub

                    sz = Le_graphics.MeasureString(Trim((Math.Round(p2, 2)).ToString), tmp_font)
                    Le_graphics.DrawString(Trim((Math.Round(p2, 2)).ToString), tmp_font, Ecriture_Brush, New Point(j - sz.Width / 2, ym + rayon * Ang2_Limit + 5))
                    sz = Le_graphics.MeasureString(Trim((Math.Round(p1, 2)).ToString), tmp_font)
                    Le_graphics.DrawString(Trim((Math.Round(p1, 2)).ToString), tmp_font, Ecriture_Brush, New Point(d * (Nb_Niveaux - 0) + j - sz.Width / 2, ym + rayon * Ang2_Limit + 5))

                    'Get_Colorbars_Structure(Largeur, Hauteur, nom barres, inversion, premiere couleur, deuxieme couleur, couleur monochrome ne pas mettre des valeurs vides sinon erreur
                    cb = New ColorBlend
                    With ModulepublicDeclarations.colorbar_ODF

                        Dim toto As une_colorbar = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type)
                        cb.Colors = toto.couleurs
                        cb.Positions = toto.intervals
                        Select Case ModulepublicDeclarations.colorbar_ODF.progression_type
                            Case "linear"
                                mybrush = New LinearGradientBrush(RectDessin, Color.White, Color.Black, LinearGradientMode.Horizontal)
                                mybrush.InterpolationColors = cb
                                Le_graphics.FillRectangle(mybrush, RectDessin)
                                mybrush.Dispose()


                            Case "sector"
                                Dim Nb_Discrete_Color As Integer = toto.couleurs.Count
                                RectColor.Width = RectDessin.Width / Nb_Discrete_Color
                                RectColor.Height = RectDessin.Height
                                RectColor.Y = RectDessin.Y
                                For i = 0 To Nb_Discrete_Color - 1
                                    RectColor.X = RectDessin.X + i * RectColor.Width
                                    mybrush2.Color = toto.couleurs(i)
                                    Le_graphics.FillRectangle(mybrush2, RectColor)
                                Next

                        End Select
                    End With



            End Select
            ' This is reached only when drawing succeeds.
            tmp_font.Dispose()
            mybrush2.Dispose()

        Catch ex As Exception
            ' Any failure in the legend ends in this message and a silent return, and the caller
            ' carries on.
            MsgBox(" Error during plotting the colorbar")
            Exit Sub
        End Try

    End Sub

    Private Sub Trace_Gradient()

        Dim nb1, nb2, i, j As Integer

        Dim Col_pg As Color

        ' These are the grid node counts per axis. For example, a limit of 90 with a step of 5
        ' gives 19 nodes.
        nb1 = CInt(Ang1_Limit / Pas_Ang1 + 1)
        nb2 = CInt(Ang2_Limit / Pas_Ang2 + 1)

        Dim tcol_pgdata() As Color
        Dim tcol_posdata() As Single

        Dim Pt_a_Calculer As PointF
        Dim LePoint_data_Depart As New List(Of PointF)
        Dim LePoint_data_Taille As New List(Of PointF)
        Dim LePoint_data_couleur As New List(Of Color)
        '
        Dim phi_point_X(nb1 - 1, nb2 - 1) As Object
        ' The Object arrays make the arithmetic below late-bound. Row 0 and column 0 are never
        ' filled, because a difference needs a predecessor.
        Dim phi_point_Y(nb1 - 1, nb2 - 1) As Object

        ' Because of the comparisons below, Rhomin ends up holding the largest gradient norm and
        ' Rhomax the smallest.
        Dim Rhomin As Single = Single.MinValue
        Dim Rhomax As Single = Single.MaxValue
        For i = 1 To nb1 - 1
            For j = 1 To nb2 - 1
                ' Each entry is a backward difference of F_de_G: node i minus node i-1 along the
                ' first axis, and j minus j-1 along the second.
                phi_point_X(i, j) = F_de_G(i, j) - F_de_G(i - 1, j)
                phi_point_Y(i, j) = F_de_G(i, j) - F_de_G(i, j - 1)
                Dim phi_point_norme As Single = Math.Sqrt(phi_point_X(i, j) ^ 2 + phi_point_Y(i, j) ^ 2)
                If Rhomin < phi_point_norme Then Rhomin = phi_point_norme
                If Rhomax > phi_point_norme Then Rhomax = phi_point_norme
            Next
        Next
        ' Both calls use the same arguments; one supplies the colours and the other the positions
        ' passed to Map_colorbar.
        tcol_pgdata = Get_Colorbars_Structure(300, 100, colorbar_ODF_grad.name, colorbar_ODF_grad.Reverse, colorbar_ODF_grad.custom_color1, colorbar_ODF_grad.custom_color2, colorbar_ODF_grad.mono_color, colorbar_ODF_grad.progression_type).couleurs
        tcol_posdata = Get_Colorbars_Structure(300, 100, colorbar_ODF_grad.name, colorbar_ODF_grad.Reverse, colorbar_ODF_grad.custom_color1, colorbar_ODF_grad.custom_color2, colorbar_ODF_grad.mono_color, colorbar_ODF_grad.progression_type).intervals

        Dim tmp_length As Single = grad_arrow_length
        ' grad_seuil_plot is a percentage. For 1, lim_Rho is 0.99, so only vectors of at least 99%
        ' of the largest norm are drawn.
        Dim lim_Rho As Single = (100 - grad_seuil_plot) / 100
        For i = 1 To nb1 - 1
            For j = 1 To nb2 - 1

                ' Rhomin > 0 rules out the division by Rhomin below when every difference is zero.
                ' The i > 1 and j > 1 tests also skip the first computed row and column.
                If Rhomin > 0 And Not (Math.Sqrt(phi_point_X(i, j) ^ 2 + phi_point_Y(i, j) ^ 2) < lim_Rho * Rhomin) And i > 1 And j > 1 Then   ' 1% top
                    'position x,y à la base de la flèche
                    Pt_a_Calculer.X = (i - 1) * Pas_Ang1 * rayon + xm
                    ' The arrow base sits on node (i-1, j-1), the start of the backward
                    ' difference, converted to pixels by the step size times rayon and shifted by
                    ' the margins.
                    Pt_a_Calculer.Y = (j - 1) * Pas_Ang2 * rayon + ym
                    LePoint_data_Depart.Add(Pt_a_Calculer)
                    'Taille de la flèche vers x,y
                    Pt_a_Calculer.X = (phi_point_X(i, j) / rhomin * rayon * Pas_Ang1) * (tmp_length) '/ rhomin (Depend de la normalisation des gradients) pour connaitre la taille de la flèche par rapport a rhomin
                    ' Each component is divided by the largest norm, so with equal steps the
                    ' longest arrow spans grad_arrow_length grid steps. A vector of half that norm
                    ' is drawn half as long.
                    Pt_a_Calculer.Y = (phi_point_Y(i, j) / rhomin * rayon * Pas_Ang2) * (tmp_length)
                    LePoint_data_Taille.Add(Pt_a_Calculer)
                    'couleur
                    Dim rhopoint As Single = Math.Sqrt(phi_point_X(i, j) ^ 2 + phi_point_Y(i, j) ^ 2)
                    ' Map_colorbar receives the smallest norm, the largest norm and this point's
                    ' norm, together with the gradient colorbar's colours and positions.
                    Col_pg = Map_colorbar(Rhomax, Rhomin, rhopoint, tcol_pgdata, tcol_posdata, colorbar_ODF_grad.progression_type)
                    LePoint_data_couleur.Add(Col_pg)
                End If
            Next
        Next
        ' The points are already in pixels, so the offsets are 0.
        QUIVER_EULER_SECTION(LePoint_data_Depart, "cartesien", LePoint_data_Taille, LePoint_data_couleur, Le_graphics, 0, 0, 1)


    End Sub

    ''' <summary>
    ''' This mirrors Trace_Gradient but reads precomputed vectors from the class fields phi_point_X
    ''' and phi_point_Y. Those arrays must be filled, and be at least nb1 by nb2, before this runs.
    ''' </summary>
    Private Sub Trace_Gradient_velocity_field()

        Dim nb1, nb2, i, j As Integer

        Dim Col_pg As Color

        nb1 = CInt(Ang1_Limit / Pas_Ang1 + 1)
        nb2 = CInt(Ang2_Limit / Pas_Ang2 + 1)

        Dim tcol_pgdata() As Color
        Dim tcol_posdata() As Single

        Dim Pt_a_Calculer As PointF
        Dim LePoint_data_Depart As New List(Of PointF)
        Dim LePoint_data_Taille As New List(Of PointF)
        Dim LePoint_data_couleur As New List(Of Color)
        '
        Dim phi_point_X(nb1 - 1, nb2 - 1) As Object
        Dim phi_point_Y(nb1 - 1, nb2 - 1) As Object

        Dim Rhomin As Single = Single.MinValue
        Dim Rhomax As Single = Single.MaxValue
        For i = 1 To nb1 - 1
            For j = 1 To nb2 - 1
                ' Me. is needed because the local arrays shadow the fields of the same name.
                phi_point_X(i, j) = Me.phi_point_X(i, j)
                phi_point_Y(i, j) = Me.phi_point_Y(i, j)
                Dim phi_point_norme As Single = Math.Sqrt(phi_point_X(i, j) ^ 2 + phi_point_Y(i, j) ^ 2)
                ' As in Trace_Gradient, Rhomin collects the largest norm and Rhomax the smallest.
                If Rhomin < phi_point_norme Then Rhomin = phi_point_norme
                If Rhomax > phi_point_norme Then Rhomax = phi_point_norme
            Next
        Next
        tcol_pgdata = Get_Colorbars_Structure(300, 100, colorbar_ODF_grad.name, colorbar_ODF_grad.Reverse, colorbar_ODF_grad.custom_color1, colorbar_ODF_grad.custom_color2, colorbar_ODF_grad.mono_color, colorbar_ODF_grad.progression_type).couleurs
        tcol_posdata = Get_Colorbars_Structure(300, 100, colorbar_ODF_grad.name, colorbar_ODF_grad.Reverse, colorbar_ODF_grad.custom_color1, colorbar_ODF_grad.custom_color2, colorbar_ODF_grad.mono_color, colorbar_ODF_grad.progression_type).intervals

        Dim tmp_length As Single = grad_arrow_length
        Dim lim_Rho As Single = (100 - grad_seuil_plot) / 100
        For i = 1 To nb1 - 1
            For j = 1 To nb2 - 1

                ' The same top-percentage filter, division guard and first-row/column skip apply
                ' as in Trace_Gradient.
                If Rhomin > 0 And Not (Math.Sqrt(phi_point_X(i, j) ^ 2 + phi_point_Y(i, j) ^ 2) < lim_Rho * Rhomin) And i > 1 And j > 1 Then   ' 1% top
                    'position x,y à la base de la flèche
                    Pt_a_Calculer.X = (i - 1) * Pas_Ang1 * rayon + xm
                    Pt_a_Calculer.Y = (j - 1) * Pas_Ang2 * rayon + ym
                    LePoint_data_Depart.Add(Pt_a_Calculer)
                    'Taille de la flèche vers x,y
                    Pt_a_Calculer.X = (phi_point_X(i, j) / rhomin * rayon * Pas_Ang1) * (tmp_length) '/ rhomin (Depend de la normalisation des gradients) pour connaitre la taille de la flèche par rapport a rhomin
                    Pt_a_Calculer.Y = (phi_point_Y(i, j) / rhomin * rayon * Pas_Ang2) * (tmp_length)
                    LePoint_data_Taille.Add(Pt_a_Calculer)
                    'couleur
                    Dim rhopoint As Single = Math.Sqrt(phi_point_X(i, j) ^ 2 + phi_point_Y(i, j) ^ 2)
                    Col_pg = Map_colorbar(Rhomax, Rhomin, rhopoint, tcol_pgdata, tcol_posdata, colorbar_ODF_grad.progression_type)
                    LePoint_data_couleur.Add(Col_pg)
                End If
            Next
        Next
        QUIVER_EULER_SECTION(LePoint_data_Depart, "cartesien", LePoint_data_Taille, LePoint_data_couleur, Le_graphics, 0, 0, 1)

    End Sub

    ''' <summary>
    ''' Draws one arrow per start point. Entry i of lestaille is that arrow's offset in pixels and
    ''' entry i of lescouleurs its colour, so both lists need at least as many entries as lespoints.
    ''' </summary>
    Public Sub QUIVER_EULER_SECTION(lespoints As List(Of PointF), typeparam As String, lestaille As List(Of PointF), lescouleurs As List(Of Color), legraphics As Graphics, Xini As Single, Yini As Single, scale As Integer)
        Dim i As Integer = -1
        Dim APoint As PointF
        Dim thickness_length As Single = grad_arrow_thick
        ' GhostWhite only initialises the pen; every arrow sets its own colour before it is drawn.
        Dim AQuickPen As Pen = New Pen(Color.FromArgb(255, Color.GhostWhite), thickness_length)
        AQuickPen.EndCap = Drawing2D.LineCap.ArrowAnchor

        ' The adjustable cap, sized by grad_arrow_cap for both width and height, replaces the
        ' ArrowAnchor end cap set above.
        Dim aCap = New AdjustableArrowCap(grad_arrow_cap, grad_arrow_cap)
        AQuickPen.CustomEndCap = aCap
        Dim gradcoeff As Single = 1
        For Each Start_point As PointF In lespoints
            i += 1

            ' The tip is rounded to whole pixels before the offset is added, while the start point
            ' is not rounded.
            APoint.X = CInt(Start_point.X + lestaille(i).X * gradcoeff) + Xini
            APoint.Y = CInt(Start_point.Y + lestaille(i).Y * gradcoeff) + Yini
            ' PointF is a structure, so Start_point is a copy and this shift does not change the
            ' caller's list.
            Start_point.X = Start_point.X + Xini
            Start_point.Y = Start_point.Y + Yini


            AQuickPen.Color = lescouleurs(i)
            legraphics.DrawLine(AQuickPen, Start_point, APoint)
        Next
        aCap.Dispose()
        AQuickPen.Dispose()

    End Sub
    Private Sub Quel_Rayon()

        ' Both fonts are rebuilt in Regular style at Ecriture_FontSize and the old instances
        ' disposed. Ecriture_Symbol_Font must already exist, since its name is read.
        Dim Old_Font As Font = Ecriture_Font
        Ecriture_Font = New Font(Ecriture_FontName, Ecriture_FontSize, FontStyle.Regular)
        If Old_Font IsNot Nothing Then Old_Font.Dispose()
        Old_Font = Ecriture_Symbol_Font
        Ecriture_Symbol_Font = New Font(Ecriture_Symbol_Font.Name, Ecriture_FontSize, FontStyle.Regular)
        Old_Font.Dispose()

        ' The measured "90°" sets the space reserved for axis labels on the left and top.
        Label_Size = Le_graphics.MeasureString("90°", Ecriture_Font)

        Dim x As RectangleF = Le_graphics.VisibleClipBounds
        ' With any decoration shown, margins equal the label size, and the height also keeps one
        ' more label height plus 5 px for the legend text.
        If Affiche_Colorbar Or Affiche_Max_Min Or Affiche_Axes Then
            xm = 2 + Label_Size.Width
            ym = 2 + Label_Size.Height
            ' For example, an 800x500 area with a 30x15 label and limits 2 and 1 gives xm 32 and
            ' ym 17. That yields min(384, 463) * 0.98 ≈ 376.3 px per unit.
            rayon = Math.Min((x.Width - xm) / (Ang1_Limit), (x.Height - ym - Label_Size.Height - 5) / (Ang2_Limit)) * 0.98
        Else
            ' With no decorations, the margins are 2% of each dimension and the scale keeps 95% of
            ' the fitting size.
            xm = x.Width / 50
            ym = x.Height / 50
            rayon = Math.Min(x.Width / (Ang1_Limit), x.Height / (Ang2_Limit)) * 0.95
        End If
    End Sub

    ''' <summary>
    ''' Returns three angles from a 3x3 matrix, all wrapped into [0, 2π). The clamping writes back
    ''' into the caller's array.
    ''' </summary>
    Private Function MatToEul_local(a As Single(,)) As TripletEuler
        ' Rounding can push the cosine just outside [-1, 1], and Acos would then return NaN. Both
        ' bounds are clamped.
        If (a(2, 2) > 1) Then a(2, 2) = 1
        If (a(2, 2) < -1) Then a(2, 2) = -1
        Dim fi As Single = Math.Acos(a(2, 2))
        Dim sinfi As Single = Math.Sin(fi)
        Dim fi1, fi2 As Single
        ' When the cosine is within 1e-7 of ±1, sin(fi) is about 0 and the general formulas would
        ' divide by it. So the in-plane rotation goes entirely into one angle and the other is set
        ' to 0.
        If (Math.Abs(a(2, 2)) >= 1 - 0.0000001) Then

            fi2 = Math.Atan2(a(0, 1), a(0, 0))
            fi1 = 0
        Else
            ' In the general case sinfi > 0, so dividing by it keeps the signs Atan2 uses to pick
            ' the quadrant.
            fi1 = Math.Atan2(((a(0, 2) / sinfi)), ((a(1, 2) / sinfi)))
            fi2 = Math.Atan2(((a(2, 0) / sinfi)), ((-a(2, 1) / sinfi)))
        End If
        ' Atan2 returns values in (-π, π], and adding 2π moves negative results into [0, 2π).
        If (fi2 < 0) Then fi2 = fi2 + (2 * System.Math.PI)
        If (fi1 < 0) Then fi1 = fi1 + (2 * System.Math.PI)

        ' The two outer angles are stored crosswise: the result's fi1 receives the local fi2 and
        ' its fi2 the local fi1.
        MatToEul_local.fi1 = fi2
        MatToEul_local.fi = fi
        MatToEul_local.fi2 = fi1

    End Function
    Public Sub Cyl_Plot_Graphics()
        ' Without a Graphics target nothing is drawn.
        If Le_graphics Is Nothing Then Exit Sub
        ' Fill modes use faster smoothing and compositing; the other modes use high quality.
        If Plot_Fill Or Plot_Fill_Contour Then
            Le_graphics.SmoothingMode = SmoothingMode.HighSpeed
            Le_graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.AssumeLinear
        Else
            Le_graphics.SmoothingMode = SmoothingMode.HighQuality
            Le_graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        End If
        ' The geometry is computed first, because every later pass places its output with it.
        Cyl_Quel_Rayon()
        If Affiche_Domaine_Fond Then Cyl_Trace_Domaine_Fond()
        If Affiche_Max_Min Then Cyl_Trace_Min_Max()
        If Affiche_Colorbar Then Cyl_Trace_Colorbar_PF()
        ' In direct mode the GoTo skips the points, fill and contour passes.
        If Plot_Direct Then Cyl_Trace_Projection_Directe() : GoTo Kingole
        ' The single-line If makes both calls after Then conditional, so the background is redrawn
        ' over the points only when they were plotted.
        If Plot_Points Then Cyl_Trace_Points() : If Affiche_Domaine_Fond Then Cyl_Trace_Domaine_Fond()
        If Plot_Fill Then Cyl_Trace_Fill() : If Affiche_Domaine_Fond Then Cyl_Trace_Domaine_Fond()
        If Plot_Contour Then Cyl_Trace_Niveaux()
Kingole:
        If Plot_Composantes And (Affiche_Composantes_Nom Or Affiche_Composantes_Points Or Affiche_Composantes_Symbol) Then Cyl_Trace_Composantes()
        Cyl_Trace_Cases()
        If Affiche_Axes Then Cyl_Trace_Repere()
        ' The message is drawn once, then its flag is cleared.
        If Affiche_Message = True Then Trace_Texte() : Affiche_Message = False
        If FULLVERSION = False Then  'in default mode or free layout added a logo to help us
            ' This is drawn last, so it appears over everything else.
            Cyl_Trace_le_fond()
        End If


    End Sub


End Class

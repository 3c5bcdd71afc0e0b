' Renders an angle-section plot into Le_graphics: a grid of dots coloured from F_de_G, the
' orientations held in lo_ODF_Sections redrawn for each symmetry equivalent that falls in the
' current section, a grey background caption, min/max labels and a horizontal gradient brush.
' Every drawing method turns an angle into a pixel as xm or ym plus rayon times the angle, so the
' plot spans rayon*Ang1_Limit by rayon*Ang2_Limit pixels, and each dot is
' Taille_Projection_Directe pixels wide and centred on its point. Trace_Projection_Directe writes
' Fdg_Max and Fdg_Min from the selected colour channel, and Trace_Min_Max prints whatever those
' fields hold, so the labels match the channel only once the projection has run. Colours come from
' Get_Colorbars_Structure and Map_colorbar, using colorbar_ODF for the grid and
' colorbar_ODF_DirectProj for the orientations.
Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' Draws one filled dot per grid node, at (ii-1)*Pas_Ang1 across and (j-1)*Pas_Ang2 down,
    ''' coloured by F_de_G(ii, j) on the colorbar_ODF scale.
    ''' </summary>
    Private Sub Trace_Points()

        Dim projectionRect As Rectangle
        Dim x As Single, y As Single
        Dim nbValues As Integer
        Dim j As Integer
        Dim fgValue As Single
        Dim pointColor As Color
        ' One brush is created here, recoloured before each point and disposed after both loops,
        ' so each dot needs no brush of its own.
        Dim brush As New SolidBrush(pointColor)

        ' The dot size is clamped to at least 2 pixels, so a size of 0 or 1 still gives a visible
        ' dot.
        projectionRect.Width = CInt(Math.Max(2, Taille_Projection_Directe))
        projectionRect.Height = CInt(Math.Max(2, Taille_Projection_Directe))

        ' Colours and interval bounds come from two identical calls with a 300 by 100 colour bar,
        ' so the two arrays describe the same scale.
        Dim Les_Couleurs() As Color = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, colorbar_ODF.Reverse, colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).couleurs
        Dim Les_Intervals() As Single = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, colorbar_ODF.Reverse, colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).intervals

        Dim nombre_iter1 As Integer
        ' Grid counts include both ends, e.g. Ang1_Limit 90 with Pas_Ang1 5 gives CInt(19)
        ' columns, x running 0, 5, ... 90.
        nombre_iter1 = CInt(Ang1_Limit / Pas_Ang1 + 1)

        nbValues = CInt(Ang2_Limit / Pas_Ang2 + 1)

        ' Loops are 1-based, so F_de_G is read from index 1 and the first node sits at angle 0.
        For ii = 1 To nombre_iter1
            x = (ii - 1) * Pas_Ang1

            For j = 1 To nbValues

                y = (j - 1) * Pas_Ang2
                fgValue = F_de_G(ii, j)
                ' The value is mapped between Levels(1) and Levels(Nb_Niveaux - 1), not between
                ' the data minimum and maximum.
                pointColor = Map_colorbar(Levels(1), Levels(Nb_Niveaux - 1), fgValue, Les_Couleurs, Les_Intervals, colorbar_ODF.progression_type)
                brush.Color = pointColor

                Dim xx As Single, yy As Single
                xx = xm + rayon * x
                yy = ym + rayon * y


                ' The rectangle corner is shifted by half the nominal size to centre the dot, e.g.
                ' xx 130.7 with size 4 gives X = Int(128.7) = 128; the unclamped size is used, so
                ' a size below 2 shifts by less than the drawn half-width.
                projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)

                Le_graphics.FillEllipse(brush, projectionRect)
            Next j
        Next ii
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Plots each orientation (sampled every DirProj_Stepsize entries) after applying each symmetry
    ''' operation of the current phase, keeping only equivalents whose cut angle lies within half a
    ''' step of Val_Ang0, and copies dots on the zero edges to the opposite edge.
    ''' </summary>
    Private Sub Trace_Projection_Directe()

        Dim projectionRect As Rectangle
        Dim Valeur As Single, Valeur_courante As Single
        Dim Phi As Single, Phi1 As Single, Phi2 As Single

        Dim matrotation(2, 2), nouvelle_matrotation(2, 2), tempMatrice(2, 2) As Single
        ' Nothing is drawn when no Euler_Phi array exists; an empty array instead shows a message
        ' box before leaving.
        If IsNothing(lo_ODF_Sections.Euler_Phi) Then Exit Sub

        Dim nb_deep As Integer = lo_ODF_Sections.Euler_Phi.Length
        If nb_deep < 1 Then
            MsgBox("No data to display.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' LesMatSyms is refreshed for la_phase_courante on every call; each of its rows is applied
        ' to every orientation below.
        LesMatSyms = matrices_de_sym(la_phase_courante)


        projectionRect.Width = CInt(Taille_Projection_Directe)
        projectionRect.Height = CInt(Taille_Projection_Directe)

        Dim pmax, pmin As Single
        ' Sets the colour scale limits. Euler angle limits are converted from radians to degrees,
        ' matching the per-point values computed in the loop, and an unknown channel falls back to
        ' the current map range.
        Select Case Color_Channel
            Case "Current Map"
                Fdg_Max = lo_ODF_Sections.current_Map_Value_Max
                Fdg_Min = lo_ODF_Sections.current_Map_Value_Min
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
                ' A flat volume fraction range is widened by 1% on each side so the colour mapping
                ' has a non-zero span, e.g. 2 and 2 become 1.98 and 2.02; a value of 0 stays 0 on
                ' both ends.
                If Fdg_Max = Fdg_Min Then
                    Fdg_Max = Fdg_Max + Fdg_Max * 0.01
                    Fdg_Min = Fdg_Min - Fdg_Min * 0.01
                End If
            Case Else
                Fdg_Max = lo_ODF_Sections.current_Map_Value_Max
                Fdg_Min = lo_ODF_Sections.current_Map_Value_Min
        End Select
        pmax = Fdg_Max
        pmin = Fdg_Min

        Dim Les_Couleurs() As Color = Get_Colorbars_Structure(300, 100, colorbar_ODF_DirectProj.name, colorbar_ODF_DirectProj.Reverse,
                colorbar_ODF_DirectProj.custom_color1, colorbar_ODF_DirectProj.custom_color2, colorbar_ODF_DirectProj.mono_color,
                                                            colorbar_ODF_DirectProj.progression_type).couleurs
        Dim Les_Intervals() As Single = Get_Colorbars_Structure(300, 100, colorbar_ODF_DirectProj.name, colorbar_ODF_DirectProj.Reverse,
                colorbar_ODF_DirectProj.custom_color1, colorbar_ODF_DirectProj.custom_color2, colorbar_ODF_DirectProj.mono_color,
                                                            colorbar_ODF_DirectProj.progression_type).intervals

        ' Step subsamples the data, e.g. 10 points with DirProj_Stepsize 3 visit indices 0, 3, 6
        ' and 9.
        For ii = 0 To nb_deep - 1 Step lo_ODF_Sections.DirProj_Stepsize

            Phi1 = lo_ODF_Sections.Euler_Phi1(ii)
            Phi = lo_ODF_Sections.Euler_Phi(ii)
            Phi2 = lo_ODF_Sections.Euler_Phi2(ii)
            ' The rotation matrix is built from the stored angles in their original units; only
            ' the angles read back after symmetry are converted to degrees.
            matrotation = EULER(Phi1, Phi, Phi2)

            Dim themapcolor As Color

            ' Map-type channels take the colour already stored per point in Color_Map; only the
            ' angle and volume fraction channels are mapped through the colour bar with pmin and
            ' pmax.
            If Color_Channel = "Current Map" Or Color_Channel = "Channel 1" Or Color_Channel = "Channel 2" Or Color_Channel = "Channel 3" Or Color_Channel = "Channel 4" Or Color_Channel = "Channel 5" Then
                themapcolor = lo_ODF_Sections.Color_Map(ii)
            Else
                Select Case Color_Channel
                    Case "Current Map"
                        MsgBox("If this point is reached, something went wrong, please contact the TORVATRO team.", vbOKOnly)
                    Case "Phi1"
                        Valeur_courante = Phi1 * 180 / Math.PI
                    Case "Phi"
                        Valeur_courante = Phi * 180 / Math.PI
                    Case "Phi2"
                        Valeur_courante = Phi2 * 180 / Math.PI
                    Case "Vol. Fraction"
                        Valeur_courante = lo_ODF_Sections.Poids(ii)
                    Case Else
                        Valeur_courante = lo_ODF_Sections.current_Map_Value(ii)
                End Select
                themapcolor = Map_colorbar(pmin, pmax, Valeur_courante, Les_Couleurs, Les_Intervals, colorbar_ODF_DirectProj.progression_type)
            End If

            ' One brush per orientation is shared by all its symmetry equivalents and disposed
            ' once they have been drawn.
            Dim brush1 As New SolidBrush(themapcolor)

            For i = 0 To LesMatSyms.Rows.Count - 1
                ' Combines the orientation matrix with the symmetry matrix in row i of LesMatSyms,
                ' then converts the result back to three angles.
                nouvelle_matrotation = MULTMATtable(matrotation, LesMatSyms, i)
                Dim [leT] = MatToEul_local(nouvelle_matrotation)
                Phi1 = [leT].fi1 * 180 / Math.PI
                Phi = [leT].fi * 180 / Math.PI
                Phi2 = [leT].fi2 * 180 / Math.PI
                ' Type_Coupe picks which angle is held fixed: 0 fixes Phi (Phi1 across, Phi2
                ' down), 1 fixes Phi1 (Phi2 across, Phi down), 2 fixes Phi2 (Phi1 across, Phi
                ' down); any other value draws nothing.
                Select Case Type_Coupe
                    Case 0
                        Valeur = Val_Ang0

                        ' Angles are rounded to two decimals before testing, and cases 0 and 1
                        ' require values strictly below the limits, so a point exactly on the far
                        ' edge is only drawn through the zero-edge copies below.
                        If Math.Round(Phi2, 2) < Ang2_Limit And Math.Round(Phi1, 2) < Ang1_Limit Then
                            ' Slab test, e.g. Val_Ang0 45 with Pas_Ang0 5 accepts Phi from 42.5 to
                            ' 47.5 inclusive.
                            If Math.Abs(Math.Round(Phi, 2) - Valeur) <= Pas_Ang0 / 2 Then

                                Dim xx As Single, yy As Single
                                xx = xm + rayon * Phi1
                                yy = ym + rayon * Phi2
                                projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                Le_graphics.FillEllipse(brush1, projectionRect)

                                ' A point on the zero edge is also drawn at Ang2_Limit so it
                                ' appears on both borders; the angle is then reset to 0 so the
                                ' later tests still see it as lying on the edge.
                                If Math.Abs(Phi2) <= 0.001 Then
                                    Phi2 = Phi2 + Ang2_Limit
                                    xx = xm + rayon * Phi1
                                    yy = ym + rayon * Phi2
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi2 = 0
                                End If

                                If Math.Abs(Phi1) <= 0.001 Then
                                    Phi1 = Phi1 + Ang1_Limit
                                    xx = xm + rayon * Phi1
                                    yy = ym + rayon * Phi2
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi1 = 0
                                End If

                                ' When both angles lie on the zero edge the point is also drawn in
                                ' the opposite corner, giving four dots in total.
                                If Math.Abs(Phi1) <= 0.001 And Math.Abs(Phi2) <= 0.001 Then
                                    Phi1 = Phi1 + Ang1_Limit
                                    Phi2 = Phi2 + Ang2_Limit
                                    xx = xm + rayon * Phi1
                                    yy = ym + rayon * Phi2
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi1 = 0
                                    Phi2 = 0
                                End If
                            End If
                        End If
                    Case 1
                        Valeur = Val_Ang0

                        ' In this section Phi2 runs horizontally and is bounded by Ang1_Limit,
                        ' while Phi runs vertically and is bounded by Ang2_Limit.
                        If Math.Round(Phi, 2) < Ang2_Limit And Math.Round(Phi2, 2) < Ang1_Limit Then
                            If Math.Abs(Math.Round(Phi1, 2) - Valeur) <= Pas_Ang0 / 2 Then

                                Dim xx As Single, yy As Single

                                xx = xm + rayon * Phi2
                                yy = ym + rayon * Phi
                                projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                Le_graphics.FillEllipse(brush1, projectionRect)

                                If Math.Abs(Phi2) <= 0.001 Then
                                    ' The copy uses Ang1_Limit because Phi2 is on the horizontal
                                    ' axis in this section.
                                    Phi2 = Phi2 + Ang1_Limit
                                    xx = xm + rayon * Phi2
                                    yy = ym + rayon * Phi
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi2 = 0
                                End If

                                If Math.Abs(Phi) <= 0.001 Then
                                    Phi = Phi + Ang2_Limit
                                    xx = xm + rayon * Phi2
                                    yy = ym + rayon * Phi
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi = 0
                                End If

                                If Math.Abs(Phi2) <= 0.001 And Math.Abs(Phi) <= 0.001 Then
                                    Phi2 = Phi2 + Ang1_Limit
                                    Phi = Phi + Ang2_Limit
                                    xx = xm + rayon * Phi2
                                    yy = ym + rayon * Phi
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi2 = 0
                                    Phi = 0
                                End If
                            End If
                        End If

                    Case 2
                        Valeur = Val_Ang0
                        ' This case uses inclusive bounds, so points exactly at Ang1_Limit or
                        ' Ang2_Limit are drawn directly as well.
                        If Math.Round(Phi, 2) <= Ang2_Limit And Math.Round(Phi1, 2) <= Ang1_Limit Then
                            If Math.Abs(Math.Round(Phi2, 2) - Valeur) <= Pas_Ang0 / 2 Then


                                Dim xx As Single, yy As Single
                                xx = xm + rayon * Phi1
                                yy = ym + rayon * Phi
                                projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                Le_graphics.FillEllipse(brush1, projectionRect)

                                If Math.Abs(Phi1) <= 0.001 Then
                                    Phi1 = Phi1 + Ang1_Limit
                                    xx = xm + rayon * Phi1
                                    yy = ym + rayon * Phi
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi1 = 0
                                End If

                                If Math.Abs(Phi) <= 0.001 Then
                                    Phi = Phi + Ang2_Limit
                                    xx = xm + rayon * Phi1
                                    yy = ym + rayon * Phi
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi = 0
                                End If

                                If Math.Abs(Phi1) <= 0.001 And Math.Abs(Phi) <= 0.001 Then
                                    Phi1 = Phi1 + Ang1_Limit
                                    Phi = Phi + Ang2_Limit
                                    xx = xm + rayon * Phi1
                                    yy = ym + rayon * Phi
                                    projectionRect.X = Int(xx - Taille_Projection_Directe / 2)
                                    projectionRect.Y = Int(yy - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(brush1, projectionRect)
                                    Phi1 = 0
                                    Phi = 0
                                End If
                            End If
                        End If
                End Select
            Next i
            brush1.Dispose()

        Next ii
    End Sub

    Private Sub Trace_Texte()

    End Sub
    ''' <summary>
    ''' Writes two grey lines of text centred in the plot area, scaled so the second line spans the
    ''' full plot width.
    ''' </summary>
    Private Sub Trace_le_fond()
        Dim f_width As Single, f_height As Single
        Dim X0 As Single, Y0 As Single
        Dim couleur_fond As New SolidBrush(Color.FromArgb(255, 128, 128, 128))
        Dim le_texte_1 As String, le_texte_2 As String
        le_texte_1 = "TORVATRO"
        le_texte_2 = "Unregistered Version"

        Dim psiz1 = Le_graphics.MeasureString(le_texte_1, Ecriture_Font)
        Dim psiz2 = Le_graphics.MeasureString(le_texte_2, Ecriture_Font)
        Dim Size_Ratio As Single = 1
        ' Scale factor from the plot width to the text width at the base font, e.g. 300 px of plot
        ' and a 100 px wide line give 3, so a size 10 font becomes 30.
        Size_Ratio = rayon * Ang1_Limit / psiz2.Width

        Dim font__2 As New Font(Ecriture_FontName, Ecriture_FontSize * Size_Ratio, FontStyle.Regular)

        ' Both strings are measured again with the scaled font so the centring below uses their
        ' final sizes.
        psiz1 = Le_graphics.MeasureString(le_texte_1, font__2)
        psiz2 = Le_graphics.MeasureString(le_texte_2, font__2)

        f_width = psiz1.Width
        f_height = psiz1.Height

        ' The first line ends at the vertical centre of the plot and the second starts there, each
        ' centred horizontally on its own width.
        X0 = xm + rayon * Ang1_Limit / 2 - f_width / 2
        Y0 = ym + rayon * Ang2_Limit / 2 - f_height
        Dim X1 As Single, Y1 As Single
        X1 = xm + rayon * Ang1_Limit / 2 - psiz2.Width / 2
        Y1 = ym + rayon * Ang2_Limit / 2
        Le_graphics.DrawString(le_texte_1, font__2, couleur_fond, New Point(CInt(X0), CInt(Y0)))
        Le_graphics.DrawString(le_texte_2, font__2, couleur_fond, New Point(CInt(X1), CInt(Y1)))

    End Sub
    ' --------------------------------------------------------------------------------------------------------------
    Private Sub Trace_Min_Max()

        Dim X0 As Single, Y0 As Single
        Dim lab_min As String
        Dim lab_max As String

        Dim ftt As New Font(Ecriture_FontName, Ecriture_FontSize * 1, Ecriture_Font.Style)

        lab_max = "max = " + Fdg_Max.ToString("##0.00")
        lab_min = "min = " + Fdg_Min.ToString("##0.00")

        Dim lab_max_size = Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)
        ' The min label is placed to the right of the max label by this width, measured with
        ' Ecriture_Font, which has the same name and size as the font used for drawing.
        Dim le_clutch_size = Le_graphics.MeasureString(lab_max, Ecriture_Font)

        Dim le_rect As RectangleF
        le_rect.X = xm
        ' Labels start 5 pixels below the bottom edge of the plot, at rayon*Ang2_Limit below ym.
        le_rect.Y = ym + rayon * Ang2_Limit + 5
        le_rect.Width = rayon / 5
        le_rect.Height = rayon * 4 / 3

        X0 = le_rect.X
        Y0 = le_rect.Y

        Le_graphics.DrawString(lab_max, ftt, Ecriture_Brush, New Point(CInt(X0), CInt(Y0)))
        X0 = X0 + le_clutch_size.Width

        Le_graphics.DrawString(lab_min, ftt, Ecriture_Brush, New Point(CInt(X0), CInt(Y0)))
        ftt.Dispose()

        Y0 = Y0 + Ecriture_Font.Height
        Y0 = Y0 + Ecriture_Font.Height

    End Sub
    ''' <summary>
    ''' Builds a left-to-right gradient over le_rect with six stops at 0, 1/8, 3/8, 5/8, 7/8 and 1,
    ''' sampling the colour bar chosen by Color_Fill at the same fractions.
    ''' </summary>
    Private Function Construit_GradientBrusch(ByVal Remplissage As Integer, _
                                              ByVal le_rect As Rectangle) As Drawing2D.LinearGradientBrush
        ' Angle 0 makes the gradient horizontal; the white and black end colours are replaced by
        ' InterpolationColors below.
        Dim frBrush As New Drawing2D.LinearGradientBrush(le_rect, Color.White, Color.Black, 0.0F)
        Dim cb As New Drawing2D.ColorBlend()

        Dim c1, c2, c3, c4, c5, c6 As Color
        ' Codes 2 and 12 are grey scales, 1 and 11 are jet scales, and 3 and 13 fill with the
        ' solid Repere_Pen colour; any other value leaves all six colours at the default Color
        ' value.
        Select Case Color_Fill
            Case 2
                'PetitRas
                c1 = graycolorbar(0.0, 1.0, 0)
                c2 = graycolorbar(0.0, 1.0, 1 / 8)
                c3 = graycolorbar(0.0, 1.0, 3 / 8)
                c4 = graycolorbar(0.0, 1.0, 5 / 8)
                c5 = graycolorbar(0.0, 1.0, 7 / 8)
                ' The top stop samples at 0.999 instead of 1, staying just inside the colour bar
                ' range.
                c6 = graycolorbar(0.0, 1.0, 0.999)

            Case 12
                'Gris Poxo
                c1 = graycolorbar_FB(0.0, 1.0, 0.0)
                c2 = graycolorbar_FB(0.0, 1.0, 0.125)
                c3 = graycolorbar_FB(0.0, 1.0, 0.375)
                c4 = graycolorbar_FB(0.0, 1.0, 0.625)
                c5 = graycolorbar_FB(0.0, 1.0, 0.875)
                c6 = graycolorbar_FB(0.0, 1.0, 0.999)

            Case 1
                'Jet
                c1 = jetcolorbar(0.0, 1.0, 0.0)
                c2 = jetcolorbar(0.0, 1.0, 0.125)
                c3 = jetcolorbar(0.0, 1.0, 0.375)
                c4 = jetcolorbar(0.0, 1.0, 0.625)
                c5 = jetcolorbar(0.0, 1.0, 0.875)
                c6 = jetcolorbar(0.0, 1.0, 0.999)

            Case 11
                'Jet FB
                c1 = jetcolorbarfb(0.0, 1.0, 0.0)
                c2 = jetcolorbarfb(0.0, 1.0, 0.125)
                c3 = jetcolorbarfb(0.0, 1.0, 0.375)
                c4 = jetcolorbarfb(0.0, 1.0, 0.625)
                c5 = jetcolorbarfb(0.0, 1.0, 0.875)
                c6 = jetcolorbarfb(0.0, 1.0, 0.999)

            Case 3, 13
                c1 = Repere_Pen.Color
                c2 = Repere_Pen.Color
                c3 = Repere_Pen.Color
                c4 = Repere_Pen.Color
                c5 = Repere_Pen.Color
                c6 = Repere_Pen.Color
        End Select

        Dim cols() As Color = {c1, c2, c3, c4, c5, c6}

        cb.Colors = cols
        ' Positions must match the colours one to one and run from 0 to 1 for the ColorBlend to be
        ' accepted by the brush.
        cb.Positions = {0.0F, 1 / 8, 3 / 8, 5 / 8, 7 / 8, 1.0F}
        frBrush.InterpolationColors = cb
        Construit_GradientBrusch = frBrush
    End Function


End Class

' Draws one polar orientation-distribution section on the shared Le_graphics surface: a scatter of
' symmetric orientation copies, a grey two-line background text, a min/max caption and a vertical
' colorbar. All of it is placed from the same plot geometry fields: xm and ym as the centre,
' rayon, and the angular limits Ang1_Limit and Ang2_Limit. Fdg_Max and Fdg_Min are shared. The
' projection routine sets them, Cyl_Trace_Colorbar_PF in direct mode recomputes them from the full
' arrays, and Cyl_Trace_Min_Max only prints them. The caption therefore shows whichever of those
' two routines ran last.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' For each sampled orientation this builds its matrix and applies every symmetry matrix. Each
    ''' equivalent is converted back to Euler angles in degrees. An equivalent that falls inside the
    ''' section slab and the plotted angular ranges is drawn as a filled disk at a polar position:
    ''' its distance from the centre is rayon scaled by Phi over Ang2_Limit, and its direction is
    ''' the other non-section angle.
    ''' </summary>
    Private Sub Cyl_Trace_Projection_Directe()

        Dim range_direct_proj As Rectangle
        Dim cx0, cy0 As Single
        Dim phie1, phie, phie2 As Single
        Dim fre, fre2 As Integer
        Dim LesEuls(2, 2) As Single
        Dim Mat, ST, ST2 As Single(,)
        Dim Indice_Poids As Single
        Dim Triplet_euler As TripletEuler

        ReDim ST(2, 2)
        ReDim ST2(2, 2)
        ReDim Mat(2, 2)

        If lo_ODF_Sections.Euler_Phi IsNot Nothing Then
            fre = lo_ODF_Sections.Euler_Phi.Length
            ' An empty Euler_Phi array ends the routine after a message box. A Nothing array skips
            ' the whole body without any message.
            If fre < 1 Then MsgBox("No data to display.") : Return

            ' The number of rows returned for the crystal system sets how many symmetric copies
            ' are tried for every point.
            LesMatSyms = Public_Functions.SymMatLoad(La_Phase.SystemCrist)

            ' Each disk is a square bounding box of Taille_Projection_Directe pixels. Only X and Y
            ' change per point.
            range_direct_proj.Width = Taille_Projection_Directe
            range_direct_proj.Height = Taille_Projection_Directe

            Dim ColorTheorique As Color
            Dim Couleurs() As Color
            Dim Levels() As Single
            Dim min, max As Single

            ' The colour-scale range depends on the channel. Euler ranges are multiplied by 180/PI
            ' because the per-point values at 85–89 get the same conversion, so both are compared
            ' in degrees.
            Select Case Color_Channel
                Case "Current Map"
                    Fdg_Max = lo_ODF_Sections.current_Map_Value_Max
                    Fdg_Min = lo_ODF_Sections.current_Map_Value_Min
                Case "Phi1"
                    Fdg_Max = lo_ODF_Sections.Euler_Phi1_Max * 180 / PI
                    Fdg_Min = lo_ODF_Sections.Euler_Phi1_Min * 180 / PI
                Case "Phi"
                    Fdg_Max = lo_ODF_Sections.Euler_Phi_Max * 180 / PI
                    Fdg_Min = lo_ODF_Sections.Euler_Phi_Min * 180 / PI
                Case "Phi2"
                    Fdg_Max = lo_ODF_Sections.Euler_Phi2_Max * 180 / PI
                    Fdg_Min = lo_ODF_Sections.Euler_Phi2_Min * 180 / PI
                Case "Vol. Fraction"
                    Fdg_Max = lo_ODF_Sections.Poids_Max
                    Fdg_Min = lo_ODF_Sections.Poids_Min
                    ' A flat volume-fraction range is widened by 0.1% on each side so Map_colorbar
                    ' gets a non-zero span, e.g. 2 becomes 1.998 to 2.002.
                    If Fdg_Max = Fdg_Min Then
                        Fdg_Max = Fdg_Max + Fdg_Max * 0.001
                        Fdg_Min = Fdg_Min - Fdg_Min * 0.001
                    End If
                Case Else
                    Fdg_Max = lo_ODF_Sections.current_Map_Value_Max
                    Fdg_Min = lo_ODF_Sections.current_Map_Value_Min
            End Select

            max = Fdg_Max
            min = Fdg_Min

            ' The colour table is built with the stored Reverse flag. Cyl_Trace_Colorbar_PF passes
            ' Not(.Reverse) with the same 300 and 100 arguments when it draws its top-to-bottom
            ' gradient.
            With colorbar_ODF_DirectProj
                Couleurs = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                Levels = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With


            ' Points are subsampled by DirProj_Stepsize, so it must be positive for the loop to
            ' advance.
            For fre2 = 0 To fre - 1 Step lo_ODF_Sections.DirProj_Stepsize
                phie1 = lo_ODF_Sections.Euler_Phi1(fre2)
                phie = lo_ODF_Sections.Euler_Phi(fre2)
                phie2 = lo_ODF_Sections.Euler_Phi2(fre2)

                ' The angles here are still in radians; they are only converted to degrees after
                ' the symmetry step.
                ST = Public_Functions.EULER(phie1, phie, phie2) 'on passe du repere cristallo au repere echantillon orientation vers le 
                Dim FillBrush As SolidBrush

                ' The map channels already carry a per-point colour in Color_Map. Every other
                ' channel maps a scalar through the colorbar between min and max.
                If (Color_Channel = "Current Map") Or (Color_Channel = "Channel 1") Or (Color_Channel = "Channel 2") Or (Color_Channel = "Channel 3") Or (Color_Channel = "Channel 4") Or (Color_Channel = "Channel 5") Then
                    ColorTheorique = lo_ODF_Sections.Color_Map(fre2)
                Else
                    Select Case Color_Channel
                        Case "Current Map"
                            MsgBox("If this point is reached, something went wrong, please contact the TORVATRO team.")
                        Case "Phi1"
                            Indice_Poids = phie1 * 180 / PI
                        Case "Phi"
                            Indice_Poids = phie * 180 / PI
                        Case "Phi2"
                            Indice_Poids = phie2 * 180 / PI
                        Case "Vol. Fraction"
                            Indice_Poids = lo_ODF_Sections.Poids(fre2)
                        Case Else
                            Indice_Poids = lo_ODF_Sections.current_Map_Value(fre2)
                    End Select
                    ColorTheorique = Public_Functions.Map_colorbar(min, max, Indice_Poids, Couleurs, Levels, colorbar_ODF_DirectProj.progression_type)

                End If
                ' One brush is shared by all symmetric copies of this point. It is disposed after
                ' the symmetry loop, or just before the early exit for section type 0.
                FillBrush = New SolidBrush(ColorTheorique)

                For i As Integer = 0 To LesMatSyms.Rows.Count - 1

                    ST2 = Public_Functions.MULTMATtable(ST, LesMatSyms, i) ' on tourne de maniere symetrique
                    Triplet_euler = MatToEul_local(ST2) ' on calcule les angles d'euler dans ce repere
                    ' Degrees are needed because the limits, Val_Ang0 and Pas_Ang0 are all
                    ' compared in degrees.
                    phie1 = Triplet_euler.fi1 * 180 / PI
                    phie = Triplet_euler.fi * 180 / PI
                    phie2 = Triplet_euler.fi2 * 180 / PI
                    Select Case Type_Coupe
                        Case 1 'section Phi1 (polaire Phi , Phi2)
                            ' cy0 first holds the section value for the slab test and is then
                            ' overwritten as a pixel coordinate.
                            cy0 = Val_Ang0
                            ' on trace un petit losange marron  l'angle Val_Ang0 dans le repere de dessin 
                            If Math.Round(phie, 2) < Ang2_Limit And Math.Round(phie2, 2) < Ang1_Limit Then
                                ' Only copies whose section angle, rounded to two decimals, lies
                                ' within half a step of Val_Ang0 are drawn. For example, Val_Ang0
                                ' = 30 and Pas_Ang0 = 5 accept 27.5 to 32.5.
                                If Abs(Math.Round(phie1, 2) - cy0) <= Pas_Ang0 / 2 Then
                                    ' Worked example: phie = 45, Ang2_Limit = 90, rayon = 200 and
                                    ' phie2 = 0 give cx0 = xm - 100 and cy0 = ym.
                                    cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie2 * rad)
                                    cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie2 * rad)
                                    ' The box is offset by half its size so the disk is centred on
                                    ' the computed point, then truncated to whole pixels.
                                    range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                    range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(FillBrush, range_direct_proj)

                                    ' A point on the zero polar-angle edge is repeated at phie2 +
                                    ' Ang1_Limit, the opposite edge of the angular range. phie2 is
                                    ' then reset to 0 so the following tests see the original
                                    ' value.
                                    If Abs(phie2) <= 0.001 Then
                                        phie2 = phie2 + Ang1_Limit
                                        cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie2 * rad)
                                        cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie2 * rad)
                                        range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                        range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                        Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                        phie2 = 0
                                    End If
                                    ' A point at the centre (phie near 0) is repeated at phie =
                                    ' Ang2_Limit, which places it at full radius rayon.
                                    If Abs(phie) <= 0.001 Then    ' on dessine un losange dans le coin en haut  droite
                                        phie = phie + Ang2_Limit
                                        cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie2 * rad)
                                        cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie2 * rad)
                                        range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                        range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                        Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                        phie = 0
                                    End If
                                    ' When both angles are near zero a third copy goes at both
                                    ' shifted positions. The resets in the two blocks above make
                                    ' this test see the unshifted values.
                                    If Abs(phie2) <= 0.001 And Abs(phie) <= 0.001 Then    ' on double le carre dans le coin en bas  gauche
                                        phie2 = phie2 + Ang1_Limit
                                        phie = phie + Ang2_Limit
                                        cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie2 * rad)
                                        cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie2 * rad)
                                        range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                        range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                        Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                        phie2 = 0
                                        phie = 0
                                    End If
                                End If
                            End If
                        ' This mirrors section 1 with phie1 as the polar angle and phie2 as the
                        ' section angle. Its range test uses <=, so values exactly at the limits
                        ' are kept.
                        Case 2 'section Phi2 (polaire Phi , Phi1)
                            cy0 = Val_Ang0
                            ' on trace un petit losange marron  l'angle Val_Ang0 dans le repere de dessin 
                            If Math.Round(phie, 2) <= Ang2_Limit And Math.Round(phie1, 2) <= Ang1_Limit Then
                                If Abs(Math.Round(phie2, 2) - cy0) <= Pas_Ang0 / 2 Then
                                    cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie1 * rad)
                                    cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie1 * rad)
                                    range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                    range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                    Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                    If Abs(phie1) <= 0.001 Then
                                        phie1 = phie1 + Ang1_Limit
                                        cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie1 * rad)
                                        cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie1 * rad)
                                        range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                        range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                        Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                        phie1 = 0
                                    End If
                                    If Abs(phie) <= 0.001 Then
                                        phie = phie + Ang2_Limit
                                        cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie1 * rad)
                                        cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie1 * rad)
                                        range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                        range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                        Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                        phie = 0
                                    End If
                                    If Abs(phie1) <= 0.001 And Abs(phie) <= 0.001 Then
                                        phie1 = phie1 + Ang1_Limit
                                        phie = phie + Ang2_Limit
                                        cx0 = xm - rayon * phie / Ang2_Limit * Cos(phie1 * rad)
                                        cy0 = ym - rayon * phie / Ang2_Limit * Sin(phie1 * rad)
                                        range_direct_proj.X = Int(cx0 - Taille_Projection_Directe / 2)
                                        range_direct_proj.Y = Int(cy0 - Taille_Projection_Directe / 2)
                                        Le_graphics.FillEllipse(FillBrush, range_direct_proj)
                                        phie1 = 0
                                        phie = 0
                                    End If
                                End If
                            End If
                        ' Section type 0 releases the brush and leaves the routine on the first
                        ' copy of the first point, so nothing is drawn.
                        Case 0 'section Phi (polaire Phi1 , Phi2)
                            FillBrush.Dispose()
                            Exit Sub '   rien d'implmente ici
                    End Select
                Next
                FillBrush.Dispose()
            Next

        End If
    End Sub

    Private Sub Cyl_Trace_le_fond()

        Dim x_Fond_TORVATRO, y_Fond_TORVATRO As Single
        Dim x_Fond_2, y_Fond_2 As Single

        ' Opaque mid-grey is used for both background strings.
        Dim Couleur As System.Drawing.Color = Drawing.Color.FromArgb(255, 128, 128, 128)
        Dim Fond_Brush As New SolidBrush(Couleur)

        Dim Fond_TORVATRO As String = "TORVATRO"
        Dim Fond_2 As String = "Unregistered Version"

        Dim Taille_Fond_TORVATRO As SizeF = Le_graphics.MeasureString(Fond_TORVATRO, Ecriture_Font)
        Dim Taille_Fond_2 As SizeF = Le_graphics.MeasureString(Fond_2, Ecriture_Font)

        Dim magnification_factor As Single = 1.0F
        ' The font is scaled so the second, longer string spans rayon * Ang1_Limit pixels. For
        ' example, a span of 400 against a measured width of 100 gives a factor of 4, so a size-10
        ' font becomes 40.
        magnification_factor = rayon * Ang1_Limit / Taille_Fond_2.Width

        Dim New_Font_Size As Single = Ecriture_FontSize * magnification_factor


        Dim Font_pour_fond As New Drawing.Font(Ecriture_FontName, New_Font_Size, Drawing.FontStyle.Regular)

        'redimension des fonts
        Taille_Fond_TORVATRO = Le_graphics.MeasureString(Fond_TORVATRO, Font_pour_fond)
        ' Both strings are measured again with the scaled font so the centring below uses their
        ' actual sizes.
        Taille_Fond_2 = Le_graphics.MeasureString(Fond_2, Font_pour_fond)


        ' Both strings are centred horizontally on xm + rayon * Ang1_Limit / 2.
        x_Fond_TORVATRO = xm + (rayon * Ang1_Limit / 2) - (Taille_Fond_TORVATRO.Width / 2)
        ' "TORVATRO" ends on the centre line and the second string starts on it, so the two lines
        ' stack around that point.
        y_Fond_TORVATRO = ym + (rayon * Ang2_Limit / 2) - Taille_Fond_TORVATRO.Height

        x_Fond_2 = xm + (rayon * Ang1_Limit / 2) - (Taille_Fond_2.Width / 2)
        y_Fond_2 = ym + (rayon * Ang2_Limit / 2)

        Le_graphics.DrawString(Fond_TORVATRO, Font_pour_fond, Fond_Brush, New Drawing.Point(Math.Round(x_Fond_TORVATRO), Math.Round(y_Fond_TORVATRO)))
        Le_graphics.DrawString(Fond_2, Font_pour_fond, Fond_Brush, New Drawing.Point(Math.Round(x_Fond_2), Math.Round(y_Fond_2)))

    End Sub

    ''' <summary>
    ''' Writes "max = …" then "min = …" on one line just below the plot, at ym + rayon * Ang2_Limit
    ''' + 5. It reads Fdg_Max and Fdg_Min, so it must run after a routine that sets them.
    ''' </summary>
    Private Sub Cyl_Trace_Min_Max()
        Dim Maxi, Mini As String
        Dim x, y As Single
        Dim Rect As RectangleF
        Dim Echelle_Label = New Drawing.Font(Ecriture_FontName, Ecriture_FontSize * 1, Ecriture_Font.Style)
        ' "##0.00" keeps two decimals and at least one integer digit, e.g. 3.14159 becomes "3.14"
        ' and 0.5 becomes "0.50".
        Maxi = "max = " + Fdg_Max.ToString("##0.00")
        Mini = "min = " + Fdg_Min.ToString("##0.00")
        Dim Mesure_Y As SizeF
        Mesure_Y = Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)

        Dim Mesures_Eux_Max As SizeF
        Mesures_Eux_Max = Le_graphics.MeasureString(Maxi, Ecriture_Font)

        Rect.X = xm
        Rect.Y = ym + (rayon * Ang2_Limit) + 5
        Rect.Width = rayon / 5
        Rect.Height = (rayon * 4) / 3

        x = Rect.X
        y = Rect.Y

        Le_graphics.DrawString(Maxi, Echelle_Label, Ecriture_Brush, New Drawing.Point(Math.Round(x), Math.Round(y)))

        ' The min text starts where the max text ends. The width is measured with Ecriture_Font,
        ' which has the same name, size and style as the drawing font.
        x = x + Mesures_Eux_Max.Width
        Le_graphics.DrawString(Mini, Echelle_Label, Ecriture_Brush, New Drawing.Point(Math.Round(x), Math.Round(y)))
        Echelle_Label.Dispose()

        y = y + Ecriture_Font.Height
        y = y + Ecriture_Font.Height

    End Sub

    ''' <summary>
    ''' Places a vertical colorbar by section type and Ang1_Limit. In direct mode it fills the bar
    ''' from the direct-projection colour table and labels its ends with the recomputed range. In
    ''' fill, fill-contour or point modes it uses the ODF colour table and labels the ends with the
    ''' first and last Levels. When contours are on, it also draws one coloured line and label per
    ''' level from the class-level Levels and Couleurs.
    ''' </summary>
    Private Sub Cyl_Trace_Colorbar_PF()

        Dim Tranche_Colorbar As Rectangle
        Dim Pas As Integer
        Dim W_Tranche_Colorbar As Integer = 5
        Dim Step_Colorbar As Integer
        Dim Color_Point As ColorBlend = New ColorBlend()
        Dim MonBrush As LinearGradientBrush
        Dim Stylo_Contour1 As System.Drawing.Pen = New System.Drawing.Pen(Brushes.Black)
        Dim Str As String
        Dim Min_Max1, Min_Max2 As String
        Dim Epaisseur_Contour As Single
        Dim X_Coord, Y_Coord As Single
        Dim Crayon_Dessin As New System.Drawing.Pen(Repere_Pen.Brush, Epaisseur_traits)
        Dim Couleurs_Barre() As Color
        Dim intervals() As Single

        ' The visible clip bounds cap the bar height so it stops 2 pixels above the bottom. For
        ' example, Y = 50 in a 300-pixel area with rayon = 400 gives a height of 248.
        Dim Visible_Area As RectangleF = Le_graphics.VisibleClipBounds

        Select Case Type_Coupe
            Case 1 ' Case section phi1 
                ' Sections 1 and 2 use identical placement. For ranges up to 90 degrees the bar
                ' sits just right of the centre, otherwise beyond rayon. The wide-range case
                ' allows 4/3 of rayon in height.
                Select Case Ang1_Limit
                    Case <= 90
                        Tranche_Colorbar.X = xm + rayon / 10
                        ' Max keeps the top edge at least 4 pixels inside the surface when the
                        ' plot reaches the top.
                        Tranche_Colorbar.Y = Max(4, ym - rayon * 1.0)
                        Tranche_Colorbar.Width = rayon / 8
                        Tranche_Colorbar.Height = Min(rayon, Visible_Area.Height - 2 - Tranche_Colorbar.Y)
                    Case <= 180
                        Tranche_Colorbar.X = xm + rayon + rayon / 4
                        Tranche_Colorbar.Y = ym - rayon
                        Tranche_Colorbar.Width = rayon / 8
                        Tranche_Colorbar.Height = Min(rayon, Visible_Area.Height - 2 - Tranche_Colorbar.Y)
                    Case Else
                        Tranche_Colorbar.X = xm + rayon + rayon / 8
                        Tranche_Colorbar.Y = Max(2, ym - rayon * 1.0)
                        Tranche_Colorbar.Width = rayon / 8
                        Tranche_Colorbar.Height = Min(rayon * 4 / 3, Visible_Area.Height - 2 - Tranche_Colorbar.Y)
                End Select

            Case 2 ' Case section phi2 
                Select Case Ang1_Limit
                    Case <= 90
                        Tranche_Colorbar.X = xm + rayon / 10
                        Tranche_Colorbar.Y = Max(4, ym - rayon * 1.0)
                        Tranche_Colorbar.Width = rayon / 8
                        Tranche_Colorbar.Height = Min(rayon, Visible_Area.Height - 2 - Tranche_Colorbar.Y)
                    Case <= 180
                        Tranche_Colorbar.X = xm + rayon + rayon / 4
                        Tranche_Colorbar.Y = ym - rayon
                        Tranche_Colorbar.Width = rayon / 8
                        Tranche_Colorbar.Height = Min(rayon, Visible_Area.Height - 2 - Tranche_Colorbar.Y)
                    Case Else
                        Tranche_Colorbar.X = xm + rayon + rayon / 8
                        Tranche_Colorbar.Y = Max(2, ym - rayon * 1.0)
                        Tranche_Colorbar.Width = rayon / 8
                        Tranche_Colorbar.Height = Min(rayon * 4 / 3, Visible_Area.Height - 2 - Tranche_Colorbar.Y)
                End Select
            ' Section type 0 draws no colorbar.
            Case 0
                Exit Sub
        End Select

        If Plot_Direct Then

            Dim Rectangle_Colorbar1 As New Rectangle(W_Tranche_Colorbar, ym + rayon + 15, Pas * Nb_Niveaux, 10)

            Color_Point = New ColorBlend()

            Dim max, min As Single
            ' Direct mode recomputes the range from the full arrays with Max and Min and
            ' overwrites the values set by the projection routine. "Current Map" only stores its
            ' range and returns before any bar is drawn.
            Select Case Color_Channel
                Case "Current Map"
                    Fdg_Max = lo_ODF_Sections.current_Map_Value.Max
                    Fdg_Min = lo_ODF_Sections.current_Map_Value.Min
                    Exit Sub
                Case "Phi1"
                    Fdg_Max = lo_ODF_Sections.Euler_Phi1.Max * 180 / PI
                    Fdg_Min = lo_ODF_Sections.Euler_Phi1.Min * 180 / PI
                Case "Phi"
                    Fdg_Max = lo_ODF_Sections.Euler_Phi.Max * 180 / PI
                    Fdg_Min = lo_ODF_Sections.Euler_Phi.Min * 180 / PI
                Case "Phi2"
                    Fdg_Max = lo_ODF_Sections.Euler_Phi2.Max * 180 / PI
                    Fdg_Min = lo_ODF_Sections.Euler_Phi2.Min * 180 / PI
                Case "Vol. Fraction"
                    Fdg_Max = lo_ODF_Sections.Poids.Max
                    Fdg_Min = lo_ODF_Sections.Poids.Min
                    ' Here a flat volume-fraction range is widened by 1%, e.g. 2 becomes 1.98 to
                    ' 2.02, unlike the 0.1% used by the projection routine.
                    If Fdg_Max = Fdg_Min Then
                        Fdg_Max = Fdg_Max + Fdg_Max * 0.01
                        Fdg_Min = Fdg_Min - Fdg_Min * 0.01
                    End If
                Case Else
                    Fdg_Max = lo_ODF_Sections.current_Map_Value.Max()
                    Fdg_Min = lo_ODF_Sections.current_Map_Value.Min()
            End Select

            max = Fdg_Max
            min = Fdg_Min
            ' Pending window messages are processed before the colour table is built and the bar
            ' is painted.
            Application.DoEvents()

            With colorbar_ODF_DirectProj
                Couleurs_Barre = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not (.Reverse), .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not (.Reverse), .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            ' GDI+ requires the colour and position arrays to have equal length, with positions
            ' running from 0 to 1. Otherwise assigning InterpolationColors throws.
            Color_Point.Colors = Couleurs_Barre
            Color_Point.Positions = intervals

            ' In vertical mode position 0 is the top edge of the rectangle, so the first colour of
            ' the blend appears at the top of the bar.
            MonBrush = New LinearGradientBrush(Tranche_Colorbar, Color.White, Color.Black, LinearGradientMode.Vertical)
            MonBrush.InterpolationColors = Color_Point
            Le_graphics.FillRectangle(MonBrush, Tranche_Colorbar)
            MonBrush.Dispose()
            Le_graphics.DrawRectangle(Crayon_Dessin, Tranche_Colorbar)

            ' Decimals shrink as the value grows: 7.5 gives "7.50", 45.25 gives "45.3", and 250
            ' gives "250". Negative values fall in the first case and keep two decimals.
            Select Case max
                Case < 10
                    Min_Max1 = max.ToString("##0.00")
                Case < 100
                    Min_Max1 = max.ToString("##0.0")
                Case Else
                    Min_Max1 = max.ToString("##0.")
            End Select

            Select Case min
                Case < 10
                    Min_Max2 = min.ToString("##0.00")
                Case < 100
                    Min_Max2 = min.ToString("##0.0")
                Case Else
                    Min_Max2 = min.ToString("##0.")
            End Select

            ' Labels start a third of a font height to the right of the bar. The min label is
            ' centred on the bottom edge, and the max label is moved up by the bar height to
            ' centre it on the top edge.
            X_Coord = Tranche_Colorbar.X + Tranche_Colorbar.Width + (Ecriture_Font.Height / 3)
            Y_Coord = Tranche_Colorbar.Y + Tranche_Colorbar.Height - (Ecriture_Font.Height / 2)
            Le_graphics.DrawString(Min_Max2, Ecriture_Font, Ecriture_Brush, New PointF(X_Coord, Y_Coord))
            Le_graphics.DrawString(Min_Max1, Ecriture_Font, Ecriture_Brush, New PointF(X_Coord, Y_Coord - Tranche_Colorbar.Height))
            Exit Sub

        ElseIf Plot_Fill Or Plot_Fill_Contour Or Plot_Points Then

            Dim Rectangle_Colorbar1 As New Rectangle(W_Tranche_Colorbar, ym + rayon + 15, Pas * Nb_Niveaux, 10)

            Color_Point = New ColorBlend()

            With colorbar_ODF
                Couleurs_Barre = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not (.Reverse), .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not (.Reverse), .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            Color_Point.Colors = Couleurs_Barre
            Color_Point.Positions = intervals

            Using BrushRect1 As LinearGradientBrush = New LinearGradientBrush(Tranche_Colorbar, Color.White, Color.Black, LinearGradientMode.Vertical)

                BrushRect1.InterpolationColors = Color_Point
                Le_graphics.FillRectangle(BrushRect1, Tranche_Colorbar)

            End Using

            Le_graphics.DrawRectangle(Repere_Pen, Tranche_Colorbar)

            ' Without contours only the range ends are labelled; with contours every level is
            ' labelled in the block below instead.
            If Not (Plot_Contour) Then

                Select Case Levels(Nb_Niveaux - 1)
                    Case < 10
                        Min_Max1 = Levels(Nb_Niveaux - 1).ToString("##0.00")
                    Case < 100
                        Min_Max1 = Levels(Nb_Niveaux - 1).ToString("##0.0")
                    Case Else
                        Min_Max1 = Levels(Nb_Niveaux - 1).ToString("##0.")
                End Select
                Select Case Levels(0)
                    Case < 10
                        Min_Max2 = Levels(0).ToString("##0.00")
                    Case < 100
                        Min_Max2 = Levels(0).ToString("##0.0")
                    Case Else
                        Min_Max2 = Levels(0).ToString("##0.")
                End Select


                X_Coord = Tranche_Colorbar.X + Tranche_Colorbar.Width + (Ecriture_Font.Height / 3)
                Y_Coord = Tranche_Colorbar.Y + Tranche_Colorbar.Height - (Ecriture_Font.Height / 2)
                Le_graphics.DrawString(Min_Max2, Ecriture_Font, Ecriture_Brush, New PointF(X_Coord, Y_Coord))
                Le_graphics.DrawString(Min_Max1, Ecriture_Font, Ecriture_Brush, New PointF(X_Coord, Y_Coord - Tranche_Colorbar.Height))

            End If

        End If

        If Plot_Contour Then
            ' Line thickness is the smaller of three stroke widths and 70% of the gap between
            ' level lines. For example, a 200-pixel bar with 11 levels has 20-pixel gaps, giving
            ' 14, so Epaisseur_traits = 1 yields 3. The gap assumes Nb_Niveaux is at least two.
            Epaisseur_Contour = Min(Epaisseur_traits * 3, 0.7 * Tranche_Colorbar.Height / (Nb_Niveaux - 1))
            Stylo_Contour1.Width = Epaisseur_Contour
            ' The label size is 90% of the bar height per level, at least 4 and at most
            ' Ecriture_FontSize, then rounded by CInt. For example, 200 / 11 * 0.9 ≈ 16.4, which
            ' is capped to 10 when the base size is 10.
            Dim police As New Drawing.Font(Ecriture_FontName, CInt(Min(Ecriture_FontSize, Max(4, 0.9 * Tranche_Colorbar.Height / (Nb_Niveaux)))), Drawing.FontStyle.Regular)
            For Step_Colorbar = 0 To Nb_Niveaux - 1
                X_Coord = Tranche_Colorbar.X
                ' Level 0 sits on the bottom edge and the last level on the top edge, with level k
                ' raised by k * height / (Nb_Niveaux - 1).
                Y_Coord = Tranche_Colorbar.Y + Tranche_Colorbar.Height - Step_Colorbar * Tranche_Colorbar.Height / (Nb_Niveaux - 1)

                ' Couleurs and Levels are indexed by level here, so both must hold at least
                ' Nb_Niveaux entries.
                Stylo_Contour1.Color = Couleurs(Step_Colorbar)
                Le_graphics.DrawLine(Stylo_Contour1, X_Coord, Y_Coord, X_Coord + Tranche_Colorbar.Width, Y_Coord)
                Select Case Levels(Step_Colorbar)
                    Case < 10
                        Str = Levels(Step_Colorbar).ToString("##0.00")
                    Case < 100
                        Str = Levels(Step_Colorbar).ToString("##0.0")
                    Case Else
                        Str = Levels(Step_Colorbar).ToString("##0.")
                End Select


                ' Each label sits right of the bar and is vertically centred on its level line.
                Le_graphics.DrawString(Str, police, Ecriture_Brush, New Drawing.Point(Math.Round(X_Coord + Tranche_Colorbar.Width + police.Height / 3), Math.Round(Y_Coord - police.Height / 2)))

            Next
            police.Dispose()
            Stylo_Contour1.Dispose()
        End If

    End Sub
End Class

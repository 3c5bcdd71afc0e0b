' Draws Euler-angle ODF sections as bitmaps in the PictureBoxes of FlowLayoutPanel1: one per
' visible section, plus a reference panel in the panel's last control when requested.
' Trace_Euler_Sections fits one common tile size to the panel. For each visible section it then
' creates a bitmap, stores its Graphics in the section's Le_graphics and calls Plot_Graphics.
' Plot_Graphics sets the rendering quality and calls Quel_Rayon, then draws either the direct
' projection or, in order, the cubic domain curves, the frame and grid, and the axis labels and
' ticks. All drawing routines share the section's xm, ym and rayon, so a plot spans
' rayon*Ang1_Limit by rayon*Ang2_Limit pixels from (xm, ym).
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form


#Region "Représentation 3D des ODF"


#End Region

#Region "Trace des figures en Sections"

    ''' <summary>
    ''' toplot selects the pass: "Repere" first hides every panel control and draws frames and axes,
    ''' while "Projection" draws the data; any other value sizes the tiles but draws nothing into
    ''' them.
    ''' </summary>
    Private Sub Trace_Euler_Sections(ByVal toplot As String)

        'efface la zone graphique des Sections
        If (la_phase_courante.Spatial_Grp = 0 And Not init_ODF_flag) Then Exit Sub

        Dim newheightwidth_ratio, interval_ratio As Single
        Dim newwidth As Integer
        'méthode du zoom avant
        newheightwidth_ratio = 1

        Try
            'si pas initialisé ne rien faire
            If lo_ODF_Sections Is Nothing Then Exit Sub 'plot_all change toutes les Sections
            If lo_ODF_Sections.Les_Sections.Count < 1 Then Exit Sub

            Dim affiche_repere As Boolean = False

            Dim matrix_number As Integer
            If CB_predefined.SelectedItem = "Rolling 5° (phi1 up to 90°)" Then
                matrix_number = 4
            Else
                ' This value is the fallback column count; the fitting loop below replaces it
                ' whenever at least one section is visible.
                matrix_number = CInt(FlowLayoutPanel1.Width / FlowLayoutPanel1.Height) 'si c'est 2.5, ça vaut 2 ça fait un rectangle pour l'axe du haut
            End If
            Dim nb_sections As Integer = 0
            newwidth = Int(((FlowLayoutPanel1.Width - 30) / lo_ODF_Sections.Les_Sections.Count) * newheightwidth_ratio)
            Dim grid_size As New Size(newwidth, newwidth * 0.8 - 30)
            Dim diff As Single = 200000000
            Dim i As Integer

            Try
                For i = 0 To lo_ODF_Sections.Les_Sections.Count - 1
                    ' Read_Plot_Param_ODF runs for every section, visible or not, before that
                    ' section's Affiche_section flag is counted.
                    Read_Plot_Param_ODF(i) 'affectation des données graphiques aux Sections de la liste
                    If lo_ODF_Sections.Les_Sections(i).Affiche_section Then nb_sections += 1
                Next
                If CB_Top_Bottom.Checked Then
                    FlowLayoutPanel1.FlowDirection = FlowDirection.TopDown
                Else
                    FlowLayoutPanel1.FlowDirection = FlowDirection.LeftToRight
                End If

            Catch ex As Exception
                ' A failure here returns at once, so fin_PGB is not called on this path.
                Exit Sub
            End Try

            interval_ratio = 1
            If CB_Cylindrical_Sections.Checked Then
                ' The tile height/width ratio is taken from section 0 alone and applied to every
                ' tile; a shown colorbar shrinks it slightly so the bar fits in the tile.
                Select Case lo_ODF_Sections.Les_Sections(0).Ang1_Limit
                    Case Is <= 90
                        interval_ratio = 1
                        If lo_ODF_Sections.Les_Sections(0).Affiche_Colorbar = True Then interval_ratio = 0.85
                    Case Is <= 180
                        interval_ratio = 0.5
                        If lo_ODF_Sections.Les_Sections(0).Affiche_Colorbar = True Then interval_ratio = 0.45
                    Case Else
                        interval_ratio = 1
                        If lo_ODF_Sections.Les_Sections(0).Affiche_Colorbar = True Then interval_ratio = 0.9
                End Select
            Else
                ' Flat sections keep their true aspect: for example, Ang1_Limit 90 and Ang2_Limit
                ' 90 give 1, so tiles are square.
                interval_ratio = lo_ODF_Sections.Les_Sections(0).Ang2_Limit / lo_ODF_Sections.Les_Sections(0).Ang1_Limit
            End If
            Dim j As Integer
            ' Tries every column count from nb_sections down to 1 and keeps the one whose total
            ' tile area comes closest to the panel area. Example: panel 930x600 (900 usable), 6
            ' sections, ratio 1. j=6 gives 150 px tiles and a gap of 423000; j=3 gives 300 px
            ' tiles and a gap of only 18000; j=2 gives 450 px tiles, overshooting by 657000. The
            ' result is 3 columns.
            For j = nb_sections To 1 Step -1 'j = no of sections par ligne/colonne
                newwidth = Int(((FlowLayoutPanel1.Width - 30) / j) * newheightwidth_ratio)
                grid_size = New Size(newwidth, newwidth * interval_ratio)
                ' The test uses the absolute gap, but diff stores the signed gap, so a tiling that
                ' overshoots the panel becomes the new reference only through this comparison.
                If Math.Abs((FlowLayoutPanel1.Width * FlowLayoutPanel1.Height) - (grid_size.Width * grid_size.Height * nb_sections)) < diff Then
                    diff = (FlowLayoutPanel1.Width * FlowLayoutPanel1.Height) - (grid_size.Width * grid_size.Height * nb_sections) 'pas optimal, veut le moins de trous possible, 
                    matrix_number = j
                End If
            Next

            newwidth = Int(((FlowLayoutPanel1.Width - 30) / matrix_number) * newheightwidth_ratio)
            grid_size = New Size(newwidth, newwidth * interval_ratio)

            '1.zoom arrière= réduction de facteur pour rentrer dans la fenetre
            If nb_sections > 0 Then
                Dim newsize_max As Size = grid_size
                If Math.Abs(newheightwidth_ratio - 1) < 0.01 Then
                    ' Shrink pass: the tile loses one pixel of width at a time until the rows
                    ' counted as n\cols + 1 fit the height. In the 6-section, 3-column example,
                    ' 300 px tiles need 900 px for 3 rows, so they shrink to 200 px.
                    While newsize_max.Height * (nb_sections \ matrix_number + 1) > FlowLayoutPanel1.Height
                        newwidth = newwidth - 1
                        newsize_max = New Size(newwidth, newwidth * interval_ratio)
                    End While
                    grid_size = newsize_max
                Else
                    grid_size.Height = newsize_max.Height * newheightwidth_ratio
                    grid_size.Width = newsize_max.Width * newheightwidth_ratio
                End If

                '2.zoom avant= augmentation de facteur pour utiliser tout l'espace 
                ' possible sans dépasser la fenetre l'elargir ou la hauteur hors zone utile
                newsize_max = grid_size
                If Math.Abs(newheightwidth_ratio - 1) < 0.01 Then
                    ' Grow while the full rows plus a 6-pixel gap per row stay below the height.
                    ' This counts the rows actually filled, which can be one fewer than the shrink
                    ' pass, so it can undo part of that shrink.
                    While newsize_max.Height * ((nb_sections + matrix_number - 1) \ matrix_number) + 6 * ((nb_sections + matrix_number - 1) \ matrix_number + 1) < FlowLayoutPanel1.Height
                        newwidth = newwidth + 1
                        newsize_max = New Size(newwidth, newwidth * interval_ratio)
                    End While
                    grid_size = newsize_max
                Else
                    grid_size.Height = newsize_max.Height * newheightwidth_ratio
                    grid_size.Width = newsize_max.Width * newheightwidth_ratio
                End If

                '3.T-Cadrage,reste une largeur trop grande 
                newsize_max = grid_size
                If Math.Abs(newheightwidth_ratio - 1) < 0.01 Then
                    ' Width pass: narrows the tile until the columns fit the usable width. Three
                    ' tiles of 291 px (873 px) already fit within 900 px, so the example ends at
                    ' 291x291.
                    While newsize_max.Width * matrix_number > FlowLayoutPanel1.Width - 30
                        newwidth = newwidth - 1
                        newsize_max = New Size(newwidth, newwidth * interval_ratio)
                    End While
                    grid_size = newsize_max
                Else
                    grid_size.Height = newsize_max.Height * newheightwidth_ratio
                    grid_size.Width = newsize_max.Width * newheightwidth_ratio
                End If


            End If

            ' This preset overrides the fitted size: exactly 4 columns filling the usable width,
            ' with no height check.
            If CB_predefined.SelectedItem = "Rolling 5° (phi1 up to 90°)" Then
                matrix_number = 4
                newwidth = Int(((FlowLayoutPanel1.Width - 30) / matrix_number) * newheightwidth_ratio)
                grid_size = New Size(newwidth, newwidth * interval_ratio)
            End If

            Select Case toplot
                Case "Repere"
                    'efface les painting
                    Dim ctrlT As Control
                    For Each ctrlT In FlowLayoutPanel1.Controls
                        ctrlT.Visible = False
                    Next

                Case "Projection"

            End Select

            ' Controls(i) is assumed to be section i's PictureBox, so the panel's controls must be
            ' in the same order as Les_Sections. A control of another type fails the CType cast,
            ' and the outer handler then ends the progress bar.
            For i = 0 To lo_ODF_Sections.Les_Sections.Count - 1
                If lo_ODF_Sections.Les_Sections(i).Affiche_section Then
                    affiche_repere = lo_ODF_Sections.Les_Sections(i).Affiche_Repere

                    FlowLayoutPanel1.Controls(i).Visible = True
                    FlowLayoutPanel1.Controls(i).Size = grid_size

                    ' A fresh 32-bit ARGB bitmap the size of the tile starts fully transparent;
                    ' its Graphics is stored on the section so the trace routines draw into it.
                    Dim My_Bmp As New Bitmap(FlowLayoutPanel1.Controls(i).Width * 1, FlowLayoutPanel1.Controls(i).Height * 1, Imaging.PixelFormat.Format32bppArgb)
                    lo_ODF_Sections.Les_Sections(i).Le_graphics = Graphics.FromImage(My_Bmp)
                    Select Case toplot
                        Case "Repere"
                            Plot_Graphics(lo_ODF_Sections.Les_Sections(i), False) 'repère
                            AutosizeImagePF_backgroundrepere(My_Bmp, CType(FlowLayoutPanel1.Controls(i), PictureBox), PictureBoxSizeMode.Normal)
                        Case "Projection"
                            Plot_Graphics(lo_ODF_Sections.Les_Sections(i), True) 'Projection
                            AutosizeImagePF(My_Bmp, CType(FlowLayoutPanel1.Controls(i), PictureBox), PictureBoxSizeMode.Normal)
                    End Select

                End If
            Next

            ' affiche_repere holds the flag of the last visible section drawn; when no section is
            ' visible it stays False.
            If affiche_repere Then
                Dim i_cb As Integer = FlowLayoutPanel1.Controls.Count - 1
                ' The panel's last control receives the reference drawing and is given the same
                ' tile size as the sections.
                FlowLayoutPanel1.Controls(i_cb).Visible = True 'Colorbar à droite en dessous des colorbars
                FlowLayoutPanel1.Controls(i_cb).Size = grid_size


                Dim My_Bmp_cb As New Bitmap(FlowLayoutPanel1.Controls(i_cb).Width * 1, FlowLayoutPanel1.Controls(i_cb).Height * 1, Imaging.PixelFormat.Format32bppArgb)
                ' Section 0's Le_graphics now points at this bitmap rather than its own tile, and
                ' Plot_Reference draws through it.
                lo_ODF_Sections.Les_Sections(0).Le_graphics = Graphics.FromImage(My_Bmp_cb)
                lo_ODF_Sections.Les_Sections(0).Plot_Reference(CB_Cylindrical_Sections.Checked) 'repère
                AutosizeImagePF(My_Bmp_cb, CType(FlowLayoutPanel1.Controls(i_cb), PictureBox), PictureBoxSizeMode.Normal)
                ' sauvegarde graphique, km, valSect

                Dim uncloneGSection = New Une_Euler_Section()
                lo_ODF_Sections.Les_Sections(0).Clone(uncloneGSection)

            End If


            ' fin_PGB runs when the step counter has reached its total or no steps were set; the
            ' Catch below calls it on any error, so the progress display is closed on both paths.
            If N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()
        Catch ex As Exception
            fin_PGB()
        End Try

    End Sub
    'trace le contrôle
    Sub Plot_Graphics(ByRef uneul As Une_Euler_Section, ByVal proj As Boolean)

        ' Nothing is drawn unless the caller has first attached a Graphics to the section.
        If (uneul.Le_graphics Is Nothing) Then Exit Sub

        uneul.Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        uneul.Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        uneul.Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        uneul.Le_graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
        uneul.Le_graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        ' Quel_Rayon is called before any trace routine, and all of them read uneul.rayon, xm and
        ' ym.
        Quel_Rayon(uneul)

        If proj Then
            Trace_Projection_Directe(uneul)
        Else
            ' Order matters: the domain curves are drawn first, the frame and grid over them, and
            ' the labels and ticks last.
            If uneul.Affiche_Domaine_Fond Then Trace_Domaine_Fond(uneul)
            Trace_Cases(uneul)
            If uneul.Affiche_Axes Then Trace_Repere(uneul)
        End If


    End Sub


#End Region

    Private Sub Trace_Repere(ByRef uneul As Une_Euler_Section)
        'trace les lignes droites

        Dim jeu1_maxX As Single = uneul.Ang1_Limit
        Dim jeu1_maxY As Single = uneul.Ang2_Limit


        Try

            Dim labelang1 As String
            labelang1 = ""
            Dim tailleang1, tailleang2 As SizeF
            'usage d'un seul pen (probleme de largeur) mais modif couleur

            Using Repere_Pen1 As New Pen(uneul.Repere_Pen.Brush, uneul.Epaisseur_traits)

            Dim orix As Single = 0
            Dim oriy As Single = 0
            ' orix2 and oriy2 are the plot's width and height in pixels: for example, rayon 2 and
            ' Ang1_Limit 90 give 180 px.
            Dim orix2 As Single = uneul.rayon * uneul.Ang1_Limit
            Dim oriy2 As Single = uneul.rayon * uneul.Ang2_Limit

            tailleang1 = uneul.Le_graphics.MeasureString(uneul.Ang1_Limit.ToString & "°", uneul.Ecriture_Font)

            ' Type_Coupe picks which Euler angle is held fixed: 0 puts j1 across and j2 down at a
            ' fixed F, 1 puts j2 across and f down at a fixed j1, and 2 puts j1 across and f down
            ' at a fixed j2.
            Select Case uneul.Type_Coupe
                Case 0

                    uneul.Le_graphics.DrawString(" 0°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix + uneul.Label_Size.Width * 3 / 4, oriy))
                    uneul.Le_graphics.DrawString(uneul.Ang1_Limit.ToString & "°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(uneul.xm + orix2 - tailleang1.Width * 3 / 4, oriy))
                    uneul.Le_graphics.DrawString("j1", uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF(orix + orix2 * 1 / 2, oriy))

                    uneul.Le_graphics.DrawString(" 0°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + uneul.Label_Size.Height / 2))
                    uneul.Le_graphics.DrawString(uneul.Ang2_Limit.ToString & "°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + uneul.Label_Size.Height / 2 + oriy2))
                    uneul.Le_graphics.DrawString("j2", uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + oriy2 / 2))
                    ' A negative Pas_Ang0 makes the fixed-angle caption show S instead of the
                    ' value Val_Ang0.
                    If uneul.Pas_Ang0 < 0 Then
                        labelang1 = "F = S"
                    Else
                        labelang1 = "F = " + uneul.Val_Ang0.ToString + "°"
                    End If

                Case 1

                    uneul.Le_graphics.DrawString(" 0°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix + uneul.Label_Size.Width * 3 / 4, oriy))
                    uneul.Le_graphics.DrawString(uneul.Ang1_Limit.ToString & "°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(uneul.xm + orix2 - tailleang1.Width * 3 / 4, oriy))
                    uneul.Le_graphics.DrawString("j2", uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF(orix + orix2 * 1 / 2, oriy))

                    uneul.Le_graphics.DrawString(" 0°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + uneul.Label_Size.Height / 2))
                    uneul.Le_graphics.DrawString(uneul.Ang2_Limit.ToString & "°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + uneul.Label_Size.Height / 2 + oriy2))
                    uneul.Le_graphics.DrawString(" f", uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + oriy2 / 2))
                    If uneul.Pas_Ang0 < 0 Then
                        labelang1 = "j1 = S"
                    Else
                        labelang1 = "j1 = " + uneul.Val_Ang0.ToString + "°"
                    End If

                Case 2

                    uneul.Le_graphics.DrawString(" 0°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix + uneul.Label_Size.Width * 3 / 4, oriy))
                    ' Unlike cases 0 and 1, this maximum label is placed without xm and to the
                    ' right of orix2 by three quarters of its own width.
                    uneul.Le_graphics.DrawString(uneul.Ang1_Limit.ToString & "°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix + tailleang1.Width * 3 / 4 + orix2, oriy))
                    uneul.Le_graphics.DrawString("j1", uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF(orix + orix2 * 1 / 2, oriy))

                    uneul.Le_graphics.DrawString(" 0°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + uneul.Label_Size.Height / 2))
                    uneul.Le_graphics.DrawString(uneul.Ang2_Limit.ToString & "°", uneul.Ecriture_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + uneul.Label_Size.Height / 2 + oriy2))
                    uneul.Le_graphics.DrawString(" f", uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF(orix, oriy + oriy2 / 2))
                    If uneul.Pas_Ang0 < 0 Then
                        labelang1 = "j2 = S"
                    Else
                        labelang1 = "j2 = " + uneul.Val_Ang0.ToString + "°"
                    End If

            End Select

            tailleang2 = uneul.Le_graphics.MeasureString(labelang1, uneul.Ecriture_Symbol_Font)
            ' The fixed-angle caption is centred under the plot, 5 px below its bottom edge at ym
            ' + rayon*Ang2_Limit.
            uneul.Le_graphics.DrawString(labelang1, uneul.Ecriture_Symbol_Font, uneul.Ecriture_Brush, New PointF((uneul.xm + uneul.rayon * uneul.Ang1_Limit / 2) - tailleang2.Width / 2, uneul.ym + uneul.rayon * uneul.Ang2_Limit + 5))

            Dim iangle As Single

            'quadrillage
            For iangle = 0 To uneul.Ang1_Limit Step 15
                ' Ticks every 15° are drawn as short segments one degree (rayon pixels) long,
                ' above the top edge; Ang1_Limit 90 gives 7 ticks, from 0° to 90° inclusive.
                uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(uneul.xm + uneul.rayon * iangle, uneul.ym - uneul.rayon * 1), New Point(uneul.xm + uneul.rayon * iangle, uneul.ym))
            Next
            For iangle = 0 To uneul.Ang2_Limit Step 15
                ' The same 15° ticks run down the left edge, each extending rayon pixels to the
                ' left of xm.
                uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(uneul.xm - uneul.rayon * 1, uneul.ym + uneul.rayon * iangle), New Point(uneul.xm, uneul.ym + uneul.rayon * iangle))
            Next
            End Using

        Catch ex As Exception
            ' Any drawing error is reported in a message box and the remaining labels and ticks
            ' are skipped.
            MsgBox(" Error during plotting Ref. Syst.")
        End Try

    End Sub

    Private Sub Trace_Cases(ByRef uneul As Une_Euler_Section)
        'Trace les cases du graphique de la section ODF en fonction de la classe

        Using Repere_Pen1 As New Pen(uneul.Repere_Pen.Brush, uneul.Epaisseur_traits)

        Dim rect As New Rectangle

        rect.X = uneul.xm
        rect.Y = uneul.ym

        rect.Width = uneul.rayon * uneul.Ang1_Limit
        rect.Height = uneul.rayon * uneul.Ang2_Limit


        ' The frame covers exactly the plot area, so the cell drawing stays inside it.
        uneul.Le_graphics.DrawRectangle(Repere_Pen1, rect) 'pour éviter que ca dépasse
        ' The saved frame is recorded at origin (1, 1) with the plot's pixel size on the section,
        ' whatever xm and ym are.
        uneul.savXref = 1
        uneul.savYref = 1
        uneul.savWref = rect.Width
        uneul.savHref = rect.Height

        If uneul.Affiche_Grille Then
            rect.X = uneul.xm
            rect.Y = uneul.ym

            rect.Width = uneul.Ang1_Limit * uneul.rayon
            rect.Height = uneul.Ang2_Limit * uneul.rayon

            Repere_Pen1.Color = Color.Gray
            ' Quarter lines are gray and the two halves are black. With a 180 px square frame, the
            ' gray lines sit at 45 and 135 px and the black lines at 90 px; fractional positions
            ' are rounded when the Points are built.
            uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(rect.X, rect.Y + rect.Height / 4), New Point(rect.X + rect.Width, rect.Y + rect.Height / 4))
            uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(rect.X, rect.Y + (rect.Height * 3) / 4), New Point(rect.X + rect.Width, rect.Y + (rect.Height * 3) / 4))
            uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(rect.X + rect.Width / 4, rect.Y), New Point(rect.X + rect.Width / 4, rect.Y + rect.Height))
            uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(rect.X + (rect.Width * 3) / 4, rect.Y), New Point(rect.X + (rect.Width * 3) / 4, rect.Y + rect.Height))

            Repere_Pen1.Color = Color.Black
            uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(rect.X, rect.Y + rect.Height / 2), New Point(rect.X + rect.Width, rect.Y + rect.Height / 2))
            uneul.Le_graphics.DrawLine(Repere_Pen1, New Point(rect.X + rect.Width / 2, rect.Y), New Point(rect.X + rect.Width / 2, rect.Y + rect.Height))


        End If
        End Using

    End Sub

    Private Sub Trace_Domaine_Fond(ByRef uneul As Une_Euler_Section)
        'trace le domaine de fond = le domaine fondamental de Cristallo : triangles approximés pour le moment en pointillés
        Dim rect As New Rectangle

        ' Only cubic phases get boundary curves, and sections shown as S (negative Pas_Ang0) get
        ' none.
        If uneul.La_Phase.SystemCrist <> "Cubic" Then Exit Sub

        Dim blackdash As New Pen(Color.Black, 1)
        blackdash.DashStyle = Drawing2D.DashStyle.Dash

        If uneul.Pas_Ang0 < 0 Then Exit Sub

        Select Case uneul.Type_Coupe
            Case 0
                Try
                    rect.X = uneul.xm
                    rect.Y = uneul.ym

                    rect.Width = uneul.rayon * uneul.Ang1_Limit
                    rect.Height = uneul.rayon * uneul.Ang2_Limit
                    Dim deg_phi1, deg_phi2, rad_phi1, rad_phi2 As Single
                    deg_phi1 = uneul.Ang1_Limit
                    rad_phi1 = deg_phi1 * rad
                    deg_phi2 = uneul.Ang2_Limit
                    rad_phi2 = deg_phi2 * rad

                    Dim val_phi As Single
                    ' val_phi is compared with π/4 below, so values multiplied by rad are handled
                    ' here as radians.
                    val_phi = uneul.Val_Ang0 * rad
                    ' The curve psi(a) = acos(cos a / sqrt(1 + cos² a)) only spans 45° (a = 0) to
                    ' 90° (a = 90°), so a fixed Φ of 45° or less has no matching angle and nothing
                    ' is drawn.
                    If Not (val_phi > Math.PI / 4) Then 'le domaine de Cristallo est bien défini
                        Exit Sub
                    End If

                    Dim Ecart_min As Single = 1000000
                    Dim i As Integer
                    Dim x, valcalc_psi, val_psi As Single
                    val_psi = 0
                    'recherche du x (degré de phi1) correspondant approximativement à chaque degré de phi2
                    For i = 0 To 180 '0 à 180 degrés
                        x = Math.Cos((i / 2) * rad)
                        valcalc_psi = Math.Acos(x / Math.Sqrt(1 + x * x)) 'en radian degré de phi2 sup
                        If Math.Abs(valcalc_psi - val_phi) < Ecart_min Then
                            Ecart_min = Math.Abs(valcalc_psi - val_phi)
                            val_psi = (i / 2) * rad
                        End If
                    Next
                    ' Two horizontal lines are drawn, at val_psi and at its complement 90° −
                    ' val_psi. On a 180 px tall plot with Ang2_Limit 90, val_psi = 54.5° puts them
                    ' at ym+109 and ym+71.
                    uneul.Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + ((rect.Height * val_psi) / rad_phi2)), New Point(rect.X + rect.Width, rect.Y + ((rect.Height * val_psi) / rad_phi2)))
                    uneul.Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + ((rect.Height * (Math.PI / 2 - val_psi)) / rad_phi2)), New Point(rect.X + rect.Width, rect.Y + ((rect.Height * (Math.PI / 2 - val_psi)) / rad_phi2)))

                Catch ex As Exception
                End Try
            Case 1
                rect.X = uneul.xm
                rect.Y = uneul.ym

                rect.Width = uneul.rayon * uneul.Ang1_Limit
                rect.Height = uneul.rayon * uneul.Ang2_Limit
                Dim deg_phi1, deg_phi2, rad_phi1, rad_phi2 As Single
                Dim i As Integer
                deg_phi1 = uneul.Ang1_Limit
                rad_phi1 = deg_phi1 * rad
                deg_phi2 = uneul.Ang2_Limit
                rad_phi2 = deg_phi2 * rad
                Dim x1, x2, valcalc_psi_1, valcalc_psi_2, val_psi_1, val_psi_2 As Single
                ' Steps one pixel at a time and joins the values at i and i+1 into two curves,
                ' psi(t) and psi(90° − t), where t = rad_phi2*i/Height. This case has no Try, so
                ' an error propagates to the caller.
                For i = 0 To rect.Height - 1
                    x1 = Math.Cos(rad_phi2 * i / rect.Height)
                    x2 = Math.Cos(Math.PI / 2 - rad_phi2 * i / rect.Height)
                    valcalc_psi_1 = Math.Acos(x1 / Math.Sqrt(1 + x1 * x1)) 'en radian degré de phi2 sup
                    valcalc_psi_2 = Math.Acos(x2 / Math.Sqrt(1 + x2 * x2)) 'en radian degré phi2 inf
                    x1 = Math.Cos(rad_phi2 * (i + 1) / rect.Height)
                    x2 = Math.Cos(Math.PI / 2 - rad_phi2 * (i + 1) / rect.Height)
                    val_psi_1 = Math.Acos(x1 / Math.Sqrt(1 + x1 * x1)) 'en radian degré de phi2 sup
                    val_psi_2 = Math.Acos(x2 / Math.Sqrt(1 + x2 * x2)) 'en radian degré phi2 inf
                    ' Vertical positions here scale by rect.Width over rad_phi1, while the other
                    ' cases use rect.Height over rad_phi2.
                    uneul.Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X + i, rect.Y + ((rect.Width * valcalc_psi_2) / rad_phi1)), New Point(rect.X + i + 1, rect.Y + ((rect.Width * val_psi_2) / rad_phi1)))
                    uneul.Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X + i, rect.Y + ((rect.Width * valcalc_psi_1) / rad_phi1)), New Point(rect.X + i + 1, rect.Y + ((rect.Width * val_psi_1) / rad_phi1)))
                Next
            Case 2
                Try
                    rect.X = uneul.xm
                    rect.Y = uneul.ym

                    rect.Width = uneul.rayon * uneul.Ang1_Limit
                    rect.Height = uneul.rayon * uneul.Ang2_Limit
                    Dim deg_phi1, deg_phi2, rad_phi1, rad_phi2 As Single
                    deg_phi1 = uneul.Ang1_Limit
                    rad_phi1 = deg_phi1 * rad
                    deg_phi2 = uneul.Ang2_Limit
                    rad_phi2 = deg_phi2 * rad

                    Dim val_phi As Single
                    val_phi = uneul.Val_Ang0 * rad
                    ' For a fixed j2, the lines sit at psi(j2) and psi(90° − j2). For example, j2
                    ' = 0 gives 45° and 90°, which on a 180 px plot with Ang2_Limit 90 is ym+90
                    ' and the bottom edge; j2 = 45° puts both lines at about 54.7°.
                    Dim x As Single = Math.Cos(val_phi) 'domaine fondamental
                    Dim val1 As Single = Math.Acos(x / Math.Sqrt(1 + x * x)) 'en radian degré de phi2 sup
                    x = Math.Cos(Math.PI / 2 - val_phi) 'domaine fondamental
                    Dim val2 As Single = Math.Acos(x / Math.Sqrt(1 + x * x)) 'en radian degré phi2 inf

                    ' Errors in cases 0 and 2 are caught and ignored, so the curves are simply
                    ' left out.
                    uneul.Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + ((rect.Height * val1) / rad_phi2)), New Point(rect.X + rect.Width, rect.Y + ((rect.Height * val1) / rad_phi2)))
                    uneul.Le_graphics.DrawLine(Pens.OrangeRed, New Point(rect.X, rect.Y + ((rect.Height * val2) / rad_phi2)), New Point(rect.X + rect.Width, rect.Y + ((rect.Height * val2) / rad_phi2)))

                Catch ex As Exception
                End Try


        End Select

    End Sub

End Class

' Draws analysis overlays on the pattern display through the shared myGraphics surface: a centre
' crosshair, a circular mask, two annular bands, numbered angular sectors, a ring of CDF discs, a
' single ray and a numbered rectangle grid. Each routine reads its geometry from NumericUpDown
' controls given in pattern pixels. It turns them into screen coordinates by multiplying by
' Binning_X or Binning_Y and by ratio, then adds ledecY to every Y. The routines share the form's
' pens, which they never dispose. None of them clears myGraphics, so whatever is already on that
' surface stays underneath the overlay.
Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the centre crosshair, then the circular mask as an outline plus a translucent fill.
    ''' The crosshair has four 3 px arms running from 10 to 30 screen pixels out, which leaves a 20
    ''' px gap at the centre. Two 1 px lines cross that gap so the exact centre stays visible.
    ''' </summary>
    Private Sub dessine_cercle()
        ' Screen X is the pattern coordinate times Binning_X times ratio. For example, a centre of
        ' 100 with binning 2 and ratio 0.5 lands at 100.
        Dim X_pic As Integer = CInt(CSng(NuD_Centre_X.Value) * Binning_X * ratio)
        ' ledecY is added after scaling, so it is a vertical offset in screen pixels and is not
        ' affected by binning or zoom.
        Dim Y_pic As Integer = CInt(CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + ledecY)
        ' Arm lengths are fixed screen pixels, so the crosshair keeps the same size at any zoom.
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic, Y_pic - 30), New Point(X_pic, Y_pic - 10))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic, Y_pic + 10), New Point(X_pic, Y_pic + 30))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic - 30, Y_pic), New Point(X_pic - 10, Y_pic))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic + 10, Y_pic), New Point(X_pic + 30, Y_pic))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 1), New Point(X_pic, Y_pic - 30), New Point(X_pic, Y_pic + 30))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 1), New Point(X_pic - 30, Y_pic), New Point(X_pic + 30, Y_pic))

        ' The ellipse's bounding square has its top-left corner at centre minus radius and a side
        ' of 2 × radius. For example, centre (100,80), radius 10, binning 1, ratio 1 and ledecY 5
        ' give X 90, Y 75 and size 20.
        Dim draw_rect As New Rectangle

        'Cercle interieur : mask central
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - Nud_Mask_Circulaire.Value) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - Nud_Mask_Circulaire.Value) * Binning_Y * ratio + ledecY)
        ' The size uses Binning_X for both axes, so the mask always stays a circle even when
        ' Binning_Y differs. Only the Y position uses Binning_Y.
        draw_rect.Height = CInt(CSng(2 * Nud_Mask_Circulaire.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_circ, draw_rect)

        ' An alpha of 64 out of 255 gives roughly a quarter-opaque orange-red fill, so the pattern
        ' still shows through the mask.
        Dim semi_opaque_brush As New SolidBrush(Color.FromArgb(64, 255, 69, 0))
        myGraphics.FillEllipse(semi_opaque_brush, draw_rect)
    End Sub

    ''' <summary>
    ''' Draws the crosshair and two annuli. Each annulus is drawn as two outline circles plus a
    ''' translucent band between them. The first pair of radii uses myPen_anal_HAADF and a violet
    ''' band; the second pair uses myPen_anal and a blue band.
    ''' </summary>
    Private Sub dessine_anneaux()
        'centre
        Dim X_pic As Integer = CInt(CSng(NuD_Centre_X.Value) * Binning_X * ratio)
        Dim Y_pic As Integer = CInt(CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + ledecY)
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic, Y_pic - 30), New Point(X_pic, Y_pic - 10))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic, Y_pic + 10), New Point(X_pic, Y_pic + 30))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic - 30, Y_pic), New Point(X_pic - 10, Y_pic))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 3), New Point(X_pic + 10, Y_pic), New Point(X_pic + 30, Y_pic))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 1), New Point(X_pic, Y_pic - 30), New Point(X_pic, Y_pic + 30))
        myGraphics.DrawLine(New Pen(Brushes.Gold, 1), New Point(X_pic - 30, Y_pic), New Point(X_pic + 30, Y_pic))

        'anneaux
        Dim draw_rect As New Rectangle
        ' A new Pen is created for each band because the band width differs between the two
        ' annuli.
        Dim semi_opaque_pen As Pen
        'Cercle interieur - HAADF
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - NuD_Annulaire_R_int.Value) * Binning_X * ratio)
        ' Outline circles follow the same corner-and-side rule as the mask in dessine_cercle, with
        ' side 2 × radius scaled by Binning_X.
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_int.Value) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * NuD_Annulaire_R_int.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_anal_HAADF, draw_rect)
        'Cercle exterieur - HAADF
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - NuD_Annulaire_R_Ext.Value) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_Ext.Value) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * NuD_Annulaire_R_Ext.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_anal_HAADF, draw_rect)

        'anneau HAADF avec ellipse epaisse
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - ((NuD_Annulaire_R_Ext.Value + NuD_Annulaire_R_int.Value) / 2)) * Binning_X * ratio)
        ' This band ellipse is placed on the mean of the inner and outer radii rather than on
        ' either edge.
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - ((NuD_Annulaire_R_Ext.Value + NuD_Annulaire_R_int.Value) / 2)) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * ((NuD_Annulaire_R_Ext.Value + NuD_Annulaire_R_int.Value) / 2)) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        ' The pen width equals the band thickness. GDI+ centres a stroke on its path, so drawing
        ' the mid-radius ellipse with this pen covers exactly the ring from R_int to R_ext. For
        ' example, radii 20 and 40 give a mid radius of 30 and a width of 20, which spans 20 to
        ' 40.
        semi_opaque_pen = New Pen(Color.FromArgb(64, 138, 43, 226), CSng(NuD_Annulaire_R_Ext.Value - NuD_Annulaire_R_int.Value) * Binning_X * ratio)
        myGraphics.DrawEllipse(semi_opaque_pen, draw_rect)

        'Cercle interieur - Conventionnel
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - NuD_Annulaire_R_HAADF_int.Value) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_HAADF_int.Value) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * NuD_Annulaire_R_HAADF_int.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_anal, draw_rect)

        'Cercle exterieur - Conventionnel
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - NuD_Annulaire_R_HAADF_Ext.Value) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_HAADF_Ext.Value) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * NuD_Annulaire_R_HAADF_Ext.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_anal, draw_rect)

        'anneau Conventionnel avec ellipse epaisse
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - ((NuD_Annulaire_R_HAADF_Ext.Value + NuD_Annulaire_R_HAADF_int.Value) / 2)) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - ((NuD_Annulaire_R_HAADF_Ext.Value + NuD_Annulaire_R_HAADF_int.Value) / 2)) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * ((NuD_Annulaire_R_HAADF_Ext.Value + NuD_Annulaire_R_HAADF_int.Value) / 2)) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        ' Same mid-radius technique for the second annulus, using a quarter-opaque blue.
        semi_opaque_pen = New Pen(Color.FromArgb(64, 30, 144, 255), CSng(NuD_Annulaire_R_HAADF_Ext.Value - NuD_Annulaire_R_HAADF_int.Value) * Binning_X * ratio)
        myGraphics.DrawEllipse(semi_opaque_pen, draw_rect)


    End Sub

    ''' <summary>
    ''' Mode d'affichage particulier : les secteurs angulaires
    ''' </summary>
    Private Sub dessine_secteur()
        ' Sector count. When it is 0, the loop body never runs, so only the crosshair and the two
        ' boundary circles are drawn.
        Dim Nombre_de_secteur As Integer = CType(NUD_Secteur.Value, Integer)
        Dim angle As Single
        Dim dessin_X_segment As Single
        Dim dessin_Y_segment As Single
        Dim dessin_X_segment2 As Single
        Dim dessin_Y_segment2 As Single
        Dim dessin_X_debut As Single
        Dim dessin_Y_debut As Single
        Dim dessin_X_segment3 As Single
        Dim dessin_Y_segment3 As Single
        Dim draw_rect As New Rectangle
        For i As Integer = 1 To Nombre_de_secteur
            ' Start angle of sector i in radians. For example, 4 sectors start at 0, π/2, π and
            ' 3π/2. Screen Y points down, so increasing angles go clockwise on screen.
            angle = (i - 1) * 2 * Math.PI / Nombre_de_secteur
            ' Every sector shares one bounding square at the mid radius, so each arc can be
            ' stroked as a thick band, as in dessine_anneaux.
            draw_rect.X = CInt(CSng(NuD_Centre_X.Value - ((NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2)) * Binning_X * ratio)
            draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - ((NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2)) * Binning_Y * ratio + ledecY)
            draw_rect.Height = CInt(CSng(2 * ((NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2)) * Binning_X * ratio)
            draw_rect.Width = draw_rect.Height

            ' The jet colour is kept only when i is above 12. For sectors 1 to 12, the Select Case
            ' below replaces it with the fixed palette entry at index i − 1.
            Dim couleur As Color = Public_Functions.jetcolorbar(1, Nombre_de_secteur, i)
            Dim Autre_colorbar(11) As Color
            Autre_colorbar(0) = Color.FromArgb(255, 255, 0, 0)
            Autre_colorbar(1) = Color.FromArgb(255, 0, 255, 0)
            Autre_colorbar(2) = Color.FromArgb(255, 0, 0, 255)
            Autre_colorbar(3) = Color.FromArgb(255, 128, 0, 128)
            Autre_colorbar(4) = Color.FromArgb(255, 128, 128, 0)
            Autre_colorbar(5) = Color.FromArgb(255, 0, 128, 128)
            Autre_colorbar(6) = Color.FromArgb(255, 85, 0, 170)
            Autre_colorbar(7) = Color.FromArgb(255, 170, 85, 0)
            Autre_colorbar(8) = Color.FromArgb(255, 0, 170, 85)
            Autre_colorbar(9) = Color.FromArgb(255, 51, 102, 102)
            Autre_colorbar(10) = Color.FromArgb(255, 102, 102, 51)
            Autre_colorbar(11) = Color.FromArgb(255, 102, 51, 102)
            Select Case i
                Case 1
                    couleur = Autre_colorbar(0)
                Case 2
                    couleur = Autre_colorbar(1)
                Case 3
                    couleur = Autre_colorbar(2)
                Case 4
                    couleur = Autre_colorbar(3)
                Case 5
                    couleur = Autre_colorbar(4)
                Case 6
                    couleur = Autre_colorbar(5)
                Case 7
                    couleur = Autre_colorbar(6)
                Case 8
                    couleur = Autre_colorbar(7)
                Case 9
                    couleur = Autre_colorbar(8)
                Case 10
                    couleur = Autre_colorbar(9)
                Case 11
                    couleur = Autre_colorbar(10)
                Case 12
                    couleur = Autre_colorbar(11)

            End Select
            ' The pen width is the ring thickness in screen pixels, so the arc fills the area
            ' between the inner and outer radii.
            Dim semi_opaque_pen As New Pen(Color.FromArgb(64, CInt(couleur.R), CInt(couleur.G), CInt(couleur.B)), CSng(NUD_Rext_Sect.Value - NUD_Rint_Sect.Value) * Binning_X * ratio)
            ' An arc is drawn only for sectors whose zero-based index (i − 1) is among ListView1's
            ' checked indices, and then at alpha 96. Unchecked sectors get a label and a divider
            ' but no fill.
            For k As Integer = 0 To ListView1.CheckedIndices.Count - 1
                If i - 1 = ListView1.CheckedIndices(k) Then
                    semi_opaque_pen.Color = Color.FromArgb(96, CInt(couleur.R), CInt(couleur.G), CInt(couleur.B))
                    ' DrawArc takes degrees, hence the conversion. The sweep of 360/N makes
                    ' adjacent checked sectors touch without overlapping.
                    myGraphics.DrawArc(semi_opaque_pen, draw_rect, CSng(angle * 180 / Math.PI), CSng(360 / Nombre_de_secteur))
                End If
            Next k
            ' The pen is disposed on every pass because a new one is built per sector.
            semi_opaque_pen.Dispose()
            ' Moving on by half a sector puts the label at the sector's mid-angle on the mid
            ' radius. For example, with N = 4 and i = 1 the label sits at 45°.
            angle += Math.PI / Nombre_de_secteur
            dessin_X_segment = CSng(((NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2) * Binning_X * ratio * Math.Cos(angle))
            ' The offset is scaled by Binning_X on both axes to match the circles drawn with
            ' Binning_X sizes. The centre itself uses Binning_Y.
            dessin_Y_segment = CSng(((NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2) * Binning_X * ratio * Math.Sin(angle))
            dessin_X_segment3 = CSng(NuD_Centre_X.Value) * Binning_X * ratio + dessin_X_segment
            dessin_Y_segment3 = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + dessin_Y_segment + ledecY
            Using label_font As New Font("Arial", 12, FontStyle.Bold)
                Dim mySizeF As SizeF = myGraphics.MeasureString(i.ToString, label_font)
                ' Subtracting half the measured text size centres the number on the computed point
                ' rather than placing its top-left corner there.
                myGraphics.DrawString(i.ToString, label_font, Brushes.Yellow, New Point(CInt(dessin_X_segment3 - (mySizeF.Width / 2)), CInt(dessin_Y_segment3 - (mySizeF.Height / 2))))
            End Using
            ' Resets to the sector's start angle so the divider is drawn along the sector's
            ' leading edge, after the mid-angle was used for the label.
            angle = (i - 1) * 2 * Math.PI / Nombre_de_secteur
            dessin_X_segment2 = CSng((NUD_Rint_Sect.Value) * Binning_X * ratio * Math.Cos(angle))
            dessin_Y_segment2 = CSng((NUD_Rint_Sect.Value) * Binning_X * ratio * Math.Sin(angle))
            dessin_X_segment = CSng((NUD_Rext_Sect.Value) * Binning_X * ratio * Math.Cos(angle))
            dessin_Y_segment = CSng((NUD_Rext_Sect.Value) * Binning_X * ratio * Math.Sin(angle))
            dessin_X_debut = CSng(NuD_Centre_X.Value) * Binning_X * ratio + dessin_X_segment2
            dessin_Y_debut = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + dessin_Y_segment2 + ledecY
            dessin_X_segment3 = CSng(NuD_Centre_X.Value) * Binning_X * ratio + dessin_X_segment
            dessin_Y_segment3 = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + dessin_Y_segment + ledecY
            ' The divider runs from the inner radius to the outer radius, leaving the inside of
            ' the inner circle clear.
            myGraphics.DrawLine(myPen_secteur, New Point(CInt(dessin_X_debut), CInt(dessin_Y_debut)), New Point(CInt(dessin_X_segment3), CInt(dessin_Y_segment3)))
        Next i
        ' The crosshair is drawn after the sectors so it appears on top of the arcs. Its pens live
        ' in a Using block and are disposed at the end of it.
        Dim X_pic As Integer = CInt(CSng(NuD_Centre_X.Value) * Binning_X * ratio)
        Dim Y_pic As Integer = CInt(CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + ledecY)
        Using pen_epais As New Pen(Brushes.Yellow, 3), pen_fin As New Pen(Brushes.Yellow, 1)
            myGraphics.DrawLine(pen_epais, New Point(X_pic, Y_pic - 30), New Point(X_pic, Y_pic - 10))
            myGraphics.DrawLine(pen_epais, New Point(X_pic, Y_pic + 10), New Point(X_pic, Y_pic + 30))
            myGraphics.DrawLine(pen_epais, New Point(X_pic - 30, Y_pic), New Point(X_pic - 10, Y_pic))
            myGraphics.DrawLine(pen_epais, New Point(X_pic + 10, Y_pic), New Point(X_pic + 30, Y_pic))
            myGraphics.DrawLine(pen_fin, New Point(X_pic, Y_pic - 30), New Point(X_pic, Y_pic + 30))
            myGraphics.DrawLine(pen_fin, New Point(X_pic - 30, Y_pic), New Point(X_pic + 30, Y_pic))
        End Using

        ' Inner and outer boundary circles of the sector ring, drawn last so their outlines sit
        ' above the translucent arcs.
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - NUD_Rint_Sect.Value) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - NUD_Rint_Sect.Value) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * NUD_Rint_Sect.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_secteur, draw_rect)
        draw_rect.X = CInt(CSng(NuD_Centre_X.Value - NUD_Rext_Sect.Value) * Binning_X * ratio)
        draw_rect.Y = CInt(CSng(NuD_Centre_Y.Value - NUD_Rext_Sect.Value) * Binning_Y * ratio + ledecY)
        draw_rect.Height = CInt(CSng(2 * NUD_Rext_Sect.Value) * Binning_X * ratio)
        draw_rect.Width = draw_rect.Height
        myGraphics.DrawEllipse(myPen_secteur, draw_rect)
    End Sub
    ''' <summary>
    ''' Draws a ring of CDF discs around the pattern centre. The discs sit NUD_CDF_R pattern pixels
    ''' from the centre, each has radius NUD_CDF_App, and they are spaced NUD_CDF_Step degrees
    ''' apart. Each disc is outlined in hot pink and filled with a translucent colour taken from the
    ''' colorbar_patternanal settings.
    ''' </summary>
    Private Sub dessine_CDF()

        Dim rayon_plage As Single = CSng(NUD_CDF_R.Value)
        Dim rayon_plage_CDF As Single = CSng(NUD_CDF_App.Value)
        Dim pas_angle As Single = CSng(NUD_CDF_Step.Value)
        Dim angle As Single
        Dim X_centre As Single = CSng(NuD_Centre_X.Value)
        Dim Y_centre As Single = CSng(NuD_Centre_Y.Value)
        Dim X_plage As Single
        Dim Y_plage As Single
        Dim Nombre_de_plage_CDF As Integer
        Dim draw_rect As New Rectangle
        Dim myPen_circle As New Pen(Color.HotPink, 3)
        Dim myBrush_circle As New SolidBrush(Color.FromArgb(96, 255, 105, 180))
        ' The colours and their interval bounds both come from the same Get_Colorbars_Structure
        ' call arguments. Map_colorbar then uses them to pick a colour for disc index i within the
        ' range 1 to the disc count.
        Dim couleurs() As Color = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_patternanal.name, ModulepublicDeclarations.colorbar_patternanal.Reverse, ModulepublicDeclarations.colorbar_patternanal.custom_color1, ModulepublicDeclarations.colorbar_patternanal.custom_color2, ModulepublicDeclarations.colorbar_patternanal.mono_color, ModulepublicDeclarations.colorbar_patternanal.progression_type).couleurs
        Dim intervals() As Single = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_patternanal.name, ModulepublicDeclarations.colorbar_patternanal.Reverse, ModulepublicDeclarations.colorbar_patternanal.custom_color1, ModulepublicDeclarations.colorbar_patternanal.custom_color2, ModulepublicDeclarations.colorbar_patternanal.mono_color, ModulepublicDeclarations.colorbar_patternanal.progression_type).intervals
        ' The disc count is 360 divided by the step, rounded to an integer. A step of 30 gives 12
        ' discs at 0°, 30° … 330°. A step of 7 gives 51.43, which rounds to 51 discs, the last one
        ' at 350°.
        Nombre_de_plage_CDF = CType(360 / NUD_CDF_Step.Value, Integer)
        For i As Integer = 1 To Nombre_de_plage_CDF
            ' Disposes the previous brush before building this disc's brush. On the first pass
            ' this releases the initial hot-pink brush, which is never used for a fill.
            myBrush_circle.Dispose()
            Dim couleur_plage As Color = Map_colorbar(1, Nombre_de_plage_CDF, i, couleurs, intervals, ModulepublicDeclarations.colorbar_patternanal.progression_type)
            myBrush_circle = New SolidBrush(Color.FromArgb(96, CInt(couleur_plage.R), CInt(couleur_plage.G), CInt(couleur_plage.B)))
            ' The step is in degrees; multiplying by rad gives the angle that Math.Cos and
            ' Math.Sin are called with.
            angle = (i - 1) * pas_angle * rad
            ' The offsets are subtracted, so the first disc (angle 0) lies to the left of the
            ' centre and angles grow toward the top. For example, centre (100,100) with radius 20
            ' puts disc 1 at (80,100). Positions stay in pattern pixels until they are scaled
            ' below.
            X_plage = CSng(X_centre - rayon_plage * Math.Cos(angle))
            Y_plage = CSng(Y_centre - rayon_plage * Math.Sin(angle))

            ' Scaling and the ledecY offset are applied only once the disc centre is known in
            ' pattern pixels.
            draw_rect.X = CInt((X_plage - rayon_plage_CDF) * Binning_X * ratio)
            draw_rect.Y = CInt((Y_plage - rayon_plage_CDF) * Binning_Y * ratio + ledecY)
            draw_rect.Height = CInt(2 * rayon_plage_CDF * Binning_X * ratio)
            draw_rect.Width = draw_rect.Height
            ' The outline is drawn first and the translucent fill second, so the fill tints the
            ' inside of the pink stroke.
            myGraphics.DrawEllipse(myPen_circle, draw_rect)
            myGraphics.FillEllipse(myBrush_circle, draw_rect)


        Next
        ' Releases the last brush created in the loop and the local pen.
        myBrush_circle.Dispose()
        myPen_circle.Dispose()

    End Sub
    ''' <summary>
    ''' draw one ray for CC
    ''' </summary>
    Private Sub dessine_une_ray()
        ' The band width is NUD_ray_thickness in screen pixels and is not multiplied by binning or
        ' ratio, so its apparent thickness does not change with zoom.
        Dim myPen_ray As New Pen(Color.FromArgb(96, Color.SpringGreen), CSng(NUD_ray_thickness.Value))
        Dim myPen_line As New Pen(Color.FromArgb(255, Color.SpringGreen), 1)
        Dim start_point As New Point
        start_point.X = CInt(CSng(NUD_trim_X1_CC.Value) * Binning_X * ratio)
        start_point.Y = CInt(CSng(NUD_trim_Y1_CC.Value) * Binning_Y * ratio + ledecY)
        Dim end_point As New Point
        end_point.X = CInt(CSng(NUD_trim_X2_CC.Value) * Binning_X * ratio)
        end_point.Y = CInt(CSng(NUD_trim_Y2_CC.Value) * Binning_Y * ratio + ledecY)
        myGraphics.DrawLine(myPen_ray, start_point, end_point)

        start_point.X = CInt(CSng(NUD_trim_X1_CC.Value) * Binning_X * ratio)
        start_point.Y = CInt(CSng(NUD_trim_Y1_CC.Value) * Binning_Y * ratio + ledecY)
        end_point.X = CInt(CSng(NUD_trim_X2_CC.Value) * Binning_X * ratio)
        end_point.Y = CInt(CSng(NUD_trim_Y2_CC.Value) * Binning_Y * ratio + ledecY)
        ' The opaque 1 px line is drawn second, along the same endpoints, so the ray's exact path
        ' stays visible over the translucent band.
        myGraphics.DrawLine(myPen_line, start_point, end_point)

    End Sub

    ''' <summary>
    ''' Draw Each rectangle as inside the ROI of the Whole image
    ''' </summary>
    Private Sub dessine_rectangle()
        ' Overlays a numbered grid on PatternImage.Image. Depending on the two check boxes, it
        ' draws an N × N grid, N horizontal bands or N vertical strips. Sizes come straight from
        ' the image's pixel dimensions, without the Binning or ratio factors used by the other
        ' overlays.
        Dim delta_X As Single, delta_Y As Single             'Valeur de l'offset / au declage du au crop et/ou au ROI
        delta_X = 0
        delta_Y = ledecY
        ' N is the number of divisions per axis. The loops below run from 0 to N inclusive, so N +
        ' 1 lines are drawn, including both outer edges.
        Dim nb_rectangle_sqrt As Integer = CInt(NuD_Rectangle.Value)
        Dim X_width As Single
        Dim y_width As Single
        Dim label_font As New Font("Arial", 16, FontStyle.Bold)

        ' The full grid is drawn only when both boxes are unchecked. If both are checked, the
        ' horizontal and vertical blocks below both run and no grid labels are written.
        If CB_rect_horizontal_only.Checked = False And CB_rect_vertical_only.Checked = False Then
            ' Cell size is the image size divided by N. For example, a 512 px wide image with N =
            ' 4 gives columns 128 px wide.
            X_width = CSng(PatternImage.Image.Width / nb_rectangle_sqrt)
            y_width = CSng(PatternImage.Image.Height / nb_rectangle_sqrt)
            For i As Integer = 0 To nb_rectangle_sqrt
                myGraphics.DrawLine(myPen_rect, i * X_width - delta_X, delta_Y, (i * X_width - delta_X), PatternImage.Image.Height + delta_Y)
                myGraphics.DrawLine(myPen_rect, 0 - delta_X, (i) * y_width + delta_Y, PatternImage.Image.Width - delta_X, (i) * y_width + delta_Y)
                ' The last line (i = N) is the far edge, so it has no cell after it to label.
                If i < nb_rectangle_sqrt Then
                    For j As Integer = 0 To nb_rectangle_sqrt - 1
                        Dim mySizeF As SizeF = myGraphics.MeasureString((j * nb_rectangle_sqrt + i + 1).ToString, label_font)
                        ' Cells are numbered row by row, as j × N + i + 1. For example, with N = 3
                        ' the cell in column 1, row 2 is number 8. Each label is centred in its
                        ' cell using its measured size.
                        myGraphics.DrawString((j * nb_rectangle_sqrt + i + 1).ToString, label_font, Brushes.GreenYellow, New Point(CInt(i * X_width - delta_X + X_width / 2 - mySizeF.Width / 2), CInt(j * y_width + delta_Y + y_width / 2 - mySizeF.Height / 2)))
                    Next j
                End If
            Next i
        End If
        If CB_rect_horizontal_only.Checked Then
            y_width = CSng(PatternImage.Image.Height / nb_rectangle_sqrt)
            For i As Integer = 0 To nb_rectangle_sqrt
                myGraphics.DrawLine(myPen_rect, 0 - delta_X, (i) * y_width + delta_Y, PatternImage.Image.Width - delta_X, (i) * y_width + delta_Y)
                If i < nb_rectangle_sqrt Then
                    Dim mySizeF As SizeF = myGraphics.MeasureString((i + 1).ToString, label_font)
                    ' Each band's number is centred horizontally on the image and vertically
                    ' within its band.
                    myGraphics.DrawString((i + 1).ToString, label_font, Brushes.GreenYellow, New Point(CInt(PatternImage.Image.Width / 2 - delta_X - mySizeF.Width / 2), CInt(i * y_width + delta_Y + y_width / 2 - mySizeF.Height / 2)))
                End If
            Next i
            ' Frames the whole image area. delta_X is always 0 here, so the frame starts at the
            ' left edge.
            myGraphics.DrawRectangle(myPen_rect, 0 - delta_X, delta_Y, PatternImage.Image.Width - delta_X, CSng(PatternImage.Image.Height))
        End If
        If CB_rect_vertical_only.Checked Then
            X_width = CSng(PatternImage.Image.Width / nb_rectangle_sqrt)
            For i As Integer = 0 To nb_rectangle_sqrt
                myGraphics.DrawLine(myPen_rect, i * X_width - delta_X, delta_Y, (i * X_width - delta_X), PatternImage.Image.Height + delta_Y)
                If i < nb_rectangle_sqrt Then
                    Dim mysizeF As SizeF = myGraphics.MeasureString((i + 1).ToString, label_font)
                    ' Each strip's number is centred within its strip and vertically on the image.
                    myGraphics.DrawString((i + 1).ToString, label_font, Brushes.GreenYellow, New Point(CInt(i * X_width - delta_X + X_width / 2 - mysizeF.Width / 2), CInt(delta_Y + PatternImage.Image.Height / 2 - mysizeF.Height / 2)))
                End If
            Next
            myGraphics.DrawRectangle(myPen_rect, 0 - delta_X, delta_Y, PatternImage.Image.Width - delta_X, CSng(PatternImage.Image.Height))

        End If
        ' The font is disposed manually because it is not in a Using block; the grid pen
        ' myPen_rect belongs to the form and is left alone.
        label_font.Dispose()
    End Sub

End Class

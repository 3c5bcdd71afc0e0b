' Draws measurement overlays for the Orange form onto the shared myGraphics surface: a filled
' disc, two pairs of annular bands, numbered equal sectors, a ring of small discs, a square grid,
' and user-defined arc sectors read from DataGridView2. Every routine converts image coordinates
' to screen pixels the same way: multiply by Binning_X (or Binning_Y for vertical position) and
' ratio, then add ledecY to vertical positions. Each shape is centred on
' NuD_Centre_X/NuD_Centre_Y, and most routines also draw the blue crosshair there. The
' custom-sector routine also fills the per-sector arrays (leXck, lerayk, and so on) and
' Nb_Secteur_C as it draws.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    'Autre variable 

    Private Sub dessine_cercle()
        Dim posx As Integer
        Dim posy As Integer
        Dim centreX As Integer
        Dim centreY As Integer

        ' Converts the centre from image units to pixels. Assigning to an Integer rounds to the
        ' nearest whole pixel. ledecY shifts only the vertical position.
        posx = NuD_Centre_X.Value * Binning_X * ratio
        posy = NuD_Centre_Y.Value * Binning_Y * ratio + ledecY

        ' Draws the centre crosshair: four thick 20-pixel arms start 10 pixels from the centre and
        ' leave a gap around it. Two thin 60-pixel lines cross through the gap. The Using block
        ' disposes both pens afterwards.
        Using penEpais As New Pen(Brushes.DodgerBlue, 3), penFin As New Pen(Brushes.DodgerBlue, 1)
            myGraphics.DrawLine(penEpais, New Point(posx, posy - 30), New Point(posx, posy - 10))
            myGraphics.DrawLine(penEpais, New Point(posx, posy + 10), New Point(posx, posy + 30))
            myGraphics.DrawLine(penEpais, New Point(posx - 30, posy), New Point(posx - 10, posy))
            myGraphics.DrawLine(penEpais, New Point(posx + 10, posy), New Point(posx + 30, posy))

            myGraphics.DrawLine(penFin, New Point(posx, posy - 30), New Point(posx, posy + 30))
            myGraphics.DrawLine(penFin, New Point(posx - 30, posy), New Point(posx + 30, posy))
        End Using

        Dim rect As New Rectangle
        Dim hauteur, largeur As Integer
        ' Gives the bounding box of the disc: its top-left corner is the centre minus the radius,
        ' in image units, then scaled. Rectangle fields are integers, so each scaled value is
        ' rounded.
        rect.X = CSng(NuD_Centre_X.Value - Nud_Mask_Circulaire.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - Nud_Mask_Circulaire.Value) * Binning_Y * ratio + ledecY

        ' The diameter is scaled by Binning_X for both width and height, so the shape stays a true
        ' circle even when Binning_Y differs. Example: radius 10, Binning_X 2, ratio 0.5 gives a
        ' 20-pixel square.
        rect.Height = CSng(2 * Nud_Mask_Circulaire.Value) * Binning_X * ratio
        rect.Width = rect.Height
        myGraphics.DrawEllipse(myPen_circ, rect) 'Dessin du cercle
        'Remplissage du cercle
        Dim myBrush As New System.Drawing.SolidBrush(Color.FromArgb(64, 255, 69, 0))
        ' The fill uses alpha 64, so the image under the disc stays visible. The outline drawn
        ' just before sits under the tint.
        myGraphics.FillEllipse(myBrush, rect)
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws two annuli, each marked by an inner and an outer outline plus a translucent band,
    ''' followed by the centre crosshair. Each outline repeats the circle-to-rectangle conversion
    ''' used for the disc.
    ''' </summary>
    Private Sub dessine_anneaux()
        Dim posx As Integer
        Dim posy As Integer
        Dim centreX As Integer
        Dim centreY As Integer

        posx = NuD_Centre_X.Value * Binning_X * ratio
        posy = NuD_Centre_Y.Value * Binning_Y * ratio + ledecY

        Using penEpais As New Pen(Brushes.DodgerBlue, 3), penFin As New Pen(Brushes.DodgerBlue, 1)
            myGraphics.DrawLine(penEpais, New Point(posx, posy - 30), New Point(posx, posy - 10))
            myGraphics.DrawLine(penEpais, New Point(posx, posy + 10), New Point(posx, posy + 30))
            myGraphics.DrawLine(penEpais, New Point(posx - 30, posy), New Point(posx - 10, posy))
            myGraphics.DrawLine(penEpais, New Point(posx + 10, posy), New Point(posx + 30, posy))

            myGraphics.DrawLine(penFin, New Point(posx, posy - 30), New Point(posx, posy + 30))
            myGraphics.DrawLine(penFin, New Point(posx - 30, posy), New Point(posx + 30, posy))
        End Using

        Dim rect As New Rectangle

        'Dessin
        rect.X = CSng(NuD_Centre_X.Value - NuD_Annulaire_R_int.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_int.Value) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * NuD_Annulaire_R_int.Value) * Binning_X * ratio
        rect.Width = rect.Height
        ' The NuD_Annulaire_R_int/R_Ext pair is outlined with myPen_anal_HAADF, while the HAADF
        ' radius pair further down is outlined with myPen_anal.
        myGraphics.DrawEllipse(myPen_anal_HAADF, rect) ' superieur
        rect.X = CSng(NuD_Centre_X.Value - NuD_Annulaire_R_Ext.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_Ext.Value) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * NuD_Annulaire_R_Ext.Value) * Binning_X * ratio
        rect.Width = rect.Height
        myGraphics.DrawEllipse(myPen_anal_HAADF, rect) ' inferieur

        ' The band is drawn as one circle at the mean radius, with a pen as wide as the ring. The
        ' pen is centred on the path, so the stroke covers exactly the space from the inner radius
        ' to the outer one. Example: inner 20, outer 60 gives a circle of radius 40 and a stroke
        ' 40 wide, which covers 20 to 60.
        rect.X = CSng(NuD_Centre_X.Value - (NuD_Annulaire_R_Ext.Value + NuD_Annulaire_R_int.Value) / 2) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - (NuD_Annulaire_R_Ext.Value + NuD_Annulaire_R_int.Value) / 2) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * ((NuD_Annulaire_R_Ext.Value + NuD_Annulaire_R_int.Value) / 2)) * Binning_X * ratio
        rect.Width = rect.Height
        Dim brush As Drawing.Pen

        ' The alpha of 64 keeps the violet band translucent. The pen width follows the same
        ' Binning_X * ratio scale as the radii.
        brush = New Drawing.Pen(Color.FromArgb(64, 138, 43, 226), CSng(NuD_Annulaire_R_Ext.Value - NuD_Annulaire_R_int.Value) * Binning_X * ratio)
        myGraphics.DrawEllipse(brush, rect)
        brush.Dispose()

        ' The second annulus repeats the same steps with the NuD_Annulaire_R_HAADF_int/Ext radii:
        ' two outlines, then a mid-radius band.
        rect.X = CSng(NuD_Centre_X.Value - NuD_Annulaire_R_HAADF_int.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_HAADF_int.Value) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * NuD_Annulaire_R_HAADF_int.Value) * Binning_X * ratio
        rect.Width = rect.Height

        myGraphics.DrawEllipse(myPen_anal, rect)

        rect.X = CSng(NuD_Centre_X.Value - NuD_Annulaire_R_HAADF_Ext.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - NuD_Annulaire_R_HAADF_Ext.Value) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * NuD_Annulaire_R_HAADF_Ext.Value) * Binning_X * ratio
        rect.Width = rect.Height

        myGraphics.DrawEllipse(myPen_anal, rect)

        rect.X = CSng(NuD_Centre_X.Value - (NuD_Annulaire_R_HAADF_Ext.Value + NuD_Annulaire_R_HAADF_int.Value) / 2) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - (NuD_Annulaire_R_HAADF_Ext.Value + NuD_Annulaire_R_HAADF_int.Value) / 2) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * ((NuD_Annulaire_R_HAADF_Ext.Value + NuD_Annulaire_R_HAADF_int.Value) / 2)) * Binning_X * ratio
        rect.Width = rect.Height
        Dim brush2 As Drawing.Pen
        ' The blue band uses the same mid-radius and ring-width construction as the violet band
        ' above.
        brush2 = New Drawing.Pen(Color.FromArgb(64, 30, 144, 255), CSng(NuD_Annulaire_R_HAADF_Ext.Value - NuD_Annulaire_R_HAADF_int.Value) * Binning_X * ratio)
        myGraphics.DrawEllipse(brush2, rect)
        brush2.Dispose()
    End Sub

    ''' <summary>
    ''' Splits the ring between NUD_Rint_Sect and NUD_Rext_Sect into nbc equal sectors. For each
    ''' sector it draws the arc if that sector is enabled, a number at its middle, and a yellow
    ''' boundary line at its start. The inner and outer outlines and the crosshair are drawn once
    ''' after the loop.
    ''' </summary>
    Private Sub dessine_secteur()
        Dim Angle As Single
        Dim lex, ley, lex1, ley1, lexr, leyr, leXt, leyt As Single
        Dim rect As New Rectangle
        Dim hauteur, largeur, nbc As Integer
        nbc = NUD_Secteur.Value
        ' With zero sectors the loop does not run, and only the crosshair and the two ring
        ' outlines are drawn.
        For ii = 1 To nbc


            ' The start angle of sector ii, in radians. Sector 1 starts at angle 0, pointing right
            ' of the centre. Example: nbc 4 gives 0, π/2, π and 3π/2.
            Angle = (ii - 1) * 2 * Math.PI / nbc
            rect.X = CSng(NuD_Centre_X.Value - (NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2) * Binning_X * ratio
            rect.Y = CSng(NuD_Centre_Y.Value - (NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2) * Binning_Y * ratio + ledecY
            ' The rectangle encloses the mid-radius circle, so the wide pen below covers the whole
            ' ring, as in the annulus bands.
            rect.Height = CSng(2 * ((NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2)) * Binning_X * ratio
            rect.Width = rect.Height




            ' The colour from jetcolorbar is overwritten for sectors 1 to 12, which all become
            ' yellow. A sector numbered above 12 keeps the jetcolorbar colour.
            Dim couleur As Color = Public_Functions.jetcolorbar(1, nbc, ii)

            ' tableau couleur a remplir 

            Dim arraycouleur(11) As Color


            arraycouleur(0) = Color.Yellow
            arraycouleur(1) = Color.Yellow
            arraycouleur(2) = Color.Yellow
            arraycouleur(3) = Color.Yellow
            arraycouleur(4) = Color.Yellow
            arraycouleur(5) = Color.Yellow
            arraycouleur(6) = Color.Yellow
            arraycouleur(7) = Color.Yellow
            arraycouleur(8) = Color.Yellow
            arraycouleur(9) = Color.Yellow
            arraycouleur(10) = Color.Yellow
            arraycouleur(11) = Color.Yellow
            Select Case ii
                Case 1
                    couleur = arraycouleur(0)
                Case 2
                    couleur = arraycouleur(1)
                Case 3
                    couleur = arraycouleur(2)
                Case 4
                    couleur = arraycouleur(3)
                Case 5
                    couleur = arraycouleur(4)
                Case 6
                    couleur = arraycouleur(5)
                Case 7
                    couleur = arraycouleur(6)
                Case 8
                    couleur = arraycouleur(7)
                Case 9
                    couleur = arraycouleur(8)
                Case 10
                    couleur = arraycouleur(9)
                Case 11
                    couleur = arraycouleur(10)
                Case 12
                    couleur = arraycouleur(11)
            End Select

            Dim penCP As Pen

            ' The pen width equals the ring thickness (outer minus inner radius) scaled to pixels.
            ' The alpha of 64 set here is replaced by 96 just below.
            penCP = New Pen(Color.FromArgb(64, couleur.R, couleur.G, couleur.B), (NUD_Rext_Sect.Value - NUD_Rint_Sect.Value) * Binning_X * ratio)

            ' arraylistview is indexed from zero and must hold at least nbc entries. Only sectors
            ' flagged True get their filled arc, but every sector still gets its number and
            ' boundary line.
            If arraylistview(ii - 1) Then

                penCP.Color = Color.FromArgb(96, couleur.R, couleur.G, couleur.B)
                ' DrawArc takes degrees, measured clockwise on screen because y grows downward.
                ' This matches the Cos/Sin positions below, which also use screen y. Example: nbc
                ' 4, sector 2 starts at 90°, straight below the centre, and sweeps 90°.
                myGraphics.DrawArc(penCP, rect, CSng(Angle * 180 / Math.PI), CSng(360 / nbc))

            End If
            penCP.Dispose()

            ' Moves the angle forward by half a sector, so the number sits at the sector's middle.
            ' Example: nbc 4, sector 2 is labelled at 135°.
            Angle = Angle + Math.PI / nbc

            ' The label radius is the mid-radius. Both offsets are scaled with Binning_X, so the
            ' label lies on a true circle.
            lex = (NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2 * Binning_X * ratio * Math.Cos(Angle)
            ley = (NUD_Rext_Sect.Value + NUD_Rint_Sect.Value) / 2 * Binning_X * ratio * Math.Sin(Angle)
            Dim lex2 As Single = CSng(NuD_Centre_X.Value) * Binning_X * ratio + lex
            Dim ley2 As Single = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + ley + ledecY

            Using policeNum As New Font("Arial", 24, FontStyle.Bold)
                ' The text is measured first so the number can be centred on its point instead of
                ' starting there.
                Dim tailletexte As SizeF = myGraphics.MeasureString(ii.ToString, policeNum)
                myGraphics.DrawString(ii.ToString, policeNum, Brushes.Yellow, New Point(lex2 - tailletexte.Width / 2, ley2 - tailletexte.Height / 2))
            End Using

            ' Resets the angle to the sector start and computes both ends of the boundary line, on
            ' the inner and outer radius.
            Angle = (ii - 1) * 2 * Math.PI / nbc
            lexr = CSng(NUD_Rint_Sect.Value) * Binning_X * ratio * Math.Cos(Angle)
            leyr = CSng(NUD_Rint_Sect.Value) * Binning_X * ratio * Math.Sin(Angle)
            leXt = CSng(NUD_Rext_Sect.Value) * Binning_X * ratio * Math.Cos(Angle)
            leyt = CSng(NUD_Rext_Sect.Value) * Binning_X * ratio * Math.Sin(Angle)
            lex1 = CSng(NuD_Centre_X.Value) * Binning_X * ratio + lexr
            ley1 = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + leyr + ledecY
            lex2 = CSng(NuD_Centre_X.Value) * Binning_X * ratio + leXt
            ley2 = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + leyt + ledecY


            ' The wide yellow line marks the edge between adjacent sectors. Drawing one per sector
            ' start closes every sector.
            Dim mypen As New Pen(Color.Yellow, 10)

            myGraphics.DrawLine(mypen, New Point(lex1, ley1), New Point(lex2, ley2)) ' Discriminateur
            mypen.Dispose()
        Next

        ' momentané
        ' Dessin du petit cercle au centre
        Dim posx As Integer
        Dim posy As Integer

        ' The crosshair is drawn after the loop, so it sits on top of the arcs and labels.
        posx = NuD_Centre_X.Value * Binning_X * ratio
        posy = NuD_Centre_Y.Value * Binning_Y * ratio + ledecY
        Using penEpais As New Pen(Brushes.DodgerBlue, 3), penFin As New Pen(Brushes.DodgerBlue, 1)
            myGraphics.DrawLine(penEpais, New Point(posx, posy - 30), New Point(posx, posy - 10))
            myGraphics.DrawLine(penEpais, New Point(posx, posy + 10), New Point(posx, posy + 30))
            myGraphics.DrawLine(penEpais, New Point(posx - 30, posy), New Point(posx - 10, posy))
            myGraphics.DrawLine(penEpais, New Point(posx + 10, posy), New Point(posx + 30, posy))

            myGraphics.DrawLine(penFin, New Point(posx, posy - 30), New Point(posx, posy + 30))
            myGraphics.DrawLine(penFin, New Point(posx - 30, posy), New Point(posx + 30, posy))
        End Using
        ' The rect left over from the loop is reused to outline the inner radius, then the outer
        ' radius, with myPen_secteur.
        rect.X = CSng(NuD_Centre_X.Value - NUD_Rint_Sect.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - NUD_Rint_Sect.Value) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * NUD_Rint_Sect.Value) * Binning_X * ratio
        rect.Width = rect.Height
        myGraphics.DrawEllipse(myPen_secteur, rect)

        rect.X = CSng(NuD_Centre_X.Value - NUD_Rext_Sect.Value) * Binning_X * ratio
        rect.Y = CSng(NuD_Centre_Y.Value - NUD_Rext_Sect.Value) * Binning_Y * ratio + ledecY
        rect.Height = CSng(2 * NUD_Rext_Sect.Value) * Binning_X * ratio
        rect.Width = rect.Height
        myGraphics.DrawEllipse(myPen_secteur, rect)
    End Sub

    ''' <summary>
    ''' Draws a ring of small discs of radius NUD_CDF_App, centred on a circle of radius NUD_CDF_R
    ''' around the centre and spaced NUD_CDF_Step degrees apart. The pen and brush are created once
    ''' for the whole loop and disposed at the end.
    ''' </summary>
    Private Sub dessine_CDF()
        Dim ii As Integer
        Dim lerayon, leapp, lepas As Single
        Dim angle As Single
        lerayon = CSng(NUD_CDF_R.Value) ' Rayon Fixe
        leapp = CSng(NUD_CDF_App.Value) ' Rayon app
        lepas = CSng(NUD_CDF_Step.Value) ' Pas

        Dim leposx As Single = NuD_Centre_X.Value
        Dim lepossy As Single = NuD_Centre_Y.Value
        Dim xpos, ypos As Single
        Dim rect As New Rectangle
        Dim lepenCDF As New Pen(Color.HotPink, 3)
        Dim myBrush As New System.Drawing.SolidBrush(Color.FromArgb(96, 255, 105, 180))
        ' The number of discs is 360 divided by the step, rounded to an Integer loop bound.
        ' Example: step 90 gives 4 discs; step 7 gives 51. A step of 0 makes the Decimal division
        ' throw.
        For ii = 1 To 360 / NUD_CDF_Step.Value
            ' Each disc steps forward by lepas degrees. rad converts those degrees to radians for
            ' Cos and Sin.
            angle = (ii - 1) * lepas * rad  ' conversion degre i vers radian
            ' Subtracting Cos and Sin puts disc 1 at angle 0, to the left of the centre. Example:
            ' step 90 places the discs left, above, right and below, in that order, because screen
            ' y grows downward.
            xpos = leposx - lerayon * Math.Cos(angle)
            ypos = lepossy - lerayon * Math.Sin(angle)
            ' Positions are computed in image units and scaled only here. The aperture radius sets
            ' the disc's bounding box, and Binning_X alone scales its size, so each disc stays
            ' round.
            rect.X = CSng((xpos - leapp) * Binning_X * ratio)
            rect.Y = CSng((ypos - leapp) * Binning_Y * ratio + ledecY)
            rect.Height = CSng(2 * leapp * Binning_X * ratio)
            rect.Width = rect.Height
            myGraphics.DrawEllipse(lepenCDF, rect)
            myGraphics.FillEllipse(myBrush, rect)
        Next
        ' The pen and brush are released only after all discs are drawn, because every iteration
        ' shares them.
        lepenCDF.Dispose()
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a grid over the area given by the form-level largeur and hauteur, dividing it into
    ''' NuD_Rectangle columns and as many rows. offsety shifts the grid down by ledecY, to match the
    ''' other overlays.
    ''' </summary>
    Private Sub dessine_rectangle()
        Dim i As Integer
        Dim saut_colonne, saut_ligne As Single
        Dim offsetx As Single = 0
        Dim offsety As Single = ledecY
        Dim nbline As Integer
        nbline = CInt(NuD_Rectangle.Value)
        ' The column and row steps come from the same count, so cells scale with the area's aspect
        ' ratio and are square only when the area is.
        saut_colonne = largeur / nbline
        saut_ligne = hauteur / nbline
        ' Running i from 0 to nbline draws nbline + 1 lines each way, which includes both borders.
        ' Example: 4 divisions over 800 pixels put vertical lines at 0, 200, 400, 600 and 800.
        For i = 0 To nbline
            myGraphics.DrawLine(myPen_rect, (i * saut_colonne) - offsetx, offsety, (i * saut_colonne) - offsetx, hauteur + offsety)
            myGraphics.DrawLine(myPen_rect, -offsetx, (i * saut_ligne + offsety), largeur - offsetx, (i * saut_ligne + offsety))


        Next


    End Sub
    ''' <summary>
    ''' Draws one arc sector for each column of DataGridView2, with parameters read from rows 0 to 3
    ''' of that column. The same loop also records each sector's geometry in the form-level arrays,
    ''' in radians and squared radii. The crosshair and the X/Y axis labels are drawn afterwards.
    ''' </summary>
    Private Sub dessine_secteur_custom()
        Dim Angle As Single
        Dim lex, ley, lex1, ley1, leXt, leyt As Single
        Dim rect As New Rectangle
        Dim hauteur, largeur, nbc As Integer
        Dim leXcl, leycl, leury, leWx, lery, leraymax, angledebut As Single
        Dim posx, posy As Integer
        nbc = NUD_custom_sector.Value
        ' Nb_Secteur_C records the sector count alongside the arrays it sizes, for code that reads
        ' them later.
        Nb_Secteur_C = NUD_custom_sector.Value
        ' ReDim without Preserve discards earlier values. Any sector skipped below is left with
        ' zeros in every array.
        ReDim alphak(Nb_Secteur_C - 1), Rayk(Nb_Secteur_C - 1), leXck(Nb_Secteur_C - 1), leYck(Nb_Secteur_C - 1), anglestartk(Nb_Secteur_C - 1), lerayk(Nb_Secteur_C - 1), lerayextk(Nb_Secteur_C - 1), lerayintk(Nb_Secteur_C - 1)

        For ii = 1 To nbc

            ' A column whose row-3 width is not numeric, or is not above zero, is skipped: it is
            ' neither drawn nor recorded. DataGridView2 must have at least four rows and nbc
            ' columns.
            If IsNumeric(DataGridView2.Rows(3).Cells(ii - 1).Value) Then
                If DataGridView2.Rows(3).Cells(ii - 1).Value > 0 Then


                    ' In each column, row 0 and row 1 give the sector's centre point relative to
                    ' the centre, row 2 its angular span in degrees, and row 3 its radial width.
                    leXcl = CSng(DataGridView2.Rows(0).Cells(ii - 1).Value)
                    leYcl = CSng(DataGridView2.Rows(1).Cells(ii - 1).Value)
                    leury = CSng(DataGridView2.Rows(2).Cells(ii - 1).Value)
                    leWx = CSng(DataGridView2.Rows(3).Cells(ii - 1).Value)

                    ' The arc is centred on the direction of (X, Y). Its start angle is that
                    ' direction minus half the span. Example: X=30, Y=40, span 60 gives 53.13 − 30
                    ' = 23.13°, so the arc covers 23.13° to 83.13°.
                    angledebut = Math.Atan2(leYcl, leXcl) * 180 / Math.PI - leury / 2
                    ' The arc radius is the distance from the centre to (X, Y). Example: X=30,
                    ' Y=40 gives 50.
                    leraymax = Math.Sqrt(leXcl * leXcl + leYcl * leYcl)
                    lery = leWx / 2
                    ley = leWx / 2
                    Angle = (ii - 1) * 2 * Math.PI / nbc
                    leXck(ii - 1) = CSng(DataGridView2.Rows(0).Cells(ii - 1).Value)
                    leYck(ii - 1) = CSng(DataGridView2.Rows(1).Cells(ii - 1).Value)
                    ' The stored span is converted to radians. Row 2 itself is in degrees.
                    alphak(ii - 1) = CSng(DataGridView2.Rows(2).Cells(ii - 1).Value * Math.PI / 180)
                    Rayk(ii - 1) = CSng(DataGridView2.Rows(3).Cells(ii - 1).Value)
                    ' The stored start angle is in radians and uses the same rule as angledebut:
                    ' the direction of (X, Y) minus half the span.
                    anglestartk(ii - 1) = Math.Atan2(leYck(ii - 1), leXck(ii - 1)) - alphak(ii - 1) / 2
                    ' lerayk holds the squared radius, not the radius, and lerayextk and lerayintk
                    ' the squares of the radius plus and minus W/2. Example: X=30, Y=40, W=10
                    ' gives 2500, 3025 and 2025.
                    lerayk(ii - 1) = leXck(ii - 1) * leXck(ii - 1) + leYck(ii - 1) * leYck(ii - 1)
                    lerayextk(ii - 1) = (Math.Sqrt(lerayk(ii - 1)) + Rayk(ii - 1) / 2) ^ 2
                    ' The inner radius is clamped at zero before squaring. Example: X=3, Y=4, W=20
                    ' gives radius 5 and 5 − 10 = −5, so the stored value is 0, not 25.
                    lerayintk(ii - 1) = Math.Max(0, Math.Sqrt(lerayk(ii - 1)) - Rayk(ii - 1) / 2) ^ 2

                    ' The rectangle encloses the circle of radius leraymax, and the arc's wide pen
                    ' spreads the band W/2 to each side of that circle.
                    rect.X = CSng((NuD_Centre_X.Value - leraymax) * Binning_X * ratio)
                    rect.Y = CSng((NuD_Centre_Y.Value - leraymax) * Binning_Y * ratio + ledecY)
                    rect.Height = CSng(2 * leraymax * Binning_X * ratio)
                    rect.Width = rect.Height


                    ' When the point is at the centre, or the scaled size rounds to zero, nothing
                    ' is drawn. The arrays above are still filled for that sector.
                    If rect.Width = 0 Or rect.Height = 0 Then

                    Else

                        ' As in dessine_secteur, sectors 1 to 12 become orange, and only a sector
                        ' numbered above 12 keeps the jetcolorbar colour.
                        Dim couleur As Color = Public_Functions.jetcolorbar(1, nbc, ii)

                        ' tableau couleur a remplir 

                        Dim arraycouleur(11) As Color


                        arraycouleur(0) = Color.Orange
                        arraycouleur(1) = Color.Orange
                        arraycouleur(2) = Color.Orange
                        arraycouleur(3) = Color.Orange
                        arraycouleur(4) = Color.Orange
                        arraycouleur(5) = Color.Orange
                        arraycouleur(6) = Color.Orange
                        arraycouleur(7) = Color.Orange
                        arraycouleur(8) = Color.Orange
                        arraycouleur(9) = Color.Orange
                        arraycouleur(10) = Color.Orange
                        arraycouleur(11) = Color.Orange
                        Select Case ii
                            Case 1
                                couleur = arraycouleur(0)
                            Case 2
                                couleur = arraycouleur(1)
                            Case 3
                                couleur = arraycouleur(2)
                            Case 4
                                couleur = arraycouleur(3)
                            Case 5
                                couleur = arraycouleur(4)
                            Case 6
                                couleur = arraycouleur(5)
                            Case 7
                                couleur = arraycouleur(6)
                            Case 8
                                couleur = arraycouleur(7)
                            Case 9
                                couleur = arraycouleur(8)
                            Case 10
                                couleur = arraycouleur(9)
                            Case 11
                                couleur = arraycouleur(10)
                            Case 12
                                couleur = arraycouleur(11)
                        End Select

                        Dim penCP As Pen

                        ' The pen width is the sector's radial width W, scaled to pixels. The
                        ' alpha 64 set here is replaced by 96 on the next step.
                        penCP = New Pen(Color.FromArgb(64, couleur.R, couleur.G, couleur.B), leWx * Binning_X * ratio)

                        penCP.Color = Color.FromArgb(96, couleur.R, couleur.G, couleur.B)
                        ' DrawArc receives the start angle and span in degrees, measured clockwise
                        ' on screen. This is consistent with atan2 on screen-y coordinates.
                        myGraphics.DrawArc(penCP, rect, angledebut, leury)
                        penCP.Dispose()

                        Angle = Angle + Math.PI / nbc

                        ' The number is placed at the sector's own point (X, Y), not at a computed
                        ' mid-angle. Both offsets are scaled with Binning_X.
                        leXt = leXcl * Binning_X * ratio
                        leyt = leYcl * Binning_X * ratio
                        lex = CSng(NuD_Centre_X.Value) * Binning_X * ratio + leXt
                        ley = CSng(NuD_Centre_Y.Value) * Binning_Y * ratio + leyt + ledecY

                        Using policeNum As New Font("Arial", 24, FontStyle.Bold)
                            Dim tailletexte As SizeF = myGraphics.MeasureString(ii.ToString, policeNum)
                            myGraphics.DrawString(ii.ToString, policeNum, Brushes.Orange, New Point(lex - tailletexte.Width / 2, ley - tailletexte.Height / 2))
                        End Using
                    End If
                End If
            End If

        Next

        ' momentané
        ' Dessin du petit cercle au centre
        posx = NuD_Centre_X.Value * Binning_X * ratio
        ' The crosshair is drawn last, on top of the sectors.
        posy = NuD_Centre_Y.Value * Binning_Y * ratio + ledecY
        Using penEpais As New Pen(Brushes.DodgerBlue, 3), penFin As New Pen(Brushes.DodgerBlue, 1)
            myGraphics.DrawLine(penEpais, New Point(posx, posy - 30), New Point(posx, posy - 10))
            myGraphics.DrawLine(penEpais, New Point(posx, posy + 10), New Point(posx, posy + 30))
            myGraphics.DrawLine(penEpais, New Point(posx - 30, posy), New Point(posx - 10, posy))
            myGraphics.DrawLine(penEpais, New Point(posx + 10, posy), New Point(posx + 30, posy))

            myGraphics.DrawLine(penFin, New Point(posx, posy - 30), New Point(posx, posy + 30))
            myGraphics.DrawLine(penFin, New Point(posx - 30, posy), New Point(posx + 30, posy))
        End Using

        ' The X label is drawn to the right of the crosshair and the Y label below it. This marks
        ' positive X as rightward and positive Y as downward, the convention the (X, Y) columns
        ' use.
        Using policeAxe As New Font("Arial", 24, FontStyle.Bold)
            Dim tailletexte0 As SizeF = myGraphics.MeasureString("X", policeAxe)
            myGraphics.DrawString("X", policeAxe, Brushes.Orange, New Point(posx + 35, posy - tailletexte0.Height / 2))
            myGraphics.DrawString("Y", policeAxe, Brushes.Orange, New Point(posx - tailletexte0.Width / 2, posy + 35))
        End Using

    End Sub
End Class

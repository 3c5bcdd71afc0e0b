' Draws the current analysis masks as translucent overlays on myGraphics and sums pattern
' intensities inside those masks for one scan position (X_image, Y_image). Every overlay maps
' pattern pixels to screen by multiplying by Binning_X or Binning_Y and ratio, then adding ledecY
' vertically. The ROI overlay uses ratio alone. Integration has two paths. integre_tout reads a 2D
' array indexed (x, y) and takes its radii and centre from the numeric controls. integre_tout_1D
' reads a flattened array indexed y * largeur + x and relies on class fields (Nb_PX, Nb_PY, X_C,
' Y_C and the squared radii), so those fields must describe the current pattern. Both paths write
' into the shared Intens_Integree_* arrays at (X_image, Y_image), so each call overwrites any
' earlier result for that position.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Accord.Video.FFMPEG
Imports System.Math
Imports System.Linq
Imports Accord.Video
Imports Microsoft.Win32
Imports System.Speech


Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws each user-defined sector as a thick arc around the pattern centre, puts its number at
    ''' its offset point, then draws a yellow crosshair on the centre. Column i-1 of DataGridView2
    ''' describes sector i: rows 0 and 1 hold the offset from the centre, row 2 the opening angle in
    ''' degrees and row 3 the band width.
    ''' </summary>
    Private Sub dessine_secteur_custom()

        Dim i, j As Integer
        Dim a As Single
        Dim a2, t1, t2 As Single
        Dim x_C1, y_C1 As Single
        Dim rayon_X, rayon_Y As Single
        Dim x_centre, y_Centre As Integer
        Dim alpha_secteur, beta_secteur, gamma_secteur, delta_secteur, rayon_secteur, rayon_int_secteur, rayon_ext_secteur As Single

        ' The sector count comes from NUD_custom_sector, so DataGridView2 needs at least that many
        ' columns.
        Dim A_Inter As Integer = Convert.ToInt32(NUD_custom_sector.Value)

        Dim couleur_amb As Color
        Dim dessin As Rectangle
        Dim police As New Font("Arial", 12, FontStyle.Bold)
        For i = 1 To A_Inter

            ' A sector is skipped when its width cell is blank, not numeric, or zero or less. The
            ' IsNumeric test keeps the later implicit conversions of the row values from failing
            ' on text.
            If IsNumeric(DataGridView2.Rows(3).Cells(i - 1).Value) = True Then
                If DataGridView2.Rows(3).Cells(i - 1).Value > 0 Then

                    ' définition secteur
                    alpha_secteur = DataGridView2.Rows(0).Cells(i - 1).Value  ' décalage en x
                    beta_secteur = DataGridView2.Rows(1).Cells(i - 1).Value   ' decalage en y
                    gamma_secteur = DataGridView2.Rows(2).Cells(i - 1).Value  ' angle d'ouverture
                    delta_secteur = DataGridView2.Rows(3).Cells(i - 1).Value  ' largeur

                    ' Converts the direction of the offset point to degrees with Atan2, then backs
                    ' off by half the opening so the arc is centred on that direction. Example:
                    ' offset (30, 40) gives 53.13°; with an opening of 20 the arc starts at 43.13°
                    ' and sweeps 20°.
                    rayon_secteur = Atan2(beta_secteur, alpha_secteur) * 180 / PI - gamma_secteur / 2
                    ' The arc radius is the distance from the centre to the offset point. For
                    ' offset (30, 40) it is 50 pattern pixels.
                    rayon_int_secteur = Sqrt(alpha_secteur * alpha_secteur + beta_secteur * beta_secteur)
                    rayon_ext_secteur = Sqrt(alpha_secteur * alpha_secteur + beta_secteur * beta_secteur) + delta_secteur / 2

                    a = (i - 1) * 2 * PI / A_Inter

                    ' Bounding square of the arc circle in screen pixels, taken as centre minus
                    ' radius. Its size is scaled by Binning_X for both sides, so the circle stays
                    ' round on screen.
                    dessin.X = CInt((Convert.ToSingle(NuD_Centre_X.Value) - rayon_int_secteur + 0) * Binning_X * ratio)
                    dessin.Y = CInt((Convert.ToSingle(NuD_Centre_Y.Value) - rayon_int_secteur + 0) * Binning_Y * ratio + ledecY)
                    dessin.Height = CInt(2 * rayon_int_secteur * Binning_X * ratio)
                    dessin.Width = dessin.Height

                    'Si on a un rectangle vide -> pb 
                    If dessin.Width = 0 Or dessin.Height = 0 Then
                        GoTo boucle_2
                    End If

                    ' jetcolorbar picks a colour by the sector's place among A_Inter sectors. For
                    ' sectors 1 to 12 the Select Case below replaces it with a fixed colour from
                    ' tab_couleur, so only sectors above 12 keep the colour-bar value.
                    couleur_amb = jetcolorbar(1, A_Inter, i)

                    Dim tab_couleur(11) As Color

                    tab_couleur(0) = Color.FromArgb(255, 255, 0, 0)
                    tab_couleur(1) = Color.FromArgb(255, 0, 255, 0)
                    tab_couleur(2) = Color.FromArgb(255, 0, 0, 255)
                    tab_couleur(3) = Color.FromArgb(255, 128, 0, 128)
                    tab_couleur(4) = Color.FromArgb(255, 128, 128, 0)
                    tab_couleur(5) = Color.FromArgb(255, 0, 128, 128)

                    tab_couleur(6) = Color.FromArgb(255, 85, 0, 170)
                    tab_couleur(7) = Color.FromArgb(255, 170, 85, 0)
                    tab_couleur(8) = Color.FromArgb(255, 0, 170, 85)
                    tab_couleur(9) = Color.FromArgb(255, 51, 102, 102)
                    tab_couleur(10) = Color.FromArgb(255, 102, 102, 51)
                    tab_couleur(11) = Color.FromArgb(255, 102, 51, 102)

                    Select Case i
                        Case 1
                            couleur_amb = tab_couleur(0)
                        Case 2
                            couleur_amb = tab_couleur(1)
                        Case 3
                            couleur_amb = tab_couleur(2)
                        Case 4
                            couleur_amb = tab_couleur(3)
                        Case 5
                            couleur_amb = tab_couleur(4)
                        Case 6
                            couleur_amb = tab_couleur(5)
                        Case 7
                            couleur_amb = tab_couleur(6)
                        Case 8
                            couleur_amb = tab_couleur(7)
                        Case 9
                            couleur_amb = tab_couleur(8)
                        Case 10
                            couleur_amb = tab_couleur(9)
                        Case 11
                            couleur_amb = tab_couleur(10)
                        Case 12
                            couleur_amb = tab_couleur(11)
                    End Select

                    ' The pen width is the sector width scaled to screen pixels. GDI+ centres the
                    ' stroke on the arc path, so the drawn band runs from radius − width/2 to
                    ' radius + width/2. The pen's alpha is then reset from 64 to 96.
                    Dim monstylo_s_2 As New Pen(Color.FromArgb(64, couleur_amb.R, couleur_amb.G, couleur_amb.B), delta_secteur * Binning_X * ratio)
                    monstylo_s_2.Color = Color.FromArgb(96, couleur_amb.R, couleur_amb.G, couleur_amb.B)

                    ' DrawArc measures angles in degrees, clockwise from the +x axis in screen
                    ' space. With y growing downward this matches the Atan2 direction computed
                    ' above.
                    myGraphics.DrawArc(monstylo_s_2, dessin, rayon_secteur, gamma_secteur)
                    monstylo_s_2.Dispose()

                    a = a + PI / A_Inter

                    'MAJ du quadrillage
                    x_C1 = alpha_secteur * Binning_X * ratio
                    y_C1 = beta_secteur * Binning_X * ratio
                    t1 = Convert.ToSingle(NuD_Centre_X.Value) * Binning_X * ratio + x_C1
                    t2 = Convert.ToSingle(NuD_Centre_Y.Value) * Binning_Y * ratio + y_C1 + ledecY

                    Dim TEXT_Size = myGraphics.MeasureString(i.ToString, police)

                    myGraphics.DrawString(i.ToString, police, Brushes.Yellow, New Point(CInt(t1 - TEXT_Size.Width / 2), CInt(t2 - TEXT_Size.Height / 2)))

                End If
            End If
boucle_2:
        Next


        ' Crosshair at the pattern centre, in screen pixels.
        x_centre = CInt(Convert.ToSingle(NuD_Centre_X.Value) * Binning_X * ratio)
        y_Centre = CInt(Convert.ToSingle(NuD_Centre_Y.Value) * Binning_Y * ratio + ledecY)

        ' The thick 3 px pen draws four segments running from 10 to 30 px out from the centre,
        ' leaving a 20 px gap around it.
        Dim monstylo_b As New Pen(Brushes.Yellow, 3)
        myGraphics.DrawLine(monstylo_b, New Point(CInt(x_centre), CInt(y_Centre - 30)), New Point(CInt(x_centre), CInt(y_Centre - 10)))
        myGraphics.DrawLine(monstylo_b, New Point(CInt(x_centre), CInt(y_Centre + 10)), New Point(CInt(x_centre), CInt(y_Centre + 30)))

        myGraphics.DrawLine(monstylo_b, New Point(CInt(x_centre - 30), CInt(y_Centre)), New Point(CInt(x_centre - 10), CInt(y_Centre)))
        myGraphics.DrawLine(monstylo_b, New Point(CInt(x_centre + 10), CInt(y_Centre)), New Point(CInt(x_centre + 30), CInt(y_Centre)))

        ' Thin 1 px lines span the full 60 px through the centre so the exact centre stays visible
        ' inside the gap.
        Dim monstylo_s As New Pen(Brushes.Yellow, 1)
        myGraphics.DrawLine(monstylo_s, New Point(CInt(x_centre), CInt(y_Centre - 30)), New Point(CInt(x_centre), CInt(y_Centre + 30)))
        myGraphics.DrawLine(monstylo_s, New Point(CInt(x_centre - 30), CInt(y_Centre)), New Point(CInt(x_centre + 30), CInt(y_Centre)))

        ' The axis labels sit 35 px right of and 35 px below the centre, just past the 30 px arms.
        Dim LABEL_Size = myGraphics.MeasureString("X", police)
        myGraphics.DrawString("X", police, Brushes.Yellow, New Point(x_centre + 35, CInt(y_Centre - LABEL_Size.Height / 2)))
        myGraphics.DrawString("Y", police, Brushes.Yellow, New Point(CInt(x_centre - LABEL_Size.Width / 2), y_Centre + 35))
        ' The font is also used for the sector numbers inside the loop, so it is disposed only
        ' after all text is drawn.
        police.Dispose()
        monstylo_b.Dispose()
        monstylo_s.Dispose()

    End Sub

    ''' <summary>
    ''' Draws three translucent bands coloured blue, green and red, each with an opaque-ish outline
    ''' (alpha 196) and a light fill (alpha 64). Their layout depends on CB_horizontal_FSD.
    ''' </summary>
    Private Sub dessine_FSD()

        Dim Taille_FSD, Position_FSD As Integer
        Dim dessin As Rectangle

        ' Checked: three rectangles stacked top to bottom, each one third of hauteur tall. All
        ' share the column range from NUD_FSD_Position, NUD_FSD_Hauteur pixels wide.
        If CB_horizontal_FSD.Checked = True Then

            Taille_FSD = Convert.ToInt32(NUD_FSD_Hauteur.Value)
            Position_FSD = Convert.ToInt32(NUD_FSD_Position.Value)

            dessin.Y = CInt(0 * Binning_X * ratio + ledecY)
            dessin.X = CInt(Position_FSD * Binning_Y * ratio)
            dessin.Width = CInt(Taille_FSD * Binning_X * ratio)
            ' The one-third height is rounded with CInt before scaling. Example: hauteur 256 gives
            ' 85, and the third band starts at CInt(512/3) = 171.
            dessin.Height = CInt(CInt(hauteur / 3) * Binning_Y * ratio)
            Dim MonStylo_S As New Pen(Color.FromArgb(196, 0, 0, 255), 2)
            myGraphics.DrawRectangle(MonStylo_S, dessin)
            Dim mybrush As New SolidBrush(Color.FromArgb(64, 0, 0, 255))
            myGraphics.FillRectangle(mybrush, dessin)
            MonStylo_S.Dispose()
            mybrush.Dispose()


            dessin.Y = CInt(CInt(hauteur / 3) * Binning_X * ratio + ledecY)
            dessin.X = CInt(Position_FSD * Binning_Y * ratio)
            dessin.Width = CInt(Taille_FSD * Binning_X * ratio)
            dessin.Height = CInt(CInt(hauteur / 3) * Binning_Y * ratio)
            MonStylo_S = New Pen(Color.FromArgb(196, 0, 255, 0), 2)
            myGraphics.DrawRectangle(MonStylo_S, dessin)
            mybrush = New SolidBrush(Color.FromArgb(64, 0, 255, 0))
            myGraphics.FillRectangle(mybrush, dessin)
            MonStylo_S.Dispose()
            mybrush.Dispose()

            dessin.Y = CInt(CInt(2 * hauteur / 3) * Binning_X * ratio + ledecY)
            dessin.X = CInt(Position_FSD * Binning_Y * ratio)
            dessin.Width = CInt(Taille_FSD * Binning_X * ratio)
            dessin.Height = CInt(CInt(hauteur / 3) * Binning_Y * ratio)
            MonStylo_S = New Pen(Color.FromArgb(196, 255, 0, 0), 2)
            myGraphics.DrawRectangle(MonStylo_S, dessin)
            mybrush = New SolidBrush(Color.FromArgb(64, 255, 0, 0))
            myGraphics.FillRectangle(mybrush, dessin)
            MonStylo_S.Dispose()
            mybrush.Dispose()
        Else

            Taille_FSD = Convert.ToInt32(NUD_FSD_Hauteur.Value)
            Position_FSD = Convert.ToInt32(NUD_FSD_Position.Value)

            dessin.X = CInt(0 * Binning_X * ratio)
            ' Rows are counted up from the bottom edge: top = hauteur − size − position. Example:
            ' hauteur 256, size 20 and position 10 give rows 226 to 246; position 0 puts the band
            ' against the bottom edge.
            dessin.Y = CInt((hauteur - Taille_FSD - Position_FSD) * Binning_Y * ratio + ledecY)
            dessin.Height = CInt(Taille_FSD * Binning_X * ratio)
            dessin.Width = CInt(CInt(largeur / 3) * Binning_Y * ratio)
            Dim MonStylo_S As New Pen(Color.FromArgb(196, 0, 0, 255), 2)
            myGraphics.DrawRectangle(MonStylo_S, dessin)
            Dim mybrush As New SolidBrush(Color.FromArgb(64, 0, 0, 255))
            myGraphics.FillRectangle(mybrush, dessin)
            MonStylo_S.Dispose()
            mybrush.Dispose()

            dessin.X = CInt(CInt(largeur / 3) * Binning_X * ratio)
            dessin.Y = CInt((hauteur - Taille_FSD - Position_FSD) * Binning_Y * ratio + ledecY)
            dessin.Height = CInt(Taille_FSD * Binning_X * ratio)
            dessin.Width = CInt(CInt(largeur / 3) * Binning_Y * ratio)
            MonStylo_S = New Pen(Color.FromArgb(196, 0, 255, 0), 2)
            myGraphics.DrawRectangle(MonStylo_S, dessin)
            mybrush = New SolidBrush(Color.FromArgb(64, 0, 255, 0))
            myGraphics.FillRectangle(mybrush, dessin)
            MonStylo_S.Dispose()
            mybrush.Dispose()

            dessin.X = CInt(CInt(2 * largeur / 3) * Binning_X * ratio)
            dessin.Y = CInt((hauteur - Taille_FSD - Position_FSD) * Binning_Y * ratio + ledecY)
            dessin.Height = CInt(Taille_FSD * Binning_X * ratio)
            dessin.Width = CInt(CInt(largeur / 3) * Binning_Y * ratio)
            MonStylo_S = New Pen(Color.FromArgb(196, 255, 0, 0), 2)
            myGraphics.DrawRectangle(MonStylo_S, dessin)
            mybrush = New SolidBrush(Color.FromArgb(64, 255, 0, 0))
            myGraphics.FillRectangle(mybrush, dessin)
            MonStylo_S.Dispose()
            mybrush.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Marks the horizontal profile row (NUD_Prof_H) and the vertical profile column (NUD_Prof_V).
    ''' Each is drawn as a full-length translucent line with solid end caps. The horizontal one
    ''' spans largeur around sav_center_X and the vertical one spans hauteur around sav_center_Y.
    ''' </summary>
    Private Sub dessine_profile()

        ' The cap length is in screen pixels and is not scaled by ratio or binning.
        Dim largeur_prof As Integer = 20
        Dim monstylo_S1 As New Pen(Color.GreenYellow, 5)
        Dim monstylo_S2 As New Pen(Color.OrangeRed, 5)
        ' These pens are GreenYellow and OrangeRed at alpha 64, giving faded versions of the cap
        ' colours for the connecting lines.
        Dim monstylo_S3 As New Pen(Color.FromArgb(64, 173, 255, 47), 5)
        Dim monstylo_S4 As New Pen(Color.FromArgb(64, 255, 69, 0), 5)

        Dim dessin1 As Point
        Dim dessin2 As Point

        ' The left cap starts at the left edge of a largeur-wide span centred on sav_center_X.
        dessin1.X = CInt((sav_center_X - largeur / 2) * Binning_X * ratio)
        dessin1.Y = CInt(Convert.ToSingle(NUD_Prof_H.Value) * Binning_X * ratio + ledecY)

        dessin2.X = CInt(dessin1.X + largeur_prof)
        dessin2.Y = CInt(dessin1.Y)

        myGraphics.DrawLine(monstylo_S1, dessin1, dessin2)

        ' The right cap ends at the right edge of the span, so it starts largeur_prof screen
        ' pixels before it.
        dessin1.X = CInt((sav_center_X + largeur / 2) * Binning_X * ratio - largeur_prof)
        dessin1.Y = CInt(Convert.ToSingle(NUD_Prof_H.Value) * Binning_X * ratio + ledecY)

        dessin2.X = CInt(dessin1.X + largeur_prof)
        dessin2.Y = CInt(dessin1.Y)

        myGraphics.DrawLine(monstylo_S1, dessin1, dessin2)


        ' The translucent line runs from the left edge to the start of the right cap.
        dessin1.X = CInt((sav_center_X - largeur / 2) * Binning_X * ratio)
        dessin1.Y = CInt(Convert.ToSingle(NUD_Prof_H.Value) * Binning_X * ratio + ledecY)

        dessin2.X = CInt((sav_center_X + largeur / 2) * Binning_X * ratio - largeur_prof)
        dessin2.Y = CInt(Convert.ToSingle(NUD_Prof_H.Value) * Binning_X * ratio + ledecY)

        myGraphics.DrawLine(monstylo_S3, dessin1, dessin2)

        ' Vertical profile: the same cap, cap, line pattern along a column. The top cap starts at
        ' sav_center_Y − hauteur/2.
        dessin1.X = CInt(Convert.ToSingle(NUD_Prof_V.Value) * Binning_Y * ratio)
        dessin1.Y = CInt((sav_center_Y - hauteur / 2) * Binning_X * ratio + ledecY)

        dessin2.X = CInt(dessin1.X)
        dessin2.Y = CInt(dessin1.Y + largeur_prof)

        myGraphics.DrawLine(monstylo_S2, dessin1, dessin2)

        dessin1.X = CInt(Convert.ToSingle(NUD_Prof_V.Value) * Binning_Y * ratio)
        ' The bottom cap ends at sav_center_Y + hauteur/2 and starts largeur_prof screen pixels
        ' above it.
        dessin1.Y = CInt((sav_center_Y + hauteur / 2) * Binning_X * ratio - largeur_prof + ledecY)

        dessin2.X = CInt(dessin1.X)
        dessin2.Y = CInt(dessin1.Y + largeur_prof)

        myGraphics.DrawLine(monstylo_S2, dessin1, dessin2)

        dessin1.X = CInt(Convert.ToSingle(NUD_Prof_V.Value) * Binning_Y * ratio)
        dessin1.Y = CInt((sav_center_Y - hauteur / 2) * Binning_X * ratio + ledecY)

        dessin2.X = CInt(Convert.ToSingle(NUD_Prof_V.Value) * Binning_Y * ratio)
        dessin2.Y = CInt((sav_center_Y + hauteur / 2) * Binning_X * ratio - largeur_prof + ledecY)

        myGraphics.DrawLine(monstylo_S4, dessin1, dessin2)

    End Sub

    ''' <summary>
    ''' Outlines and fills the rectangular region of interest given by NUD_X0/NUD_Y0 (corner) and
    ''' NUD_X/NUD_Y (size), with a translucent blue fill.
    ''' </summary>
    Private Sub dessine_ROI()

        Dim X0 As Single = Convert.ToSingle(NUD_X0.Value)
        Dim Y0 As Single = Convert.ToSingle(NUD_Y0.Value)
        Dim Largeur_roi As Single = Convert.ToSingle(NUD_X.Value)
        Dim Hauteur_roi As Single = Convert.ToSingle(NUD_Y.Value)
        Dim dessin As Rectangle

        ' The ROI is scaled by ratio only, with no binning factor, unlike the other overlays in
        ' this class.
        dessin.Width = CInt(Largeur_roi * ratio)
        dessin.Height = CInt(Hauteur_roi * ratio)
        dessin.X = CInt(X0 * ratio)
        dessin.Y = CInt(Y0 * ratio + ledecY)

        Dim MonStylo_S As New Pen(Color.DodgerBlue, 2)
        myGraphics.DrawRectangle(MonStylo_S, dessin)

        Dim mybrush As New SolidBrush(Color.FromArgb(64, 40, 144, 255))
        myGraphics.FillRectangle(mybrush, dessin)
        MonStylo_S.Dispose()
        mybrush.Dispose()

    End Sub

    ''' <summary>
    ''' Integrates one 2D pattern intens(x, y) for the scan position (X_image, Y_image). The
    ''' rectangle, FSD and CDF masks are handed to their own routines. Both annuli, the circular
    ''' mask, the regular sectors and the custom sectors are summed in a single pass over every
    ''' pixel.
    ''' </summary>
    Private Sub integre_tout(ByRef intens(,) As Single, X_image As Integer, Y_image As Integer)

        Dim requiredRadiusSquared As Single ' Pre-calculate the square of the required radius
        Dim Rayon_int, Rayon_Ext As Integer
        Dim Rayon_int_HAADF, Rayon_Ext_HAADF As Integer
        Dim Rayon_int2, Rayon_Ext2 As Single
        Dim Rayon_int_secteur, Rayon_Ext_sect As Single
        Dim Rayon_int2_HAADF, Rayon_Ext2_HAADF As Single
        Dim x, y As Integer
        Dim rayon, angle As Single
        Dim XXX, YYY As Single
        Dim Nb_Secteur_0 As Integer

        ' Radii are compared as squares against the squared distance, so no square root is taken
        ' per pixel.
        requiredRadiusSquared = Convert.ToSingle(Nud_Mask_Circulaire.Value * Nud_Mask_Circulaire.Value)

        Rayon_int = Convert.ToInt32(NuD_Annulaire_R_int.Value)
        Rayon_Ext = Convert.ToInt32(NuD_Annulaire_R_Ext.Value)

        ' Annulus bounds are strict on both sides. Example: inner 10 and outer 40 accept 100 < d²
        ' < 1600, so a pixel exactly 10 px from the centre is excluded.
        Rayon_int2 = Rayon_int * Rayon_int
        Rayon_Ext2 = Rayon_Ext * Rayon_Ext

        Rayon_int_secteur = Convert.ToSingle(NUD_Rint_Sect.Value * NUD_Rint_Sect.Value)
        Rayon_Ext_sect = Convert.ToSingle(NUD_Rext_Sect.Value * NUD_Rext_Sect.Value)

        Rayon_int_HAADF = Convert.ToInt32(NuD_Annulaire_R_HAADF_int.Value)
        Rayon_Ext_HAADF = Convert.ToInt32(NuD_Annulaire_R_HAADF_Ext.Value)

        Rayon_int2_HAADF = Rayon_int_HAADF * Rayon_int_HAADF
        Rayon_Ext2_HAADF = Rayon_Ext_HAADF * Rayon_Ext_HAADF

        Dim indice_secteur, A_Inter As Integer
        Dim x_C1, y_C1 As Single

        ' The centre is rounded to whole pixels by Convert.ToInt32 before being stored as Single.
        x_C1 = Convert.ToInt32(NuD_Centre_X.Value)
        y_C1 = Convert.ToInt32(NuD_Centre_Y.Value)
        A_Inter = Convert.ToInt32(NUD_Secteur.Value)
        ' Nb_Secteur_C is a class field updated here. It sets both the size of sum_temp5 and the
        ' loop bound for the custom sectors.
        Nb_Secteur_C = Convert.ToInt32(NUD_custom_sector.Value)

        ' Keeps at least one regular sector so sum_temp4 is never sized −1 and the bin formula
        ' never scales by zero.
        If A_Inter < 1 Then A_Inter = 1

        Dim sum_temp1 As Single = 0
        Dim sum_temp2 As Single = 0
        Dim sum_temp3 As Single = 0
        Dim sum_temp4(A_Inter - 1) As Single
        Dim sum_temp5() As Single

        For k = 0 To A_Inter - 1
            sum_temp4(k) = 0
        Next

        ' sum_temp5 is allocated only when custom sectors are enabled. Every later use of it sits
        ' under the same checkbox test.
        If Chk_Mask_Secteur_custom.Checked = True Then
            ReDim sum_temp5(Nb_Secteur_C - 1)
            For k = 0 To Nb_Secteur_C - 1
                sum_temp5(k) = 0
            Next
        End If

        ' These three masks write their own results and do not share the accumulators of the pixel
        ' loop.
        If ChK_Mask_Rectangulaire.Checked = True Then
            integre_rectangle(intens, X_image, Y_image)
        End If

        If Chk_Mask_FSD.Checked = True Then
            integre_FSD(intens, X_image, Y_image)
        End If

        If Chk_Mask_CDF.Checked = True Then
            integre_CDF(intens, X_image, Y_image)
        End If

        Dim alpha_secteur_s, beta_secteur_s As Single
        Dim x_image_t As Integer
        Dim y_image_t As Integer

        ' Visits every pixel of the largeur × hauteur pattern, x outer and y inner, and computes
        ' the squared distance from the centre once per pixel for all masks.
        For x_image_t = 0 To CInt(largeur) - 1
            alpha_secteur_s = x_image_t - x_C1
            For y_image_t = 0 To CInt(hauteur) - 1
                beta_secteur_s = y_image_t - y_C1
                rayon = Convert.ToSingle(alpha_secteur_s * alpha_secteur_s + beta_secteur_s * beta_secteur_s)
                If Chk_Mask_Annulaire.Checked = True Then
                    If rayon < Rayon_Ext2 And rayon > Rayon_int2 Then       'Si on est dans l'anneau intérieur
                        sum_temp1 = sum_temp1 + intens(x_image_t, y_image_t)
                    End If
                    ' The second annulus is summed only while Chk_Mask_Annulaire is checked; it
                    ' has no checkbox of its own.
                    If rayon < Rayon_Ext2_HAADF And rayon > Rayon_int2_HAADF Then       'Si on est dans l'anneau intérieur
                        sum_temp2 = sum_temp2 + intens(x_image_t, y_image_t)
                    End If
                End If

                If ChK_Mask_Circulaire.Checked = True Then
                    ' The circular mask keeps pixels whose squared distance is strictly below the
                    ' squared radius.
                    If rayon < requiredRadiusSquared Then
                        sum_temp3 = sum_temp3 + intens(x_image_t, y_image_t)
                    End If
                End If

                If Chk_Mask_Secteur.Checked = True Then
                    If rayon < Rayon_Ext_sect And rayon > Rayon_int_secteur Then       'Si on est dans l'anneau intérieur

                        ' Atan2 returns an angle in (−π, π]. Adding 2π to negative values moves it
                        ' into [0, 2π) so bins count from the +x axis.
                        angle = Atan2(beta_secteur_s, alpha_secteur_s)

                        If angle < 0 Then
                            angle = 2 * PI + angle
                        End If
                        ' The bin is floor(angle × A_Inter / 2π). Example with A_Inter = 4: a
                        ' pixel at (dx 0, dy 10) has angle π/2 and goes to bin 1; a pixel at (dx
                        ' −10, dy 0) has angle π and goes to bin 2.
                        indice_secteur = CInt(Int(angle * A_Inter / 2 / PI))
                        sum_temp4(indice_secteur) = sum_temp4(indice_secteur) + intens(x_image_t, y_image_t)
                    End If
                End If

                If Chk_Mask_Secteur_custom.Checked = True Then
                    ' This angle is left in Atan2's (−π, π] range. anglestart and alpha are
                    ' therefore compared as radians in that range, while lerayint and lerayext are
                    ' compared against the squared distance, so they must hold squared radii.
                    angle = Atan2(beta_secteur_s, alpha_secteur_s)

                    For i = 0 To Nb_Secteur_C - 1

                        ' Each bound is strict. A span that runs past π matches nothing beyond π.
                        ' Overlapping custom sectors each count a shared pixel.
                        If rayon < lerayext(i) AndAlso rayon > lerayint(i) AndAlso angle > anglestart(i) AndAlso angle < anglestart(i) + alpha(i) Then
                            sum_temp5(i) = sum_temp5(i) + intens(x_image_t, y_image_t)
                        End If

                    Next
                End If

            Next
        Next

        ' These results are stored even when a mask is unchecked, so a disabled mask writes 0 for
        ' this position.
        Intens_Integree_Annu(X_image, Y_image) = sum_temp1
        Intens_Integree_Annu_HAADF(X_image, Y_image) = sum_temp2
        Intens_Integree_Circ(X_image, Y_image) = sum_temp3

        If Chk_Mask_Secteur_custom.Checked = True Then
            For i = 0 To Nb_Secteur_C - 1
                Intens_Integree_Secteur_custom(X_image, Y_image, i) = sum_temp5(i)
            Next
        End If

        ' Every regular-sector bin is written, including empty ones, which stay 0.
        For indice_secteur = 0 To A_Inter - 1
            Intens_Integree_Secteur(X_image, Y_image, indice_secteur) = sum_temp4(indice_secteur)
        Next

    End Sub

    ''' <summary>
    ''' Flattened-array version of integre_tout for one scan position: pixel (x, y) is intens1D(y *
    ''' largeur + x). Geometry comes from the class fields X_C, Y_C, Nb_PX, Nb_PY, Rayon_*,
    ''' Nb_Secteur and Nb_Secteur_C rather than from the controls. Each enabled mask has its own
    ''' pixel pass.
    ''' </summary>
    Private Sub integre_tout_1D(ByRef intens1D() As Single, X_image As Integer, Y_image As Integer)

        Dim j As Integer

        ' Rectangle, FSD, CDF and CB_mask_ray integrations are delegated first and store their own
        ' results.
        If ChK_Mask_Rectangulaire.Checked = True Then
            integre_rectangle1D(intens1D, X_image, Y_image)
        End If

        If Chk_Mask_FSD.Checked = True Then
            integre_FSD_1D(intens1D, X_image, Y_image)
        End If

        If Chk_Mask_CDF.Checked = True Then
            integre_CDF_1D(intens1D, X_image, Y_image)
        End If

        If CB_mask_ray.Checked = True Then
            integre_RAY(intens1D, X_image, Y_image)
        End If

        ' The X_dummy accumulators are class fields. They must be reset on every call, or the sums
        ' would carry over from the previous scan position.
        X_dummy_Annu = 0
        X_dummy_Circ = 0
        X_dummy_HAADF = 0

        For j = 0 To X_dummy_Secteur.Length - 1
            X_dummy_Secteur(j) = 0
        Next

        ' X_dummy_Secteur_custom can be Nothing, so it is cleared only when allocated;
        ' X_dummy_Secteur is cleared without such a test.
        If X_dummy_Secteur_custom IsNot Nothing Then
            For j = 0 To X_dummy_Secteur_custom.Length - 1
                X_dummy_Secteur_custom(j) = 0
            Next
        End If

        ' Unlike the 2D path, a disabled mask leaves its stored result for this position unchanged
        ' instead of writing 0.
        If Chk_Mask_Annulaire.Checked = True Or ChK_Mask_Circulaire.Checked = True Or Chk_Mask_Secteur.Checked = True Or Chk_Mask_Secteur_custom.Checked = True Then
            Dim X_triche, X_triche_X, X_triche_Y, X_triche_Y_BOUND, X_triche_X_BOUND As Single
            Dim ind_x, ind_y As Integer
            Dim indice As Integer
            Dim valeur As Single
            If Chk_Mask_Annulaire.Checked = True Then
                ' The loops run over Nb_PX × Nb_PY, but the flat index uses largeur as the row
                ' stride, so Nb_PX must not exceed largeur. Example: largeur 256 and pixel (3, 2)
                ' give index 515.
                For X_triche = 0 To Nb_PX - 1
                    XXX = X_triche - X_C
                    For X_triche_Y = 0 To Nb_PY - 1

                        YYY = X_triche_Y - Y_C
                        rayon = XXX * XXX + YYY * YYY
                        indice = X_triche_Y * largeur + X_triche
                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné

                        ind_x = CInt(indice)
                        valeur = intens1D(ind_x)

                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné
                        If rayon < Rayon_Ext2_Annu And rayon > Rayon_int2_Annu Then
                            X_dummy_Annu += valeur
                        End If

                        If rayon < Rayon_Ext2_HAADF And rayon > Rayon_int2_HAADF Then
                            X_dummy_HAADF += valeur
                        End If
                    Next
                Next

                ' Both annuli are stored together because they are summed in the same pass.
                Intens_Integree_Annu(X_image, Y_image) = X_dummy_Annu
                Intens_Integree_Annu_HAADF(X_image, Y_image) = X_dummy_HAADF
            End If

            If ChK_Mask_Circulaire.Checked = True Then
                Dim rayon_circulaire As Single
                ' Rayon_Circ holds a squared radius. Its root bounds a square around the centre,
                ' clipped to the pattern, so only pixels that can lie in the disc are visited.
                ' Example: X_C 128 and Rayon_Circ 400 give a radius of 20, so x runs from 108 to
                ' 148.
                rayon_circulaire = Sqrt(Rayon_Circ)

                X_triche_X_BOUND = System.Math.Min(Nb_PX - 1, X_C + rayon_circulaire)
                For X_triche_X = Max(0, X_C - rayon_circulaire) To X_triche_X_BOUND
                    XXX = X_triche_X - X_C

                    X_triche_Y_BOUND = System.Math.Min(Nb_PY - 1, (Y_C + rayon_circulaire))
                    For X_triche_Y = Max(0, Y_C - rayon_circulaire) To X_triche_Y_BOUND
                        YYY = X_triche_Y - Y_C
                        rayon = XXX * XXX + YYY * YYY

                        indice = CInt(X_triche_Y * largeur + X_triche_X)
                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné
                        ind_x = CInt(indice)
                        valeur = intens1D(ind_x)

                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné
                        If rayon < Rayon_Circ Then
                            X_dummy_Circ = X_dummy_Circ + valeur
                        End If

                    Next
                Next

                Intens_Integree_Circ(X_image, Y_image) = X_dummy_Circ
            End If

            ' Same custom-sector test as the 2D path: raw Atan2 angle in (−π, π], and lerayint and
            ' lerayext compared with squared distances.
            If Chk_Mask_Secteur_custom.Checked = True Then
                For X_triche = 0 To Nb_PX - 1
                    XXX = X_triche - X_C
                    For X_triche_Y = 0 To Nb_PY - 1

                        YYY = X_triche_Y - Y_C
                        rayon = XXX * XXX + YYY * YYY
                        indice = X_triche_Y * largeur + X_triche
                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné

                        ind_x = CInt(indice)
                        valeur = intens1D(ind_x)

                        angle = Atan2(YYY, XXX)

                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné

                        For i = 0 To Nb_Secteur_C - 1
                            If rayon < lerayext(i) AndAlso rayon > lerayint(i) AndAlso angle > anglestart(i) AndAlso angle < anglestart(i) + alpha(i) Then
                                X_dummy_Secteur_custom(i) += valeur
                            End If

                        Next

                    Next
                Next
                For i = 0 To Nb_Secteur_C - 1
                    Intens_Integree_Secteur_custom(X_image, Y_image, i) = X_dummy_Secteur_custom(i)
                Next
            End If

            ' Regular sectors here use the fields Nb_Secteur, Rayon_int_sect and Rayon_Ext_sect,
            ' not NUD_Secteur, so X_dummy_Secteur must hold at least Nb_Secteur entries.
            If Chk_Mask_Secteur.Checked = True Then
                For X_triche = 0 To Nb_PX - 1
                    XXX = X_triche - X_C
                    For X_triche_Y = 0 To Nb_PY - 1

                        YYY = X_triche_Y - Y_C
                        rayon = XXX * XXX + YYY * YYY
                        indice = X_triche_Y * largeur + X_triche
                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné

                        ind_x = CInt(indice)
                        valeur = intens1D(ind_x)

                        ' torp lent ., on calcule rayont a chaque passe, alors qqe Y_C est constant pour une heoght donné
                        If Chk_Mask_Secteur.Checked = True Then
                            If rayon < Rayon_Ext_sect And rayon > Rayon_int_sect Then

                                angle = Atan2(YYY, XXX)
                                If angle < 0 Then
                                    angle = 2 * PI + angle
                                End If
                                ' The bin is floor(angle × Nb_Secteur / 2π) after mapping the
                                ' angle into [0, 2π), the same rule as in integre_tout.
                                indice_secteur = CInt(Int(angle * Nb_Secteur / 2 / PI))
                                X_dummy_Secteur(indice_secteur) += valeur
                            End If
                        End If

                    Next
                Next
                ' The index is reset before the copy loop because it still holds the last bin hit
                ' during the pixel pass.
                indice_secteur = 0 ' parano

                While indice_secteur <= Nb_Secteur - 1
                    Intens_Integree_Secteur(X_image, Y_image, indice_secteur) = X_dummy_Secteur(indice_secteur)
                    indice_secteur += 1
                End While

            End If
        End If

    End Sub

    ''' <summary>
    ''' Splits the 2D pattern into a paves × paves grid of equal tiles and stores each tile's sum.
    ''' The outer loop runs over columns, so tile (column i, row j) gets index (i−1) × paves +
    ''' (j−1); Intens_Integree_rect needs paves² slots per position.
    ''' </summary>
    Private Sub integre_rectangle(ByRef intens(,) As Single, X_image As Integer, Y_image As Integer)

        Dim paves As Integer = Convert.ToInt32(NuD_Rectangle.Value)
        ' Tile sizes are rounded down. Example: largeur 256 with 3 tiles gives 85-px tiles
        ' covering columns 0 to 254, so the last column is never summed.
        Dim pave_l As Integer = Int(largeur / paves)
        Dim pave_h As Integer = Int(hauteur / paves)
        Dim sum_temp1 As Single
        Dim indice As Integer

        ' The index starts at −1 because it is incremented before each tile is summed.
        indice = -1
        For i = 1 To paves

            For j = 1 To paves
                indice = indice + 1
                sum_temp1 = 0
                For y = CInt((j - 1)) * pave_h To CInt(j) * pave_h - 1
                    For x = CInt((i - 1)) * pave_l To CInt(i) * pave_l - 1
                        sum_temp1 = sum_temp1 + intens(x, y)
                    Next
                Next
                Intens_Integree_rect(X_image, Y_image, indice) = sum_temp1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Flattened version of integre_rectangle with three layouts chosen by two checkboxes: a full
    ''' grid, horizontal strips only, or vertical strips only. Pixel (x, y) is read at y * largeur +
    ''' x.
    ''' </summary>
    Private Sub integre_rectangle1D(ByRef intens1D() As Single, X_image As Integer, Y_image As Integer)

        Dim indice As Integer
        Dim X_triche, Y_triche As Integer
        Dim sum_temp1 As Single

        ' With neither strip option checked, the tile order and index rule match
        ' integre_rectangle.
        If CB_rect_horizontal_only.Checked = False And CB_rect_vertical_only.Checked = False Then
            Dim paves As Integer = Convert.ToInt32(NuD_Rectangle.Value)
            Dim pave_l As Integer = Int(largeur / paves)
            Dim pave_h As Integer = Int(hauteur / paves)

            indice = -1
            For i = 1 To paves

                For j = 1 To paves

                    indice = indice + 1
                    sum_temp1 = 0
                    For y = CInt((j - 1)) * pave_h To CInt(j) * pave_h - 1
                        For x = CInt((i - 1)) * pave_l To CInt(i) * pave_l - 1
                            X_triche = CInt(y * largeur + x)
                            sum_temp1 = sum_temp1 + intens1D(X_triche)
                        Next
                    Next
                    Intens_Integree_rect(X_image, Y_image, indice) = sum_temp1
                Next
            Next
        End If

        ' Horizontal strips each span the full width. There are paves of them, indexed 0 to
        ' paves−1 from top to bottom, each floor(hauteur / paves) rows tall.
        If CB_rect_horizontal_only.Checked = True Then

            Dim paves As Integer = Convert.ToInt32(NuD_Rectangle.Value)
            Dim pave_h As Integer = Int(hauteur / paves)


            indice = -1
            For j = 1 To paves
                indice = indice + 1
                sum_temp1 = 0
                For y = CInt((j - 1)) * pave_h To CInt(j) * pave_h - 1
                    For x = 0 To CInt(largeur) - 1
                        X_triche = CInt(y * largeur + x)
                        sum_temp1 = sum_temp1 + intens1D(X_triche)
                    Next
                Next
                Intens_Integree_rect(X_image, Y_image, indice) = sum_temp1
            Next
        End If

        ' Vertical strips each span the full height and are indexed 0 to paves−1 from left to
        ' right. If both strip options are checked, this block runs second and overwrites the
        ' horizontal results at the same indices.
        If CB_rect_vertical_only.Checked = True Then
            Dim paves As Integer = Convert.ToInt32(NuD_Rectangle.Value)
            Dim pave_l As Integer = Int(largeur / paves)

            indice = -1

            For i = 1 To paves
                indice = indice + 1
                sum_temp1 = 0
                For y = 0 To CInt(hauteur) - 1
                    For x = CInt((i - 1)) * pave_l To CInt(i) * pave_l - 1
                        X_triche = CInt(y * largeur + x)
                        sum_temp1 = sum_temp1 + intens1D(X_triche)
                    Next
                Next
                Intens_Integree_rect(X_image, Y_image, indice) = sum_temp1
            Next
        End If

    End Sub


End Class

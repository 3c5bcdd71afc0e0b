' Draws grain highlights and grain-boundary details over the EBSD map shown in PictureBox1. Each
' routine turns map pixel coordinates into image coordinates with a scale: the background image
' size divided by the map's pixel count along the image's longer side. The two outline routines
' read per-grain pixel lists in order from PixInGrain2.Bin and stop at the requested grain. They
' find its edge pixels by testing the image border and the four neighbours in igrain.
' draw_un_tallaza draws one boundary segment of a grain taken from lesjdg. It uses
' write_info_bound for the info box and draw_grain_croix_et_numero to mark the neighbouring grain
' with a cross and its number.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a new transparent 32-bit ARGB bitmap the size of the background image. It fills every
    ''' pixel of the chosen grain in lacouleur and, in fast mode, dots every second edge point. It
    ''' then sets the bitmap as PictureBox1.Image, so each call replaces the previous overlay while
    ''' the background map stays visible underneath.
    ''' </summary>
    Public Sub draw_bord_un_grain_new(ByVal legraintrace As Integer, ByVal lacouleur As Color, Optional fastplot As Boolean = True)
        Dim fact As Single
        ' Scale from map pixels to image pixels, taken along the longer side of the image; an
        ' 800x600 image of a 200-column map gives fact = 4, so each map pixel covers a 4x4 square.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            fact = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            fact = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        ' File number 44 is also used by draw_bord_un_grain. The file holds, for each grain, its
        ' ID, its pixel count and then that many linear pixel indices, so it must be read in order
        ' and records before the target grain are read and discarded.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim grain, InGrainMax As Integer
        Dim xe As Integer
        Dim ye As Integer
        Dim lespixelsdugrain() As Integer
        Dim lespixelsbords() As Integer
        Dim lespixesbord() As PointF
        Dim my_image As Image
        my_image = New Bitmap(PictureBox1.BackgroundImage.Width, PictureBox1.BackgroundImage.Height,
                          System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim my_graphic As Graphics = Graphics.FromImage(my_image)

        ' Reads up to nbgrain records; if legraintrace is never found the loop ends with nothing
        ' drawn, and the blank overlay is still shown.
        For j = 1 To nbgrain
            FileGet(44, grain)
            FileGet(44, InGrainMax) 'InGrainMax contient le nombre de pixel du grain
            ' Arrays are sized to the pixel count of the current record, so FileGet on the next
            ' line reads exactly that many integers and leaves the file at the start of the next
            ' record.
            ReDim lespixelsdugrain(InGrainMax - 1)
            ReDim lespixelsbords(InGrainMax - 1)
            ReDim lespixesbord(InGrainMax - 1)
            FileGet(44, lespixelsdugrain)
            If grain = legraintrace Then
                Dim ynbbord As Integer = -1
                For k = 0 To InGrainMax - 1 'pour chaque pixel du grain
                    ' Linear index to column and row: with NbpixX = 100, index 250 gives xe = 50
                    ' and ye = 2, since Int floors the floating division.
                    xe = Int(lespixelsdugrain(k) Mod lo_EBSD.NbpixX)
                    ' Image-border tests come first in the ElseIf chain below, so the neighbour
                    ' lookups in igrain are only reached for interior pixels and never index
                    ' outside the map.
                    ye = Int(lespixelsdugrain(k) / lo_EBSD.NbpixX)
                    ' on dessine le pixel
                    my_graphic.FillRectangle(New SolidBrush(lacouleur), xe * fact, ye * fact, fact, fact)
                    ' on identifie les pixels de bords : ceux dont un voisin n'est pas dans le grain ou au bord de l'image
                    ' si le pixel est au bord de l'image : c'est un pixel bord
                    If xe + 1 > lo_EBSD.NbpixX - 1 Then
                        ' bord a droite
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        ' Dot position is the pixel's top-left corner shifted back by
                        ' fact/(2*ifois); with fact = 4 and ifois = 2, pixel (50, 2) gives (199,
                        ' 7).
                        lespixesbord(ynbbord).X = xe * fact - fact / (2 * lo_EBSD.ifois)
                        lespixesbord(ynbbord).Y = ye * fact - fact / (2 * lo_EBSD.ifois)
                    ElseIf xe - 1 < 0 Then
                        ' bord a gauche
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact - fact / (2 * lo_EBSD.ifois)
                        lespixesbord(ynbbord).Y = ye * fact - fact / (2 * lo_EBSD.ifois)
                    ElseIf ye + 1 > lo_EBSD.NbpixY - 1 Then
                        ' bord en bas
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact - fact / (2 * lo_EBSD.ifois)
                        lespixesbord(ynbbord).Y = ye * fact - fact / (2 * lo_EBSD.ifois)
                    ElseIf ye - 1 < 0 Then
                        ' bord en haut
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact - fact / (2 * lo_EBSD.ifois)
                        lespixesbord(ynbbord).Y = ye * fact - fact / (2 * lo_EBSD.ifois)
                    ElseIf igrain(xe + 1, ye) <> igrain(xe, ye) Or igrain(xe - 1, ye) <> igrain(xe, ye) Or
                            igrain(xe, ye + 1) <> igrain(xe, ye) Or igrain(xe, ye - 1) <> igrain(xe, ye) Then
                        ' le pixel est pas au bord de l'image
                        ' un voisin est pas dans le grain donc il est au bord du grain
                        ynbbord = ynbbord + 1
                        ' A pixel is an edge pixel when any of its four direct neighbours carries
                        ' a different label in igrain; diagonal neighbours are not checked.
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact - fact / (2 * lo_EBSD.ifois)
                        lespixesbord(ynbbord).Y = ye * fact - fact / (2 * lo_EBSD.ifois)
                    End If
                Next
                ' Trims the point list to the ynbbord+1 edges found; if none were found ynbbord
                ' stays -1 and the array becomes empty, so the drawing loop runs zero times.
                ReDim Preserve lespixesbord(ynbbord)
                Dim rr As Single = (lo_EBSD.ifois - 1) / lo_EBSD.ifois / 2
                Dim espace As Single = 0
                Dim myYellow_degrade As Color = Color.FromArgb(96, lacouleur.R, lacouleur.G, lacouleur.B)
                ' Dot diameter is at least 2 image pixels, so edges stay visible when the image is
                ' smaller than the map and fact drops below 2.
                Dim radiusellipse_half As Single = Math.Max(2, fact)
                ' On dessine maintenant les bords
                If fastplot = True Then
                    ' Step 2 draws every second edge point, halving the ellipse count; points
                    ' follow the order of the pixel list in the file, not a path along the
                    ' outline.
                    For jp As Integer = 0 To lespixesbord.Length - 1 Step 2
                        my_graphic.FillEllipse(New SolidBrush(lacouleur), lespixesbord(jp).X - espace, lespixesbord(jp).Y - espace,
                                                 radiusellipse_half, radiusellipse_half)
                    Next
                    ' Leaves the grain loop as soon as the target grain is drawn, skipping the
                    ' remaining records.
                    Exit For
                End If
                For jp As Integer = 0 To lespixesbord.Length - 1
                Next
                Exit For
            End If
        Next
        ' Closing after the loop releases file number 44 whether or not the grain was found, so
        ' the other outline routine can open it again.
        FileClose(44)
        ' The bitmap itself is kept alive because the picture box goes on displaying it.
        my_graphic.Dispose()

        PictureBox1.Image = my_image
    End Sub
    ''' <summary>
    ''' Draws boundary segment le_tallaza_index of grain legrainclic. It writes the segment's info
    ''' box on both the map graphics and the panel graphics, marks the neighbouring grain with a
    ''' cross and number, then traces each boundary pixel side in green-yellow.
    ''' </summary>
    Public Sub draw_un_tallaza(legraphics As Graphics, legraphicspanel As Graphics, legrainclic As Integer, le_tallaza_index As Integer, Optional fastplot As Boolean = True)
        Dim fact As Single
        ' Same longer-side scale as the outline routines, so the segment lines up with the pixels
        ' they draw.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            fact = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            fact = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        Dim cercle As Integer = 8
        Dim colortransparent = Color.FromArgb(128, Color.GreenYellow)
        Dim l As Single, r As Single, h As Single, b As Single
        Dim xe As Integer, ye As Integer
        Dim j As Integer
        j = le_tallaza_index
        ' Each segment in lesjdg(legrainclic) carries its neighbour ID, a list of pixel points
        ' and, for each point, a letter telling which side of that pixel lies on the boundary.
        Dim mygrain2 = lesjdg(legrainclic)(j).ID_Grain_2
        Dim Firstpoint As PointF
        ' The first point anchors the leader line from the info box, so the segment must hold at
        ' least one point.
        Firstpoint.X = lesjdg(legrainclic)(j).les_points(0).X
        Firstpoint.Y = lesjdg(legrainclic)(j).les_points(0).Y
        write_info_bound(legraphics, legrainclic, j, Firstpoint, Color.GreenYellow)
        write_info_bound(legraphicspanel, legrainclic, j, Firstpoint, Color.GreenYellow)
        draw_grain_croix_et_numero(legraphics, lesjdg(legrainclic)(j).ID_Grain_2, Color.GreenYellow)
        ' Pen width comes from cercle, so the boundary lines are 8 image pixels thick, centred on
        ' the pixel side.
        Dim my_darkraed As Pen = New Pen(Color.FromArgb(255, Color.GreenYellow), cercle)

        '==trace des bords
        For k = 0 To lesjdg(legrainclic)(j).les_points.Count - 1
            xe = lesjdg(legrainclic)(j).les_points(k).X
            ye = lesjdg(legrainclic)(j).les_points(k).Y
            ' Les bords: D (droite), G (gauche), H (haut), B (bas)
            If lesjdg(legrainclic)(j).les_bords(k) = "D" Then
                ' D draws the right side as a vertical line: point (10, 5) with fact = 4 gives x =
                ' 44 from y = 20 to y = 24.
                l = (xe + 1) * fact
                h = ye * fact
                b = (ye + 1) * fact
                legraphics.DrawLine(my_darkraed, l, h, l, b)
            End If
            ' B draws the bottom side, horizontal at y = (ye+1)*fact from the pixel's left edge to
            ' its right edge.
            If lesjdg(legrainclic)(j).les_bords(k) = "B" Then
                l = xe * fact
                r = (xe + 1) * fact
                h = (ye + 1) * fact
                legraphics.DrawLine(my_darkraed, l, h, r, h)
            End If
            ' H draws the top side at y = ye*fact.
            If lesjdg(legrainclic)(j).les_bords(k) = "H" Then
                l = xe * fact
                r = (xe + 1) * fact
                h = ye * fact
                legraphics.DrawLine(my_darkraed, l, h, r, h)
            End If
            ' G draws the left side, vertical at x = xe*fact.
            If lesjdg(legrainclic)(j).les_bords(k) = "G" Then
                l = xe * fact
                h = ye * fact
                b = (ye + 1) * fact
                legraphics.DrawLine(my_darkraed, l, h, l, b)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws one grain's edge pixels straight onto the caller's Graphics rather than onto a new
    ''' overlay bitmap. It uses the same file, file number and edge test as draw_bord_un_grain_new,
    ''' but places dots at each pixel's top-left corner with no offset.
    ''' </summary>
    Sub draw_bord_un_grain(ByVal legraphics As Graphics, ByVal legraintrace As Integer, ByVal lacouleur As Color, Optional fastplot As Boolean = True)
        ' uniquement a utiliser en interface
        ' trace les bords d'un grains
        Dim fact As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            fact = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            fact = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        ' Opens the same file number as draw_bord_un_grain_new, so the two routines must not run
        ' at the same time.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim grain, InGrainMax As Integer
        Dim xe As Integer
        Dim ye As Integer
        Dim lespixelsdugrain() As Integer
        Dim lespixelsbords() As Integer
        Dim lespixesbord() As PointF
        For j = 1 To nbgrain
            FileGet(44, grain)
            FileGet(44, InGrainMax) 'InGrainMax contient le nombre de pixel du grain
            ReDim lespixelsdugrain(InGrainMax - 1)
            ReDim lespixelsbords(InGrainMax - 1)
            ReDim lespixesbord(InGrainMax - 1)
            FileGet(44, lespixelsdugrain)
            If grain = legraintrace Then
                ' le grain a tracer est trouve donc sort des boucles
                Dim ynbbord As Integer = -1
                For k = 0 To InGrainMax - 1 'pour chaque pixel du grain
                    ' Same index split and the same border-first test order as in
                    ' draw_bord_un_grain_new.
                    xe = Int(lespixelsdugrain(k) Mod lo_EBSD.NbpixX)
                    ye = Int(lespixelsdugrain(k) / lo_EBSD.NbpixX)
                    ' identifie les pixels de bords : ceux dont un voisin n'est pas dans le grain ou au bord de l'image
                    ' si le pixel est au bord de l'image : c'est un pixel bord
                    If xe + 1 > lo_EBSD.NbpixX - 1 Then
                        ' bord a droite
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact
                        lespixesbord(ynbbord).Y = ye * fact
                    ElseIf xe - 1 < 0 Then
                        ' bord a gauche
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact
                        lespixesbord(ynbbord).Y = ye * fact
                    ElseIf ye + 1 > lo_EBSD.NbpixY - 1 Then
                        ' bord en bas
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact
                        lespixesbord(ynbbord).Y = ye * fact
                    ElseIf ye - 1 < 0 Then
                        ' bord en haut
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact
                        lespixesbord(ynbbord).Y = ye * fact
                    ElseIf igrain(xe + 1, ye) <> igrain(xe, ye) Or igrain(xe - 1, ye) <> igrain(xe, ye) Or
                            igrain(xe, ye + 1) <> igrain(xe, ye) Or igrain(xe, ye - 1) <> igrain(xe, ye) Then
                        ' le pixel est pas au bord de l'image
                        ' un voisin est pas dans le grain donc il est au bord du grain
                        ynbbord = ynbbord + 1
                        lespixelsbords(ynbbord) = lespixelsdugrain(k)
                        lespixesbord(ynbbord).X = xe * fact
                        lespixesbord(ynbbord).Y = ye * fact
                    End If
                Next
                ' An empty edge list leaves a zero-length array, so both drawing loops below draw
                ' nothing.
                ReDim Preserve lespixesbord(ynbbord)
                Dim rr As Single = (lo_EBSD.ifois - 1) / lo_EBSD.ifois / 2
                Dim espace As Single = 0
                Dim myYellow_half = Color.FromArgb(96, lacouleur.R, lacouleur.G, lacouleur.B)
                ' Both the opaque and the translucent dots use this minimum size of 2 image
                ' pixels.
                Dim radiusellipse_YellowHalf As Single = Math.Max(2, fact)
                ' On dessine maintenant les bords
                If fastplot = True Then
                    ' Fast mode draws one opaque dot on every edge pixel, not every second one as
                    ' in draw_bord_un_grain_new.
                    For jp As Integer = 0 To lespixesbord.Length - 1
                        legraphics.FillEllipse(New SolidBrush(lacouleur), lespixesbord(jp).X - espace, lespixesbord(jp).Y - espace,
                                                 radiusellipse_YellowHalf, radiusellipse_YellowHalf)
                    Next
                    Exit For
                End If
                ' Full mode adds four translucent dots (alpha 96) around each opaque one, one map
                ' pixel to the left, right, above and below, which thickens the outline.
                For jp As Integer = 0 To lespixesbord.Length - 1
                    legraphics.FillEllipse(New SolidBrush(lacouleur), lespixesbord(jp).X - espace, lespixesbord(jp).Y - espace,
                                                radiusellipse_YellowHalf, radiusellipse_YellowHalf)
                    ' (X/fact - 1)*fact equals X - fact; with X = 200 and fact = 4 the shifted
                    ' dots sit at 196 and 204.
                    legraphics.FillEllipse(New SolidBrush(myYellow_half), (lespixesbord(jp).X / fact - 1) * fact - espace, lespixesbord(jp).Y - espace,
                                                radiusellipse_YellowHalf, radiusellipse_YellowHalf)
                    legraphics.FillEllipse(New SolidBrush(myYellow_half), (lespixesbord(jp).X / fact + 1) * fact - espace, lespixesbord(jp).Y - espace,
                                                radiusellipse_YellowHalf, radiusellipse_YellowHalf)
                    legraphics.FillEllipse(New SolidBrush(myYellow_half), lespixesbord(jp).X - espace, (lespixesbord(jp).Y / fact - 1) * fact - espace,
                                                radiusellipse_YellowHalf, radiusellipse_YellowHalf)
                    legraphics.FillEllipse(New SolidBrush(myYellow_half), lespixesbord(jp).X - espace, (lespixesbord(jp).Y / fact + 1) * fact - espace,
                                                radiusellipse_YellowHalf, radiusellipse_YellowHalf)

                Next
                ' Stops reading the file once the grain has been drawn.
                Exit For
            End If
        Next
        FileClose(44)
    End Sub
    ''' <summary>
    ''' Marks a grain with a small cross and writes its number beside it, over a shadow copy of the
    ''' text.
    ''' </summary>
    Public Sub draw_grain_croix_et_numero(legraphics As Graphics, legraintrace As Integer, lacouleur As Color)
        ' This fact is image width over NbpixX over stepX, and it is used only to size the font.
        Dim fact As Single = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX
        ' Font size grows with GrSize and is clamped to 8 to 24; GrSize = 100 with fact = 2 gives
        ' 100*2*12/16/5 = 30, which is clamped to 24.
        Dim font_size As Integer = CInt(GrSize(legraintrace) * fact * 12 / 16 / 5)
        If font_size < 8 Then font_size = 8
        If font_size > 24 Then font_size = 24
        Dim drawFont As New Font("Arial", font_size, FontStyle.Bold)
        ' ratio is the height-based scale, used for the cross's Y position, while fich below
        ' serves X and the label box.
        Dim ratio As Single = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY / lo_EBSD.stepY
        Dim my_brush As New SolidBrush(lacouleur)
        Dim my_darkraed As Pen
        Dim cercle As Integer = 4
        Dim c As Color
        Dim xnom As Single, ynom As Single, fich As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            fich = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            fich = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        ' fich maps positions held in step units to image pixels; the HR_EBSD reference positions
        ' below are multiplied by the step to match those units.
        fich = fich / lo_EBSD.stepX
        Dim xx As Single = XG(legraintrace)
        Dim yy As Single = YG(legraintrace)
        ' When the HR_EBSD form is open, its reference point for the grain replaces the default
        ' position; the call goes through Object, so Grain_Ref_HREBSD is resolved at run time.
        Dim HR_EBSD_ouvert As Object = Application.OpenForms("HR_EBSD")
        If HR_EBSD_ouvert IsNot Nothing Then
            xx = HR_EBSD_ouvert.Grain_Ref_HREBSD(legraintrace).X * lo_EBSD.stepX
            yy = HR_EBSD_ouvert.Grain_Ref_HREBSD(legraintrace).Y * lo_EBSD.stepY
        End If
        Dim taille_text As SizeF = legraphics.MeasureString(legraintrace.ToString(), drawFont)
        ' The label starts cercle (4 px) right of the cross; if it would overrun the right or
        ' bottom of the image it moves to the left of or above the cross.
        Dim xcadre As Single = xx * fich + cercle
        Dim ycadre As Single = yy * fich
        If xcadre + taille_text.Width > PictureBox1.BackgroundImage.Width Then xcadre = xx * fich - cercle - taille_text.Width
        If ycadre + taille_text.Height > PictureBox1.BackgroundImage.Height Then ycadre = yy * fich - cercle - taille_text.Height
        c = lacouleur
        my_darkraed = New Pen(c, 1)
        my_brush = New SolidBrush(c)
        Dim ddd As Single = 6
        ' on ecrit les deux ligne de la croix
        legraphics.DrawLine(my_darkraed, xx * fich - ddd + xnom, yy * ratio + ynom, xx * fich + ddd + xnom, yy * ratio + ynom)
        legraphics.DrawLine(my_darkraed, xx * fich + xnom, yy * ratio - ddd + ynom, xx * fich + xnom, yy * ratio + ddd + ynom)

        ' The number is first drawn 2 px down and right in translucent dark grey as a shadow, then
        ' in lacouleur on top, so it stays readable over any map colour.
        legraphics.DrawString(legraintrace.ToString(), drawFont, New SolidBrush(Color.FromArgb(128, 38, 46, 54)), xcadre + xnom + 2, ycadre + 2 + ynom)
        legraphics.DrawString(legraintrace.ToString(), drawFont, my_brush, xcadre + xnom, ycadre + ynom)
    End Sub
    ''' <summary>
    ''' Draws a dark translucent box listing the measurements of boundary index_voision of grain
    ''' legrain. It places the box in the corner of Panel43 opposite the grain and links it to the
    ''' boundary's first point with a thin line.
    ''' </summary>
    Public Sub write_info_bound(legraphics As Graphics, legrain As Integer, index_voision As Integer, firstpoint As PointF, lacouleur As Color)
        Dim font_size As Integer = 10
        Dim drawFont As New Font("Arial", font_size, FontStyle.Bold)
        ' Image pixels per step unit along X; applied below to both axes.
        Dim ratio As Single = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX
        Dim Numero_grain_2 As Integer = lesjdg(legrain)(index_voision).ID_Grain_2
        Dim xsecond As Single = XG(Numero_grain_2)
        Dim ysecond As Single = YG(Numero_grain_2)
        Dim HR_EBSD_ouvert As Object = Application.OpenForms("HR_EBSD")
        If HR_EBSD_ouvert IsNot Nothing Then
            xsecond = HR_EBSD_ouvert.Grain_Ref_HREBSD(Numero_grain_2).X * lo_EBSD.stepX
            ysecond = HR_EBSD_ouvert.Grain_Ref_HREBSD(Numero_grain_2).Y * lo_EBSD.stepY
        End If
        xsecond = xsecond * ratio
        ysecond = ysecond * ratio
        Dim myrect As Rectangle
        Dim text_Yepsilone As Single = 0
        Dim Nombre_de_text_to_write = 12

        ' The box width is measured from this sample text with four-digit IDs, and its height
        ' reserves 12 lines, one for each DrawString below.
        Dim exampletext As String = "Boundary between grains 9999 and 9999"
        Dim text_size = legraphics.MeasureString(exampletext, drawFont)

        myrect.Width = CInt(text_size.Width + 5)
        myrect.Height = CInt(10 + Nombre_de_text_to_write * text_size.Height)
        Dim quadrant As Integer
        ' The box goes away from the grain. A grain right of the map centre gets a box on the
        ' left, and one in the lower half (larger Y) gets a box at the top; the opposite cases
        ' mirror this.
        If XG(legrain) / lo_EBSD.stepX > lo_EBSD.NbpixX / 2 Then
            If YG(legrain) / lo_EBSD.stepY > lo_EBSD.NbpixY / 2 Then
                quadrant = 1
                ' on met le rectangle en haut à gauche
                myrect.X = 5
                myrect.Y = 5
            Else
                quadrant = 2
                ' on met le rectangle en bas à gauche
                myrect.X = 5
                myrect.Y = Panel43.Height - myrect.Height - 5
            End If

        Else
            If YG(legrain) / lo_EBSD.stepY > lo_EBSD.NbpixY / 2 Then
                quadrant = 3
                ' on met le rectangle en haut a droite
                myrect.X = Panel43.Width - myrect.Width - 5
                myrect.Y = 5
            Else
                quadrant = 4
                'on met le rectangle en bas a droite
                myrect.X = Panel43.Width - myrect.Width - 5
                myrect.Y = Panel43.Height - myrect.Height - 5
            End If
        End If

        legraphics.FillRectangle(New SolidBrush(Color.FromArgb(196, 38, 46, 54)), myrect)
        legraphics.DrawRectangle(New Pen(New SolidBrush(lacouleur), 1), myrect)

        ' The leader line starts at the box corner facing the panel centre; quadrant 1, with the
        ' box at top-left, uses its bottom-right corner.
        Dim quelCoin As PointF
        Select Case quadrant
            Case 1
                quelCoin.X = myrect.X + myrect.Width ' coin en bas à droite
                quelCoin.Y = myrect.Y + myrect.Height
            Case 2
                quelCoin.X = myrect.X + myrect.Width ' coin en haut à droite
                quelCoin.Y = myrect.Y
            Case 3
                quelCoin.X = myrect.X
                quelCoin.Y = myrect.Y + myrect.Height ' coin en bas à gauche
            Case 4
                quelCoin.X = myrect.X
                quelCoin.Y = myrect.Y ' coin en haut à gauche
        End Select
        ' firstpoint is a structure passed ByVal, so scaling it here leaves the caller's point
        ' unchanged; X*ratio*stepX reduces to X times image width over NbpixX.
        firstpoint.X = firstpoint.X * ratio * lo_EBSD.stepX
        firstpoint.Y = firstpoint.Y * ratio * lo_EBSD.stepY
        legraphics.DrawLine(New Pen(New SolidBrush(lacouleur), 1), quelCoin, firstpoint)

        legraphics.DrawString("Boundary between grain " & legrain.ToString & " and " &
                              lesjdg(legrain)(index_voision).ID_Grain_2.ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5)
        ' Each following line sits one measured text height lower, below a 5 px margin from the
        ' box top.
        text_Yepsilone = text_size.Height
        legraphics.DrawString("Length: " & lesjdg(legrain)(index_voision).Length_Pixels.ToString & " pixels", drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        ' Converts the pixel length with stepX only; 25 pixels at stepX = 0.5 shows 12.5 µm.
        legraphics.DrawString("Length: " & Math.Round(lesjdg(legrain)(index_voision).Length_Pixels * lo_EBSD.stepX, 2).ToString & " µm", drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("Disorientation: " & Math.Round(lesjdg(legrain)(index_voision).Av_Disor, 2).ToString & "°", drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("Angle: " & Math.Round(lesjdg(legrain)(index_voision).Av_Material_Angle, 2).ToString & "°", drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)

        text_Yepsilone += text_size.Height
        ' Line-fit and axis statistics are rounded to 3 decimals, lengths and angles to 2.
        legraphics.DrawString("Pca Linearity Ratio: " & Math.Round(lesjdg(legrain)(index_voision).PcaLinearityRatio, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("Rms Distance To Line: " & Math.Round(lesjdg(legrain)(index_voision).RmsDistanceToLine, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("R Squared: " & Math.Round(lesjdg(legrain)(index_voision).RSquared, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("Average Disor of Disor Axes: " & Math.Round(lesjdg(legrain)(index_voision).Axes_Average_disor, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("Min Disor of Disor Axes: " & Math.Round(lesjdg(legrain)(index_voision).Axes_min_disor, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        legraphics.DrawString("Max Disor of Disor Axes: " & Math.Round(lesjdg(legrain)(index_voision).Axes_max_disor, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)
        text_Yepsilone += text_size.Height
        ' This twelfth line fills the last slot reserved in the box height.
        legraphics.DrawString("Std. Dev on Disor of Disor Axes: " & Math.Round(lesjdg(legrain)(index_voision).Axes_standart_Dev_disor, 3).ToString, drawFont,
                              New SolidBrush(lacouleur), myrect.X + 5, myrect.Y + 5 + text_Yepsilone)

    End Sub
End Class

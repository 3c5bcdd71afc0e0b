' Renders the 2D detector view onto the shared Graphics surface. Plot_Graphics draws up to two
' stacked layers, each as a colour map, contour lines or both, then optional overlays and, when
' FULLVERSION is False, a text watermark. A colour map comes from Faitunecarto, which writes the
' chosen per-bin array into an 8-bit indexed image with a colorbar palette and enlarges it to the
' drawing size. Contour lines come from Trace_Niveaux, which splits each 2×2 bin cell into four
' triangles and joins the linear crossings of each level. Plot_Graphics must run first in a
' redraw: it stores the visible size in g_width and g_height, which Trace_Niveaux reads to scale
' its coordinates, and it points Actual_Contour_Pen at the pen the contour routine recolours.
' Channel 6 hands the drawing to Trace_2Theta_Gamma_1 and ends the redraw early.
Imports System.Math
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class X_2D



    Public Sub Plot_Graphics()

        ' Nothing is drawn without a surface or when either bin count is zero. Or evaluates both
        ' sides, so Le_Cliche_Courant is read even when the surface is missing.
        If le_Graphics Is Nothing Or Le_cliche_Courant.Nb_Pixel_X_bin * Le_Cliche_Courant.Nb_Pixel_Y_bin = 0 Then
            Exit Sub
        End If
        Dim leBackColor As Color = Drawing.Color.White
        ' The visible clip rectangle sets the output size of the colour maps and, through g_width
        ' and g_height, the scale that Trace_Niveaux uses for contour coordinates.
        Dim RF As RectangleF = Le_graphics.VisibleClipBounds

        g_width = RF.Width
        g_height = RF.Height
        ' These quality settings stay on Le_graphics for every later step in this redraw,
        ' including contour lines, overlays and the watermark.
        Le_graphics.SmoothingMode = SmoothingMode.HighQuality
        Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Le_graphics.CompositingQuality = CompositingQuality.HighQuality

        If Plot_Carto = True Then

            With Le_Cliche_Courant

                ' For channels 1–5 and 7 this value is replaced by the result of Faitunecarto. For
                ' channel 6 or any value outside 1–7 a blank bitmap of bin size is created;
                ' channel 6 disposes it, and an unknown channel draws it unchanged at the origin.
                Dim maCarto As Bitmap = If(Color_Channel <> 6 AndAlso Color_Channel >= 1 AndAlso Color_Channel <= 7, Nothing, New Bitmap(.Nb_Pixel_X_bin, .Nb_Pixel_Y_bin))

                Select Case Color_Channel
                    Case 1
                        ' Both layers share minscale and maxscale. RF.Width and RF.Height are
                        ' Singles passed to Integer parameters, so they are rounded to whole
                        ' pixels. The empty last argument means nothing is saved to disk.
                        maCarto = Faitunecarto(.Intensite, RF.Width, RF.Height, Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer1, minscale, maxscale, "")
                    Case 2
                        maCarto = Faitunecarto(.Tab_2T, RF.Width, RF.Height, Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer1, minscale, maxscale, "")
                    Case 3
                        maCarto = Faitunecarto(.Controle_Gamma, RF.Width, RF.Height, Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer1, minscale, maxscale, "")
                    Case 4
                        maCarto = Faitunecarto(.Controle_Azi, RF.Width, RF.Height, Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer1, minscale, maxscale, "")
                    Case 5
                        maCarto = Faitunecarto(.Controle_Decli, RF.Width, RF.Height, Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer1, minscale, maxscale, "")
                    Case 6
                        ' Channel 6 is drawn entirely by Trace_2Theta_Gamma_1 and the sub returns
                        ' here, so contours, the second layer, the overlays and the watermark are
                        ' not drawn in this pass.
                        Trace_2Theta_Gamma_1(ModulepublicDeclarations.colorbar_Detec2D_Layer1)
                        maCarto.Dispose()
                        Exit Sub
                    Case 7
                        ' Channel 7 reads the intensity of Le_Cliche_Somme, but Faitunecarto sizes
                        ' the image from Le_Cliche_Courant's bin counts, so both must share the
                        ' same grid.
                        maCarto = Faitunecarto(Le_Cliche_Somme.Intensite, RF.Width, RF.Height, Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer1, minscale, maxscale, "")
                End Select

                ' Faitunecarto returns an image already sized to the clip rectangle, so it is
                ' drawn unscaled from the origin and disposed straight after.
                Le_graphics.DrawImage(maCarto, 0, 0)
                maCarto.Dispose()

            End With
        End If
        ' Contours are drawn after the first map, so they sit on top of it.
        If Plot_Contour = True Then

            ' Pen is a reference type, so Actual_Contour_Pen and Contour_Pen are the same object.
            ' The colour that Trace_Niveaux sets for each level remains on Contour_Pen afterwards.
            Actual_Contour_Pen = Contour_Pen
            With Le_Cliche_Courant
                Select Case Color_Channel
                    Case 1
                        ' The arguments are the level count, the level values and one colour per
                        ' level, then the X and Y bin counts that give the row length and extent
                        ' of the array, and then the array itself.
                        Trace_Niveaux(Lo_X_2D.Nb_Niveaux, Lo_X_2D.Levels, Lo_X_2D.Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Intensite)
                    Case 2
                        Trace_Niveaux(Lo_X_2D.Nb_Niveaux, Lo_X_2D.Levels, Lo_X_2D.Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Tab_2T)
                    Case 3
                        Trace_Niveaux(Lo_X_2D.Nb_Niveaux, Lo_X_2D.Levels, Lo_X_2D.Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Controle_Gamma)
                    Case 4
                        Trace_Niveaux(Lo_X_2D.Nb_Niveaux, Lo_X_2D.Levels, Lo_X_2D.Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Controle_Azi)
                    Case 5
                        Trace_Niveaux(Lo_X_2D.Nb_Niveaux, Lo_X_2D.Levels, Lo_X_2D.Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Controle_Decli)
                    Case 6
                        ' As in the map step, channel 6 ends the redraw here, but the watermark is
                        ' still added first when FULLVERSION is False.
                        Trace_2Theta_Gamma_1(ModulepublicDeclarations.colorbar_Detec2D_Layer1)
                        If FULLVERSION = False Then
                            Trace_le_fond()
                        End If
                        Exit Sub

                    Case 7
                        ' Here too the summed intensity is indexed with Le_Cliche_Courant's bin
                        ' counts, so it needs at least that many values.
                        Trace_Niveaux(Lo_X_2D.Nb_Niveaux, Lo_X_2D.Levels, Lo_X_2D.Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, Le_Cliche_Somme.Intensite)
                End Select

            End With


        End If

        ' The second layer repeats the same steps with its own channel, fill, colorbar, levels and
        ' pen. It is drawn over whatever the first layer left.
        If Layer_Plot_Carto = True Then
            With Le_Cliche_Courant
                Dim maCarto As Bitmap = If(Layer_Color_Channel <> 6 AndAlso Layer_Color_Channel >= 1 AndAlso Layer_Color_Channel <= 7, Nothing, New Bitmap(.Nb_Pixel_X_bin, .Nb_Pixel_Y_bin))

                Select Case Layer_Color_Channel
                    Case 1
                        maCarto = Faitunecarto(.Intensite, RF.Width, RF.Height, Layer_Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer2, minscale, maxscale, "")
                    Case 2
                        maCarto = Faitunecarto(.Tab_2T, RF.Width, RF.Height, Layer_Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer2, minscale, maxscale, "")
                    Case 3
                        maCarto = Faitunecarto(.Controle_Gamma, RF.Width, RF.Height, Layer_Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer2, minscale, maxscale, "")
                    Case 4
                        maCarto = Faitunecarto(.Controle_Azi, RF.Width, RF.Height, Layer_Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer2, minscale, maxscale, "")
                    Case 5
                        maCarto = Faitunecarto(.Controle_Decli, RF.Width, RF.Height, Layer_Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer2, minscale, maxscale, "")
                    Case 6
                        ' Channel 6 on the second layer also adds the watermark before returning,
                        ' which skips the second-layer contours and all overlays.
                        Trace_2Theta_Gamma_1(ModulepublicDeclarations.colorbar_Detec2D_Layer2)
                        maCarto.Dispose()
                        If FULLVERSION = False Then
                            Trace_le_fond()
                        End If
                        Exit Sub

                    Case 7
                        maCarto = Faitunecarto(Le_Cliche_Somme.Intensite, RF.Width, RF.Height, Layer_Color_Fill, ModulepublicDeclarations.colorbar_Detec2D_Layer2, minscale, maxscale, "")
                End Select

                Le_graphics.DrawImage(maCarto, 0, 0)
                maCarto.Dispose()

            End With
        End If

        If Layer_Plot_Contour = True Then

            ' With the second layer's pen, any width or style it carries is kept, while
            ' Trace_Niveaux changes only its colour for each level.
            Actual_Contour_Pen = Layer_Contour_Pen
            With Le_Cliche_Courant
                Select Case Layer_Color_Channel
                    Case 1
                        Trace_Niveaux(Lo_X_2D.Layer_Nb_Niveaux, Lo_X_2D.Layer_Levels, Lo_X_2D.Layer_Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Intensite)
                    Case 2
                        Trace_Niveaux(Lo_X_2D.Layer_Nb_Niveaux, Lo_X_2D.Layer_Levels, Lo_X_2D.Layer_Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Tab_2T)
                    Case 3
                        Trace_Niveaux(Lo_X_2D.Layer_Nb_Niveaux, Lo_X_2D.Layer_Levels, Lo_X_2D.Layer_Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Controle_Gamma)
                    Case 4
                        Trace_Niveaux(Lo_X_2D.Layer_Nb_Niveaux, Lo_X_2D.Layer_Levels, Lo_X_2D.Layer_Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Controle_Azi)
                    Case 5
                        Trace_Niveaux(Lo_X_2D.Layer_Nb_Niveaux, Lo_X_2D.Layer_Levels, Lo_X_2D.Layer_Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, .Controle_Decli)
                    Case 6
                        Trace_2Theta_Gamma_1(ModulepublicDeclarations.colorbar_Detec2D_Layer2)
                        If FULLVERSION = False Then
                            Trace_le_fond()
                        End If
                        Exit Sub
                    Case 7
                        Trace_Niveaux(Lo_X_2D.Layer_Nb_Niveaux, Lo_X_2D.Layer_Levels, Lo_X_2D.Layer_Couleurs, .Nb_Pixel_X_bin, .Nb_Pixel_Y_bin, Le_Cliche_Somme.Intensite)
                End Select

            End With

        End If

        ' Overlays come last and in this order, so they sit above both layers. Each flag works
        ' independently of the others.
        If Plot_Gamma_Zone = True Then
            Trace_Zone_Gamma()
        End If
        If Plot_Dtheta_Axe = True Then
            Trace_Axe_DTheta()
        End If

        If Plot_Limites_FDP = True Then
            Trace_Limites_FDP()
        End If

        If Plot_Composantes = True Then
            Trace_Composantes()
        End If
        ' The watermark is the final step, so it stays above every other drawing.
        If FULLVERSION = False Then Trace_le_fond()
    End Sub

    ''' <summary>
    ''' Writes two grey text lines centred on the detector's binned size. The font is sized so that
    ''' the second line is about as wide as the Y bin count. Positions are taken directly from
    ''' Le_detecteur's bin counts.
    ''' </summary>
    Private Sub Trace_le_fond()
        Dim coordX As Single
        Dim coordY As Single

        Dim show_coordX As Single
        Dim show_coordY As Single


        Dim MyBrush As New SolidBrush(Color.FromArgb(255, 128, 128, 128))
        Dim laString As String = "TORVATRO"
        Dim laString2 As String = "Unregistered Version"

        Dim TextSize As SizeF
        Dim TextSize2 As SizeF

        Dim Reduction As Single = 1
        ' A first font at the configured size is measured only to find the scale factor below.
        Dim laFontTextreduite As Font = New Font(Ecriture_FontName, Ecriture_FontSize * Reduction, FontStyle.Regular)
        TextSize = Le_graphics.MeasureString(laString, laFontTextreduite)
        TextSize2 = Le_graphics.MeasureString(laString2, laFontTextreduite)
        ' Text width grows roughly in proportion to font size, so scaling by this ratio makes the
        ' second line about NbpixY_bin wide. Example: a width of 200 at the base size with
        ' NbpixY_bin of 1000 gives a Reduction of 5 and a font five times larger.
        Reduction = Le_detecteur.NbpixY_bin / TextSize2.Width
        laFontTextreduite = New Font(Ecriture_FontName, Ecriture_FontSize * Reduction, FontStyle.Regular)
        TextSize = Le_graphics.MeasureString(laString, laFontTextreduite)
        TextSize2 = Le_graphics.MeasureString(laString2, laFontTextreduite)

        ' Each line is centred horizontally on half the X bin count by subtracting half of its own
        ' measured width.
        show_coordX = Le_detecteur.NbpixX_bin / 2 - TextSize.Width / 2
        ' "TORVATRO" sits one text height above the centre line, and the second line starts on it.
        show_coordY = Le_detecteur.NbpixY_bin / 2 - TextSize.Height

        coordX = Le_detecteur.NbpixX_bin / 2 - TextSize2.Width / 2
        coordY = Le_detecteur.NbpixY_bin / 2

        ' New Point takes Integers, so the Single coordinates are rounded to whole pixels here.
        Le_graphics.DrawString(laString, laFontTextreduite, MyBrush, New Point(show_coordX, show_coordY))
        Le_graphics.DrawString(laString2, laFontTextreduite, MyBrush, New Point(coordX, coordY))

    End Sub
    ''' <summary>
    ''' Turns one value per bin into an image of tailleX by tailleY. Values are scaled to palette
    ''' indices 0–255 in an 8-bit indexed bitmap at bin resolution whose palette comes from the
    ''' colorbar, and that bitmap is enlarged into a 32-bit ARGB one. The grid size is read from
    ''' Lo_X_2D.Le_Cliche_Courant, not from the array, so the array must hold at least
    ''' Nb_Pixel_X_bin × Nb_Pixel_Y_bin values, row by row with X fastest. The caller owns the
    ''' returned bitmap and must dispose it.
    ''' </summary>
    Private Function Faitunecarto(ByRef array() As Single, ByRef tailleX As Integer, ByRef tailleY As Integer, ByRef scaletype As Integer, ByVal lacouleurbar As une_colorbar, ByRef minscale As Single, ByRef maxscale As Single, ByRef nomcarto As String) As Bitmap
        'routine permettant de creer une image vide (rien que des 255) 8bits avec une palette modifiee pour la superposition 
        Dim tempBitmap As Bitmap
        ' Any exception, such as an array shorter than the bin grid or a scaled value that CByte
        ' cannot hold, makes the function return a blank ARGB bitmap of the requested size, so
        ' callers get an image rather than an error.
        Try
            Dim taille_binX As Integer = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
            Dim taille_binY As Integer = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin
            Dim rect As New Rectangle(0, 0, taille_binX, taille_binY)

            'create the bitmap:
            tempBitmap = New Bitmap(taille_binX, taille_binY, Drawing.Imaging.PixelFormat.Format8bppIndexed)


            'BMPData is an unmanaged image buffer for fast access.
            Dim BMPData As System.Drawing.Imaging.BitmapData = tempBitmap.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, tempBitmap.PixelFormat)
            ' Each row takes Stride bytes, which GDI+ pads to a multiple of four. The buffer is
            ' therefore Stride × height, and a pixel sits at i + j × Stride. Example: with 1001
            ' bins per row the stride is 1004, leaving three unused bytes per row.
            Dim Ptr As IntPtr = CType(BMPData.Scan0, IntPtr)

            'declare an array to hold the Pixel data.
            Dim rgbBytes((BMPData.Stride * (tempBitmap.Height) - 1)) As Byte

            Dim w, h As Integer
            w = tempBitmap.Size.Width 'en pixel
            h = tempBitmap.Size.Height

            'Copy the RGB values into the array.
            System.Runtime.InteropServices.Marshal.Copy(Ptr, rgbBytes, 0, rgbBytes.Length)

            ' ''On modifie a ce niveau la palette de facon a ce que les tons < saturation soient transparents, et les couleurs > saturation soient au maximum du scale
            Dim paletteTempo As ColorPalette = tempBitmap.Palette
            ' The colorbar structure is built twice with the same arguments, first to take its
            ' colours and then its interval boundaries.
            Dim MesCouleurs() As Color = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).couleurs
            Dim MesLevels() As Single = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).intervals

            ' An 8-bit indexed bitmap has 256 palette entries. Each index is mapped through the
            ' colorbar over the range 0–255, so pixel byte n shows the colour for value n.
            For index As Integer = 0 To (paletteTempo.Entries.Count - 1)

                paletteTempo.Entries(index) = Map_colorbar(0, 255, index, MesCouleurs, MesLevels, lacouleurbar.progression_type)

            Next
            ' Palette returns a copy, so the edited entries take effect only when it is assigned
            ' back.
            tempBitmap.Palette = paletteTempo

            Dim couleurpixel As Single
            Dim couleurpixel_byte As Byte

            ' The source index and the buffer offset are both computed from i and j, so the loop
            ' order does not change the result.
            For i As Integer = 0 To (taille_binX - 1)
                For j As Integer = 0 To (taille_binY - 1)
                    ' The value is shifted by minscale, clipped at zero and then divided by
                    ' maxscale alone, so index 255 is reached at minscale + maxscale. Example:
                    ' with minscale 10, maxscale 50 and a value of 30, 20 × 254.99999 / 50 is
                    ' about 102, giving byte 102; values of 10 or less give 0, and values of 60 or
                    ' more give 255.
                    couleurpixel = Math.Max(array(i + (j * taille_binX)) - minscale, 0)
                    ' A maxscale of zero would divide by zero, so every pixel is set to full scale
                    ' instead.
                    If maxscale = 0 Then
                        couleurpixel = 255
                    Else
                        couleurpixel = Math.Min(couleurpixel * 254.99999 / maxscale, 255)
                    End If
                    ' CByte rounds rather than truncates. A result that rounds below 0 raises
                    ' OverflowException, which the Catch handles.
                    couleurpixel_byte = CByte(couleurpixel)
                    ' Only the first Width bytes of each row are written, so the stride padding
                    ' keeps the contents read from the bitmap.
                    rgbBytes(i + j * BMPData.Stride) = couleurpixel_byte
                Next
            Next

            'Copy the RGB values back to the bitmap
            System.Runtime.InteropServices.Marshal.Copy(rgbBytes, 0, Ptr, rgbBytes.Length)

            'Unlock the bits.
            tempBitmap.UnlockBits(BMPData)

            BMPData = Nothing
            rgbBytes = Nothing
            Ptr = IntPtr.Zero
            Dim tempBitmap2 As Bitmap
            ' The enlarged copy is stretched on each axis separately, so the map fills the whole
            ' target even when its aspect ratio differs from the bin grid.
            tempBitmap2 = New Bitmap(tailleX, tailleY, Drawing.Imaging.PixelFormat.Format32bppArgb)
            tempBitmap2.SetResolution(tempBitmap.HorizontalResolution, tempBitmap.VerticalResolution)
            Dim gr As Graphics = Graphics.FromImage(tempBitmap2)
            ' Nearest-neighbour sampling keeps each bin a solid block of its palette colour
            ' instead of blending neighbouring bins into colours that are not on the colorbar.
            gr.InterpolationMode = InterpolationMode.NearestNeighbor
            gr.DrawImage(tempBitmap, New Rectangle(0, 0, tailleX, tailleY), 0, 0, tempBitmap.Width, tempBitmap.Height, GraphicsUnit.Pixel)

            gr.Dispose()
            ' With an empty name the 8-bit image serves only as the source for scaling and is
            ' discarded. Every call in this file passes an empty name.
            If nomcarto = "" Then
                tempBitmap.Dispose()
                Return tempBitmap2
            End If

            'on donne le nom de sauvegarde si le fichier est en format Bitmap 8bits
            If File.Exists(nomcarto) Then Call (New FileInfo(nomcarto)).Delete()

            ' When a name is given, the bin-resolution 8-bit image is written as a BMP after any
            ' existing file is removed, while the caller still receives the enlarged ARGB image.
            tempBitmap.Save(nomcarto, ImageFormat.Bmp)
            tempBitmap.Dispose()

            Return tempBitmap2

        Catch ex As Exception
            Return New Bitmap(tailleX, tailleY, Drawing.Imaging.PixelFormat.Format32bppArgb)
        End Try

    End Function
    ''' <summary>
    ''' Ang1_Limit is the number of bins per row and Ang2_Limit the number of rows. Intens_local
    ''' must hold Ang1_Limit × Ang2_Limit values with X varying fastest, and Levels_local and
    ''' couleurs_local need at least Nb_Niveaux_local entries each. Segments go straight onto
    ''' Le_graphics with Actual_Contour_Pen, so Plot_Graphics must set that pen, g_width and
    ''' g_height first.
    ''' </summary>
    Private Sub Trace_Niveaux(ByRef Nb_Niveaux_local As Integer, ByRef Levels_local() As Single, ByRef couleurs_local() As Color, ByRef Ang1_Limit As Integer, ByRef Ang2_Limit As Integer, ByRef Intens_local() As Single)

        ' cette procedure est destinee a calculer les niveaux de contour en utilsant l'interpolation lineaire suivant une methode 2x2
        ' le choix de 2x2 impose un pavage du plan par des grilles de cette taille et on impose que les contours ne croisent pas ces grilles
        'cette methode est rapide mais donne les contours "qui ne sont pas aussi lisses que si on faisaient dans le cas 3x3 par inetrpolation bilineaire
        Dim posi_Niveau As Integer
        ' posi_square_x1 and x2 are the column indices of the cell's left and right data corners,
        ' and posi_square_y1 and y2 are the row indices of its lower and upper corners.
        Dim posi_square_x1 As Integer
        Dim posi_square_x2 As Integer
        Dim posi_square_y1 As Integer
        Dim posi_square_y2 As Integer

        ' These four hold the data values at the cell corners, named by their offset from
        ' posi_square_x1 and posi_square_y1.
        Dim Corner_x0y0 As Single
        Dim Corner_x1y0 As Single
        Dim Corner_x1y1 As Single
        Dim Corner_x0y1 As Single
        ' Corner_xmed is a value, not a coordinate: it is the mean of the four corners, assigned
        ' to the cell centre.
        Dim Corner_xmed As Single
        ' Corner_ymed and its copies are Y coordinates of the cell's lower and upper edges in bin
        ' units before scaling. The lower edge is at posi_square_y1 − 1, one below the data row
        ' index.
        Dim Corner_ymed As Single
        Dim Corner_ymed_gauche As Single
        Dim Corner_ymed_haut As Single
        Dim Corner_ymed_haut_gauche As Single
        ' The Corner_coupe values are X coordinates of the cell's left and right edges. A cell
        ' whose data corners are columns x and x+1 is drawn between x−1 and x.
        Dim Corner_coupe_bas_gauche As Single
        Dim Corner_coupe_bas_droit As Single
        Dim Corner_coupe_haut_gauche As Single
        Dim Corner_coupe_haut_droit As Single

        Dim valX_point1 As Single
        Dim valY_point1 As Single
        Dim valX_point2 As Single
        Dim valY_point2 As Single

        Dim valeur_recherchee As Single
        Dim myepsilon As Single = 0.00001

        Dim x_orig As Integer
        Dim y_orig As Integer
        ' With both steps at 1, each cell spans exactly one bin in each direction.
        Dim param_trace_x As Integer = 1
        Dim param_trace_y As Integer = 1

        ' Dividing by the larger of the two bins-per-pixel ratios fits the whole grid inside the
        ' drawing area without distortion. Example: 1000 × 500 bins on a 500 × 500 area gives
        ' max(2, 1) = 2, so X runs to about 500 pixels and Y to about 250.
        Dim scale_centre As Single = Math.Max(Ang1_Limit / Me.g_width, Ang2_Limit / Me.g_height)

        Dim cond_planaire As Boolean
        Dim point_trace_1 As PointF
        Dim point_trace_2 As PointF
        Dim save_val_X As Single
        Dim save_val_Y As Single
        Dim save_val_X2 As Single
        Dim save_val_Y2 As Single


        If param_trace_x = 0 Or param_trace_y = 0 Then Exit Sub

        ' With unit steps, y_orig ends up as the number of bins per row and x_orig as the number
        ' of rows.
        y_orig = Int(Ang1_Limit / param_trace_x)
        x_orig = Int(Ang2_Limit / param_trace_y) 'on rearrange autremnt on a le premier point de la matrice intensite qui n exist epas  a gauche ou a droite

        ' The upper bounds of count − 2 keep the +1 corners, posi_square_y2 and posi_square_x2,
        ' inside the last row and column.
        For posi_square_y1 = 0 To x_orig - 2 'tracé des lignes 
            posi_square_y2 = posi_square_y1 + 1
            For posi_square_x1 = 0 To y_orig - 2
                posi_square_x2 = posi_square_x1 + 1
                Corner_coupe_bas_gauche = posi_square_x1 * param_trace_x
                Corner_coupe_haut_gauche = (posi_square_x1 - 1) * param_trace_x
                Corner_coupe_bas_droit = Corner_coupe_bas_gauche
                Corner_coupe_haut_droit = Corner_coupe_haut_gauche


                ' The row stride is Ang1_Limit, matching the row-major layout in which X varies
                ' fastest.
                Corner_x1y0 = Intens_local(posi_square_x2 * param_trace_x + posi_square_y1 * param_trace_y * Ang1_Limit)

                Corner_x0y0 = Intens_local(posi_square_x1 * param_trace_x + posi_square_y1 * param_trace_y * Ang1_Limit)

                Corner_x1y1 = Intens_local(posi_square_x2 * param_trace_x + posi_square_y2 * param_trace_y * Ang1_Limit)

                Corner_x0y1 = Intens_local(posi_square_x1 * param_trace_x + posi_square_y2 * param_trace_y * Ang1_Limit)

                ' The centre value is the plain mean of the corners; for example, corners 0, 4, 8
                ' and 4 give 4. The diagonals split the cell into bottom, right, top and left
                ' triangles that meet at the centre, and each loop below treats one of them, so
                ' each level is linear within a triangle and yields at most one segment there.
                Corner_xmed = 0.25 * (Corner_x1y0 + Corner_x0y0 + Corner_x1y1 + Corner_x0y1)
                Corner_ymed = (posi_square_y1 - 1) * param_trace_y
                Corner_ymed_gauche = Corner_ymed
                Corner_ymed_haut = Corner_ymed + param_trace_y
                Corner_ymed_haut_gauche = Corner_ymed_haut

                cond_planaire = False
                If Math.Abs(Corner_x0y0 - Corner_x1y0) < myepsilon Or Math.Abs(Corner_x1y1 - Corner_x1y0) < myepsilon Or Math.Abs(Corner_x0y1 - Corner_x1y1) < myepsilon Or Math.Abs(Corner_x0y1 - Corner_x0y0) < myepsilon Then
                    cond_planaire = True
                End If

                ' Bottom triangle: corners x0y0 and x1y0 on the lower edge, plus the centre. A
                ' level that crosses a triangle meets two of its edges; the first match fills
                ' point 1, the next fills point 2, and a later match overwrites point 2.
                For posi_Niveau = 0 To Nb_Niveaux_local - 1
                    valeur_recherchee = Levels_local(posi_Niveau)
                    ' -1000 marks a point as unset. Real coordinates are never below −1, so the
                    ' test > -100 separates set points from unset ones.
                    valY_point1 = -1000
                    valY_point2 = -1000
                    ' The level lies on this edge when it falls between the two corner values, in
                    ' either order. Example: corners 2 and 6 with a level of 3 give (3 − 2) / (6 −
                    ' 2) = 0.25, a quarter of the way from the left end.
                    If (valeur_recherchee >= Corner_x0y0 And valeur_recherchee <= Corner_x1y0) Or (valeur_recherchee <= Corner_x0y0 And valeur_recherchee >= Corner_x1y0) Then
                        valY_point1 = Corner_ymed_gauche
                        valX_point1 = Corner_coupe_haut_gauche + param_trace_x * (valeur_recherchee - Corner_x0y0) / (Corner_x1y0 - Corner_x0y0)
                    End If
                    If (valeur_recherchee >= Corner_x1y0 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x1y0 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            ' On a half-diagonal toward the centre, the fraction is halved because
                            ' the centre is half a bin away in both X and Y. From the lower right
                            ' corner the point moves up and left, so Y adds the half-fraction and
                            ' X subtracts it.
                            valY_point2 = Corner_ymed + param_trace_y * (valeur_recherchee - Corner_x1y0) / (Corner_xmed - Corner_x1y0) / 2
                            valX_point2 = Corner_coupe_bas_gauche - param_trace_x * (valeur_recherchee - Corner_x1y0) / (Corner_xmed - Corner_x1y0) / 2
                        Else
                            valY_point1 = Corner_ymed + param_trace_y * (valeur_recherchee - Corner_x1y0) / (Corner_xmed - Corner_x1y0) / 2
                            valX_point1 = Corner_coupe_bas_gauche - param_trace_x * (valeur_recherchee - Corner_x1y0) / (Corner_xmed - Corner_x1y0) / 2
                        End If

                    End If
                    If (valeur_recherchee >= Corner_x0y0 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x0y0 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed_gauche + param_trace_y * (valeur_recherchee - Corner_x0y0) / (Corner_xmed - Corner_x0y0) / 2
                            valX_point2 = Corner_coupe_haut_gauche + param_trace_x * (valeur_recherchee - Corner_x0y0) / (Corner_xmed - Corner_x0y0) / 2
                        Else
                            Exit For
                        End If
                    End If

                    ' When both ends of a flat edge equal the level, 0 / 0 gives NaN in X, and
                    ' this test skips the segment.
                    If valY_point1 > -100 And valY_point2 > -100 And Not Single.IsNaN(valX_point1) Then
                        save_val_Y = valY_point1
                        save_val_X = valX_point1
                        save_val_Y2 = valY_point2
                        save_val_X2 = valX_point2
                        ' Dividing by scale_centre converts bin units into pixels on Le_graphics.
                        point_trace_1.X = save_val_X / scale_centre
                        point_trace_1.Y = save_val_Y / scale_centre
                        point_trace_2.X = save_val_X2 / scale_centre
                        point_trace_2.Y = save_val_Y2 / scale_centre
                        ' The shared pen is recoloured before each segment, so each level keeps
                        ' its own colour.
                        Actual_Contour_Pen.Color = couleurs_local(posi_Niveau)
                        Me.Le_graphics.DrawLine(Actual_Contour_Pen, point_trace_1, point_trace_2)
                    End If
                Next

                ' Right triangle: the right edge at X = posi_square_x1, running from x1y0 up to
                ' x1y1, plus the half-diagonals from those two corners. Along the right edge the
                ' fraction moves Y only.
                For posi_Niveau = 0 To Nb_Niveaux_local - 1
                    valeur_recherchee = Levels_local(posi_Niveau)
                    valY_point1 = -1000
                    valY_point2 = -1000
                    If (valeur_recherchee >= Corner_x1y0 And valeur_recherchee <= Corner_x1y1) Or (valeur_recherchee <= Corner_x1y0 And valeur_recherchee >= Corner_x1y1) Then
                        valY_point1 = Corner_ymed + param_trace_y * (valeur_recherchee - Corner_x1y0) / (Corner_x1y1 - Corner_x1y0)
                        valX_point1 = Corner_coupe_bas_gauche
                    End If
                    If (valeur_recherchee >= Corner_x1y1 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x1y1 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed_haut - param_trace_y * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                            valX_point2 = Corner_coupe_bas_droit - param_trace_x * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                        Else
                            valY_point1 = Corner_ymed_haut - param_trace_y * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                            valX_point1 = Corner_coupe_bas_droit - param_trace_x * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                        End If

                    End If

                    If (valeur_recherchee >= Corner_x1y0 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x1y0 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed + param_trace_y * (valeur_recherchee - Corner_x1y0) / (Corner_xmed - Corner_x1y0) / 2
                            valX_point2 = Corner_coupe_bas_gauche - param_trace_x * (valeur_recherchee - Corner_x1y0) / (Corner_xmed - Corner_x1y0) / 2
                        Else
                            Exit For
                        End If
                    End If


                    If valY_point1 > -100 And valY_point2 > -100 Then
                        save_val_Y = valY_point1
                        save_val_X = valX_point1
                        save_val_Y2 = valY_point2
                        save_val_X2 = valX_point2
                        point_trace_1.X = save_val_X / scale_centre
                        point_trace_1.Y = save_val_Y / scale_centre
                        point_trace_2.X = save_val_X2 / scale_centre
                        point_trace_2.Y = save_val_Y2 / scale_centre
                        Actual_Contour_Pen.Color = couleurs_local(posi_Niveau)
                        Me.Le_graphics.DrawLine(Actual_Contour_Pen, point_trace_1, point_trace_2)
                    End If

                Next
                ' Top triangle: the upper edge at Corner_ymed_haut, interpolated from x0y1 toward
                ' x1y1, plus the half-diagonals from x1y1 and x0y1 down to the centre.
                For posi_Niveau = 0 To Nb_Niveaux_local - 1
                    valeur_recherchee = Levels_local(posi_Niveau)
                    valY_point1 = -1000
                    valY_point2 = -1000
                    If (valeur_recherchee >= Corner_x1y1 And valeur_recherchee <= Corner_x0y1) Or (valeur_recherchee <= Corner_x1y1 And valeur_recherchee >= Corner_x0y1) Then
                        valY_point1 = Corner_ymed_haut
                        valX_point1 = Corner_coupe_haut_droit + param_trace_x * (valeur_recherchee - Corner_x0y1) / (Corner_x1y1 - Corner_x0y1)

                    End If
                    If (valeur_recherchee >= Corner_x1y1 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x1y1 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed_haut - param_trace_y * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                            valX_point2 = Corner_coupe_bas_droit - param_trace_x * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                        Else
                            valY_point1 = Corner_ymed_haut - param_trace_y * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                            valX_point1 = Corner_coupe_bas_droit - param_trace_x * (valeur_recherchee - Corner_x1y1) / (Corner_xmed - Corner_x1y1) / 2
                        End If

                    End If
                    If (valeur_recherchee >= Corner_x0y1 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x0y1 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed_haut_gauche - param_trace_y * (valeur_recherchee - Corner_x0y1) / (Corner_xmed - Corner_x0y1) / 2
                            valX_point2 = Corner_coupe_haut_droit + param_trace_x * (valeur_recherchee - Corner_x0y1) / (Corner_xmed - Corner_x0y1) / 2
                        Else
                            Exit For
                        End If

                    End If
                    If valY_point1 > -100 And valY_point2 > -100 And Not Single.IsNaN(valX_point1) Then
                        save_val_Y = valY_point1
                        save_val_X = valX_point1
                        save_val_Y2 = valY_point2
                        save_val_X2 = valX_point2
                        point_trace_1.X = save_val_X / scale_centre
                        point_trace_1.Y = save_val_Y / scale_centre
                        point_trace_2.X = save_val_X2 / scale_centre
                        point_trace_2.Y = save_val_Y2 / scale_centre
                        Actual_Contour_Pen.Color = couleurs_local(posi_Niveau)
                        Me.Le_graphics.DrawLine(Actual_Contour_Pen, point_trace_1, point_trace_2)
                    End If
                Next
                ' Left triangle: the left edge at X = posi_square_x1 − 1, from x0y0 to x0y1, plus
                ' the half-diagonals from both left corners. Together with the other three
                ' triangles it covers the cell, so a level passing through the cell is drawn as up
                ' to four segments that meet on the shared half-diagonals.
                For posi_Niveau = 0 To Nb_Niveaux_local - 1
                    valeur_recherchee = Levels_local(posi_Niveau)
                    valY_point1 = -1000
                    valY_point2 = -1000
                    If (valeur_recherchee >= Corner_x0y0 And valeur_recherchee <= Corner_x0y1) Or (valeur_recherchee <= Corner_x0y0 And valeur_recherchee >= Corner_x0y1) Then
                        valY_point1 = Corner_ymed_gauche + param_trace_y * (valeur_recherchee - Corner_x0y0) / (Corner_x0y1 - Corner_x0y0)
                        valX_point1 = Corner_coupe_haut_gauche
                    End If
                    If (valeur_recherchee >= Corner_x0y0 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x0y0 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed_gauche + param_trace_y * (valeur_recherchee - Corner_x0y0) / (Corner_xmed - Corner_x0y0) / 2
                            valX_point2 = Corner_coupe_haut_gauche + param_trace_x * (valeur_recherchee - Corner_x0y0) / (Corner_xmed - Corner_x0y0) / 2
                        Else
                            valY_point1 = Corner_ymed_gauche + param_trace_y * (valeur_recherchee - Corner_x0y0) / (Corner_xmed - Corner_x0y0) / 2
                            valX_point1 = Corner_coupe_haut_gauche + param_trace_x * (valeur_recherchee - Corner_x0y0) / (Corner_xmed - Corner_x0y0) / 2
                        End If

                    End If
                    If (valeur_recherchee >= Corner_x0y1 And valeur_recherchee <= Corner_xmed) Or (valeur_recherchee <= Corner_x0y1 And valeur_recherchee >= Corner_xmed) Then
                        If valY_point1 > -100 Then
                            valY_point2 = Corner_ymed_haut_gauche - param_trace_y * (valeur_recherchee - Corner_x0y1) / (Corner_xmed - Corner_x0y1) / 2
                            valX_point2 = Corner_coupe_haut_droit + param_trace_x * (valeur_recherchee - Corner_x0y1) / (Corner_xmed - Corner_x0y1) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If valY_point1 > -100 And valY_point2 > -100 Then
                        save_val_Y = valY_point1
                        save_val_X = valX_point1
                        save_val_Y2 = valY_point2
                        save_val_X2 = valX_point2
                        point_trace_1.X = save_val_X / scale_centre
                        point_trace_1.Y = save_val_Y / scale_centre
                        point_trace_2.X = save_val_X2 / scale_centre
                        point_trace_2.Y = save_val_Y2 / scale_centre
                        Actual_Contour_Pen.Color = couleurs_local(posi_Niveau)
                        Me.Le_graphics.DrawLine(Actual_Contour_Pen, point_trace_1, point_trace_2)
                    End If
                Next
            Next
        Next
    End Sub


End Class '----------------------------------------------------------------------------------------------

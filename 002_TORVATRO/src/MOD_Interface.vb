Imports System.Drawing.Drawing2D

Module MOD_Interface

    ''' <summary>
    ''' Holds a panel with its collapsed and expanded heights and its current state. Because it is a
    ''' Structure, copies do not share EstReplie.
    ''' </summary>
    Public Structure Taille_Panel
        Public panel As Panel
        Public EstReplie As Boolean
        Public H_repli As Integer
        Public H_depli As Integer
    End Structure

    ''' <summary>
    ''' ByRef is required because Taille_Panel is a value type. With ByVal the EstReplie flip would
    ''' be lost, and the next call would set the same height again instead of toggling.
    ''' </summary>
    Public Sub Panel_Repli_ou_Depli(ByRef ma_taille_panel As Taille_Panel)
        If ma_taille_panel.EstReplie = False Then
            ma_taille_panel.panel.Height = ma_taille_panel.H_repli
            ma_taille_panel.EstReplie = True
        Else
            ma_taille_panel.panel.Height = ma_taille_panel.H_depli
            ma_taille_panel.EstReplie = False
        End If
    End Sub

    '****************************************************************************'
    '****************************************************************************'
    Sub MsgBox___OK(ByVal msg As String)
        ' This MessageBox is constructed and shown with ShowDialog, so it is a dialog form of its
        ' own. The WinForms MessageBox class has no public constructor. The call blocks until the
        ' dialog closes.
        Dim formmsg As New MessageBox(msg, True, True, "OK")
        formmsg.ShowDialog()
    End Sub

    Function MsgBox___YesNo(ByVal msg As String) As Boolean
        Dim formmsg As New MessageBox(msg, True, True, "yesno")
        Dim myresult As DialogResult = formmsg.ShowDialog()
        ' Only Yes returns True. No, Cancel, closing the window or any other result counts as a
        ' refusal.
        Select Case myresult
            Case DialogResult.Yes
                Return True
            Case DialogResult.No
                Return False
            Case DialogResult.Cancel
                Return False
            Case Else
                Return False
        End Select
    End Function

    Sub MsgBox___Success_OK(ByVal msg As String)
        Dim formmsg As New MessageBox(msg, True, True, "success_OK")
        formmsg.ShowDialog()
    End Sub

    Function MsgBox___Succes_YesNo(ByVal msg As String) As Boolean
        Dim formmsg As New MessageBox(msg, True, True, "success_yesno")
        Dim myresult As DialogResult = formmsg.ShowDialog()
        ' Same mapping: only Yes gives True.
        Select Case myresult
            Case DialogResult.Yes
                Return True
            Case DialogResult.No
                Return False
            Case DialogResult.Cancel
                Return False
            Case Else
                Return False
        End Select
    End Function

    Sub MsgBox___Warning_OK(ByVal msg As String)
        Dim formmsg As New MessageBox(msg, True, True, "warning_OK")
        formmsg.ShowDialog()
    End Sub

    Function MsgBox___Warning_YesNo(ByVal msg As String) As Boolean
        Dim formmsg As New MessageBox(msg, True, True, "warning_yesno")
        Dim myresult As DialogResult = formmsg.ShowDialog()
        ' Same mapping: only Yes gives True.
        Select Case myresult
            Case DialogResult.Yes
                Return True
            Case DialogResult.No
                Return False
            Case DialogResult.Cancel
                Return False
            Case Else
                Return False
        End Select
    End Function

    Sub MsgBox___Fail_OK(ByVal msg As String)
        Dim formmsg As New MessageBox(msg, True, True, "fail_OK")
        formmsg.ShowDialog()
    End Sub
    '****************************************************************************'
    '****************************************************************************'

    Public Sub PicBox___Image_Zoom_and_TopLeftAlignment(ByRef picBox As PictureBox, Optional ByVal imgOrg As Drawing.Bitmap = Nothing, Optional ByVal interp_mode As InterpolationMode = InterpolationMode.HighQualityBilinear)
        '*** Resize et aligne L'image de imgOrg dans un picBox, puis ajuste la taille du picBox à l'image

        '**Idée proposée dans http://stackoverflow.com/questions/12118770/streching-a-picturebox-to-the-size-of-the-picture
        'Si l'image imgOrg contient pas d'image, et que l'image dans le picbox est mis à 'nothing', la sub ne sert à rien
        Dim imgFromBox As Boolean = (imgOrg Is Nothing)
        If imgOrg Is Nothing Then imgOrg = picBox.Image '<- Déjà ajouté. Doit fonctionner OK.
        ' picBox.Image is an Image while imgOrg is a Bitmap. That implicit narrowing needs Option
        ' Strict Off and throws InvalidCastException for an Image that is not a Bitmap.
        If imgOrg Is Nothing Then Exit Sub

        '*** d'abord calculer les facteurs de zoom Horizontal et Vertical, pour voir quelle taille on limite
        Dim r1 As Double = picBox.Width / imgOrg.Width
        ' In VB the / operator is floating-point division, so fractional ratios survive. A 400x300
        ' box and an 800x400 image give r1 = 0.5 and r2 = 0.75.
        Dim r2 As Double = picBox.Height / imgOrg.Height

        'Je recherche "l'échelle de zoom" la plus petite pour les X ou les Z, pour que l'image tienne complètement dans la zone du picturebox
        Dim ratio As Double = Math.Min(r1, r2)
        ' The smaller ratio keeps the aspect ratio and fits both sides: 0.5 here, giving 400x200.
        ' A box with zero width or height gives ratio 0 and is left as it is.
        If ratio <= 0.0# Then Exit Sub

        'Defini the bitmap dimensions
        Dim newimg_W As Integer = Math.Max(1, CInt(imgOrg.Width * ratio))
        ' Double to Integer rounds to nearest with halves to even, so 333 x 0.5 = 166.5 becomes
        ' 166. Each side must come out at least 1, because Bitmap rejects a zero size.
        Dim newimg_H As Integer = Math.Max(1, CInt(imgOrg.Height * ratio))
        ' newBitmap has the same size as the destination rectangle drawn below, so the whole
        ' source is scaled into it with no margin.
        Dim newBitmap As New Drawing.Bitmap(newimg_W, newimg_H)

        'definition du graphique final
        Dim imge As Drawing.Graphics = Drawing.Graphics.FromImage(newBitmap)

        'we specify the interpolation mode
        imge.InterpolationMode = interp_mode

        'all right, draw the image onto the new bitmap
        'This line crops the old image onto the new bitmap, cropping out areas which do not fit.
        imge.DrawImage(imgOrg, New Drawing.Rectangle(0, 0, newimg_W, newimg_H), New Drawing.Rectangle(0, 0, imgOrg.Width, imgOrg.Height), Drawing.GraphicsUnit.Pixel)
        '*************************************

        '*** ???   We can use the image in the picture box either as an image or as a background image
        picBox.Image = newBitmap
        If imgFromBox Then imgOrg.Dispose()
        picBox.Update()

        'And we can use "disposables" to release the drawing format
        imge.Dispose()

        ' The box shrinks to the bitmap, so a later call fits into this smaller size rather than
        ' the original area. Calling again with no image gives ratio 1 and a same-size copy.
        picBox.Size = newBitmap.Size

    End Sub

    Public Sub PicBox___Image_Zoom_and_TopLeftAlignment_modifben(ByRef picBox As PictureBox,
                                                                 Optional ByVal imgOrg As Drawing.Bitmap = Nothing,
                                                                 Optional ByVal interp_mode As InterpolationMode = InterpolationMode.HighQualityBilinear)
        '*** Resize et aligne L'image de imgOrg dans un picBox, puis ajuste la taille du picBox à l'image

        '**Idée proposée dans http://stackoverflow.com/questions/12118770/streching-a-picturebox-to-the-size-of-the-picture
        'Si l'image imgOrg contient pas d'image, et que l'image dans le picbox est mis à 'nothing', la sub ne sert à rien
        If imgOrg Is Nothing Then imgOrg = picBox.Image '<- Déjà ajouté. Doit fonctionner OK.
        ' Same steps and the same resize of the box as PicBox___Image_Zoom_and_TopLeftAlignment.
        If imgOrg Is Nothing Then Exit Sub

        '*** d'abord calculer les facteurs de zoom Horizontal et Vertical, pour voir quelle taille on limite
        Dim r1 As Double = picBox.Width / imgOrg.Width
        Dim r2 As Double = picBox.Height / imgOrg.Height

        'Je recherche "l'échelle de zoom" la plus petite pour les X ou les Z, pour que l'image tienne complètement dans la zone du picturebox
        Dim ratio As Double = Math.Min(r1, r2)
        If ratio <= 0.0# Then Exit Sub

        'Defini the bitmap dimensions
        Dim newimg_W As Integer = imgOrg.Width * ratio
        Dim newimg_H As Integer = imgOrg.Height * ratio
        Dim newBitmap As New Drawing.Bitmap(newimg_W, newimg_H)

        'definition du graphique final
        Dim imge As Drawing.Graphics = Drawing.Graphics.FromImage(newBitmap)

        'we specify the interpolation mode
        imge.InterpolationMode = interp_mode

        'all right, draw the image onto the new bitmap
        'This line crops the old image onto the new bitmap, cropping out areas which do not fit.
        imge.DrawImage(imgOrg, New Drawing.Rectangle(0, 0, imgOrg.Width * ratio, imgOrg.Height * ratio), New Drawing.Rectangle(0, 0, imgOrg.Width, imgOrg.Height), Drawing.GraphicsUnit.Pixel)
        '*************************************

        '*** ???   We can use the image in the picture box either as an image or as a background image
        picBox.Image = newBitmap
        picBox.Update()

        'And we can use "disposables" to release the drawing format
        imge.Dispose()

        picBox.Size = newBitmap.Size

    End Sub

    Public Sub PicBox___Image_Zoom_and_TopLeftAlignment_modifben_background(ByRef picBox As PictureBox,
                                                                            Optional ByVal imgOrg As Drawing.Bitmap = Nothing,
                                                                            Optional ByVal interp_mode As InterpolationMode = InterpolationMode.HighQualityBilinear)
        '*** Resize et aligne L'image de imgOrg dans un picBox, puis ajuste la taille du picBox à l'image

        '**Idée proposée dans http://stackoverflow.com/questions/12118770/streching-a-picturebox-to-the-size-of-the-picture
        'Si l'image imgOrg contient pas d'image, et que l'image dans le picbox est mis à 'nothing', la sub ne sert à rien
        If imgOrg Is Nothing Then imgOrg = picBox.Image '<- Déjà ajouté. Doit fonctionner OK.
        If imgOrg Is Nothing Then Exit Sub

        '*** d'abord calculer les facteurs de zoom Horizontal et Vertical, pour voir quelle taille on limite
        Dim r1 As Double = picBox.Width / imgOrg.Width
        Dim r2 As Double = picBox.Height / imgOrg.Height

        'Je recherche "l'échelle de zoom" la plus petite pour les X ou les Z, pour que l'image tienne complètement dans la zone du picturebox
        Dim ratio As Double = Math.Min(r1, r2)
        If ratio <= 0.0# Then Exit Sub

        'Defini the bitmap dimensions
        Dim newimg_W As Integer = imgOrg.Width * ratio
        Dim newimg_H As Integer = imgOrg.Height * ratio
        ' Unlike the two versions above, pixel offset is set to HighQuality before drawing. This
        ' samples at pixel centres, half a pixel in, which is the usual setting against a faint
        ' band along the edges when scaling.
        Dim newBitmap As New Drawing.Bitmap(newimg_W, newimg_H)

        'definition du graphique final
        Dim imge As Drawing.Graphics = Drawing.Graphics.FromImage(newBitmap)

        'we specify the interpolation mode
        imge.InterpolationMode = interp_mode

        'avoid some discontinuities at the borders (not sure)
        imge.PixelOffsetMode = PixelOffsetMode.HighQuality

        'all right, draw the image onto the new bitmap
        'This line crops the old image onto the new bitmap, cropping out areas which do not fit.
        imge.DrawImage(imgOrg, New Drawing.Rectangle(0, 0, imgOrg.Width * ratio, imgOrg.Height * ratio), New Drawing.Rectangle(0, 0, imgOrg.Width, imgOrg.Height), Drawing.GraphicsUnit.Pixel)
        '*************************************

        '*** ???   We can use the image in the picture box either as an image or as a background image
        picBox.BackgroundImage = newBitmap
        ' The result goes to BackgroundImage, so whatever picBox.Image holds still draws on top of
        ' it. When imgOrg is omitted, the source is still read from picBox.Image.
        picBox.Update()

        'And we can use "disposables" to release the drawing format
        imge.Dispose()

        picBox.Size = newBitmap.Size

    End Sub

    Public Function BMP_8bits_from_8bits_image(ByVal bytes8() As Byte, ByVal img_W As Integer, ByVal img_H As Integer, ByVal color_code As String) As Drawing.Bitmap
        'Construit une nouvelle bitmap (=nouvelle image dans un objet Bitmap), à partir d'une Grayscale de 255 valeurs (gris uniquement)
        '*************** dans un format 8 bits ********************

        'Rem1 : 8bpp  ==> là c'est le paramètre utile. ca sera une image de niveaux de gris
        'Rem2 : stride en mesuré en bytes par ligne. En théorie toujours un multiple de 32bits (4 bytes).
        '********************************************************

        'IMPORTANT : Les images ayant une largeur non multiple de 4 (ex: image_largeurX=852 pixels) sont des images dont le "stride" (=nb de bytes pour coder une ligne d'image)
        'doit être complété pour que stride soit un multiple de 4.
        'l'imperfection de "stride" d'une image de 852 pixels est donc perso compensée par 3 bytes =00000000 en fin de ligne
        If (img_W Mod 4) <> 0 Then bytes8 = BMP_8bits___Gere_le_stride(bytes8, img_W, img_H)

        ' Format8bppIndexed rows are padded to a multiple of 4 bytes, and the single Marshal.Copy
        ' below assumes bytes8 already has that layout, hence the padding step above. For example,
        ' rows of an 850-wide image become 852 bytes.
        Dim pxformat As Imaging.PixelFormat = Drawing.Imaging.PixelFormat.Format8bppIndexed
        Dim bitmap1 As New System.Drawing.Bitmap(img_W, img_H, pxformat)

        'Creer la palette de couleurs pour cette image (données auto en RGB)
        Dim RGB_pal As Drawing.Imaging.ColorPalette = bitmap1.Palette
        RGB_pal = BMP_8bits___Faire_la_Palette(color_code, bitmap1)
        ' Bitmap.Palette hands back a copy, so the new entries only take effect once the palette
        ' is assigned back here.
        bitmap1.Palette = RGB_pal

        'Selectionne la zone Bitmap à étudier, et bloque les données bitmap
        'The whole bitmap is lokced for writing (data dimension=[W x H])
        Dim bitmap_rect As New System.Drawing.Rectangle(0, 0, bitmap1.Width, bitmap1.Height)
        ' bytes8 must now hold exactly Stride x H bytes, row-major with the top row first. Copy
        ' writes bytes8.Length bytes at Scan0: a longer array writes past the locked buffer, and a
        ' shorter one leaves the last rows unset.
        Dim bitmap1_data As System.Drawing.Imaging.BitmapData = bitmap1.LockBits(bitmap_rect, System.Drawing.Imaging.ImageLockMode.WriteOnly, pxformat)

        'Écrit les données de l'image dans l'objet bitmap, sur la zone Bitmap selectionnée (bitmap_rect)
        'SYNTAXE= System.Runtime.InteropServices.Marshal.Copy(byte[] source, int startIndex, System.IntPtr destination, int length)
        System.Runtime.InteropServices.Marshal.Copy(bytes8, 0, bitmap1_data.Scan0, bytes8.Length)

        'débloque les données du bitmap, et met le tout à jour
        bitmap1.UnlockBits(bitmap1_data)

        Return bitmap1
    End Function

    Private Function BMP_8bits___Gere_le_stride(ByVal bytes8() As Byte, ByVal img_W As Integer, ByVal img_H As Integer) As Byte()
        '*** Gestion du stride
        'Le default "stride" est une multiple de 32bits = 4bytes
        'Or une image de 852x480 nécessite au moins ("raw") 852 bytes par ligne.
        'Pour passer à la valeur requise stride=4*k, il manque 852 mod 4 = 3 bytes. Il faut donc les ajouter.

        ' Ajoute "diff" bytes=0 à la fin de chaque ligne de l'image 8bits, pour que l'image soit codée sur un nombre de bytes que Matlab comprend (multiple de 4)
        ' (Matlab utilise un stride image minimal pour que chaque ligne de l'image puisse se lire en début de ligne, sinon il enchaine les lignes sur la ligne d'avant)

        Dim diff As Integer = img_W Mod 4
        ' Precondition: W mod 4 must be non-zero, as the caller ensures, so diff is 1 to 3. For W
        ' = 850, 850 mod 4 = 2, diff = 2 and each row becomes 852 bytes.
        diff = 4 - diff

        If diff = 0 Then Return (bytes8)

        ' The output is (W + diff) x H bytes. bytes8 must hold at least W x H bytes, read row by
        ' row, or indexing it throws.
        Dim bytes2(((img_W + diff) * img_H) - 1) As Byte

        ' j walks the source and jj the padded output. Both start at -1 because they are
        ' incremented before use.
        Dim j As Integer = -1
        Dim jj As Integer = -1
        For i As Integer = 0 To img_H - 1
            For k As Integer = 0 To img_W - 1
                j += 1
                jj += 1
                bytes2(jj) = bytes8(j)
            Next
            ' The pad bytes are zero and sit past the image width, so they are never shown.
            For k As Integer = 1 To diff
                jj += 1
                bytes2(jj) = 0
            Next
        Next

        Return bytes2
    End Function

    Private Function BMP_8bits___Faire_la_Palette(ByVal color_code As String, ByVal ma_bitmap As Drawing.Bitmap) As Drawing.Imaging.ColorPalette
        'Prepare une image de niveaux de gris de 255 valeurs (uniquement gris)
        'dans un format 8 bits (paramètre).
        'Utilisé par la function BMP_8bits_from_8bits_image

        Dim RGB_pal As Drawing.Imaging.ColorPalette = ma_bitmap.Palette

        Dim color_part As Double

        ' Each case writes all 256 entries, with index i being the raw 8-bit value. An
        ' unrecognised color_code matches no case, and the bitmap's default palette is kept.
        Select Case color_code
            Case Is = "GRAYSCALE"
                For i = 0 To 255
                    RGB_pal.Entries(i) = Drawing.Color.FromArgb(255, i, i, i)
                Next

            Case Is = "BLUE"
                For i = 0 To 255
                    ' Colour ramps scale a fixed full colour by i/255, and FromArgb receives the
                    ' Doubles rounded to Integer. BLUE at i = 128 gives 128/255 ≈ 0.502 and so
                    ' (15, 72, 128). At i = 255 it gives (30, 144, 255).
                    color_part = i / 255
                    RGB_pal.Entries(i) = Drawing.Color.FromArgb(255, color_part * 30, color_part * 144, color_part * 255)
                Next

            Case Is = "RED"
                For i = 0 To 255
                    color_part = i / 255
                    RGB_pal.Entries(i) = Drawing.Color.FromArgb(255, color_part * 255, color_part * 69, color_part * 0)
                Next

            Case Is = "GREEN"
                For i = 0 To 255
                    color_part = i / 255
                    RGB_pal.Entries(i) = Drawing.Color.FromArgb(255, color_part * 173, color_part * 255, color_part * 47)
                Next

            Case Is = "JET"
                For i = 0 To 255
                    RGB_pal.Entries(i) = jetcolorbar(0, 255, i)
                Next

            Case Is = "NEGATIVE"
                For i = 0 To 255
                    ' NEGATIVE maps value 0 to white and 255 to black.
                    RGB_pal.Entries(i) = Drawing.Color.FromArgb(255, 255 - i, 255 - i, 255 - i)
                Next
        End Select

        Return RGB_pal
    End Function

    Public Function BMP_32bits_Grayscale_from_Sng1D(ByVal Sng1D() As Single, ByVal img_W As Integer, ByVal img_H As Integer, ByVal img_min As Single, ByVal img_max As Single) As Drawing.Bitmap
        'Créer une image GRAYSCALE BLANC=percentile max, BLACK=percentile min, à partir d'un Sng1D
        'le min et max sont ceux déjà calculés ailleurs. Le B&W est réalisé axcotement entre ces bornes.

        '************ STRIDE IMPORTANT !!!!!!!!!
        'Il faut que chaque ligne de l'image soit conforme au "stride" utilisé dans la palette.
        'pour un pxformat de :
        ' - 24bits RGB alors 1 pixel = 3 bytes = RGB. donc 1 ligne= largeur * 3bytes.
        ' - 32bits RGB alors 1 pixel = 4 bytes = RGBblack. donc 1 ligne= largeur * 4bytes.

        Dim pxformat As Drawing.Imaging.PixelFormat = Drawing.Imaging.PixelFormat.Format32bppArgb
        Dim bitmap_rect As New Drawing.Rectangle(0, 0, img_W, img_H)
        ' Format32bppArgb rows are W x 4 bytes, already a multiple of 4. So Stride equals W x 4
        ' and pixel i starts at byte 4i, with no row padding to skip.
        Dim final_bitmap As New System.Drawing.Bitmap(img_W, img_H, pxformat)

        Dim bitmap1_data As System.Drawing.Imaging.BitmapData = final_bitmap.LockBits(bitmap_rect, Drawing.Imaging.ImageLockMode.ReadWrite, final_bitmap.PixelFormat)

        Dim pointer1 As IntPtr = bitmap1_data.Scan0

        'la variable suivante contient les octets de données BMP
        Dim bytes(((bitmap1_data.Stride * final_bitmap.Height) - 1)) As Byte

        Dim vals As Integer = 0   'initialise à 0
        Dim valeurs As Integer = 255 'initialise à 255

        Dim fact_red As Single
        If img_min <> img_max Then
            ' Maps img_min to 0 and img_max to 1. For example, min 10 and max 20 give fact_red =
            ' 0.1.
            fact_red = 1.0F / (img_max - img_min)
        Else
            ' Equal bounds would divide by zero. With a factor of 1, every value equal to img_min
            ' renders black.
            fact_red = 1.0
        End If

        '*** Syntaxe = System.Runtime . InteropServices . Marshal . Copy(byte[] source, int startIndex, System.IntPtr destination, int length);

        'Copie l'image dans la variable MarshalOuput qu pointeur "pointer1" de la bmp cible
        Dim nbre_points As Integer = img_W * img_H

        Dim red_float As Single
        Dim red_byte As Byte
        Dim ind_bytes As Integer = -4
        Dim valeurAlpha As Byte = 255
        ' Sng1D must hold at least W x H values in row-major order.
        For i = 0 To nbre_points - 1
            ind_bytes += 4
            ' The expression 255 + (0 - 255)(1 - f) reduces to 255·f. With min 10 and max 20,
            ' value 15 gives f = 0.5 and 127.5, which Int floors to 127 before CByte, so no
            ' half-to-even rounding applies. Values below img_min, or far enough above img_max to
            ' exceed 255, make CByte throw OverflowException.
            red_float = ((Sng1D(i) - img_min) * fact_red)
            'Inverse la palette de couleurs
            red_byte = CByte(Int(valeurs + (vals - valeurs) * (1.0F - red_float)))

            ' Memory order for 32bppArgb is B, G, R, A. The three colour bytes are equal, so their
            ' order does not matter, and the fourth byte is alpha 255, fully opaque.
            bytes(ind_bytes) = red_byte
            bytes(ind_bytes + 1) = red_byte
            bytes(ind_bytes + 2) = red_byte
            bytes(ind_bytes + 3) = valeurAlpha
        Next
        ' The whole Stride x H buffer is copied in one call, and it must happen before UnlockBits.
        System.Runtime.InteropServices.Marshal.Copy(bytes, 0, pointer1, bytes.Length)
        final_bitmap.UnlockBits(bitmap1_data)

        Return final_bitmap
    End Function

End Module

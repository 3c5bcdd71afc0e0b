' Renders a 2D grid of scalar values into a 32-bit ARGB bitmap, enlarging each cell to a
' multi×multi block of pixels, and stores the result in the class fields limage,
' lescouleurdelamap, lesdonneesdelamap and the scale bounds. The bitmap is locked and its bytes
' are copied into a managed array. One Select Case branch per scale type fills that array pixel by
' pixel, either directly from the values or through Map_colorbar with a colour list and intervals
' chosen for that type. Most branches consult lo_EBSD.Phase and substitute a band-contrast gray or
' Couleur_non_indexed for pixels whose phase is not positive. When FULLVERSION is false, an
' overlay is added before the bytes are copied back and the bitmap is unlocked.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.Math
Imports Accord.Math.Decompositions

Partial Public Class MAP

    ''' <summary>
    ''' The first dimension of array is the horizontal axis (ix, column) and the second is vertical
    ''' (iy, row); every branch except "Gray" reads this 2D array, while "Gray" reads array1D in
    ''' row-major order. nomcarto is passed ByRef but is only read.
    ''' </summary>
    Public Sub faitunemap_old_1D(array(,) As Single, array1D() As Single, scaletype As String, lacouleur As Drawing.Color, minscale As Single, maxscale As Single, multi As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True)

        pathmap = nomcarto
        ' Ten characters that follow DirName_TORVATRO and one separator character are taken, so
        ' nomcarto must be at least DirName_TORVATRO.Length + 11 characters long or Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        ' leMin/leMax keep the requested colour-scale bounds, while leMinABS/leMaxABS below keep
        ' the actual extremes of the data, so the two pairs can differ.
        leMin = minscale
        leMax = maxscale

        leMinABS = Minifromarray(array)
        leMaxABS = Maxifromarray(array)
        colorbartype = scaletype


        ' The assignment right after this makes lesdonneesdelamap refer to the caller's array, so
        ' later changes through either name are visible through the other.
        ReDim lesdonneesdelamap(array.GetLength(0) - 1, array.GetLength(1) - 1)
        lesdonneesdelamap = array

        ' One stored colour per data cell, not per enlarged pixel; the loops below write the same
        ' cell multi×multi times with the same value.
        ReDim lescouleurdelamap(array.GetLength(0) - 1, array.GetLength(1) - 1)


        Dim hn As Integer
        Dim wn As Integer
        Dim iy As Integer
        Dim ix As Integer

        hn = array.GetLength(0)
        wn = array.GetLength(1)

        Dim array_multi(hn, wn) As Single

        Dim leuc As Integer
        Dim lecolor As Color

        '================================= BITMAP

        Dim new_width As Integer = hn * multi
        ' Width comes from the first dimension and height from the second. Example: a 200×150
        ' array with multi = 2 gives a 400×300 bitmap.
        Dim new_height As Integer = wn * multi

        Dim rect As New Rectangle(0, 0, new_width, new_height)
        Dim bmp As New Bitmap(new_width, new_height, Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim bmpdata As System.Drawing.Imaging.BitmapData = bmp.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpdata.Scan0
        ' With Format32bppArgb the stride is width×4 with no padding, so the buffer is one
        ' contiguous run of 4-byte pixels. This is why a counter stepping by 4 can walk rows and
        ' columns in order.
        Dim bytes As Integer = bmpdata.Stride * bmp.Height
        Dim rgbValues(bytes - 1) As Byte

        ' The buffer starts as the new bitmap's bytes; if scaletype matches no Case, these bytes
        ' are what gets written back.
        Runtime.InteropServices.Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

        If PGB = True Then
            debut_PGB("Plotting Map " & nommap, 0, 0)
        End If

        ' Matching is exact and case-sensitive on the string.
        Select Case scaletype

            Case "DirectPlotGray"  '============================================================================================


                ' Starting at -4 and adding 4 before each write puts the first pixel at byte 0.
                ' Bytes within a pixel are in B, G, R, A order.
                Dim compteur As Integer = -4
                ix = 0
                iy = 0

                scale_couleurs = Map_get_couleurs("Gray Scale", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"

                For r = 0 To new_height - 1

                    ' Int truncates the floating division, so each data row is repeated multi
                    ' times. Example: multi = 3, r = 7 gives 7/3 = 2.33, so iy = 2.
                    iy = Int(r / multi)
                    If PGB = True Then
                        active_PGB(r, new_height, 0, 0)
                    End If

                    For c = 0 To new_width - 1

                        ix = Int(c / multi)

                        compteur += 4

                        ' The returned colour is not used in this branch; the raw value is written
                        ' instead.
                        lecolor = Map_colorbar(minscale, maxscale, array(ix, iy), scale_couleurs, scale_intervals, "linear")
                        ' A positive phase is drawn from the data; zero or negative phase falls to
                        ' the non-indexed handling below.
                        If lo_EBSD.Phase(ix, iy) > 0 Then

                            ' The value itself becomes the gray level, so data for this scale type
                            ' must already lie in 0..255; it is not clamped here as BC is below.
                            rgbValues(compteur) = array(ix, iy)     ' couleur
                            rgbValues(compteur + 1) = array(ix, iy) ' couleur
                            rgbValues(compteur + 2) = array(ix, iy) ' couleur
                            rgbValues(compteur + 3) = 255 ' couleur

                            lescouleurdelamap(ix, iy) = Color.FromArgb(255, array(ix, iy), array(ix, iy), array(ix, iy))

                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                ' BC is clamped to 0..255 before conversion. Example: 300 becomes
                                ' 255 and -5 becomes 0.
                                Dim luminance As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(ix, iy))))
                                rgbValues(compteur) = luminance     ' couleur
                                rgbValues(compteur + 1) = luminance ' couleur
                                rgbValues(compteur + 2) = luminance ' couleur
                                rgbValues(compteur + 3) = 255 ' couleur
                                lescouleurdelamap(ix, iy) = Color.FromArgb(255, luminance, luminance, luminance)

                            Else

                                ' Unlike the other paths, the alpha byte here comes from
                                ' Couleur_non_indexed, so it may be translucent.
                                rgbValues(compteur) = Couleur_non_indexed.B     ' couleur
                                rgbValues(compteur + 1) = Couleur_non_indexed.G ' couleur
                                rgbValues(compteur + 2) = Couleur_non_indexed.R ' couleur
                                rgbValues(compteur + 3) = Couleur_non_indexed.A ' couleur
                                lescouleurdelamap(ix, iy) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)

                            End If


                        End If

                    Next c
                Next r



            ' Every pixel is coloured from the data regardless of phase, and lescouleurdelamap is
            ' not written in this branch.
            Case "Jet"  '============================================================================================

                Dim compteur As Integer = -4
                ix = 0
                iy = 0

                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                progression_type = "linear"

                For r = 0 To new_height - 1

                    iy = Int(r / multi)
                    If PGB = True Then
                        active_PGB(r, new_height, 0, 0)
                    End If

                    For c = 0 To new_width - 1

                        ix = Int(c / multi)

                        compteur += 4

                        lecolor = Map_colorbar(minscale, maxscale, array(ix, iy), scale_couleurs, scale_intervals, "linear")


                        rgbValues(compteur) = lecolor.B ' couleur
                        rgbValues(compteur + 1) = lecolor.G ' couleur
                        rgbValues(compteur + 2) = lecolor.R ' couleur
                        rgbValues(compteur + 3) = 255 ' couleur

                    Next c
                Next r


            ' Same colouring as "Jet", but each cell's colour is also recorded in
            ' lescouleurdelamap.
            Case "JetPATX"  '============================================================================================


                Dim compteur As Integer = -4
                ix = 0
                iy = 0

                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                progression_type = "linear"

                For r = 0 To new_height - 1

                    If PGB = True Then
                        active_PGB(r, new_height, 0, 0)
                    End If
                    iy = Int(r / multi)

                    For c = 0 To new_width - 1

                        ix = Int(c / multi)

                        compteur += 4

                        lecolor = Map_colorbar(minscale, maxscale, array(ix, iy), scale_couleurs, scale_intervals, "linear")

                        rgbValues(compteur) = lecolor.B ' couleur
                        rgbValues(compteur + 1) = lecolor.G ' couleur
                        rgbValues(compteur + 2) = lecolor.R ' couleur
                        rgbValues(compteur + 3) = 255 ' couleur

                        lescouleurdelamap(ix, iy) = lecolor

                    Next c
                Next r


            ' The only branch that reads array1D; the 2D array is not consulted for colour here.
            Case "Gray"  '============================================================================================

                Dim compteur As Integer = -4
                ix = 0
                iy = 0

                scale_couleurs = Map_get_couleurs("Black and White", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"

                For r = 0 To new_height - 1

                    If PGB = True Then
                        active_PGB(r, new_height, 0, 0)
                    End If
                    iy = Int(r / multi)

                    For c = 0 To new_width - 1

                        ix = Int(c / multi)

                        compteur += 4

                        ' Row-major flat index. Example: NbpixX = 100, ix = 5, iy = 2 gives leuc =
                        ' 205. array1D must hold at least NbpixX × rows entries.
                        leuc = iy * lo_EBSD.NbpixX + ix

                        lecolor = Map_colorbar(minscale, maxscale, array1D(leuc), scale_couleurs, scale_intervals, "linear")

                        ' Only the red channel of the colorbar result is kept, and it is copied to
                        ' all three channels to make a gray.
                        Dim lucallx As Integer = lecolor.R
                        If lucallx > 255 Then lucallx = 255
                        If lucallx < 0 Then lucallx = 0

                        rgbValues(compteur) = lucallx ' couleur
                        rgbValues(compteur + 1) = lucallx ' couleur
                        rgbValues(compteur + 2) = lucallx ' couleur
                        rgbValues(compteur + 3) = 255 ' couleur

                        lescouleurdelamap(ix, iy) = Color.FromArgb(255, lucallx, lucallx, lucallx)

                    Next c
                Next r

            ' Maps values through the "White and Black" list, then applies the same phase test and
            ' non-indexed handling as "DirectPlotGray".
            Case "Invgray"  '============================================================================================

                Dim compteur As Integer = -4
                ix = 0
                iy = 0

                scale_couleurs = Map_get_couleurs("White and Black", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"

                For r = 0 To new_height - 1

                    If PGB = True Then
                        active_PGB(r, new_height, 0, 0)
                    End If

                    iy = Int(r / multi)

                    For c = 0 To new_width - 1

                        ix = Int(c / multi)

                        compteur += 4
                        lecolor = Map_colorbar(minscale, maxscale, array(ix, iy), scale_couleurs, scale_intervals, "linear")

                        Dim lucallx As Integer = lecolor.R
                        If lucallx > 255 Then lucallx = 255
                        If lucallx < 0 Then lucallx = 0

                        ' The colour is computed before the phase test, so non-indexed cells still
                        ' trigger a Map_colorbar call.
                        If lo_EBSD.Phase(ix, iy) > 0 Then

                            rgbValues(compteur) = lucallx ' couleur
                            rgbValues(compteur + 1) = lucallx ' couleur
                            rgbValues(compteur + 2) = lucallx ' couleur
                            rgbValues(compteur + 3) = 255 ' couleur

                            lescouleurdelamap(ix, iy) = Color.FromArgb(255, lucallx, lucallx, lucallx)

                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                Dim luminance As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(ix, iy))))
                                rgbValues(compteur) = luminance     ' couleur
                                rgbValues(compteur + 1) = luminance ' couleur
                                rgbValues(compteur + 2) = luminance ' couleur
                                rgbValues(compteur + 3) = 255 ' couleur
                                lescouleurdelamap(ix, iy) = Color.FromArgb(255, luminance, luminance, luminance)

                            Else


                                rgbValues(compteur) = Couleur_non_indexed.B     ' couleur
                                rgbValues(compteur + 1) = Couleur_non_indexed.G ' couleur
                                rgbValues(compteur + 2) = Couleur_non_indexed.R ' couleur
                                rgbValues(compteur + 3) = Couleur_non_indexed.A ' couleur
                                lescouleurdelamap(ix, iy) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If

                        End If


                    Next c
                Next r

            ' Rainbow colouring like "JetPATX", plus the phase test and non-indexed handling.
            Case "Jetnonindex" '================================================================================

                Dim compteur As Integer = -4
                ix = 0
                iy = 0

                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                progression_type = "linear"

                For r = 0 To new_height - 1

                    If PGB = True Then
                        active_PGB(r, new_height, 0, 0)
                    End If
                    iy = Int(r / multi)

                    For c = 0 To new_width - 1

                        ix = Int(c / multi)

                        compteur += 4

                        lecolor = Map_colorbar(minscale, maxscale, array(ix, iy), scale_couleurs, scale_intervals, "linear")

                        If lo_EBSD.Phase(ix, iy) > 0 Then

                            rgbValues(compteur) = lecolor.B        ' couleur
                            rgbValues(compteur + 1) = lecolor.G    ' couleur
                            rgbValues(compteur + 2) = lecolor.R    ' couleur
                            rgbValues(compteur + 3) = 255    ' couleur

                            lescouleurdelamap(ix, iy) = lecolor

                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked Then

                                Dim luminance As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(ix, iy))))
                                rgbValues(compteur) = luminance
                                rgbValues(compteur + 1) = luminance
                                rgbValues(compteur + 2) = luminance
                                rgbValues(compteur + 3) = 255
                                lescouleurdelamap(ix, iy) = Color.FromArgb(255, luminance, luminance, luminance)
                            Else


                                rgbValues(compteur) = Couleur_non_indexed.B     ' couleur
                                rgbValues(compteur + 1) = Couleur_non_indexed.G ' couleur
                                rgbValues(compteur + 2) = Couleur_non_indexed.R ' couleur
                                rgbValues(compteur + 3) = Couleur_non_indexed.A ' couleur
                                lescouleurdelamap(ix, iy) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)

                            End If

                        End If


                    Next c
                Next r

        End Select


        ' This pass runs after any branch and indexes lemask_mapEBSD by enlarged-pixel coordinates
        ' (c, r). That mask must therefore cover new_width × new_height.
        If Not FULLVERSION Then

            Dim compteur As Integer = -4

            For r As Integer = 0 To new_height - 1

                For c As Integer = 0 To new_width - 1
                    compteur += 4

                    ' Pixels with a zero mask value that fall in every lemod-th column are
                    ' lightened by newcoul on each colour channel, capped at 255; alpha is left
                    ' unchanged.
                    If lemask_mapEBSD(c, r) = 0 And c Mod lemod = 0 Then

                        rgbValues(compteur) = Math.Min(rgbValues(compteur) + newcoul, 255)
                        rgbValues(compteur + 1) = Math.Min(rgbValues(compteur + 1) + newcoul, 255)
                        rgbValues(compteur + 2) = Math.Min(rgbValues(compteur + 2) + newcoul, 255)


                    Else

                        ' This marks 15×15-pixel squares repeating every 50 pixels in both
                        ' directions. Example: r = 10, c = 60 gives 10 < 15 and 60 Mod 50 = 10 <
                        ' 15, so the pixel is tinted; r = 20 is skipped. The blue channel always
                        ' saturates at 255.
                        If r Mod 50 < 15 And c Mod 50 < 15 Then

                            rgbValues(compteur) = Math.Min(rgbValues(compteur) + 255, 255)
                            rgbValues(compteur + 1) = Math.Min(rgbValues(compteur + 1) + 144, 255)
                            rgbValues(compteur + 2) = Math.Min(rgbValues(compteur + 2) + 30, 255)


                        End If
                    End If

                Next c
            Next r

        End If

        If PGB = True Then
            fin_PGB()
        End If

        ' The bytes must be copied back before UnlockBits, because ptr is only valid while the
        ' bitmap is locked.
        Runtime.InteropServices.Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)
        bmp.UnlockBits(bmpdata)

        bmpdata = Nothing
        rgbValues = Nothing
        ptr = Nothing

        ' The finished bitmap is handed over through limage rather than returned; it is never
        ' disposed here.
        limage = bmp
    End Sub


End Class

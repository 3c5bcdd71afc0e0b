' Renders a 2D grid of Single values into an enlarged 32-bit ARGB bitmap stored in limage, and
' records the values, per-cell colours and scale settings in fields of MAP. faitunemap_old picks a
' colour scale by scaletype and gets its colours and intervals from Map_get_couleurs and
' Map_get_intervals. It colours each cell through Map_colorbar, or straight from the value, and
' writes each cell as a multi-by-multi block of pixels into a byte copy of the locked bitmap. Some
' scales check lo_EBSD.Phase and the RB_non_index_BC option to colour points whose phase is not
' positive differently. When FULLVERSION is False, a pattern is blended over the pixels before the
' bytes are copied back and the bitmap is unlocked.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports TORVATRO.HDF5
Imports PureHDF


Partial Public Class MAP

    ''' <summary>
    ''' array is indexed (x, y): its first dimension becomes the bitmap width and its second the
    ''' height, both multiplied by multi. multi must be at least 1, because a zero-sized Bitmap
    ''' raises ArgumentException. i_step and n_step are only passed on to the progress bar calls.
    ''' </summary>
    Sub faitunemap_old(array(,) As Single, scaletype As String, lacouleur As Color, minscale As Single, maxscale As Single, multi As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO plus one separator and have at least 10 more
        ' characters, otherwise Substring throws ArgumentOutOfRangeException.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' leMin and leMax keep the requested scale bounds given to Map_colorbar, while leMinABS
        ' and leMaxABS below keep the actual extremes of the data.
        leMin = minscale
        leMax = maxscale
        leMinABS = Minifromarray(array)
        leMaxABS = Maxifromarray(array)
        colorbartype = scaletype

        Dim lex As Integer = array.GetLength(0)
        Dim ley As Integer = array.GetLength(1)
        ReDim lesdonneesdelamap(lex - 1, ley - 1)
        ' Array assignment copies the reference, so lesdonneesdelamap now refers to the caller's
        ' array itself. Later changes through either name are seen by both.
        lesdonneesdelamap = array
        ' One colour per source cell, not per pixel; each cell's entry is written multi squared
        ' times with the same colour.
        ReDim lescouleurdelamap(lex - 1, ley - 1)
        Dim ixsize As Integer = array.GetLength(0)
        Dim iysize As Integer = array.GetLength(1)

        Dim newarray(ixsize, iysize) As Single

        ' Example: a 100 by 50 grid with multi = 2 gives a 200 by 100 pixel bitmap.
        Dim lewidth As Integer = ixsize * multi
        Dim solewidth As Integer = iysize * multi

        Dim rect As New Rectangle(0, 0, lewidth, solewidth)
        Dim bmp As New Bitmap(lewidth, solewidth, PixelFormat.Format32bppArgb)
        Dim bmpData As BitmapData = bmp.LockBits(rect, ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As System.IntPtr = bmpData.Scan0
        ' For Format32bppArgb the stride is width times 4 with no row padding, so the buffer is
        ' one continuous run of 4-byte pixels. In the 200 by 100 example that is 800 times 100, or
        ' 80000 bytes.
        Dim bytes As Integer = bmpData.Stride * bmp.Height
        Dim rgbValues(bytes - 1) As Byte
        ' The pixels are edited in this managed copy and only reach the bitmap when it is copied
        ' back after colouring, so that copy must come before UnlockBits.
        System.Runtime.InteropServices.Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

        If PGB Then
            debut_PGB("Plotting Map " & nommap, i_step, n_step)
        End If

        Dim i_lig = 0
        Dim i_col = 0
        ' Starts at -4 so that the first "+ 4" points to byte 0. Each pixel then advances it by 4
        ' in row-by-row scan order, which matches the unpadded buffer layout.
        Dim i_komptdot As Integer = -4
        Dim lacolor As Color
        Dim couleur As Integer
        ' If scaletype matches no case, no pixel or cell colour is written here, and
        ' scale_couleurs, scale_intervals and progression_type keep their earlier values.
        Select Case scaletype

            Case "DirectPlotGray"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                ' Each case stores its colour list, intervals and progression_type in shared
                ' fields, so after the call they describe the scale this map was drawn with.
                scale_couleurs = Map_get_couleurs("Gray Scale", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"

                For iy = 0 To solewidth - 1
                    ' Int floors the quotient, giving nearest-neighbour enlargement: with multi =
                    ' 3, pixel rows 0, 1 and 2 all read source row 0, and row 7 reads row 2.
                    i_lig = Int(iy / multi)
                    If PGB Then
                        ' The progress bar is updated once per output pixel row, with solewidth as
                        ' the total.
                        active_PGB(iy, solewidth, i_step, n_step)
                    End If
                    For ix = 0 To lewidth - 1
                        i_col = Int(ix / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")
                        ' Points with a positive phase show their raw value as a grey level. The
                        ' others get either a grey taken from lo_EBSD.BC or the fixed colour
                        ' Couleur_non_indexed, depending on the RB_non_index_BC option.
                        If lo_EBSD.Phase(i_col, i_lig) > 0 Then
                            ' The Single value goes straight into a byte and into Color.FromArgb,
                            ' so values in this scale must lie between 0 and 255; a value outside
                            ' that range makes the conversion throw.
                            rgbValues(i_komptdot) = array(i_col, i_lig)
                            rgbValues(i_komptdot + 1) = array(i_col, i_lig)
                            rgbValues(i_komptdot + 2) = array(i_col, i_lig)
                            rgbValues(i_komptdot + 3) = 255
                            lescouleurdelamap(i_col, i_lig) = Color.FromArgb(255, array(i_col, i_lig), array(i_col, i_lig), array(i_col, i_lig))
                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                ' Clamping to 0..255 keeps any BC value inside the range a byte
                                ' and Color.FromArgb accept.
                                couleur = Math.Max(0, (Math.Min(255, lo_EBSD.BC(i_col, i_lig))))
                                rgbValues(i_komptdot) = couleur
                                rgbValues(i_komptdot + 1) = couleur
                                rgbValues(i_komptdot + 2) = couleur
                                rgbValues(i_komptdot + 3) = 255
                                lescouleurdelamap(i_col, i_lig) = Color.FromArgb(255, couleur, couleur, couleur)
                            Else
                                ' In memory each Format32bppArgb pixel is stored as blue, green,
                                ' red, alpha, so the colour's channels are written in that order.
                                rgbValues(i_komptdot) = Couleur_non_indexed.B
                                rgbValues(i_komptdot + 1) = Couleur_non_indexed.G
                                rgbValues(i_komptdot + 2) = Couleur_non_indexed.R
                                rgbValues(i_komptdot + 3) = Couleur_non_indexed.A
                                lescouleurdelamap(i_col, i_lig) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If


                        End If
                    Next
                Next
            ' Rainbow scale over 7 linear intervals; every point is coloured from its value with
            ' full opacity, whatever its phase.
            Case "Jet"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                progression_type = "linear"
                For ligne = 0 To solewidth - 1
                    i_lig = Int(ligne / multi)
                    If PGB Then
                        active_PGB(ligne, solewidth, i_step, n_step)
                    End If
                    For colonne = 0 To lewidth - 1
                        i_col = Int(colonne / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")
                        rgbValues(i_komptdot) = lacolor.B
                        rgbValues(i_komptdot + 1) = lacolor.G
                        rgbValues(i_komptdot + 2) = lacolor.R
                        rgbValues(i_komptdot + 3) = 255
                        lescouleurdelamap(i_col, i_lig) = lacolor
                    Next
                Next
            ' Same colouring as Jet; it only updates the progress bar before computing the source
            ' row instead of after.
            Case "JetPATX"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                progression_type = "linear"
                For ligne = 0 To solewidth - 1
                    If PGB Then
                        active_PGB(ligne, solewidth, i_step, n_step)
                    End If
                    i_lig = Int(ligne / multi)
                    For colonne = 0 To lewidth - 1
                        i_col = Int(colonne / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")
                        rgbValues(i_komptdot) = lacolor.B
                        rgbValues(i_komptdot + 1) = lacolor.G
                        rgbValues(i_komptdot + 2) = lacolor.R
                        rgbValues(i_komptdot + 3) = 255
                        lescouleurdelamap(i_col, i_lig) = lacolor
                    Next
                Next
            Case "Gray"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                scale_couleurs = Map_get_couleurs("Black and White", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"
                For ligne = 0 To solewidth - 1
                    If PGB Then
                        active_PGB(ligne, solewidth, i_step, n_step)
                    End If
                    i_lig = Int(ligne / multi)
                    For colonne = 0 To lewidth - 1
                        i_col = Int(colonne / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")

                        ' Only the red channel of the black-to-white scale colour is kept and
                        ' repeated in all three channels, which gives a pure grey.
                        couleur = lacolor.R
                        If couleur > 255 Then couleur = 255
                        If couleur < 0 Then couleur = 0
                        rgbValues(i_komptdot) = couleur
                        rgbValues(i_komptdot + 1) = couleur
                        rgbValues(i_komptdot + 2) = couleur
                        rgbValues(i_komptdot + 3) = 255
                        lescouleurdelamap(i_col, i_lig) = Color.FromArgb(255, couleur, couleur, couleur)
                    Next
                Next
            ' Draws exactly like Gray.
            Case "Gray_IMAGE"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                scale_couleurs = Map_get_couleurs("Black and White", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"
                For ligne = 0 To solewidth - 1
                    If PGB Then
                        active_PGB(ligne, solewidth, i_step, n_step)
                    End If
                    i_lig = Int(ligne / multi)
                    For colonne = 0 To lewidth - 1
                        i_col = Int(colonne / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")

                        couleur = lacolor.R
                        If couleur > 255 Then couleur = 255
                        If couleur < 0 Then couleur = 0
                        rgbValues(i_komptdot) = couleur
                        rgbValues(i_komptdot + 1) = couleur
                        rgbValues(i_komptdot + 2) = couleur
                        rgbValues(i_komptdot + 3) = 255
                        lescouleurdelamap(i_col, i_lig) = Color.FromArgb(255, couleur, couleur, couleur)
                    Next
                Next
            ' The scale runs from white to black, so low values come out light. Points whose phase
            ' is not positive are handled as in DirectPlotGray.
            Case "Invgray"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                scale_couleurs = Map_get_couleurs("White and Black", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                progression_type = "linear"

                For iy = 0 To solewidth - 1
                    If PGB Then active_PGB(iy, solewidth, i_step, n_step)
                    i_lig = Int(iy / multi)
                    For ix = 0 To lewidth - 1
                        i_col = Int(ix / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")

                        couleur = lacolor.R
                        If couleur > 255 Then couleur = 255
                        If couleur < 0 Then couleur = 0
                        If lo_EBSD.Phase(i_col, i_lig) > 0 Then
                            rgbValues(i_komptdot) = couleur
                            rgbValues(i_komptdot + 1) = couleur
                            rgbValues(i_komptdot + 2) = couleur
                            rgbValues(i_komptdot + 3) = 255
                            lescouleurdelamap(i_col, i_lig) = Color.FromArgb(255, couleur, couleur, couleur)
                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                Dim BC_couleur As Integer = Math.Max(0, (Math.Min(255, lo_EBSD.BC(i_col, i_lig))))
                                rgbValues(i_komptdot) = BC_couleur
                                rgbValues(i_komptdot + 1) = BC_couleur
                                rgbValues(i_komptdot + 2) = BC_couleur
                                rgbValues(i_komptdot + 3) = 255
                                lescouleurdelamap(i_col, i_lig) = Color.FromArgb(255, BC_couleur, BC_couleur, BC_couleur)
                            Else
                                rgbValues(i_komptdot) = Couleur_non_indexed.B
                                rgbValues(i_komptdot + 1) = Couleur_non_indexed.G
                                rgbValues(i_komptdot + 2) = Couleur_non_indexed.R
                                rgbValues(i_komptdot + 3) = Couleur_non_indexed.A
                                lescouleurdelamap(i_col, i_lig) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If


                        End If
                    Next
                Next

            ' Colours every point through the rainbow scale, like Jet.
            Case "Jetnonindex"
                i_komptdot = -4
                i_lig = 0
                i_col = 0
                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                progression_type = "linear"
                For ligne = 0 To solewidth - 1
                    If PGB Then
                        active_PGB(ligne, solewidth, i_step, n_step)
                    End If
                    i_lig = Int(ligne / multi)
                    For colonne = 0 To lewidth - 1
                        i_col = Int(colonne / multi)
                        i_komptdot = i_komptdot + 4
                        lacolor = Map_colorbar(minscale, maxscale, array(i_col, i_lig), scale_couleurs, scale_intervals, "linear")
                        rgbValues(i_komptdot) = lacolor.B
                        rgbValues(i_komptdot + 1) = lacolor.G
                        rgbValues(i_komptdot + 2) = lacolor.R
                        rgbValues(i_komptdot + 3) = 255
                        lescouleurdelamap(i_col, i_lig) = lacolor
                    Next
                Next
        End Select
        ' Runs over final pixel coordinates, not source cells, so lemask_mapEBSD must be at least
        ' lewidth by solewidth. lemod must also be non-zero, or the integer Mod throws
        ' DivideByZeroException.
        If Not FULLVERSION Then


            Dim lenouvelleligne As Integer = -4


            For iy = 0 To solewidth - 1
                For ix = 0 To lewidth - 1
                    lenouvelleligne = lenouvelleligne + 4

                    ' Where the mask is 0 and the column is a multiple of lemod, newcoul is added
                    ' to blue, green and red, capped at 255. For example, with lemod = 4, columns
                    ' 0, 4 and 8 are brightened.
                    If lemask_mapEBSD(ix, iy) = 0 And (ix Mod lemod) = 0 Then

                        rgbValues(lenouvelleligne) = Math.Min(rgbValues(lenouvelleligne) + newcoul, 255)
                        rgbValues(lenouvelleligne + 1) = Math.Min(rgbValues(lenouvelleligne + 1) + newcoul, 255)
                        rgbValues(lenouvelleligne + 2) = Math.Min(rgbValues(lenouvelleligne + 2) + newcoul, 255)
                    Else
                        ' Otherwise, pixels in the top-left 15 by 15 corner of each 50-pixel tile
                        ' are tinted. Example: (110, 205) gives remainders 10 and 5 and is tinted,
                        ' while (120, 205) gives 20 and is not. Adding 255 to blue and capping
                        ' means blue always ends at 255.
                        If (iy Mod 50) < 15 And (ix Mod 50) < 15 Then
                            rgbValues(lenouvelleligne) = Math.Min(rgbValues(lenouvelleligne) + 255, 255)
                            rgbValues(lenouvelleligne + 1) = Math.Min(rgbValues(lenouvelleligne + 1) + 144, 255)
                            rgbValues(lenouvelleligne + 2) = Math.Min(rgbValues(lenouvelleligne + 2) + 30, 255)
                        End If
                    End If
                Next
            Next
        End If

        ' VB evaluates And before Or, so this reads (PGB And n_step = i_step) Or n_step = 0. With
        ' the default n_step of 0, fin_PGB runs even when PGB is False.
        If PGB And n_step = i_step Or n_step = 0 Then
            fin_PGB()

        End If
        ' Writes the edited pixels back into the locked bitmap memory; UnlockBits must follow
        ' before the bitmap is used.
        Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)
        bmp.UnlockBits(bmpData)
        bmpData = Nothing
        rgbValues = Nothing
        ptr = Nothing
        ' limage holds the finished bitmap; the pixel colours per cell stay in lescouleurdelamap.
        limage = bmp
    End Sub

End Class

' Renders a 2-D grid of Single values into a 32-bit ARGB bitmap, enlarging each cell into a
' multi-by-multi block of pixels, and keeps the scale bounds, the data and the per-cell colors on
' the MAP instance for later use. faitunemap_FFT_internal locks a new bitmap, copies its pixels
' into a managed byte buffer, fills that buffer pixel by pixel according to the chosen scale type,
' optionally adds an overlay when FULLVERSION is False, then copies the buffer back and unlocks.
' Colors come from Map_colorbar with the palette and interval set picked for each case. Several
' cases send points whose lo_EBSD.Phase is not above zero either to a band-contrast gray or to
' Couleur_non_indexed, depending on EBSD_Interface.RB_non_index_BC. Progress goes through
' debut_PGB, active_PGB and fin_PGB, and i_step and n_step tell those routines which step of a
' longer sequence this render is.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Accord.Controls.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Video.DirectShow.FilterCategory

Partial Public Class MAP
    ''' <summary>
    ''' Color scale bounds, copied from the minscale and maxscale arguments at each render; they
    ''' need not match the data extremes held in leMinABS and leMaxABS.
    ''' </summary>
    Public leMin As Single
    Public leMax As Single
    Public lamoy As Single
    ''' <summary>
    ''' Actual smallest and largest values of the last rendered grid, taken from Minifromarray and
    ''' Maxifromarray whatever scale was requested.
    ''' </summary>
    Public leMinABS As Single
    Public leMaxABS As Single
    ''' <summary>
    ''' Bitmap from the last successful render; it is replaced only after the pixel buffer has been
    ''' written back and unlocked, so a render that throws leaves the previous bitmap here.
    ''' </summary>
    Public limage As Bitmap
    ''' <summary>
    ''' Holds the scaletype string of the last render, the same string that selects the drawing
    ''' branch in faitunemap_FFT_internal.
    ''' </summary>
    Public colorbartype As String
    Public pathmap As String
    Public nommap As String
    Public progression_type As String
    ''' <summary>
    ''' After a render this refers to the caller's own array, not a copy, because arrays are
    ''' reference types; later changes through either name are seen by both.
    ''' </summary>
    Public lesdonneesdelamap(,) As Single
    Public lesdonneesdelamap2(,) As String
    ''' <summary>
    ''' One color per source cell, not per zoomed pixel, sized like the data grid; every pixel of a
    ''' cell's block writes the same color here.
    ''' </summary>
    Public lescouleurdelamap(,) As Color
    Public unite As String
    ''' <summary>
    ''' Palette and breakpoints of the last render, chosen by each case and passed to Map_colorbar
    ''' for every pixel.
    ''' </summary>
    Public scale_couleurs() As Color
    Public scale_intervals() As Single
    Public titre As String
    Public legendetype As String
    Public nbcolorbound As Int32
    Public IPFcolorcode(0) As String

    Public leMinDelaMap As Single
    Public leMaxDelaMap As Single
    Public lamoyDelaMap As Single

    Public COMMENTAIRE As String

    Public frac_coherent As Single = 0
    Public frac_incoherent As Single = 0
    ''' <summary>
    ''' Draws array, indexed (x, y), into limage at multi times its size, coloring it between
    ''' minscale and maxscale; PGB switches progress reporting and i_step and n_step place this
    ''' render in a longer sequence. Fields set before the Try block keep their new values even if
    ''' drawing later fails. multi must be at least 1, because a factor of zero gives a zero-size
    ''' bitmap, which the Bitmap constructor rejects.
    ''' </summary>
    Public Sub faitunemap_FFT_internal(array(,) As Single, scaletype As String, lacouleur As Color, ByVal minscale As Single, ByVal maxscale As Single, multi As Int32, Optional PGB As Boolean = True, Optional i_step As Int32 = 0, Optional n_step As Int32 = 0)

        leMin = minscale
        leMax = maxscale
        leMinABS = Minifromarray(array)
        leMaxABS = Maxifromarray(array)
        colorbartype = scaletype
        Dim SIZEX As Int32 = array.GetLength(0)
        Dim SIZEY As Int32 = array.GetLength(1)
        ReDim lesdonneesdelamap(SIZEX - 1, SIZEY - 1)
        lesdonneesdelamap = array

        ' Sized to the source grid rather than the zoomed image; each drawing case fills every
        ' cell.
        ReDim lescouleurdelamap(SIZEX - 1, SIZEY - 1)
        Dim SZX_ORIG As Integer = array.GetLength(0)
        Dim SZY_ORIG As Integer = array.GetLength(1)

        Dim imagearray2(,) As Single
        ReDim imagearray2(SZX_ORIG, SZY_ORIG)
        ' Example: a 100×80 grid with multi = 3 gives a 300×240 bitmap, with each cell covering a
        ' 3×3 pixel block.
        Dim szx_zoom As Integer = SZX_ORIG * (multi)
        Dim szy_zoom As Integer = SZY_ORIG * (multi)

        Dim rect = New Rectangle(0, 0, szx_zoom, szy_zoom)

        Dim limage2 As Bitmap = New Bitmap(szx_zoom, szy_zoom, PixelFormat.Format32bppArgb)

        Dim datafullscreen As System.Drawing.Imaging.BitmapData = limage2.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, limage2.PixelFormat)
        Dim ptr As IntPtr = datafullscreen.Scan0
        ' At 32 bits per pixel the stride is exactly width × 4, so rows carry no padding and one
        ' running counter stepping by 4 reaches every pixel in row order; each pixel takes four
        ' bytes in B, G, R, A order.
        Dim ligneRGB((limage2.Height * datafullscreen.Stride) - 1) As Byte
        Try
        ' Pulls the current pixels into the buffer; any pixel the chosen case does not write keeps
        ' this initial content, which is all an unrecognized scaletype leaves in the image.
        System.Runtime.InteropServices.Marshal.Copy(ptr, ligneRGB, 0, ligneRGB.Length)
        If PGB = True Then
            debut_PGB("Plotting Map " & nommap, i_step, n_step)
        End If


        Dim valeurcouleur As Color
        Select Case scaletype
            Case "DirectPlotGray"
                ' The counter starts at -4 and is advanced before use, so the first pixel writes
                ' bytes 0 to 3.
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("Gray Scale", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1
                    ' Floor mapping from zoomed row to source row: with multi = 3, rows 6, 7 and 8
                    ' all read source row 2; columns map the same way.
                    cpty = Int(y / multi)
                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        ' Phase is read at source coordinates, so lo_EBSD.Phase must be at least
                        ' as large as the data grid; a phase above zero counts as an indexed
                        ' point.
                        If lo_EBSD.Phase(cptx, cpty) > 0 Then
                            ' Indexed points take the raw data value as their gray level, so the
                            ' array must already hold values from 0 to 255: CByte rounds and
                            ' throws OverflowException outside that range.
                            ligneRGB(cpt) = CByte(array(cptx, cpty))
                            ligneRGB(cpt + 1) = CByte(array(cptx, cpty))
                            ligneRGB(cpt + 2) = CByte(array(cptx, cpty))
                            ligneRGB(cpt + 3) = 255
                            lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, CInt(array(cptx, cpty)), CInt(array(cptx, cpty)), CInt(array(cptx, cpty)))
                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked = True Then
                                ' Non-indexed points take their band contrast clamped to 0–255, so
                                ' 300 becomes 255 and -5 becomes 0 and the byte conversion cannot
                                ' overflow.
                                Dim gcval As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(cptx, cpty))))
                                ligneRGB(cpt) = CByte(gcval)
                                ligneRGB(cpt + 1) = CByte(gcval)
                                ligneRGB(cpt + 2) = CByte(gcval)
                                ligneRGB(cpt + 3) = 255
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, gcval, gcval, gcval)
                            Else
                                ' Otherwise the fixed non-indexed color is written with its own
                                ' alpha, so these points can be partly or fully transparent in the
                                ' bitmap.
                                ligneRGB(cpt) = Couleur_non_indexed.B
                                ligneRGB(cpt + 1) = Couleur_non_indexed.G
                                ligneRGB(cpt + 2) = Couleur_non_indexed.R
                                ligneRGB(cpt + 3) = Couleur_non_indexed.A
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If

                        End If
                    Next
                Next
            ' Jet and JetPATX run the same code: a rainbow palette over seven linear intervals,
            ' every pixel colored by Map_colorbar at full opacity and with no test on phase.
            Case "Jet"
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1
                    cpty = Int(y / multi)
                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        ' Bytes go in B, G, R, A order to match the in-memory layout of
                        ' Format32bppArgb.
                        ligneRGB(cpt) = valeurcouleur.B
                        ligneRGB(cpt + 1) = valeurcouleur.G
                        ligneRGB(cpt + 2) = valeurcouleur.R
                        ligneRGB(cpt + 3) = 255
                        lescouleurdelamap(cptx, cpty) = valeurcouleur
                    Next
                Next
            Case "JetPATX"
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1

                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    cpty = Int(y / multi)
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        ligneRGB(cpt) = valeurcouleur.B
                        ligneRGB(cpt + 1) = valeurcouleur.G
                        ligneRGB(cpt + 2) = valeurcouleur.R
                        ligneRGB(cpt + 3) = 255
                        lescouleurdelamap(cptx, cpty) = valeurcouleur
                    Next
                Next
            ' Black-to-white scale whose red channel serves as the gray level for all three bytes.
            ' Unlike the other phase-aware cases it tests Phase = 0 instead of Phase > 0, so a
            ' point with a negative phase is drawn from its value here.
            Case "Gray"
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("Black and White", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1
                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    cpty = Int(y / multi)
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        Dim v As Integer = valeurcouleur.R
                        If v > 255 Then v = 255
                        If v < 0 Then v = 0
                        If lo_EBSD.Phase(cptx, cpty) = 0 Then
                            If EBSD_Interface.RB_non_index_BC.Checked = True Then
                                Dim gcval As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(cptx, cpty))))
                                ligneRGB(cpt) = CByte(gcval)
                                ligneRGB(cpt + 1) = CByte(gcval)
                                ligneRGB(cpt + 2) = CByte(gcval)
                                ligneRGB(cpt + 3) = 255
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, gcval, gcval, gcval)
                            Else
                                ligneRGB(cpt) = Couleur_non_indexed.B
                                ligneRGB(cpt + 1) = Couleur_non_indexed.G
                                ligneRGB(cpt + 2) = Couleur_non_indexed.R
                                ligneRGB(cpt + 3) = Couleur_non_indexed.A
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If
                        Else
                            ligneRGB(cpt) = CByte(v)
                            ligneRGB(cpt + 1) = CByte(v)
                            ligneRGB(cpt + 2) = CByte(v)
                            ligneRGB(cpt + 3) = 255
                            lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, v, v, v)
                        End If
                    Next
                Next
            ' Same black-to-white mapping as Gray but with no phase test, so every point, indexed
            ' or not, is drawn from its value.
            Case "Gray_IMAGE"
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("Black and White", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1
                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    cpty = Int(y / multi)
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        Dim v As Integer = valeurcouleur.R
                        If v > 255 Then v = 255
                        If v < 0 Then v = 0
                        ligneRGB(cpt) = CByte(v)
                        ligneRGB(cpt + 1) = CByte(v)
                        ligneRGB(cpt + 2) = CByte(v)
                        ligneRGB(cpt + 3) = 255
                        lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, v, v, v)
                    Next
                Next
            ' Reversed gray scale, white to black, with the usual band-contrast or fixed-color
            ' handling for points whose phase is not above zero.
            Case "Invgray"
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("White and Black", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_2")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1
                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    cpty = Int(y / multi)
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        Dim v As Integer = valeurcouleur.R
                        If v > 255 Then v = 255
                        If v < 0 Then v = 0
                        If lo_EBSD.Phase(cptx, cpty) > 0 Then
                            ligneRGB(cpt) = CByte(v)
                            ligneRGB(cpt + 1) = CByte(v)
                            ligneRGB(cpt + 2) = CByte(v)
                            ligneRGB(cpt + 3) = 255
                            lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, v, v, v)
                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked = True Then
                                Dim gcval As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(cptx, cpty))))
                                ligneRGB(cpt) = CByte(gcval)
                                ligneRGB(cpt + 1) = CByte(gcval)
                                ligneRGB(cpt + 2) = CByte(gcval)
                                ligneRGB(cpt + 3) = 255
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, gcval, gcval, gcval)
                            Else
                                ligneRGB(cpt) = Couleur_non_indexed.B
                                ligneRGB(cpt + 1) = Couleur_non_indexed.G
                                ligneRGB(cpt + 2) = Couleur_non_indexed.R
                                ligneRGB(cpt + 3) = Couleur_non_indexed.A
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If
                        End If


                    Next
                Next

            ' Rainbow palette as in Jet, but points whose phase is not above zero get the
            ' band-contrast gray or the non-indexed color instead.
            Case "Jetnonindex"
                Dim cpt As Int32 = -4
                Dim cptx As Int32 = 0
                Dim cpty As Int32 = 0
                scale_couleurs = Map_get_couleurs("Rainbow Torvatro", EBSD_Interface.ColorDialogGND.Color)
                scale_intervals = Map_get_intervals("lineaire_7")
                Me.progression_type = "linear"

                For y = 0 To szy_zoom - 1
                    If PGB = True Then
                        Call active_PGB(y, szy_zoom, i_step, n_step)
                    End If
                    cpty = Int(y / multi)
                    For x = 0 To szx_zoom - 1
                        cptx = Int(x / multi)
                        cpt += 4
                        valeurcouleur = Map_colorbar(minscale, maxscale, array(cptx, cpty), scale_couleurs, scale_intervals, "linear")
                        If lo_EBSD.Phase(cptx, cpty) > 0 Then
                            ligneRGB(cpt) = valeurcouleur.B
                            ligneRGB(cpt + 1) = valeurcouleur.G
                            ligneRGB(cpt + 2) = valeurcouleur.R
                            ligneRGB(cpt + 3) = 255
                            lescouleurdelamap(cptx, cpty) = valeurcouleur
                        Else
                            If EBSD_Interface.RB_non_index_BC.Checked = True Then
                                Dim gcval As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(cptx, cpty))))
                                ligneRGB(cpt) = CByte(gcval)
                                ligneRGB(cpt + 1) = CByte(gcval)
                                ligneRGB(cpt + 2) = CByte(gcval)
                                ligneRGB(cpt + 3) = 255
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(255, gcval, gcval, gcval)
                            Else
                                ligneRGB(cpt) = Couleur_non_indexed.B
                                ligneRGB(cpt + 1) = Couleur_non_indexed.G
                                ligneRGB(cpt + 2) = Couleur_non_indexed.R
                                ligneRGB(cpt + 3) = Couleur_non_indexed.A
                                lescouleurdelamap(cptx, cpty) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                            End If
                        End If
                    Next
                Next
        End Select


        ' When FULLVERSION is False an overlay is added over the finished pixels; i and j are
        ' zoomed coordinates, so lemask_mapEBSD must cover the full zoomed size.
        If FULLVERSION = False Then

            Dim compteur As Int32 = -4


            For j = 0 To szy_zoom - 1


                For i = 0 To szx_zoom - 1


                    compteur += 4

                    ' Where the mask is 0, on every lemod-th column, newcoul is added to the blue,
                    ' green and red bytes, each capped at 255; alpha is left as drawn.
                    If lemask_mapEBSD(i, j) = 0 And (i Mod lemod = 0) Then

                        ligneRGB(compteur) = Math.Min(ligneRGB(compteur) + newcoul, 255)
                        ligneRGB(compteur + 1) = Math.Min(ligneRGB(compteur + 1) + newcoul, 255)
                        ligneRGB(compteur + 2) = Math.Min(ligneRGB(compteur + 2) + newcoul, 255)


                    ElseIf (j Mod 50) < 15 And (i Mod 50) < 15 Then

                        ' Elsewhere, a 15×15 patch at the top-left of each 50×50 pixel tile is
                        ' tinted by adding 255 to blue, 144 to green and 30 to red, each capped at
                        ' 255; a pixel at (100, 100, 100) in B, G, R becomes (255, 244, 130).
                        ligneRGB(compteur) = Math.Min(ligneRGB(compteur) + 255, 255)
                        ligneRGB(compteur + 1) = Math.Min(ligneRGB(compteur + 1) + 144, 255)
                        ligneRGB(compteur + 2) = Math.Min(ligneRGB(compteur + 2) + 30, 255)

                    End If


                Next


            Next


        End If
        ' With n_step = 0 the bar is closed whatever PGB says; in a multi-step run only the step
        ' whose i_step equals n_step closes it.
        If (PGB And n_step = i_step) Or n_step = 0 Then
            fin_PGB()
        End If
        ' Writes the buffer back into the locked bitmap memory; nothing drawn above reaches the
        ' bitmap before this copy.
        Marshal.Copy(ligneRGB, 0, ptr, ligneRGB.Length)
        Catch
            ' On any failure the bitmap is unlocked and disposed before the exception is rethrown,
            ' so limage is not replaced.
            limage2.UnlockBits(datafullscreen)
            limage2.Dispose()
            Throw
        End Try

        ' Unlocking commits the written memory to the bitmap, and only after that is it published
        ' as limage.
        limage2.UnlockBits(datafullscreen)
        datafullscreen = Nothing
        ligneRGB = Nothing
        ptr = New IntPtr
        imagearray2 = Nothing
        limage = limage2
    End Sub

End Class

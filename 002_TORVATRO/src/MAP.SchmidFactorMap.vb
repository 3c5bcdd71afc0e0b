' Turns one Schmid factor value per EBSD point into a magnified 32-bit bitmap, which ends up in
' limage. Each point is colored either by its ideal component's color or by a shared colorbar.
' Where a point has no component or falls outside the scale, a greyscale of band contrast, band
' slope or MAD is used instead. Pixels are edited in a managed byte copy of the locked bitmap, in
' blue, green, red, alpha order, and copied back before unlocking. Per-point values and colors are
' also kept in lesdonneesdelamap and lescouleurdelamap. Grain boundaries and, when FULLVERSION is
' False, an overlay pattern are drawn onto the bytes after the coloring pass.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports TensileTest
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Partial Public Class MAP

    ''' <summary>
    ''' array and lideal are both read at b = j * NbpixX + i, so each needs at least NbpixX * NbpixY
    ''' entries. A lideal of 999 marks a point without an ideal component. Each point becomes a
    ''' multi by multi block of pixels, and PGB, i_step and n_step drive the shared progress bar.
    ''' </summary>
    Public Sub plotschmid(ByVal array() As Single, lideal() As Integer, lacolorbar As String, scaletype As String, lacouleur As Color, minscale As Single, maxscale As Single, multi As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)


        pathmap = nomcarto
        ' Takes the 10 characters that follow DirName_TORVATRO and its separator, so a nomcarto
        ' shorter than DirName_TORVATRO.Length + 11 throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        ' leMin and leMax keep the requested scale, while leMinABS and leMaxABS keep the actual
        ' extremes of the data.
        leMin = minscale
        leMax = maxscale
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)

        colorbartype = lacolorbar

        ' ReDim without Preserve discards the grids of the previous map; both grids are indexed by
        ' data point, not by bitmap pixel.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim Bmp As Bitmap

        Dim largeur As Integer
        Dim hauteur As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim ypix As Integer

        Dim b As Integer

        Dim r_rectangle As Rectangle
        Dim bmData As BitmapData
        Dim Scan0 As IntPtr
        Dim p() As Byte

        Dim actualcolor As Color

        Dim index_schmid As Integer
        ' A scaletype that matches none of these cases leaves index_schmid at its default of 0, so
        ' the map is drawn as for "From Black".
        Select Case scaletype
            Case "From Black"
                index_schmid = 0
            Case "From White"
                index_schmid = 1
            Case "Transparent"
                index_schmid = 2
            Case "No Variation"
                index_schmid = 3
        End Select

        Dim width As Integer = lo_EBSD.NbpixX
        Dim height As Integer = lo_EBSD.NbpixY

        largeur = width * multi
        hauteur = height * multi

        r_rectangle = New Rectangle(0, 0, largeur, hauteur)
        Bmp = New Bitmap(largeur, hauteur, Imaging.PixelFormat.Format32bppArgb)

        ' With Format32bppArgb each pixel takes four bytes, so the stride is largeur * 4 and an
        ' index stepping by 4 walks the pixels in row order without gaps.
        bmData = Bmp.LockBits(r_rectangle, ImageLockMode.ReadWrite, Bmp.PixelFormat)
        Scan0 = bmData.Scan0
        ReDim p(bmData.Stride * Bmp.Height - 1)

        Copy(Scan0, p, 0, p.Length)

        ' Starting at -4 makes the increment at the top of each pass give 0 for the first pixel.
        l = -4
        If PGB Then
            debut_PGB("Plotting Maps Schmid Factor", i_step, n_step)
        End If
        If lacolorbar <> "" Then
            ' The colors and interval limits used by Map_colorbar come from a 300 by 100 colorbar
            ' built from the colorbar_schmid settings. With an empty lacolorbar they are not
            ' refreshed, and each point is shaded from its component color through
            ' degradecolorbarideal instead.
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_schmid.name, colorbar_schmid.Reverse, colorbar_schmid.custom_color1, colorbar_schmid.custom_color2, colorbar_schmid.mono_color, colorbar_schmid.progression_type).couleurs
            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_schmid.name, colorbar_schmid.Reverse, colorbar_schmid.custom_color1, colorbar_schmid.custom_color2, colorbar_schmid.mono_color, colorbar_schmid.progression_type).intervals
            progression_type = colorbar_schmid.progression_type
        End If
        l = -4
        For k = 0 To hauteur * largeur - 1
            If PGB Then
                active_PGB(k, hauteur * largeur, i_step, n_step)
            End If
            ' Pixel k is mapped back to its data point by integer division by multi. With NbpixX =
            ' 3 and multi = 2, largeur is 6; k = 7 gives ypix 1 and xpix 1, hence i = 0, j = 0 and
            ' b = 0.
            ypix = Int(k / largeur)
            Dim xpix As Integer = Int(k Mod largeur)
            j = Int(ypix / multi)
            i = Int(xpix / multi)
            b = j * lo_EBSD.NbpixX + i

            l += 4
            ' Every pixel of one block writes the same cell with the same value, so the multi
            ' squared writes agree.
            lesdonneesdelamap(i, j) = array(b)

            ' Points without a component start as black. The "Transparent" and "No Variation"
            ' branches below draw them as background grey instead, while "From Black" and "From
            ' White" keep the black when the value lies within the scale.
            If lideal(b) = 999 Then
                actualcolor = Color.Black
            Else
                If lacolorbar = "" Then
                    actualcolor = degradecolorbarideal(minscale, maxscale, array(b), Schmid_factor.PRM_comp_color(lideal(b)), index_schmid)
                Else
                    actualcolor = Map_colorbar(minscale, maxscale, array(b), scale_couleurs, scale_intervals, colorbar_schmid.progression_type)
                End If
            End If

            ' "Transparent" blends the point color over the chosen quality map by the color's
            ' alpha, as color * a + v * (1 - a). With R = 200, A = 128 and v = 101, R2 is
            ' round(100.4 + 50.3) = 151. Only the lower bound minscale is tested here. Below it,
            ' or for a point without a component, the grey value alone is written. The written
            ' alpha is always 255.
            If index_schmid = 2 Then
                ' If the selected item matches none of the three cases, nothing is written and the
                ' pixel keeps the bytes copied from the bitmap.
                Select Case Schmid_factor.ComboBoxColoringBGideal.SelectedItem
                    Case "Band Contrast"
                        If lideal(b) < 999 Then
                            If array(b) >= minscale Then
                                Dim v As Single
                                ' The added 1 lets v reach 256 when band contrast is 255; any
                                ' channel that then exceeds 255 falls back to the unblended color
                                ' channel.
                                v = (lo_EBSD.BC(i, j) + 1)
                                Dim alpha As Single = actualcolor.A / 255.0F
                                Dim B2 As Integer = Round(actualcolor.B * alpha + (v) * (1 - alpha))
                                Dim G2 As Integer = Round(actualcolor.G * alpha + (v) * (1 - alpha))
                                Dim R2 As Integer = Round(actualcolor.R * alpha + (v) * (1 - alpha))
                                If B2 > 255 Then
                                    p(l) = actualcolor.B
                                Else
                                    p(l) = B2
                                End If
                                If G2 > 255 Then
                                    p(l + 1) = actualcolor.G
                                Else
                                    p(l + 1) = G2
                                End If
                                If R2 > 255 Then
                                    p(l + 2) = actualcolor.R
                                Else
                                    p(l + 2) = R2
                                End If
                                p(l + 3) = 255
                            Else
                                p(l) = lo_EBSD.BC(i, j)
                                p(l + 1) = lo_EBSD.BC(i, j)
                                p(l + 2) = lo_EBSD.BC(i, j)
                                p(l + 3) = 255
                            End If
                        Else
                            p(l) = lo_EBSD.BC(i, j)
                            p(l + 1) = lo_EBSD.BC(i, j)
                            p(l + 2) = lo_EBSD.BC(i, j)
                            p(l + 3) = 255
                        End If
                    Case "Band Slope"
                        If lideal(b) < 999 Then
                            If array(b) >= minscale Then
                                Dim v As Single
                                ' Band slope is blended exactly as band contrast above, with the
                                ' same fallback for channels above 255.
                                v = (lo_EBSD.BS(i, j) + 1)
                                Dim alpha As Single = actualcolor.A / 255.0F
                                Dim B2 As Integer = Round(actualcolor.B * alpha + (v) * (1 - alpha))
                                Dim G2 As Integer = Round(actualcolor.G * alpha + (v) * (1 - alpha))
                                Dim R2 As Integer = Round(actualcolor.R * alpha + (v) * (1 - alpha))
                                If B2 > 255 Then
                                    p(l) = actualcolor.B
                                Else
                                    p(l) = B2
                                End If
                                If G2 > 255 Then
                                    p(l + 1) = actualcolor.G
                                Else
                                    p(l + 1) = G2
                                End If
                                If R2 > 255 Then
                                    p(l + 2) = actualcolor.R
                                Else
                                    p(l + 2) = R2
                                End If
                                p(l + 3) = 255
                            Else
                                p(l) = lo_EBSD.BS(i, j)
                                p(l + 1) = lo_EBSD.BS(i, j)
                                p(l + 2) = lo_EBSD.BS(i, j)
                                p(l + 3) = 255
                            End If
                        Else
                            p(l) = lo_EBSD.BS(i, j)
                            p(l + 1) = lo_EBSD.BS(i, j)
                            p(l + 2) = lo_EBSD.BS(i, j)
                            p(l + 3) = 255
                        End If
                    Case "M. A. D."
                        If lideal(b) < 999 Then
                            If array(b) >= minscale Then
                                Dim v As Single
                                ' The blending value uses the same MAD rescaling as the grey
                                ' background, so it is only in range while MAD lies between MADMin
                                ' and MADMax.
                                v = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                Dim alpha As Single = actualcolor.A / 255.0F
                                Dim B2 As Integer = Round(actualcolor.B * alpha + (v) * (1 - alpha))
                                Dim G2 As Integer = Round(actualcolor.G * alpha + (v) * (1 - alpha))
                                Dim R2 As Integer = Round(actualcolor.R * alpha + (v) * (1 - alpha))
                                If B2 > 255 Then
                                    p(l) = actualcolor.B
                                Else
                                    p(l) = B2
                                End If
                                If G2 > 255 Then
                                    p(l + 1) = actualcolor.G
                                Else
                                    p(l + 1) = G2
                                End If
                                If R2 > 255 Then
                                    p(l + 2) = actualcolor.R
                                Else
                                    p(l + 2) = R2
                                End If
                                p(l + 3) = 255
                            Else
                                ' MAD is rescaled to 0..255 from MADMin and MADMax. With MADMin =
                                ' 0.2, MADMax = 2.0 and MAD = 1.1, the grey level is about 127.
                                p(l) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 1) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 2) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 3) = 255
                            End If
                        Else
                            p(l) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                            p(l + 1) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                            p(l + 2) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                            p(l + 3) = 255
                        End If
                End Select
            Else
                ' "From Black" and "From White" use actualcolor with its own alpha when the value
                ' lies within minscale and maxscale inclusive. Any value outside that range gets
                ' an opaque background grey.
                If index_schmid = 0 Or index_schmid = 1 Then
                    If array(b) >= minscale And array(b) <= maxscale Then
                        p(l) = actualcolor.B
                        p(l + 1) = actualcolor.G
                        p(l + 2) = actualcolor.R
                        p(l + 3) = actualcolor.A
                    Else
                        Select Case Schmid_factor.ComboBoxColoringBGideal.SelectedItem
                            Case "Band Contrast"
                                p(l) = lo_EBSD.BC(i, j)
                                p(l + 1) = lo_EBSD.BC(i, j)
                                p(l + 2) = lo_EBSD.BC(i, j)
                                p(l + 3) = 255
                            Case "Band Slope"
                                p(l) = lo_EBSD.BS(i, j)
                                p(l + 1) = lo_EBSD.BS(i, j)
                                p(l + 2) = lo_EBSD.BS(i, j)
                                p(l + 3) = 255
                            Case "M. A. D."
                                p(l) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 1) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 2) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 3) = 255
                        End Select
                    End If

                Else
                    ' "No Variation" paints the component's color unchanged whatever the value
                    ' within the scale. Values outside the scale, or points without a component,
                    ' get the background grey.
                    If array(b) >= minscale And array(b) <= maxscale And lideal(b) < 999 Then
                        actualcolor = Schmid_factor.PRM_comp_color(lideal(b))
                        p(l) = actualcolor.B
                        p(l + 1) = actualcolor.G
                        p(l + 2) = actualcolor.R
                        p(l + 3) = actualcolor.A
                    Else
                        Select Case Schmid_factor.ComboBoxColoringBGideal.SelectedItem
                            Case "Band Contrast"
                                p(l) = lo_EBSD.BC(i, j)
                                p(l + 1) = lo_EBSD.BC(i, j)
                                p(l + 2) = lo_EBSD.BC(i, j)
                                p(l + 3) = 255
                            Case "Band Slope"
                                p(l) = lo_EBSD.BS(i, j)
                                p(l + 1) = lo_EBSD.BS(i, j)
                                p(l + 2) = lo_EBSD.BS(i, j)
                                p(l + 3) = 255
                            Case "M. A. D."
                                p(l) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 1) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 2) = (lo_EBSD.MAD(i, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                p(l + 3) = 255
                        End Select
                    End If
                End If
            End If
            ' The bytes are read back in BGRA order and reordered into FromArgb(A, R, G, B). The
            ' stored color therefore matches the pixel as it is before boundaries or the overlay
            ' are drawn.
            lescouleurdelamap(i, j) = Color.FromArgb(p(l + 3), p(l + 2), p(l + 1), p(l))
        Next k

        ' Boundaries are drawn into p after the coloring, so they cover point colors but are
        ' absent from lescouleurdelamap. They are either the all-map custom boundaries, or
        ' boundaries within the interface's angle limits drawn in opaque white at the chosen line
        ' size.
        If Schmid_factor.CB_GB_IDEAL.Checked Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(p, largeur, hauteur, multi)
            Else
                plotlesTALLAZA3_NEW(p, largeur, hauteur, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, multi, Color.FromArgb(255, 255, 255, 255), EBSD_Interface.NUD_sizebound.Value)
            End If
        End If

        ' lemask_mapEBSD is indexed by bitmap pixel here, so it must cover largeur by hauteur.
        ' Where the mask is 0 on every lemod-th column, newcoul is added to blue, green and red.
        ' Elsewhere, a 15 by 15 square at the start of each 50-pixel cell gets 255, 144 and 30
        ' added to blue, green and red. Every sum is clamped to 255, and alpha is left unchanged.
        If FULLVERSION = False Then
            Dim idx As Integer = -4
            For h = 0 To hauteur - 1
                For w = 0 To largeur - 1
                    idx += 4
                    If lemask_mapEBSD(w, h) = 0 And w Mod lemod = 0 Then

                        p(idx) = Math.Min(p(idx) + newcoul, 255)
                        p(idx + 1) = Math.Min(p(idx + 1) + newcoul, 255)
                        p(idx + 2) = Math.Min(p(idx + 2) + newcoul, 255)
                    Else
                        If h Mod 50 < 15 And w Mod 50 < 15 Then
                            p(idx) = Math.Min(p(idx) + 255, 255)
                            p(idx + 1) = Math.Min(p(idx + 1) + 144, 255)
                            p(idx + 2) = Math.Min(p(idx + 2) + 30, 255)
                        End If
                    End If
                Next
            Next

        End If


        ' The bytes must be copied back before UnlockBits, because Scan0 is only valid while the
        ' bits are locked.
        Copy(p, 0, Scan0, p.Length)
        Bmp.UnlockBits(bmData)
        bmData = Nothing
        p = Nothing

        Scan0 = Nothing

        ' The finished bitmap is published through limage. nomcarto is only read, even though it
        ' is passed ByRef.
        limage = Bmp

        ' The progress bar is closed after the last step of a sequence, or whenever n_step is 0,
        ' which is also its default when no steps are given.
        If (PGB And n_step = i_step) Or (n_step = 0) Then
            fin_PGB()
        End If

    End Sub


End Class

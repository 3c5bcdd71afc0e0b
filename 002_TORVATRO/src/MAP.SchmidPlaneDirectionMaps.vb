' Renders a per-pixel Schmid factor array as an ARGB bitmap, where each map pixel becomes a multi
' × multi block. The result is stored in the class fields limage, lescouleurdelamap and
' lesdonneesdelamap. Each output pixel is traced back to its source index and coloured from either
' the ideal-orientation gradient or the shared colorbar_schmid_pd colorbar. It is then written as
' B, G, R, A bytes into a managed copy of the locked bitmap buffer. The scale type decides how
' pixels are merged with a grey background from band contrast, band slope or normalised MAD,
' chosen on the Schmid_factor form. Boundary drawing and the overlay pattern then edit the same
' buffer, so they must run before it is copied back and the bitmap unlocked.
Imports Accord.Statistics.Distributions.Univariate
Imports System.Runtime.InteropServices
Imports Accord.Math
Imports System.Windows.Threading
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports PureHDF
Imports NationalInstruments.Restricted

Partial Public Class MAP

    ''' <summary>
    ''' array and lideal are row-major over the EBSD grid (index = Y × NbpixX + X), so both must
    ''' hold at least NbpixX × NbpixY entries. lideal = 999 marks a pixel with no ideal orientation.
    ''' multi is the integer enlargement factor for the output bitmap.
    ''' </summary>
    Public Sub plotschmid_pd(array() As Single, lideal() As Integer, lacolorbar As String, scaletype As String, lacouleur As Color, minscale As Single, maxscale As Single, multi As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)

        pathmap = nomcarto
        ' Takes the 10 characters after the directory name and one separator character. nomcarto
        ' must therefore start with DirName_TORVATRO and be at least that long plus 11 characters,
        ' otherwise Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = minscale
        leMax = maxscale
        ' The absolute extremes are taken from the whole array, independent of the
        ' minscale/maxscale window used for colouring.
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)
        colorbartype = lacolorbar

        ' Both per-map arrays are sized to the source grid, not the enlarged bitmap, and are
        ' refilled on every call.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim scaleoption As Integer
        ' Any other string leaves scaleoption at its default of 0, so it is drawn like "From
        ' Black".
        Select Case scaletype
            Case "From Black"
                scaleoption = 0
            Case "From White"
                scaleoption = 1
            Case "Transparent"
                scaleoption = 2
            Case "No Variation"
                scaleoption = 3
        End Select

        Dim lindice As Integer
        Dim lx As Integer = lo_EBSD.NbpixX
        Dim ly As Integer = lo_EBSD.NbpixY
        Dim lesom(lx, ly) As Single
        Dim nbpixX_mapp As Integer = lx * multi
        Dim nbpixY_mapp As Integer = ly * multi
        Dim rec As Rectangle = New Rectangle(0, 0, nbpixX_mapp, nbpixY_mapp)
        Dim bmp_coul As Bitmap = New Bitmap(nbpixX_mapp, nbpixY_mapp, PixelFormat.Format32bppArgb)
        ' The pixels are edited in a managed byte copy of the locked buffer, and every write to
        ' the bitmap goes through rgbValues_coul until the Marshal.Copy back at the end.
        Dim bmpData_coul As BitmapData = bmp_coul.LockBits(rec, ImageLockMode.ReadWrite, bmp_coul.PixelFormat)
        Dim ptr_coul As IntPtr = bmpData_coul.Scan0
        Dim rgbValues_coul() As Byte = New Byte(bmpData_coul.Stride * bmp_coul.Height - 1) {}
        Marshal.Copy(ptr_coul, rgbValues_coul, 0, rgbValues_coul.Length)
        Dim lacouleur2 As Color
        Dim indiceY, indiceX As Integer
        Dim lindicebitmap As Integer

        lindicebitmap = -4

        If PGB Then debut_PGB("Plotting Map Schmid Factor", i_step, n_step)
        If lacolorbar <> "" Then
            ' The same colorbar structure is requested twice, once for the colours and once for
            ' the matching intervals. Map_colorbar later uses both together, so they must come
            ' from identical arguments.
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_schmid_pd.name, colorbar_schmid_pd.Reverse, colorbar_schmid_pd.custom_color1, colorbar_schmid_pd.custom_color2, colorbar_schmid_pd.mono_color, colorbar_schmid_pd.progression_type).couleurs
            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_schmid_pd.name, colorbar_schmid_pd.Reverse, colorbar_schmid_pd.custom_color1, colorbar_schmid_pd.custom_color2, colorbar_schmid_pd.mono_color, colorbar_schmid_pd.progression_type).intervals
            progression_type = colorbar_schmid_pd.progression_type
        End If


        lindicebitmap = -4
        ' One pass over every output pixel in row order; i_ligne is the linear index in the
        ' enlarged bitmap.
        For i_ligne = 0 To nbpixY_mapp * nbpixX_mapp - 1

            If PGB = True Then active_PGB(i_ligne, nbpixY_mapp * nbpixX_mapp, i_step, n_step)

            ' Splits the linear index into row and column. For example, with NbpixX = 3 and multi
            ' = 2 the row width is 6, so i_ligne = 13 gives indiceY = 2 and indiceX = 1.
            indiceY = Int(i_ligne / nbpixX_mapp)
            indiceX = Int(i_ligne Mod nbpixX_mapp)

            ' Integer division by multi maps the enlarged pixel back to its source pixel. In the
            ' example above this gives Y_map = 1 and X_map = 0, so lindice = 1 × 3 + 0 = 3.
            Dim Y_map As Integer = Int(indiceY / multi)
            Dim X_map As Integer = Int(indiceX / multi)

            lindice = Y_map * lo_EBSD.NbpixX + X_map


            ' The byte offset advances by 4 per pixel, starting from -4 so the first pixel is at
            ' 0. This matches the buffer because a 32-bit ARGB row is exactly 4 × width bytes, so
            ' row ends need no skipping.
            lindicebitmap += 4

            ' Each source cell is written multi² times with the same value; the final write is
            ' what remains.
            lesdonneesdelamap(X_map, Y_map) = array(lindice)
            ' Pixels without an ideal orientation get black here. The transparent mode below
            ' ignores this colour and paints them with the background grey instead.
            If lideal(lindice) = 999 Then
                lacouleur2 = System.Drawing.Color.Black
            Else
                ' Without a colorbar, the colour is a gradient towards the ideal orientation's own
                ' colour, shaped by scaleoption. With a colorbar, the value is mapped through the
                ' shared colour and interval tables.
                If lacolorbar = "" Then
                    lacouleur2 = degradecolorbarideal(minscale, maxscale, array(lindice), Schmid_factor.PRM_comp_color(lideal(lindice)), scaleoption)
                Else
                    lacouleur2 = Map_colorbar(minscale, maxscale, array(lindice), scale_couleurs, scale_intervals, colorbar_schmid_pd.progression_type)
                End If
            End If
            ' Transparent mode alpha-blends the computed colour over a grey background. Values
            ' above maxscale are still blended; only values below minscale fall back to plain
            ' background.
            If scaleoption = 2 Then

                ' If the selected item matches none of these cases, the pixel keeps the bytes
                ' copied from the new bitmap.
                Select Case Schmid_factor.ComboBoxColoringBGideal.SelectedItem
                    Case "Band Contrast"
                        If lideal(lindice) < 999 Then
                            If array(lindice) >= minscale Then
                                ' Plotting BC as LUM to be in consistenance with degradecolorbarideal...
                                Dim lum As Single = lo_EBSD.BC(X_map, Y_map) + 1

                                Dim g As Single = lacouleur2.G
                                Dim r As Single = lacouleur2.R
                                Dim b As Single = lacouleur2.B
                                ' Blends each channel as colour × alpha + grey × (1 − alpha). For
                                ' example, R = 200 with A = 128 over a band contrast of 99 (lum
                                ' 100) gives 200 × 0.502 + 100 × 0.498 ≈ 150.
                                Dim scaleA As Single = lacouleur2.A / 255.0F
                                Dim newb As Integer = Math.Round(b * (scaleA) + (lum * (1 - scaleA)))
                                Dim newg As Integer = Math.Round(g * (scaleA) + lum * (1 - scaleA))
                                Dim newr As Integer = Math.Round(r * (scaleA) + lum * (1 - scaleA))

                                ' lum can reach 256 because 1 is added to the background value. A
                                ' result above 255 would not fit in a byte, so that channel takes
                                ' the unblended colour instead.
                                If newb > 255 Then
                                    rgbValues_coul(lindicebitmap) = lacouleur2.B
                                Else
                                    rgbValues_coul(lindicebitmap) = CInt(newb)
                                End If
                                If newg > 255 Then
                                    rgbValues_coul(lindicebitmap + 1) = lacouleur2.G
                                Else
                                    rgbValues_coul(lindicebitmap + 1) = CInt(newg)
                                End If
                                If newr > 255 Then
                                    rgbValues_coul(lindicebitmap + 2) = lacouleur2.R
                                Else
                                    rgbValues_coul(lindicebitmap + 2) = CInt(newr)
                                End If
                                rgbValues_coul(lindicebitmap + 3) = 255

                            Else
                                ' Values below minscale show only the background grey, with all
                                ' three channels equal and full opacity.
                                rgbValues_coul(lindicebitmap) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 3) = 255
                            End If
                        Else
                            ' Pixels flagged 999 show only the band contrast grey.
                            rgbValues_coul(lindicebitmap) = lo_EBSD.BC(X_map, Y_map)
                            rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BC(X_map, Y_map)
                            rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BC(X_map, Y_map)
                            rgbValues_coul(lindicebitmap + 3) = 255
                        End If
                    Case "Band Slope"
                        If lideal(lindice) < 999 Then
                            If array(lindice) >= minscale Then
                                ' Same blending as the band contrast case, using band slope as the
                                ' grey level.
                                Dim lum As Single = lo_EBSD.BS(X_map, Y_map) + 1

                                Dim g As Single = lacouleur2.G
                                Dim r As Single = lacouleur2.R
                                Dim b As Single = lacouleur2.B
                                Dim scaleA As Single = lacouleur2.A / 255.0F
                                Dim newb As Integer = Math.Round(b * (scaleA) + (lum * (1 - scaleA)))
                                Dim newg As Integer = Math.Round(g * (scaleA) + lum * (1 - scaleA))
                                Dim newr As Integer = Math.Round(r * (scaleA) + lum * (1 - scaleA))

                                If newb > 255 Then
                                    rgbValues_coul(lindicebitmap) = lacouleur2.B
                                Else
                                    rgbValues_coul(lindicebitmap) = CInt(newb)
                                End If
                                If newg > 255 Then
                                    rgbValues_coul(lindicebitmap + 1) = lacouleur2.G
                                Else
                                    rgbValues_coul(lindicebitmap + 1) = CInt(newg)
                                End If
                                If newr > 255 Then
                                    rgbValues_coul(lindicebitmap + 2) = lacouleur2.R
                                Else
                                    rgbValues_coul(lindicebitmap + 2) = CInt(newr)
                                End If
                                rgbValues_coul(lindicebitmap + 3) = 255

                            Else
                                rgbValues_coul(lindicebitmap) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 3) = 255
                            End If
                        Else
                            rgbValues_coul(lindicebitmap) = lo_EBSD.BS(X_map, Y_map)
                            rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BS(X_map, Y_map)
                            rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BS(X_map, Y_map)
                            rgbValues_coul(lindicebitmap + 3) = 255
                        End If
                    Case "M. A. D."
                        If lideal(lindice) < 999 Then
                            If array(lindice) >= minscale Then
                                ' MAD is rescaled to 0–255 using the map's own MADMin and MADMax
                                ' before blending. This needs MADMax > MADMin, since the
                                ' difference is the divisor.
                                Dim lum As Single = (lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)

                                Dim g As Single = lacouleur2.G
                                Dim r As Single = lacouleur2.R
                                Dim b As Single = lacouleur2.B
                                Dim scaleA As Single = lacouleur2.A / 255.0F
                                Dim newb As Integer = Math.Round(b * (scaleA) + (lum * (1 - scaleA)))
                                Dim newg As Integer = Math.Round(g * (scaleA) + lum * (1 - scaleA))
                                Dim newr As Integer = Math.Round(r * (scaleA) + lum * (1 - scaleA))

                                If newb > 255 Then
                                    rgbValues_coul(lindicebitmap) = lacouleur2.B
                                Else
                                    rgbValues_coul(lindicebitmap) = CInt(newb)
                                End If
                                If newg > 255 Then
                                    rgbValues_coul(lindicebitmap + 1) = lacouleur2.G
                                Else
                                    rgbValues_coul(lindicebitmap + 1) = CInt(newg)
                                End If
                                If newr > 255 Then
                                    rgbValues_coul(lindicebitmap + 2) = lacouleur2.R
                                Else
                                    rgbValues_coul(lindicebitmap + 2) = CInt(newr)
                                End If
                                rgbValues_coul(lindicebitmap + 3) = 255

                            Else
                                ' Rescales MAD to a grey level. With MADMin = 0.5, MADMax = 2 and
                                ' MAD = 1.5, this gives 1 × 254.99999 / 1.5 ≈ 170, which rounds to
                                ' 170.
                                rgbValues_coul(lindicebitmap) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 1) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 2) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 3) = 255
                            End If
                        Else
                            ' Pixels flagged 999 get the rescaled MAD grey without any blend.
                            rgbValues_coul(lindicebitmap) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                            rgbValues_coul(lindicebitmap + 1) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                            rgbValues_coul(lindicebitmap + 2) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                            rgbValues_coul(lindicebitmap + 3) = 255
                        End If


                End Select

            Else
                ' Gradient modes write the computed colour, with its own alpha, only inside
                ' [minscale, maxscale]. Outside that range they show the background grey, so a
                ' black colour from a 999 pixel can still appear when its value is in range.
                If scaleoption = 0 Or scaleoption = 1 Then
                    If array(lindice) >= minscale And array(lindice) <= maxscale Then
                        rgbValues_coul(lindicebitmap) = lacouleur2.B
                        rgbValues_coul(lindicebitmap + 1) = lacouleur2.G
                        rgbValues_coul(lindicebitmap + 2) = lacouleur2.R
                        rgbValues_coul(lindicebitmap + 3) = lacouleur2.A
                    Else

                        ' Same three background choices as in transparent mode, but here they
                        ' apply to out-of-range values.
                        Select Case Schmid_factor.ComboBoxColoringBGideal.SelectedItem
                            Case "Band Contrast"

                                rgbValues_coul(lindicebitmap) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 3) = 255
                            Case "Band Slope"

                                rgbValues_coul(lindicebitmap) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 3) = 255

                            Case "M. A. D."

                                rgbValues_coul(lindicebitmap) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 1) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 2) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 3) = 255

                        End Select

                    End If


                Else

                    ' "No Variation" and any other option value use the flat ideal-orientation
                    ' colour, with no gradient, for in-range pixels that have an ideal. lacouleur2
                    ' is overwritten here, so the earlier gradient or colorbar colour is
                    ' discarded.
                    If array(lindice) >= minscale And array(lindice) <= maxscale And lideal(lindice) < 999 Then
                        lacouleur2 = Schmid_factor.PRM_comp_color(lideal(lindice))
                        rgbValues_coul(lindicebitmap) = lacouleur2.B
                        rgbValues_coul(lindicebitmap + 1) = lacouleur2.G
                        rgbValues_coul(lindicebitmap + 2) = lacouleur2.R
                        rgbValues_coul(lindicebitmap + 3) = lacouleur2.A
                    Else
                        ' Out-of-range pixels and pixels with no ideal fall back to the selected
                        ' background grey.
                        Select Case Schmid_factor.ComboBoxColoringBGideal.SelectedItem
                            Case "Band Contrast"

                                rgbValues_coul(lindicebitmap) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BC(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 3) = 255
                            Case "Band Slope"

                                rgbValues_coul(lindicebitmap) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 1) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 2) = lo_EBSD.BS(X_map, Y_map)
                                rgbValues_coul(lindicebitmap + 3) = 255

                            Case "M. A. D."

                                rgbValues_coul(lindicebitmap) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 1) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 2) = Math.Round(((lo_EBSD.MAD(X_map, Y_map) - lo_EBSD.MADMin) * (254.99999) / (lo_EBSD.MADMax - lo_EBSD.MADMin)))
                                rgbValues_coul(lindicebitmap + 3) = 255
                        End Select
                    End If

                End If

            End If

            ' Reads the pixel back from the buffer in A, R, G, B order, because the bytes are
            ' stored as B, G, R, A.
            lescouleurdelamap(X_map, Y_map) = Color.FromArgb(rgbValues_coul(lindicebitmap + 3), rgbValues_coul(lindicebitmap + 2), rgbValues_coul(lindicebitmap + 1), rgbValues_coul(lindicebitmap))

        Next


        ' Boundaries are drawn after every pixel is coloured, so they overwrite map colours in the
        ' same buffer.
        If Schmid_factor.CB_GB_IDEAL.Checked = True Then

            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                ' The all-maps option takes precedence over the angle range and line size set on
                ' the interface.
                plotlesTALLAZA_allmap(rgbValues_coul, nbpixX_mapp, nbpixY_mapp, multi)
            Else
                ' Draws boundaries whose misorientation lies between the two interface angle
                ' limits, in opaque white, with the chosen line size.
                plotlesTALLAZA3_NEW(rgbValues_coul, nbpixX_mapp, nbpixY_mapp, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, multi, Color.FromArgb(255, 255, 255, 255), EBSD_Interface.NUD_sizebound.Value)
            End If

        End If
        ' Overlay pattern applied only when FULLVERSION is False. It indexes lemask_mapEBSD with
        ' bitmap coordinates, so that mask must cover the enlarged size.
        If FULLVERSION = False Then
            Dim index As Integer = -4
            For i = 0 To nbpixY_mapp - 1
                For X = 0 To nbpixX_mapp - 1

                    index += 4
                    ' Where the mask is 0, every lemod-th column is lightened by newcoul on all
                    ' three channels. Math.Min keeps each sum within a byte.
                    If lemask_mapEBSD(X, i) = 0 And X Mod lemod = 0 Then
                        rgbValues_coul(index) = Math.Min(rgbValues_coul(index) + newcoul, 255)
                        rgbValues_coul(index + 1) = Math.Min(rgbValues_coul(index + 1) + newcoul, 255)
                        rgbValues_coul(index + 2) = Math.Min(rgbValues_coul(index + 2) + newcoul, 255)
                    Else
                        ' Elsewhere, the top-left 15 × 15 corner of every 50 × 50 tile gets 255,
                        ' 144 and 30 added to B, G and R, each capped at 255.
                        If i Mod 50 < 15 And X Mod 50 < 15 Then
                            rgbValues_coul(index) = Math.Min(rgbValues_coul(index) + 255, 255)
                            rgbValues_coul(index + 1) = Math.Min(rgbValues_coul(index + 1) + 144, 255)
                            rgbValues_coul(index + 2) = Math.Min(rgbValues_coul(index + 2) + 30, 255)
                        End If
                    End If
                Next X
            Next i
        End If

        ' The edited bytes only reach the bitmap here, and UnlockBits must follow before the
        ' bitmap can be used.
        Marshal.Copy(rgbValues_coul, 0, ptr_coul, rgbValues_coul.Length)
        bmp_coul.UnlockBits(bmpData_coul)
        bmpData_coul = Nothing
        rgbValues_coul = Nothing
        ptr_coul = Nothing
        ' limage takes the bitmap itself, which was never disposed here, so it stays usable after
        ' the method returns.
        limage = bmp_coul
        ' And binds tighter than Or, so fin_PGB runs when PGB is set and this is the last step, or
        ' whenever n_step is 0, even if PGB is False.
        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()


    End Sub

End Class

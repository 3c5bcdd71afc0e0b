' Renders an orientation-relation boundary map into limage by scaling each EBSD pixel up to an
' ifois×ifois block of a 32-bit bitmap, editing a managed copy of its bytes and writing them back
' at the end. A first pass paints the background chosen by backgroungmap and can recolour
' non-indexed pixels. A second pass stores a misorientation in degrees per pixel in
' lesdonneesdelamap and draws coloured strokes wherever the right (D) or lower (B) neighbour
' relation equals l_OR. When FULLVERSION is False, an overlay pattern is added before the bytes
' are copied back and the bitmap is unlocked.
Imports System.Runtime.InteropServices

Partial Public Class MAP

    ''' <summary>
    ''' deso_D, deso_B, l_OR_D and l_OR_B are flat arrays indexed row by row as y*NbpixX + x, and
    ''' the deso values are in radians because every use multiplies them by 180/π.
    ''' </summary>
    Sub faitunemapbound_OR(deso_D() As Single, deso_B() As Single, l_OR_D() As Integer, l_OR_B() As Integer, l_OR As Integer, minbound As Single, maxbound As Single, colortype As String, backgroungmap As String, thickness As Integer, nonindex As Boolean, ifois As Integer, Optional PGB As Boolean = True)

        ' Both the working bounds and the ABS bounds start at the caller's range, the same range
        ' later passed to Map_colorbar for the strokes.
        leMin = minbound
        leMax = maxbound
        leMinABS = minbound
        leMaxABS = maxbound
        colorbartype = colortype

        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim donnees(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single
        Dim mapwidth As Integer
        Dim mapheight As Integer
        Dim compteur1 As Integer
        Dim compteur2 As Integer
        Dim _rectangle As Rectangle
        Dim labitmap As Bitmap
        Dim newData As Byte()
        Dim scan0 As IntPtr
        ' A 100×80 scan with ifois 3 gives a 300×240 bitmap.
        mapwidth = lo_EBSD.NbpixX * ifois
        mapheight = lo_EBSD.NbpixY * ifois
        _rectangle = New Rectangle(0, 0, mapwidth, mapheight)
        labitmap = New Bitmap(mapwidth, mapheight, Imaging.PixelFormat.Format32bppArgb)
        ' Pixels are edited in newData only, so nothing reaches the bitmap until the Marshal.Copy
        ' back, which must happen before UnlockBits.
        Dim mapData As Imaging.BitmapData = labitmap.LockBits(_rectangle, Imaging.ImageLockMode.ReadWrite, labitmap.PixelFormat)
        scan0 = mapData.Scan0
        newData = New Byte(mapData.Stride * labitmap.Height - 1) {}
        Marshal.Copy(scan0, newData, 0, newData.Length)
        Dim couleur As Color

        Dim i, j, k As Integer
        ' Starting at -4 and adding 4 before each use makes compteur the offset of the current
        ' output pixel's first byte, read in B, G, R, A order.
        Dim compteur As Integer = -4

        If backgroungmap = "I. P. F." Then lo_EBSD.IPF_EBSD(EBSD_Interface.NUD_IPF_1.Value, EBSD_Interface.NUD_IPF_2.Value, EBSD_Interface.NUD_IPF_3.Value, CInt(CSng(EBSD_Interface.IPF_NUDPhase.Value)), True)

        If PGB Then debut_PGB("Plotting Map " + nommap, 0, 0)

        For it = 0 To mapheight * mapwidth - 1
            If PGB Then active_PGB(it, mapheight * mapwidth, 0, 0)
            ' The output pixel index is split into row j and column INTE, then divided by ifois to
            ' get the source cell: with mapwidth 200 and ifois 2, it=405 gives j=2, INTE=5, cell
            ' (2,1), i=1*NbpixX+2.
            j = Int(it / mapwidth)
            Dim INTE = Int(it Mod mapwidth)
            compteur1 = Int(j / ifois)
            compteur2 = Int(INTE / ifois)
            i = compteur1 * lo_EBSD.NbpixX + compteur2
            compteur += 4

            'A - choix du fond gris
            Select Case backgroungmap
                Case "Phases"
                    ' The phase background copies the phase map's own colours, alpha included, so
                    ' it depends on map_PH having been coloured at this size.
                    newData(compteur) = map_PH.lescouleurdelamap(compteur2, compteur1).B
                    newData(compteur + 1) = map_PH.lescouleurdelamap(compteur2, compteur1).G
                    newData(compteur + 2) = map_PH.lescouleurdelamap(compteur2, compteur1).R
                    newData(compteur + 3) = map_PH.lescouleurdelamap(compteur2, compteur1).A
                    lescouleurdelamap(compteur2, compteur1) = map_PH.lescouleurdelamap(compteur2, compteur1)

                Case "Band Contrast"
                    newData(compteur) = lo_EBSD.BC(compteur2, compteur1)
                    newData(compteur + 1) = lo_EBSD.BC(compteur2, compteur1)
                    newData(compteur + 2) = lo_EBSD.BC(compteur2, compteur1)
                    newData(compteur + 3) = 255
                    lescouleurdelamap(compteur2, compteur1) = Color.FromArgb(255, lo_EBSD.BC(compteur2, compteur1), lo_EBSD.BC(compteur2, compteur1), lo_EBSD.BC(compteur2, compteur1))

                Case "Band Slope"
                    newData(compteur) = lo_EBSD.BS(compteur2, compteur1)
                    newData(compteur + 1) = lo_EBSD.BS(compteur2, compteur1)
                    newData(compteur + 2) = lo_EBSD.BS(compteur2, compteur1)
                    newData(compteur + 3) = 255
                    lescouleurdelamap(compteur2, compteur1) = Color.FromArgb(255, lo_EBSD.BS(compteur2, compteur1), lo_EBSD.BS(compteur2, compteur1), lo_EBSD.BS(compteur2, compteur1))

                Case "M. A. D."
                    ' MAD is stretched linearly so MADMin maps to 0 and MADMax to just under 255:
                    ' with min 0.2 and max 1.2, a MAD of 0.7 gives about 127.
                    newData(compteur) = (lo_EBSD.MAD(compteur2, compteur1) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    newData(compteur + 1) = (lo_EBSD.MAD(compteur2, compteur1) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    newData(compteur + 2) = (lo_EBSD.MAD(compteur2, compteur1) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    newData(compteur + 3) = 255
                    lescouleurdelamap(compteur2, compteur1) = Color.FromArgb(255, newData(compteur + 2), newData(compteur + 1), newData(compteur))

                Case "I. P. F."
                    newData(compteur) = couleurIPF(compteur2, compteur1).B
                    newData(compteur + 1) = couleurIPF(compteur2, compteur1).G
                    newData(compteur + 2) = couleurIPF(compteur2, compteur1).R
                    newData(compteur + 3) = 255
                    lescouleurdelamap(compteur2, compteur1) = couleurIPF(compteur2, compteur1)
                Case "Custom Color..."
                    newData(compteur) = lacouleurduBG.B
                    newData(compteur + 1) = lacouleurduBG.G
                    newData(compteur + 2) = lacouleurduBG.R
                    newData(compteur + 3) = 255
                    lescouleurdelamap(compteur2, compteur1) = lacouleurduBG
            End Select

            ' For phase-0 pixels, this overrides whatever background was chosen above, using
            ' either the clamped band contrast or a fixed colour.
            If nonindex AndAlso lo_EBSD.Phase(compteur2, compteur1) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ' Clamping keeps the grey level inside the byte range before it is written.
                    Dim _c As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(compteur2, compteur1)))
                    newData(compteur) = _c
                    newData(compteur + 1) = _c
                    newData(compteur + 2) = _c
                    newData(compteur + 3) = 255
                    lescouleurdelamap(compteur2, compteur1) = Color.FromArgb(255, _c, _c, _c)
                Else
                    newData(compteur) = Couleur_non_indexed.B
                    newData(compteur + 1) = Couleur_non_indexed.G
                    newData(compteur + 2) = Couleur_non_indexed.R
                    newData(compteur + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(compteur2, compteur1) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If

        Next it
        ' Reset so that the second pass walks the same byte offsets as the first.
        compteur = -4

        ' The two calls use the same arguments, one taking the colours and the other the intervals
        ' of the OR colour bar.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_OR.name, colorbar_OR.Reverse, colorbar_OR.custom_color1, colorbar_OR.custom_color2, colorbar_OR.mono_color, colorbar_OR.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_OR.name, colorbar_OR.Reverse, colorbar_OR.custom_color1, colorbar_OR.custom_color2, colorbar_OR.mono_color, colorbar_OR.progression_type).intervals

        progression_type = colorbar_OR.progression_type

        For it = 0 To mapheight * mapwidth - 1
            j = Int(it / mapwidth)
            Dim INTE = Int(it Mod mapwidth)
            compteur1 = Int(j / ifois)
            compteur2 = Int(INTE / ifois)
            i = compteur1 * lo_EBSD.NbpixX + compteur2
            compteur += 4
            ' When both neighbour relations match l_OR, the two misorientations are averaged: 0.1
            ' and 0.2 rad give about 8.59 degrees.
            If l_OR_D(i) = l_OR And l_OR_B(i) = l_OR Then lesdonneesdelamap(compteur2, compteur1) = (deso_D(i) + deso_B(i)) / 2 * 180 / Math.PI
            If l_OR_D(i) = l_OR And l_OR_B(i) <> l_OR Then lesdonneesdelamap(compteur2, compteur1) = deso_D(i) * 180 / Math.PI
            If l_OR_D(i) <> l_OR And l_OR_B(i) = l_OR Then lesdonneesdelamap(compteur2, compteur1) = deso_B(i) * 180 / Math.PI
            ' 999 marks pixels with no boundary of this relation, and it falls far outside any
            ' degree range.
            If l_OR_D(i) <> l_OR And l_OR_B(i) <> l_OR Then lesdonneesdelamap(compteur2, compteur1) = 999

            'Dessin du liseré
            'Ligne horizontale
            If Int((INTE + 1) Mod ifois) = 0 And l_OR_D(i) = l_OR Then
                ' Reached on the last column of a block whose right-hand relation is l_OR; a
                ' stroke is drawn only if a right neighbour exists and at least one of the two
                ' cells is indexed.
                If compteur2 + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(compteur2 + 1, compteur1) <> 0 Or lo_EBSD.Phase(compteur2, compteur1) <> 0) Then
                    couleur = Map_colorbar(minbound, maxbound, deso_D(i) * 180 / Math.PI, scale_couleurs, scale_intervals, colorbar_OR.progression_type)
                    For lig = 0 To thickness - 1
                        Try
                            ' The stroke runs thickness pixels to the right of the current pixel,
                            ' and the Try skips writes past the end of newData.
                            newData(compteur + lig * 4) = couleur.B
                            newData(compteur + lig * 4 + 1) = couleur.G
                            newData(compteur + lig * 4 + 2) = couleur.R
                            newData(compteur + lig * 4 + 3) = 255
                        Catch ex As Exception
                        End Try
                    Next
                End If
            End If
            ' Same for the lower neighbour, taken on the last row of a block and coloured from
            ' deso_B.
            If Int((j + 1) Mod ifois) = 0 And l_OR_B(i) = l_OR Then
                If compteur1 + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(compteur2, compteur1 + 1) <> 0 Or lo_EBSD.Phase(compteur2, compteur1) <> 0) Then
                    couleur = Map_colorbar(minbound, maxbound, deso_B(i) * 180 / Math.PI, scale_couleurs, scale_intervals, colorbar_OR.progression_type)
                    For lig = 0 To thickness - 1
                        Try
                            ' Stepping by 4*mapwidth moves down one row, because a 32bpp row is
                            ' 4*mapwidth bytes.
                            newData(compteur + lig * 4 * mapwidth) = couleur.B
                            newData(compteur + lig * 4 * mapwidth + 1) = couleur.G
                            newData(compteur + lig * 4 * mapwidth + 2) = couleur.R
                            newData(compteur + lig * 4 * mapwidth + 3) = 255
                        Catch ex As Exception
                        End Try
                    Next
                End If
            End If
        Next

        ' The overlay reads lemask_mapEBSD in output-pixel coordinates and only adds to channels,
        ' capped at 255, leaving alpha unchanged.
        If FULLVERSION = False Then
            compteur = -4
            For jt = 0 To mapheight - 1
                For it = 0 To mapwidth - 1
                    compteur += 4
                    ' Masked-out pixels in every column that is a multiple of lemod are lightened
                    ' by newcoul.
                    If lemask_mapEBSD(it, jt) = 0 And it Mod (lemod) = 0 Then
                        newData(compteur) = Math.Min(newData(compteur) + newcoul, 255)
                        newData(compteur + 1) = Math.Min(newData(compteur + 1) + newcoul, 255)
                        newData(compteur + 2) = Math.Min(newData(compteur + 2) + newcoul, 255)
                    Else
                        ' Elsewhere, 15×15 squares repeating every 50 pixels get a fixed tint
                        ' added per channel.
                        If jt Mod (50) < 15 And it Mod (50) < 15 Then
                            newData(compteur) = Math.Min(newData(compteur) + 255, 255)  'blue
                            newData(compteur + 1) = Math.Min(newData(compteur + 1) + 144, 255)  'green
                            newData(compteur + 2) = Math.Min(newData(compteur + 2) + 30, 255)  'red
                        End If
                    End If
                Next it
            Next jt
        End If
        If PGB Then fin_PGB()
        ' The edited bytes are copied back whole, including the boundary strokes and the overlay.
        Marshal.Copy(newData, 0, scan0, newData.Length)
        labitmap.UnlockBits(mapData)

        mapData = Nothing
        newData = Nothing
        scan0 = Nothing
        ' limage holds the finished bitmap, and the locked data, buffer and pointer are released
        ' before this.
        limage = labitmap

    End Sub
End Class

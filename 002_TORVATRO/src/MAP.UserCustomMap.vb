' Turns a per-pixel array of values into a coloured PNG-style map image, optionally smoothed
' first. The values are copied into a grid, optionally smoothed in place with a weighted 3x3
' kernel, then upscaled by lo_EBSD.ifois into a 32-bit ARGB bitmap through a locked byte buffer.
' Each upscaled pixel takes a colour from the custom colour bar or a non-indexed fallback.
' Optional boundary drawing and overlays are then applied to the same buffer before it is written
' back. The method stores its results in shared class fields (limage, lescouleurdelamap,
' lesdonneesdelamap, nommap and the min/max fields) and drives the progress bar when PGB is set.
Imports System.Runtime.InteropServices
Partial Public Class MAP

    ''' <summary>
    ''' array2 is modified in place by the smoothing, so the caller's array holds the smoothed
    ''' values afterwards. ValMin and ValMax bound the colour scale, not the data.
    ''' </summary>
    Public Sub plotlacarteUSERCUSTOM(array2() As Single, suffix As String, ValMin As Single, ValMax As Single, flagtypemap As String, ByRef jdgcolor As Color, tallaza_thickness As Integer, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        ' The path after the folder must hold at least 12 characters, or Substring throws.
        pathmap = DirName_TORVATRO + "\" + suffix + " " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        ' nommap is the 12 characters that follow the folder separator, e.g. suffix "KAM" and file
        ' "sampleABCDEFG" give "KAM sampleAB.png" and nommap "KAM sampleAB".
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 12)
        leMin = ValMin
        leMax = ValMax
        colorbartype = flagtypemap

        ' The absolute extremes are taken before smoothing, so they describe the raw data even
        ' when the drawn values are smoothed.
        leMinABS = Minifromarray1D(array2)
        leMaxABS = Maxifromarray1D(array2)

        ' Both grids are indexed (x, y) over the source resolution, not the upscaled one.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim i, j As Integer, iaffiche As Integer
        Dim col, row As Integer
        Dim matemp_non_smooth(lo_EBSD.nbpix - 1) As Single

        ' Converts the flat index to x = indice Mod NbpixX and y = indice \ NbpixX, e.g. with
        ' NbpixX = 100, indice 250 gives (50, 2). matemp_non_smooth keeps an untouched copy for
        ' the first smoothing pass.
        For indice = 0 To lo_EBSD.nbpix - 1
            j = Int(indice / lo_EBSD.NbpixX)
            i = Int(indice Mod lo_EBSD.NbpixX)
            matemp_non_smooth(indice) = array2(indice)
            lesdonneesdelamap(i, j) = matemp_non_smooth(indice)
        Next

        Dim Largeur As Integer = lo_EBSD.NbpixX
        Dim Hauteur As Integer = lo_EBSD.NbpixY
        Dim takenmap(,) As Single

        ' The output is enlarged by the integer factor ifois in both directions. Each source pixel
        ' becomes an ifois by ifois block.
        Dim newNbpixX As Integer = Largeur * lo_EBSD.ifois
        Dim newNbpixY As Integer = Hauteur * lo_EBSD.ifois

        ReDim takenmap(Largeur, Hauteur)

        Dim rect As Rectangle = New Rectangle(0, 0, newNbpixX, newNbpixY)
        Dim bmp As Bitmap = New Bitmap(newNbpixX, newNbpixY, Imaging.PixelFormat.Format32bppArgb)
        ' Locks the whole bitmap so the pixels can be edited as raw bytes. rgbvalues covers Stride
        ' times Height bytes, and in 32bppArgb each pixel takes 4 bytes.
        Dim bmpData As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        Dim rgbvalues() As Byte = New Byte(bmpData.Stride * bmp.Height - 1) {}
        Dim LaCouleur As Color

        Runtime.InteropServices.Marshal.Copy(ptr, rgbvalues, 0, rgbvalues.Length)
        ' Starts at -4 so the first +4 in the drawing loop lands on byte 0.
        Dim k As Integer = -4

        ' The colours and their interval limits come from the same colour bar settings and are
        ' passed together to Map_colorbar for every pixel.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_custommap.name, colorbar_custommap.Reverse, colorbar_custommap.custom_color1, colorbar_custommap.custom_color2, colorbar_custommap.mono_color, colorbar_custommap.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_custommap.name, colorbar_custommap.Reverse, colorbar_custommap.custom_color1, colorbar_custommap.custom_color2, colorbar_custommap.mono_color, colorbar_custommap.progression_type).intervals
        progression_type = colorbar_custommap.progression_type

        If PGB Then debut_PGB("Plotting map " & suffix, i_step, n_step)
        '*************************************************************************************************************************
        '----------------------------------smooth---------------------------------
        '**************************************************************************************************************************

        Dim niterations As Integer = 2
        ' The UI smoothing level replaces the default of 2. Zero disables smoothing through the
        ' guard below.
        niterations = Convert.ToInt32(Map_Calculator.NUD_SmoothLevel_custommap.Value)

        Dim subcl_min_mtx1, subcl_max_mtx1, subcl_min_mtx2, subcl_max_mtx2, mtx1, mtx2 As Single
        Dim mtx3, mtx4, mtxsud_min As Single
        ' The kernel weights are 4 for the centre, 1 for each orthogonal neighbour and 0.5 for
        ' each diagonal. With all nine in the grid they sum to 10.
        subcl_min_mtx1 = 0.5
        subcl_max_mtx1 = 1
        subcl_min_mtx2 = 0.5
        subcl_max_mtx2 = 1

        mtx1 = 4
        mtx2 = 1
        mtx3 = 0.5
        mtx4 = 1

        mtxsud_min = 0.5

        Dim sum_indice As Single
        Dim NUD_MinAngleGrain As Single
        ' The UI value is in degrees and is converted to radians before being compared with
        ' ttheta.
        NUD_MinAngleGrain = Convert.ToSingle(EBSD_Interface.NUD_minAngleGrain.Value) * Math.PI / 180
        Dim seuil As Single = 0
        ' Smoothing runs only when the level is positive and smaller than the shorter grid side.
        ' Otherwise array2 is drawn unchanged.
        If niterations > 0 And niterations < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
            For Boucleniterations = 1 To niterations
                For k2 = 0 To Hauteur * Largeur - 1

                    ' Multiplying by ifois and then dividing again cancels out, so col = k2 \
                    ' Largeur, row = k2 Mod Largeur and iaffiche ends up equal to k2. Here row
                    ' holds the x index and col the y index.
                    j = Int(k2 / Largeur) * lo_EBSD.ifois
                    i = Int(k2 Mod Largeur) * lo_EBSD.ifois

                    col = Int(j / lo_EBSD.ifois)
                    row = Int(i / lo_EBSD.ifois)

                    iaffiche = col * lo_EBSD.NbpixX + row

                    Dim NORTH, SOUTH, WEST, EAST, NE, NW, SE, SW As Integer
                    ' Neighbour indices assume a row-major layout. Off-grid ones, such as NORTH on
                    ' the top row, are computed but not read, because the border branches below
                    ' leave them out.
                    NORTH = iaffiche - lo_EBSD.NbpixX
                    SOUTH = iaffiche + lo_EBSD.NbpixX
                    WEST = iaffiche - 1
                    EAST = iaffiche + 1
                    NE = iaffiche - lo_EBSD.NbpixX + 1
                    NW = iaffiche - lo_EBSD.NbpixX - 1
                    SE = iaffiche + lo_EBSD.NbpixX + 1
                    SW = iaffiche + lo_EBSD.NbpixX - 1


                    ' The first pass reads only the raw copy. Later passes read array2 itself, so
                    ' north and west neighbours already carry this pass's updated values.
                    If Boucleniterations = 1 Then
                        ' Corners and edges sum only the neighbours inside the grid, always with
                        ' full weights and no ttheta tests, and divide by their own total, e.g.
                        ' the top-left corner uses 4 + 1 + 1 + 0.5 = 6.5.
                        If row = 0 And col = 0 Then
                            array2(iaffiche) = matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(EAST) * mtx2 + matemp_non_smooth(SOUTH) * mtx4 + matemp_non_smooth(SE) * mtxsud_min
                            sum_indice = mtx1 + mtx2 + mtx4 + mtxsud_min

                        ElseIf row = lo_EBSD.NbpixX - 1 And col = 0 Then
                            array2(iaffiche) = matemp_non_smooth(WEST) * subcl_max_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(SW) * mtx3 + matemp_non_smooth(SOUTH) * mtx4
                            sum_indice = subcl_max_mtx2 + mtx1 + mtx3 + mtx4

                        ElseIf row = 0 And col = lo_EBSD.NbpixY - 1 Then
                            array2(iaffiche) = matemp_non_smooth(NORTH) * subcl_max_mtx1 + matemp_non_smooth(NE) * subcl_min_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(EAST) * mtx2
                            sum_indice = subcl_max_mtx1 + subcl_min_mtx2 + mtx1 + mtx2

                        ElseIf row = lo_EBSD.NbpixX - 1 And col = lo_EBSD.NbpixY - 1 Then
                            array2(iaffiche) = matemp_non_smooth(NW) * subcl_min_mtx1 + matemp_non_smooth(NORTH) * subcl_max_mtx1 + matemp_non_smooth(WEST) * subcl_max_mtx2 + matemp_non_smooth(iaffiche) * mtx1
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_max_mtx2 + mtx1

                        ElseIf col = 0 Then ' on est sur le bord north
                            array2(iaffiche) = matemp_non_smooth(WEST) * subcl_max_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(EAST) * mtx2 + matemp_non_smooth(SW) * mtx3 + matemp_non_smooth(SOUTH) * mtx4 + matemp_non_smooth(SE) * mtxsud_min
                            sum_indice = subcl_max_mtx2 + mtx1 + mtx2 + mtx3 + mtx4 + mtxsud_min

                        ElseIf col = lo_EBSD.NbpixY - 1 Then ' on est sur le bord sud
                            array2(iaffiche) = matemp_non_smooth(NW) * subcl_min_mtx1 + matemp_non_smooth(NORTH) * subcl_max_mtx1 + matemp_non_smooth(NE) * subcl_min_mtx2 + matemp_non_smooth(WEST) * subcl_max_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(EAST) * mtx2
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_min_mtx2 + subcl_max_mtx2 + mtx1 + mtx2

                        ElseIf row = lo_EBSD.NbpixX - 1 Then ' on est sur le bord est
                            array2(iaffiche) = matemp_non_smooth(NW) * subcl_min_mtx1 + matemp_non_smooth(NORTH) * subcl_max_mtx1 + matemp_non_smooth(WEST) * subcl_max_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(SW) * mtx3 + matemp_non_smooth(SOUTH) * mtx4
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_max_mtx2 + mtx1 + mtx3 + mtx4

                        ElseIf row = 0 Then ' on est sur le bord west
                            array2(iaffiche) = matemp_non_smooth(NORTH) * subcl_max_mtx1 + matemp_non_smooth(NE) * subcl_min_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(EAST) * mtx2 + matemp_non_smooth(SOUTH) * mtx4 + matemp_non_smooth(SE) * mtxsud_min
                            sum_indice = subcl_max_mtx1 + subcl_min_mtx2 + mtx1 + mtx2 + mtx4 + mtxsud_min

                        Else
                            ' Each test clears the weight of a neighbour whose link value is at or
                            ' below seuil (0) or at or above the angle threshold. Column 0 serves
                            ' horizontal links (WEST's for the west weight, the centre's for the
                            ' east) and column 1 vertical links. A diagonal weight is cleared only
                            ' when both of its L-shaped two-step paths fail.
                            If (lo_EBSD.ttheta(NW, 1) <= seuil Or lo_EBSD.ttheta(NW, 1) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(NW, 0) <= seuil Or lo_EBSD.ttheta(NW, 0) >= NUD_MinAngleGrain) Then
                                subcl_min_mtx1 = 0
                            End If
                            If lo_EBSD.ttheta(NORTH, 1) <= seuil Or lo_EBSD.ttheta(NORTH, 1) >= NUD_MinAngleGrain Then
                                subcl_max_mtx1 = 0
                            End If
                            If (lo_EBSD.ttheta(NORTH, 0) <= seuil Or lo_EBSD.ttheta(NORTH, 0) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(NE, 1) <= seuil Or lo_EBSD.ttheta(NE, 1) >= NUD_MinAngleGrain) Then
                                subcl_min_mtx2 = 0
                            End If
                            If lo_EBSD.ttheta(WEST, 0) <= seuil Or lo_EBSD.ttheta(WEST, 0) >= NUD_MinAngleGrain Then
                                subcl_max_mtx2 = 0
                            End If
                            If lo_EBSD.ttheta(iaffiche, 0) <= seuil Or lo_EBSD.ttheta(iaffiche, 0) >= NUD_MinAngleGrain Then
                                mtx2 = 0
                            End If
                            If (lo_EBSD.ttheta(WEST, 1) <= seuil Or lo_EBSD.ttheta(WEST, 1) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(SW, 0) <= seuil Or lo_EBSD.ttheta(SW, 0) >= NUD_MinAngleGrain) Then
                                mtx3 = 0
                            End If
                            If lo_EBSD.ttheta(iaffiche, 1) <= seuil Or lo_EBSD.ttheta(iaffiche, 1) >= NUD_MinAngleGrain Then
                                mtx4 = 0
                            End If
                            If (lo_EBSD.ttheta(EAST, 1) <= seuil Or lo_EBSD.ttheta(EAST, 1) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(SOUTH, 0) <= seuil Or lo_EBSD.ttheta(SOUTH, 0) >= NUD_MinAngleGrain) Then
                                mtxsud_min = 0
                            End If

                            ' Zeroed weights drop out of both the sum and sum_indice, so the
                            ' result remains a weighted mean of the neighbours that were kept.
                            array2(iaffiche) = matemp_non_smooth(NW) * subcl_min_mtx1 + matemp_non_smooth(NORTH) * subcl_max_mtx1 + matemp_non_smooth(NE) * subcl_min_mtx2 + matemp_non_smooth(WEST) * subcl_max_mtx2 + matemp_non_smooth(iaffiche) * mtx1 + matemp_non_smooth(EAST) * mtx2 + matemp_non_smooth(SW) * mtx3 + matemp_non_smooth(SOUTH) * mtx4 + matemp_non_smooth(SE) * mtxsud_min
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_min_mtx2 + subcl_max_mtx2 + mtx1 + mtx2 + mtx3 + mtx4 + mtxsud_min
                        End If

                    Else

                        ' The same kernel is applied again in place, with the border handling and
                        ' ttheta tests of the first pass.
                        If row = 0 And col = 0 Then
                            array2(iaffiche) = array2(iaffiche) * mtx1 + array2(EAST) * mtx2 + array2(SOUTH) * mtx4 + array2(SE) * mtxsud_min
                            sum_indice = mtx1 + mtx2 + mtx4 + mtxsud_min

                        ElseIf row = lo_EBSD.NbpixX - 1 And col = 0 Then
                            array2(iaffiche) = array2(WEST) * subcl_max_mtx2 + array2(iaffiche) * mtx1 + array2(SW) * mtx3 + array2(SOUTH) * mtx4
                            sum_indice = subcl_max_mtx2 + mtx1 + mtx3 + mtx4

                        ElseIf row = 0 And col = lo_EBSD.NbpixY - 1 Then
                            array2(iaffiche) = array2(NORTH) * subcl_max_mtx1 + array2(NE) * subcl_min_mtx2 + array2(iaffiche) * mtx1 + array2(EAST) * mtx2
                            sum_indice = subcl_max_mtx1 + subcl_min_mtx2 + mtx1 + mtx2

                        ElseIf row = lo_EBSD.NbpixX - 1 And col = lo_EBSD.NbpixY - 1 Then
                            array2(iaffiche) = array2(NW) * subcl_min_mtx1 + array2(NORTH) * subcl_max_mtx1 + array2(WEST) * subcl_max_mtx2 + array2(iaffiche) * mtx1
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_max_mtx2 + mtx1

                        ElseIf col = 0 Then ' on est sur le bord north
                            array2(iaffiche) = array2(WEST) * subcl_max_mtx2 + array2(iaffiche) * mtx1 + array2(EAST) * mtx2 + array2(SW) * mtx3 + array2(SOUTH) * mtx4 + array2(SE) * mtxsud_min
                            sum_indice = subcl_max_mtx2 + mtx1 + mtx2 + mtx3 + mtx4 + mtxsud_min

                        ElseIf col = lo_EBSD.NbpixY - 1 Then ' on est sur le bord sud
                            array2(iaffiche) = array2(NW) * subcl_min_mtx1 + array2(NORTH) * subcl_max_mtx1 + array2(NE) * subcl_min_mtx2 + array2(WEST) * subcl_max_mtx2 + array2(iaffiche) * mtx1 + array2(EAST) * mtx2
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_min_mtx2 + subcl_max_mtx2 + mtx1 + mtx2

                        ElseIf row = lo_EBSD.NbpixX - 1 Then ' on est sur le bord est
                            array2(iaffiche) = array2(NW) * subcl_min_mtx1 + array2(NORTH) * subcl_max_mtx1 + array2(WEST) * subcl_max_mtx2 + array2(iaffiche) * mtx1 + array2(SW) * mtx3 + array2(SOUTH) * mtx4
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_max_mtx2 + mtx1 + mtx3 + mtx4

                        ElseIf row = 0 Then ' on est sur le bord west
                            array2(iaffiche) = array2(NORTH) * subcl_max_mtx1 + array2(NE) * subcl_min_mtx2 + array2(iaffiche) * mtx1 + array2(EAST) * mtx2 + array2(SOUTH) * mtx4 + array2(SE) * mtxsud_min
                            sum_indice = subcl_max_mtx1 + subcl_min_mtx2 + mtx1 + mtx2 + mtx4 + mtxsud_min

                        Else
                            ' The same link tests as in the first pass, run against the unchanged
                            ' ttheta table, so a given pixel drops the same neighbours on every
                            ' pass.
                            If (lo_EBSD.ttheta(NW, 1) <= seuil Or lo_EBSD.ttheta(NW, 1) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(NW, 0) <= seuil Or lo_EBSD.ttheta(NW, 0) >= NUD_MinAngleGrain) Then
                                subcl_min_mtx1 = 0
                            End If
                            If lo_EBSD.ttheta(NORTH, 1) <= seuil Or lo_EBSD.ttheta(NORTH, 1) >= NUD_MinAngleGrain Then
                                subcl_max_mtx1 = 0
                            End If
                            If (lo_EBSD.ttheta(NORTH, 0) <= seuil Or lo_EBSD.ttheta(NORTH, 0) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(NE, 1) <= seuil Or lo_EBSD.ttheta(NE, 1) >= NUD_MinAngleGrain) Then
                                subcl_min_mtx2 = 0
                            End If
                            If lo_EBSD.ttheta(WEST, 0) <= seuil Or lo_EBSD.ttheta(WEST, 0) >= NUD_MinAngleGrain Then
                                subcl_max_mtx2 = 0
                            End If
                            If lo_EBSD.ttheta(iaffiche, 0) <= seuil Or lo_EBSD.ttheta(iaffiche, 0) >= NUD_MinAngleGrain Then
                                mtx2 = 0
                            End If
                            If (lo_EBSD.ttheta(WEST, 1) <= seuil Or lo_EBSD.ttheta(WEST, 1) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(SW, 0) <= seuil Or lo_EBSD.ttheta(SW, 0) >= NUD_MinAngleGrain) Then
                                mtx3 = 0
                            End If
                            If lo_EBSD.ttheta(iaffiche, 1) <= seuil Or lo_EBSD.ttheta(iaffiche, 1) >= NUD_MinAngleGrain Then
                                mtx4 = 0
                            End If
                            If (lo_EBSD.ttheta(EAST, 1) <= seuil Or lo_EBSD.ttheta(EAST, 1) >= NUD_MinAngleGrain) And (lo_EBSD.ttheta(SOUTH, 0) <= seuil Or lo_EBSD.ttheta(SOUTH, 0) >= NUD_MinAngleGrain) Then
                                mtxsud_min = 0
                            End If

                            array2(iaffiche) = array2(NW) * subcl_min_mtx1 + array2(NORTH) * subcl_max_mtx1 + array2(NE) * subcl_min_mtx2 + array2(WEST) * subcl_max_mtx2 + array2(iaffiche) * mtx1 + array2(EAST) * mtx2 + array2(SW) * mtx3 + array2(SOUTH) * mtx4 + array2(SE) * mtxsud_min
                            sum_indice = subcl_min_mtx1 + subcl_max_mtx1 + subcl_min_mtx2 + subcl_max_mtx2 + mtx1 + mtx2 + mtx3 + mtx4 + mtxsud_min
                        End If
                    End If

                    ' The centre weight of 4 is never cleared, so sum_indice is at least 4 and the
                    ' division is always defined. E.g. an interior pixel with only the east link
                    ' cut divides by 9.
                    array2(iaffiche) = array2(iaffiche) / sum_indice

                    ' The interior tests set weights to zero per pixel, so every weight is
                    ' restored before the next pixel.
                    subcl_min_mtx1 = 0.5
                    subcl_max_mtx1 = 1
                    subcl_min_mtx2 = 0.5
                    subcl_max_mtx2 = 1
                    mtx1 = 4
                    mtx2 = 1
                    mtx3 = 0.5
                    mtx4 = 1
                    mtxsud_min = 0.5

                Next
            Next
        End If

        ' Walks every upscaled pixel and maps it back to its source pixel by integer division,
        ' e.g. with ifois = 2, output (5, 3) reads source (2, 1). k steps by 4 per pixel, which
        ' matches the byte layout because a 32bppArgb row holds exactly 4 bytes per pixel.
        For k2 = 0 To newNbpixY * newNbpixX - 1
            If PGB Then active_PGB(k2, newNbpixY * newNbpixX, i_step, n_step)
            j = Int(k2 / newNbpixX)
            i = Int(k2 Mod newNbpixX)
            col = Int(j / lo_EBSD.ifois)
            row = Int(i / lo_EBSD.ifois)
            iaffiche = col * lo_EBSD.NbpixX + row
            k = k + 4

            ' The colour is computed for every pixel, but it is used only for pixels with a
            ' positive phase.
            LaCouleur = Map_colorbar(ValMin, ValMax, array2(iaffiche), scale_couleurs, scale_intervals, colorbar_custommap.progression_type)

            ' The bytes go in B, G, R, A order, which is how 32bppArgb is laid out in memory on
            ' little-endian machines. lescouleurdelamap gets the same colour ifois squared times
            ' per source pixel.
            If lo_EBSD.Phase(row, col) > 0 Then
                rgbvalues(k) = LaCouleur.B
                rgbvalues(k + 1) = LaCouleur.G
                rgbvalues(k + 2) = LaCouleur.R
                rgbvalues(k + 3) = 255 '255= alpha couche non transparente
                lescouleurdelamap(row, col) = LaCouleur
            Else
                ' Non-indexed pixels show their BC value as grey, clamped to 0 to 255 so it fits
                ' in a byte. Otherwise they take the fixed non-indexed colour and its own alpha.
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim valBC As Integer
                    valBC = Math.Max(0, Math.Min(255, lo_EBSD.BC(row, col)))
                    rgbvalues(k) = valBC
                    rgbvalues(k + 1) = valBC
                    rgbvalues(k + 2) = valBC
                    rgbvalues(k + 3) = 255

                    lescouleurdelamap(row, col) = Color.FromArgb(255, valBC, valBC, valBC)

                Else
                    rgbvalues(k) = Couleur_non_indexed.B
                    rgbvalues(k + 1) = Couleur_non_indexed.G
                    rgbvalues(k + 2) = Couleur_non_indexed.R
                    rgbvalues(k + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(row, col) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If
        Next

        ' Boundaries are drawn into the same byte buffer after the colours, so they cover the map
        ' pixels beneath them.
        If Map_Calculator.CB_GB_custommap.Checked Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(rgbvalues, newNbpixX, newNbpixY, lo_EBSD.ifois)
            Else
                plotlesTALLAZA3_NEW(rgbvalues, newNbpixX, newNbpixY, Convert.ToSingle(EBSD_Interface.NUD_MinBoundAngle.Value), Convert.ToSingle(EBSD_Interface.NUD_MaxBoundAngle.Value), lo_EBSD.ifois, Map_Calculator.btn_tallaza_color_custommap.BackColor, tallaza_thickness)
            End If
        End If

        ' Walks the buffer again in the same 4-byte order and brightens chosen pixels, capping
        ' each channel at 255. It brightens masked columns every lemod pixels, or otherwise tints
        ' a 15 by 15 block in each 50 by 50 tile.
        If FULLVERSION = False Then
            Dim k3 = -4
            For j = 0 To newNbpixY - 1
                For i = 0 To newNbpixX - 1
                    k3 = k3 + 4
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        rgbvalues(k3) = Math.Min(rgbvalues(k3) + newcoul, 255)
                        rgbvalues(k3 + 1) = Math.Min(rgbvalues(k3 + 1) + newcoul, 255)
                        rgbvalues(k3 + 2) = Math.Min(rgbvalues(k3 + 2) + newcoul, 255)
                    ElseIf j Mod 50 < 15 And i Mod 50 < 15 Then
                        rgbvalues(k3) = Math.Min(rgbvalues(k3) + 255, 255)
                        rgbvalues(k3 + 1) = Math.Min(rgbvalues(k3 + 1) + 144, 255)
                        rgbvalues(k3 + 2) = Math.Min(rgbvalues(k3 + 2) + 30, 255)
                    End If
                Next
            Next
        End If

        ' The bytes must be copied back before UnlockBits, because ptr points into the locked
        ' bitmap memory only while it stays locked.
        Runtime.InteropServices.Marshal.Copy(rgbvalues, 0, ptr, rgbvalues.Length)
        bmp.UnlockBits(bmpData)
        bmpData = Nothing
        rgbvalues = Nothing
        ptr = Nothing

        ' The finished bitmap is published through the shared limage field rather than returned.
        limage = bmp

        ' And binds tighter than Or, so the progress bar is closed when PGB is set on the last
        ' step, and also whenever n_step is 0, even with PGB false.
        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()
    End Sub

End Class

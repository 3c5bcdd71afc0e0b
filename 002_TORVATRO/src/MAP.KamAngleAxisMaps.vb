' Renders per-point scalar data of the EBSD grid into a 32-bit bitmap stored in limage, upscaling
' each grid point to an ifois × ifois block of image pixels. The first routine can smooth the data
' with a weighted 3×3 kernel whose weights are cut where tthetaB/tthetaD values fall outside the
' ValMin–ValMax band, then colours it with the colorbar_desoint settings and can draw grain
' boundaries over it. The second colours the data unsmoothed with colorbar_ANGLEAXIS and greys out
' points of other phases. Both lock the bitmap, edit a managed copy of its bytes in B,G,R,A order,
' copy them back and unlock. Both leave their results in shared fields such as leMin, leMax,
' lesdonneesdelamap, lescouleurdelamap, scale_couleurs and scale_intervals, and report progress
' through debut_PGB, then active_PGB once per output pixel, then fin_PGB.
Partial Public Class MAP
    '####################################################################################################################################################################################
    '##############################################################   MAPS   ############################################################################################################
    '####################################################################################################################################################################################

    Public Sub plotleKAM_de_merde(ByVal array() As Single, ByVal suffix As String, ByVal evol As String, ByVal typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef jdgcolor As Color, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        ' Builds a smoothed colour map of array, one value per base grid point in row-major order
        ' (index = y × NbpixX + x), and leaves the bitmap in limage. ValMin and ValMax serve both
        ' as the colour range and as the band against which tthetaB/tthetaD values are tested when
        ' cutting smoothing weights; jdgcolor is only passed on to the boundary routine, and
        ' i_step and n_step only to the progress routines.
        Dim pathmap1 As String
        Dim monimage_loc As Color
        Dim lacouleur As Color

        ' The file is "<suffix> <first 8 characters, or fewer>.png" in DirName_TORVATRO.
        pathmap1 = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        ' The path is only stored in pathmap; this method writes no file itself.
        pathmap = pathmap1
        ' nommap is the first 10 characters of the file name after the separator. The callers'
        ' suffix alone has 10 characters, so this cannot run short.
        nommap = pathmap1.Substring(DirName_TORVATRO.Length + 1, 10)
        ' These shared fields keep the colour range and legend kind of the map being drawn, so
        ' they remain available after the call.
        colorbartype = typecolorbar
        legendetype = evol
        leMin = ValMin
        leMax = ValMax

        ' leMinABS and leMaxABS hold whatever Minifromarray1D and Maxifromarray1D return for the
        ' raw, unsmoothed array, independent of ValMin and ValMax.
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)

        ' Both grids are reallocated to the base grid size on every call, so the previous map's
        ' contents are discarded.
        ReDim lescouleurdelamap(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1)

        ' These copies are the band used when clearing smoothing weights in interior points.
        Dim maxi_lim As Single = ValMax
        Dim mini_lim As Single = ValMin

        Dim x, y As Integer
        Dim ix, iy As Integer
        Dim lenb_pixelximages, lenb_pixelyimages As Integer

        Dim drawRectangle As Rectangle
        Dim monimage As Bitmap

        Dim bmpData As System.Drawing.Imaging.BitmapData
        Dim iptr As IntPtr
        Dim bytes() As Byte
        Dim index As Integer

        ' Nombre de pixel de l'image de sortie
        lenb_pixelximages = lo_EBSD.NbpixX * lo_EBSD.ifois
        lenb_pixelyimages = lo_EBSD.NbpixY * lo_EBSD.ifois

        ' Example: a 100 × 80 grid with ifois 3 gives a 300 × 240 bitmap.
        drawRectangle = New Rectangle(0, 0, lenb_pixelximages, lenb_pixelyimages)
        monimage = New Bitmap(lenb_pixelximages, lenb_pixelyimages, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' Every pixel edit below happens on the managed bytes copy and reaches the bitmap only
        ' through the Marshal.Copy back, which must come before UnlockBits.
        bmpData = monimage.LockBits(drawRectangle,
                            System.Drawing.Imaging.ImageLockMode.ReadWrite, monimage.PixelFormat)
        iptr = bmpData.Scan0
        ' For Format32bppArgb each row is width × 4 bytes with no padding, so stepping index by 4
        ' per pixel in row-major order walks this buffer exactly.
        ReDim bytes(bmpData.Stride * monimage.Height - 1)

        System.Runtime.InteropServices.Marshal.Copy(iptr, bytes, 0, bytes.Length)

        ' index starts at -4 because each pixel adds 4 before writing, so the first pixel lands at
        ' byte 0.
        index = -4

        Dim r As Integer = 2

        ' r is the number of smoothing passes; the default of 2 is replaced by the control's
        ' value.
        r = EBSD_Interface.NUD_CBSmoothLevel_Gint.Value 'recupere le taux de flooue

        Dim idd, idg, idhd, iddb, idhg, idgb, ihdd, ihgg As Integer
        ' tab holds the values that are actually coloured: the raw data when no smoothing runs,
        ' otherwise the smoothed result.
        Dim tab(lo_EBSD.nbpix - 1) As Single
        Dim p1, p2, p3, p4, p5, p6, p7, p8, p9, somme As Single

        Dim indice As Integer

        ' Kernel weights: centre 4, the four edge neighbours 1, the four diagonals 1/2, 10 in
        ' total for an interior point. p1–p3 belong to the row above (left to right), p4 and p6 to
        ' the left and right points, p7–p9 to the row below.
        p1 = 1 / 2
        p2 = 1
        p3 = 1 / 2
        p4 = 1
        p5 = 4
        p6 = 1
        p7 = 1 / 2
        p8 = 1
        p9 = 1 / 2

        ' Fills lesdonneesdelamap and tab from array; the second write leaves tab equal to the raw
        ' value.
        For indice = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            ' Indice x et y dans la get_matrice de base  NbpixX * NbpixY
            y = Int(indice / lo_EBSD.NbpixX)
            x = Int(indice Mod lo_EBSD.NbpixX)
            tab(indice) = 0
            lesdonneesdelamap(x, y) = array(indice)
            tab(indice) = array(indice)
        Next

        If PGB Then
            debut_PGB("Plotting map " & suffix, i_step, n_step)
        End If

        'flooue

        If r > 0 And r < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            ' Pass 1 reads the raw values from array; later passes smooth the result of the
            ' previous one. Each point of the base grid is visited once per pass.
            For ifois = 1 To r ' Nombre de passes du floue

                ' Indice x et y dans la get_matrice de base

                For idx = 0 To lo_EBSD.NbpixY * lo_EBSD.NbpixX - 1
                    ' The guard around these passes lets them run only for 0 < r < min(NbpixX,
                    ' NbpixY); with r = 0 or a larger value tab keeps the raw data.
                    iy = Int(idx / lo_EBSD.NbpixX)
                    ix = Int(idx Mod lo_EBSD.NbpixX)

                    'indice x et y d'un pixel correspondant à l'angle de désorientation dans la matrice de base

                    y = iy
                    x = ix


                    'indice 1D de la matrice de base
                    indice = y * lo_EBSD.NbpixX + x


                    ' Definition des 8 voisins du pixel central


                    ' Indice 1D 

                    idg = indice - lo_EBSD.NbpixX
                    ' Neighbour indices in the row-major grid: idg is the point above and idd the
                    ' one below, idhd left and iddb right, idgb and idhg the upper left and upper
                    ' right, ihgg and ihdd the lower left and lower right. The border branches
                    ' below use only the neighbours that lie inside the grid.
                    idd = indice + lo_EBSD.NbpixX
                    idhd = indice - 1
                    iddb = indice + 1
                    idhg = indice - lo_EBSD.NbpixX + 1
                    idgb = indice - lo_EBSD.NbpixX - 1
                    ihdd = indice + lo_EBSD.NbpixX + 1
                    ihgg = indice + lo_EBSD.NbpixX - 1

                    ' Pass 1 reads only array and writes tab, so every point is smoothed from raw
                    ' values.
                    If ifois = 1 Then
                        If x = 0 And y = 0 Then ' image tab, image en haut a gauche
                            ' Corners drop the absent neighbours and divide by the sum of the
                            ' weights kept; here 4 + 1 + 1 + 1/2 = 6.5, so a value of 10 with
                            ' three zero neighbours becomes 40 / 6.5 ≈ 6.15.
                            tab(indice) = array(indice) * p5 + array(iddb) * p6 + array(idd) * p8 + array(ihdd) * p9
                            somme = p5 + p6 + p8 + p9
                        ElseIf x = lo_EBSD.NbpixX - 1 And y = 0 Then  ' image tab, image en haut à droite
                            tab(indice) = array(idhd) * p4 + array(indice) * p5 + array(ihgg) * p7 + array(idd) * p8
                            somme = p4 + p5 + p7 + p8
                        ElseIf x = 0 And y = lo_EBSD.NbpixY - 1 Then ' image tab, image en bas à gauche
                            tab(indice) = array(idg) * p2 + array(idhg) * p3 + array(indice) * p5 + array(iddb) * p6
                            somme = p2 + p3 + p5 + p6
                        ElseIf x = lo_EBSD.NbpixX - 1 And y = lo_EBSD.NbpixY - 1 Then 'image tab, image en bas à droite
                            tab(indice) = array(idgb) * p1 + array(idg) * p2 + array(idhd) * p4 + array(indice) * p5
                            somme = p1 + p2 + p4 + p5
                        ElseIf y = 0 Then 'image tab image toute en haut
                            ' A border point keeps six weights; on the top row they sum to 1 + 4 +
                            ' 1 + 1/2 + 1 + 1/2 = 8.
                            tab(indice) = array(idhd) * p4 + array(indice) * p5 + array(iddb) * p6 + array(ihgg) * p7 + array(idd) * p8 + array(ihdd) * p9
                            somme = p4 + p5 + p6 + p7 + p8 + p9
                        ElseIf y = lo_EBSD.NbpixY - 1 Then ' image tab  image toute en bas
                            tab(indice) = array(idgb) * p1 + array(idg) * p2 + array(idhg) * p3 + array(idhd) * p4 + array(indice) * p5 + array(iddb) * p6
                            somme = p1 + p2 + p3 + p4 + p5 + p6
                        ElseIf x = lo_EBSD.NbpixX - 1 Then ' image tab, image toute à droite
                            tab(indice) = array(idgb) * p1 + array(idg) * p2 + array(idhd) * p4 + array(indice) * p5 + array(ihgg) * p7 + array(idd) * p8
                            somme = p1 + p2 + p4 + p5 + p7 + p8
                        ElseIf x = 0 Then ' image tab toute à gauche
                            tab(indice) = array(idg) * p2 + array(idhg) * p3 + array(indice) * p5 + array(iddb) * p6 + array(idd) * p8 + array(ihdd) * p9
                            somme = p2 + p3 + p5 + p6 + p8 + p9
                        Else 'le reste la routine de base, centre de l'image
                            ' When tthetaB is present, each weight is cleared if the tthetaB or
                            ' tthetaD entry tested for it is at or below ValMin or at or above
                            ' ValMax; the four edge neighbours each test one entry, and each
                            ' diagonal is cleared only when both of its two tested entries are
                            ' outside. Example: clearing p2 and p8 leaves somme = 10 − 2 = 8.
                            If Not tthetaB Is Nothing Then
                                If (tthetaB(x - 1, y - 1) <= mini_lim Or tthetaB(x - 1, y - 1) >= maxi_lim) And (tthetaD(x - 1, y - 1) <= mini_lim Or tthetaD(x - 1, y - 1) >= maxi_lim) Then
                                    p1 = 0
                                End If
                                If tthetaB(x, y - 1) <= mini_lim Or tthetaB(x, y - 1) >= maxi_lim Then
                                    p2 = 0
                                End If
                                If (tthetaD(x, y - 1) <= mini_lim Or tthetaD(x, y - 1) >= maxi_lim) And (tthetaB(x + 1, y - 1) <= mini_lim Or tthetaB(x + 1, y - 1) >= maxi_lim) Then
                                    p3 = 0
                                End If
                                If tthetaD(x - 1, y) <= mini_lim Or tthetaD(x - 1, y) >= maxi_lim Then
                                    p4 = 0
                                End If
                                If tthetaD(x, y) <= mini_lim Or tthetaD(x, y) >= maxi_lim Then
                                    p6 = 0
                                End If
                                If (tthetaB(x - 1, y) <= mini_lim Or tthetaB(x - 1, y) >= maxi_lim) And (tthetaD(x - 1, y + 1) <= mini_lim Or tthetaD(x - 1, y + 1) >= maxi_lim) Then
                                    p7 = 0
                                End If
                                If tthetaB(x, y) <= mini_lim Or tthetaB(x, y) >= maxi_lim Then
                                    p8 = 0
                                End If
                                If (tthetaB(x + 1, y) <= mini_lim Or tthetaB(x + 1, y) >= maxi_lim) And (tthetaD(x, y + 1) <= mini_lim Or tthetaD(x, y + 1) >= maxi_lim) Then
                                    p9 = 0
                                End If
                            End If
                            ' Example: centre 2 with all eight neighbours at 7 and no weight
                            ' cleared gives (2 × 4 + 7 × 6) / 10 = 5.
                            tab(indice) = array(idgb) * p1 + array(idg) * p2 + array(idhg) * p3 + array(idhd) * p4 + array(indice) * p5 + array(iddb) * p6 + array(ihgg) * p7 + array(idd) * p8 + array(ihdd) * p9
                            somme = p1 + p2 + p3 + p4 + p5 + p6 + p7 + p8 + p9
                        End If

                    Else 'ifois>1
                        ' Later passes read and write tab in place, so neighbours earlier in the
                        ' scan (the row above and the point to the left) already carry this pass's
                        ' value while the others still hold the previous pass's.
                        If x = 0 And y = 0 Then ' image tab, image en haut a gauche
                            tab(indice) = tab(indice) * p5 + tab(iddb) * p6 + tab(idd) * p8 + tab(ihdd) * p9
                            somme = p5 + p6 + p8 + p9
                        ElseIf x = lo_EBSD.NbpixX - 1 And y = 0 Then  ' image tab, image en haut à droite
                            tab(indice) = tab(idhd) * p4 + tab(indice) * p5 + tab(ihgg) * p7 + tab(idd) * p8
                            somme = p4 + p5 + p7 + p8
                        ElseIf x = 0 And y = lo_EBSD.NbpixY - 1 Then ' image tab, image en bas à gauche
                            tab(indice) = tab(idg) * p2 + tab(idhg) * p3 + tab(indice) * p5 + tab(iddb) * p6
                            somme = p2 + p3 + p5 + p6
                        ElseIf x = lo_EBSD.NbpixX - 1 And y = lo_EBSD.NbpixY - 1 Then 'image tab, image en bas à droite
                            tab(indice) = tab(idgb) * p1 + tab(idg) * p2 + tab(idhd) * p4 + tab(indice) * p5
                            somme = p1 + p2 + p4 + p5
                        ElseIf y = 0 Then 'image tab image toute en haut
                            tab(indice) = tab(idhd) * p4 + tab(indice) * p5 + tab(iddb) * p6 + tab(ihgg) * p7 + tab(idd) * p8 + tab(ihdd) * p9
                            somme = p4 + p5 + p6 + p7 + p8 + p9
                        ElseIf y = lo_EBSD.NbpixY - 1 Then ' image tab  image toute en bas
                            tab(indice) = tab(idgb) * p1 + tab(idg) * p2 + tab(idhg) * p3 + tab(idhd) * p4 + tab(indice) * p5 + tab(iddb) * p6
                            somme = p1 + p2 + p3 + p4 + p5 + p6
                        ElseIf x = lo_EBSD.NbpixX - 1 Then ' image tab, image toute à droite
                            tab(indice) = tab(idgb) * p1 + tab(idg) * p2 + tab(idhd) * p4 + tab(indice) * p5 + tab(ihgg) * p7 + tab(idd) * p8
                            somme = p1 + p2 + p4 + p5 + p7 + p8
                        ElseIf x = 0 Then ' image tab toute à gauche
                            tab(indice) = tab(idg) * p2 + tab(idhg) * p3 + tab(indice) * p5 + tab(iddb) * p6 + tab(idd) * p8 + tab(ihdd) * p9
                            somme = p2 + p3 + p5 + p6 + p8 + p9
                        Else 'le reste la routine de base, centre de l'image
                            ' Same weight clearing as in pass 1, against the same ValMin–ValMax
                            ' band.
                            If Not tthetaB Is Nothing Then
                                If (tthetaB(x - 1, y - 1) <= mini_lim Or tthetaB(x - 1, y - 1) >= maxi_lim) And (tthetaD(x - 1, y - 1) <= mini_lim Or tthetaD(x - 1, y - 1) >= maxi_lim) Then
                                    p1 = 0
                                End If
                                If tthetaB(x, y - 1) <= mini_lim Or tthetaB(x, y - 1) >= maxi_lim Then
                                    p2 = 0
                                End If
                                If (tthetaD(x, y - 1) <= mini_lim Or tthetaD(x, y - 1) >= maxi_lim) And (tthetaB(x + 1, y - 1) <= mini_lim Or tthetaB(x + 1, y - 1) >= maxi_lim) Then
                                    p3 = 0
                                End If
                                If tthetaD(x - 1, y) <= mini_lim Or tthetaD(x - 1, y) >= maxi_lim Then
                                    p4 = 0
                                End If
                                If tthetaD(x, y) <= mini_lim Or tthetaD(x, y) >= maxi_lim Then
                                    p6 = 0
                                End If
                                If (tthetaB(x - 1, y) <= mini_lim Or tthetaB(x - 1, y) >= maxi_lim) And (tthetaD(x - 1, y + 1) <= mini_lim Or tthetaD(x - 1, y + 1) >= maxi_lim) Then
                                    p7 = 0
                                End If
                                If tthetaB(x, y) <= mini_lim Or tthetaB(x, y) >= maxi_lim Then
                                    p8 = 0
                                End If
                                If (tthetaB(x + 1, y) <= mini_lim Or tthetaB(x + 1, y) >= maxi_lim) And (tthetaD(x, y + 1) <= mini_lim Or tthetaD(x, y + 1) >= maxi_lim) Then
                                    p9 = 0
                                End If
                            End If
                            tab(indice) = tab(idgb) * p1 + tab(idg) * p2 + tab(idhg) * p3 + tab(idhd) * p4 + tab(indice) * p5 + tab(iddb) * p6 + tab(ihgg) * p7 + tab(idd) * p8 + tab(ihdd) * p9
                            somme = p1 + p2 + p3 + p4 + p5 + p6 + p7 + p8 + p9
                        End If
                    End If
                    ' Every branch includes the centre weight p5, which is never cleared, so somme
                    ' is at least 4; dividing by the weights actually used keeps a constant field
                    ' constant whatever weights were cleared.
                    tab(indice) = tab(indice) / somme

                    ' Weights are restored after every point because the clearing above is meant
                    ' for the current point only.
                    p1 = 1 / 2
                    p2 = 1
                    p3 = 1 / 2
                    p4 = 1
                    p5 = 4
                    p6 = 1
                    p7 = 1 / 2
                    p8 = 1
                    p9 = 1 / 2

                Next

            Next
        End If


        Dim tmp As Single
        tmp = Minifromarray1D(tab)
        Dim min_list As String = ""

        'DO flip with legendetype = "logposneg" and leMin < 0
        If leMin < 0 Or legendetype = "logposneg" Then
            ' Colours and intervals come from Get_Colorbars_Structure with the colorbar_desoint
            ' settings; scale_couleurs, scale_intervals and progression_type keep them after the
            ' call.
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).couleurs
            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).intervals
            progression_type = colorbar_desoint.progression_type
            min_list = colorbar_desoint.progression_type
        Else
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).couleurs
            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).intervals
            progression_type = colorbar_desoint.progression_type
            min_list = colorbar_desoint.progression_type
        End If

        ' An empty evol falls back to the colorbar's progression type before being passed to
        ' Map_colorbar.
        If evol = "" Then evol = min_list 'legendetype management

        index = -4

        ' Walks every output pixel in row-major order; each maps back to base point (ix / ifois,
        ' iy / ifois), so one base point fills an ifois × ifois block. Example: with ifois 3,
        ' image pixel (7, 4) reads base point (2, 1).
        For idx = 0 To lenb_pixelximages * lenb_pixelyimages - 1
            If PGB Then
                ' The progress routine is called once per output pixel with the total pixel count.
                active_PGB(idx, lenb_pixelximages * lenb_pixelyimages, i_step, n_step)
            End If
            iy = Int(idx / lenb_pixelximages)
            ix = Int(idx Mod lenb_pixelximages)
            'indice x et y d'un pixel correspondant à l'angle de désorientation dans la matrice de base
            y = Int(iy / lo_EBSD.ifois)
            x = Int(ix / lo_EBSD.ifois)


            'indice 1D de la matrice de base
            indice = y * lo_EBSD.NbpixX + x
            index += 4

            ' Phase 0 points get either their band contrast as grey or the fixed
            ' Couleur_non_indexed colour, depending on the radio button, and never go through the
            ' colour map.
            If lo_EBSD.Phase(x, y) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    'print BC
                    Dim bcValue As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(x, y))))
                    bytes(index) = bcValue 'B
                    bytes(index + 1) = bcValue 'G
                    bytes(index + 2) = bcValue 'R
                    bytes(index + 3) = 255

                    lescouleurdelamap(x, y) = Color.FromArgb(255, bcValue, bcValue, bcValue)
                Else
                    'print non index
                    bytes(index) = Couleur_non_indexed.B
                    bytes(index + 1) = Couleur_non_indexed.G
                    bytes(index + 2) = Couleur_non_indexed.R
                    bytes(index + 3) = Couleur_non_indexed.A

                    lescouleurdelamap(x, y) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            Else
                ' When the phase highlight is on, points of the chosen phase get the button's
                ' colour at full opacity and skip the colour map; lescouleurdelamap is not set for
                ' them.
                If EBSD_Interface.CB_show_phase_grain.Checked Then


                    'print phase only
                    lacouleur = EBSD_Interface.btn_show_phase_grain.BackColor
                    If lo_EBSD.Phase(x, y) = EBSD_Interface.NUD_show_phase_grain.Value Then
                        bytes(index) = lacouleur.B
                        bytes(index + 1) = lacouleur.G
                        bytes(index + 2) = lacouleur.R
                        bytes(index + 3) = 255

                        Continue For ' quand phase trouvee, passe au pixel suivant
                    End If
                End If

                'print lesdonnees 
                monimage_loc = Map_colorbar(leMin, leMax, tab(indice), scale_couleurs, scale_intervals, evol)

                ' Other indexed points are coloured from tab, the smoothed value, over the range
                ' leMin–leMax with the legend kind evol.
                bytes(index) = monimage_loc.B
                bytes(index + 1) = monimage_loc.G
                bytes(index + 2) = monimage_loc.R
                bytes(index + 3) = 255

                lescouleurdelamap(x, y) = monimage_loc
            End If

        Next


        ' Boundaries are drawn onto the bytes after every pixel is coloured, so they sit on top of
        ' the map; only the second routine receives the angle limits, jdgcolor and the line size.
        If EBSD_Interface.CB_GB_Int.Checked Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(bytes, lenb_pixelximages, lenb_pixelyimages, lo_EBSD.ifois)
            Else
                plotlesTALLAZA3_NEW(bytes, lenb_pixelximages, lenb_pixelyimages, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, lo_EBSD.ifois, jdgcolor, EBSD_Interface.NUD_sizebound.Value)  'CAD avec tallaza_angle à l'intérieur de min - max entre min - max donne indice 
            End If
        End If

        ' Without FULLVERSION a pattern is added on top: pixels where lemask_mapEBSD is 0 and the
        ' column is a multiple of lemod are lightened by newcoul, and otherwise the top-left 15 ×
        ' 15 corner of every 50 × 50 tile is lightened by 255, 144 and 30 on B, G and R. Each
        ' channel is clamped at 255 and alpha is left unchanged.
        If Not FULLVERSION Then
            index = -4

            For iny = 0 To lenb_pixelyimages - 1
                For inx = 0 To lenb_pixelximages - 1
                    index += 4
                    If lemask_mapEBSD(inx, iny) = 0 And inx Mod lemod = 0 Then
                        bytes(index) = Math.Min(bytes(index) + newcoul, 255)
                        bytes(index + 1) = Math.Min(bytes(index + 1) + newcoul, 255)
                        bytes(index + 2) = Math.Min(bytes(index + 2) + newcoul, 255)
                    ElseIf iny Mod 50 < 15 And inx Mod 50 < 15 Then
                        bytes(index) = Math.Min(bytes(index) + 255, 255)
                        bytes(index + 1) = Math.Min(bytes(index + 1) + 144, 255)
                        bytes(index + 2) = Math.Min(bytes(index + 2) + 30, 255)
                    End If
                Next inx
            Next iny
        End If

        ' Copie les octets array dans data.
        System.Runtime.InteropServices.Marshal.Copy(bytes, 0, iptr, bytes.Length)

        ' on debloque les data et bitmap
        monimage.UnlockBits(bmpData)
        bmpData = Nothing

        bytes = Nothing
        iptr = IntPtr.Zero

        ' limage receives the finished bitmap, the method's only image output.
        limage = monimage

        ' The progress display is closed on the last step, and also whenever n_step is 0, even
        ' with PGB False; with i_step 3 and n_step 5 it stays open for the next map.
        If (PGB And i_step = n_step) Or n_step = 0 Then
            fin_PGB()
        End If
    End Sub


    ''' <summary>
    ''' Colours array2 directly, without smoothing, using the colorbar_ANGLEAXIS settings and the
    ''' fixed range ValMin–ValMax, and leaves the bitmap in limage. Indexed points of phases other
    ''' than laphase are drawn in rescaled grey unless CB_all_phase_dirangle is checked. Progress
    ''' uses the shared I_Step_G and N_Step_G in place of parameters.
    ''' </summary>
    Public Sub plotlacarte_ANGLEAXIS(ByVal array2() As Single, ByVal suffix As String, ByVal ValMin As Single, ByVal ValMax As Single, ByVal laphase As Integer, Optional ByVal PGB As Boolean = True)
        ' nommap here is the suffix itself; pathmap is not updated by this method.
        nommap = suffix

        leMin = ValMin
        leMax = ValMax
        leMinABS = Minifromarray1D(array2)
        leMaxABS = Maxifromarray1D(array2)

        ' colorbartype is always linear here, and legendetype keeps whatever value it had before
        ' the call.
        colorbartype = "linear"

        ReDim lescouleurdelamap(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1)
        Dim ix, iy As Integer
        ' array is a local copy of array2 sized by nbpix; the loop below fills it and
        ' lesdonneesdelamap together.
        Dim array(lo_EBSD.nbpix - 1) As Single

        Dim indice As Integer
        Dim lenb_pixelx As Integer
        Dim lenb_pixely As Integer

        For indice = 0 To lo_EBSD.nbpix - 1
            ' Indice x et y dans la get_matrice de base  NbpixX * NbpixY
            iy = Int(indice / lo_EBSD.NbpixX)
            ix = Int(indice Mod lo_EBSD.NbpixX)
            array(indice) = array2(indice)
            lesdonneesdelamap(ix, iy) = array(indice)
        Next


        ' Nombre de pixel de l'image de sortie
        lenb_pixelx = lo_EBSD.NbpixX * lo_EBSD.ifois
        lenb_pixely = lo_EBSD.NbpixY * lo_EBSD.ifois

        ' Same sizing as the first method: each base point becomes an ifois × ifois block of
        ' 32-bit pixels.
        Dim drawRectangle As New Rectangle(0, 0, lenb_pixelx, lenb_pixely)
        Dim monimage As New Bitmap(lenb_pixelx, lenb_pixely, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim bmpData As System.Drawing.Imaging.BitmapData = monimage.LockBits(drawRectangle,
                            System.Drawing.Imaging.ImageLockMode.ReadWrite, monimage.PixelFormat)
        Dim iptr As IntPtr = bmpData.Scan0
        Dim bytes(bmpData.Stride * monimage.Height - 1) As Byte

        System.Runtime.InteropServices.Marshal.Copy(iptr, bytes, 0, bytes.Length)
        Dim index As Integer
        Dim ix_EBSD, iy_EBSD As Integer ' indice du pixel dans la matrice (EBSD) de base des données
        Dim idx As Integer
        Dim lacouleurF As Color

        ' index starts at -4 so the first increment of 4 puts the first pixel at byte 0.
        index = -4


        ' Colour tables are built from colorbar_ANGLEAXIS and kept in the shared fields after the
        ' call.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_ANGLEAXIS.name, colorbar_ANGLEAXIS.Reverse, colorbar_ANGLEAXIS.custom_color1, colorbar_ANGLEAXIS.custom_color2, colorbar_ANGLEAXIS.mono_color, colorbar_ANGLEAXIS.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_ANGLEAXIS.name, colorbar_ANGLEAXIS.Reverse, colorbar_ANGLEAXIS.custom_color1, colorbar_ANGLEAXIS.custom_color2, colorbar_ANGLEAXIS.mono_color, colorbar_ANGLEAXIS.progression_type).intervals
        progression_type = colorbar_ANGLEAXIS.progression_type

        If PGB Then
            debut_PGB("Plotting map " & suffix, I_Step_G, N_Step_G)
        End If


        ' Each output pixel maps back to base point (ix / ifois, iy / ifois), the same block
        ' mapping as in the first method.
        For idx = 0 To lenb_pixelx * lenb_pixely - 1
            If PGB Then
                active_PGB(idx, lenb_pixelx * lenb_pixely, I_Step_G, N_Step_G)
            End If
            iy = Int(idx / lenb_pixelx)
            ix = Int(idx Mod lenb_pixelx)
            iy_EBSD = Int(iy / lo_EBSD.ifois)
            ix_EBSD = Int(ix / lo_EBSD.ifois)


            'indice 1D de la matrice de base
            indice = iy_EBSD * lo_EBSD.NbpixX + ix_EBSD
            index += 4

            ' Phase 0 points are drawn exactly as in the first method, as clamped band contrast
            ' grey or Couleur_non_indexed.
            If lo_EBSD.Phase(ix_EBSD, iy_EBSD) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    'print BC
                    Dim bcValue As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(ix_EBSD, iy_EBSD))))
                    bytes(index) = bcValue 'B
                    bytes(index + 1) = bcValue 'G
                    bytes(index + 2) = bcValue 'R
                    bytes(index + 3) = 255

                    lescouleurdelamap(ix_EBSD, iy_EBSD) = Color.FromArgb(255, bcValue, bcValue, bcValue)
                Else
                    'print non index
                    bytes(index) = Couleur_non_indexed.B
                    bytes(index + 1) = Couleur_non_indexed.G
                    bytes(index + 2) = Couleur_non_indexed.R
                    bytes(index + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(ix_EBSD, iy_EBSD) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            ElseIf EBSD_Interface.CB_all_phase_dirangle.Checked = False AndAlso lo_EBSD.Phase(ix_EBSD, iy_EBSD) <> laphase Then 'print phase only
                ' Band contrast is rescaled from BCMin–BCMax to 0–255: with BCMin 20, BCMax 220
                ' and BC 120 the value is 127.5, which CInt rounds to 128. The points are opaque.
                ' lescouleurdelamap is not set for these points.
                Dim bcValue As Integer = Math.Min(Math.Max(CInt((lo_EBSD.BC(ix_EBSD, iy_EBSD) - lo_EBSD.BCMin) / (lo_EBSD.BCMax - lo_EBSD.BCMin) * 255), 0), 255)
                bytes(index) = bcValue 'B
                bytes(index + 1) = bcValue 'G
                bytes(index + 2) = bcValue 'R
                bytes(index + 3) = 255

            Else

                ' Points of laphase, or any indexed point when the all-phases box is checked, get
                ' the colorbar colour for their raw value, with ValMin–ValMax as the range and the
                ' colorbar's own progression type.
                lacouleurF = Map_colorbar(ValMin, ValMax, array(indice), scale_couleurs, scale_intervals, colorbar_ANGLEAXIS.progression_type)

                bytes(index) = lacouleurF.B
                bytes(index + 1) = lacouleurF.G
                bytes(index + 2) = lacouleurF.R
                bytes(index + 3) = 255

                lescouleurdelamap(ix_EBSD, iy_EBSD) = lacouleurF
            End If
        Next

        ' Same overlay as in the first method, over this map's pixel dimensions.
        If Not FULLVERSION Then
            index = -4

            For iny = 0 To lenb_pixely - 1
                For inx = 0 To lenb_pixelx - 1
                    index += 4
                    If lemask_mapEBSD(inx, iny) = 0 And inx Mod lemod = 0 Then
                        bytes(index) = Math.Min(bytes(index) + newcoul, 255)
                        bytes(index + 1) = Math.Min(bytes(index + 1) + newcoul, 255)
                        bytes(index + 2) = Math.Min(bytes(index + 2) + newcoul, 255)
                    ElseIf iny Mod 50 < 15 And inx Mod 50 < 15 Then
                        bytes(index) = Math.Min(bytes(index) + 255, 255)
                        bytes(index + 1) = Math.Min(bytes(index + 1) + 144, 255)
                        bytes(index + 2) = Math.Min(bytes(index + 2) + 30, 255)
                    End If
                Next inx
            Next iny
        End If

        ' Copie les octets array dans data.
        System.Runtime.InteropServices.Marshal.Copy(bytes, 0, iptr, bytes.Length)

        ' on debloque les data et bitmap
        monimage.UnlockBits(bmpData)
        bmpData = Nothing

        bytes = Nothing
        iptr = IntPtr.Zero

        ' limage receives the finished bitmap, replacing whatever map was there before.
        limage = monimage

        ' Here the display is closed whenever PGB is True, and also on the last shared step or
        ' when N_Step_G is 0.
        If PGB Or I_Step_G = N_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

    End Sub


End Class

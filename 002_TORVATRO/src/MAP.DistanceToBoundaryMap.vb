' Renders a distance map as a colour bitmap: a flat array of values, one per scan pixel, is copied
' into a 2D grid and optionally smoothed. Each pixel of an image enlarged by lo_EBSD.ifois is then
' coloured from its source scan pixel through the distance colour bar. Colours go into a byte
' buffer copied out of a locked bitmap. The boundary overlay and, when FULLVERSION is False, extra
' lightening are drawn into that same buffer before it is copied back and unlocked. Results are
' left in class fields rather than returned.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Math
Imports System.Drawing.Point
Imports System.Environment

Partial Public Class MAP

    ''' <summary>
    ''' Builds the distance-to-boundary map from array2, one value per scan pixel in row order,
    ''' upscaled by lo_EBSD.ifois. The result goes to limage and its path to pathmap. ValMin and
    ''' ValMax bound the color scale, and tallaza_thickness is passed to the boundary overlay.
    ''' </summary>
    Public Sub plotlacartedistancetoGB(ByVal array2() As Single, ByVal suffix As String, ByVal ValMin As Single, ByVal ValMax As Single, ByVal flagtypemap As String, ByRef jdgcolor As Drawing.Color, ByVal tallaza_thickness As Integer,
                    Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        ' The PNG name takes at most the first 8 characters of the file name without extension.
        Dim nomfinal As String = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        pathmap = nomfinal
        ' nommap takes exactly 12 characters starting just after the folder and its separator, so
        ' suffix, space and shortened file name together must reach 12 characters, otherwise
        ' Substring throws an ArgumentOutOfRangeException.
        nommap = nomfinal.Substring((DirName_TORVATRO).Length + 1, 12)


        ' leMin and leMax keep the caller's bounds. leMinABS and leMaxABS are taken from array2
        ' here, before the smoothing block can rewrite it, so they reflect the incoming values.
        leMin = ValMin
        leMax = ValMax
        leMinABS = Minifromarray1D(array2)            'Min value of the map <- here = To the value
        leMaxABS = Maxifromarray1D(array2)            'Max value of the map <- here = To the value
        colorbartype = flagtypemap


        ' Both grids are sized to the scan, not to the enlarged image, and are indexed (column,
        ' row); lesdonneesdelamap is filled in the next loop and lescouleurdelamap in the
        ' colouring loop.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        '--- Adaptation de array1 à array 2D --------------------------------------------------------------
        Dim posY As Integer, posX As Integer
        ' leval keeps an untouched copy of the input, so the first smoothing pass reads original
        ' neighbours even after array2 has been overwritten for earlier pixels. array2 must hold
        ' at least nbpix values.
        Dim leval(lo_EBSD.nbpix - 1) As Single
        For p = 0 To lo_EBSD.nbpix - 1 Step 1
            ' Index p walks rows of NbpixX pixels: with NbpixX = 100, p = 250 gives posY = 2 and
            ' posX = 50. Int floors the quotient of the / division.
            posY = Int(p / lo_EBSD.NbpixX)                             ' = position sur les lignes (méthode Matlab)
            posX = (p Mod lo_EBSD.NbpixX)                              ' = position sur les colonnes
            leval(p) = array2(p)
            lesdonneesdelamap(posX, posY) = leval(p)

        Next p

        ' nl holds the scan width and nc the height, so new_nl below is the enlarged width and
        ' new_nc the enlarged height.
        Dim nl As Integer = lo_EBSD.NbpixX
        Dim nc As Integer = lo_EBSD.NbpixY
        Dim new_array2(nl, nc) As Single
        ' With NbpixX = 100, NbpixY = 80 and ifois = 3, the bitmap is 300 by 240 pixels and every
        ' scan pixel becomes a 3 by 3 block.
        Dim new_nl = nl * lo_EBSD.ifois
        Dim new_nc = nc * lo_EBSD.ifois
        Dim Rect_new_nl_nc = New Rectangle(0, 0, new_nl, new_nc)
        Dim new_image = New Bitmap(new_nl, new_nc, PixelFormat.Format32bppArgb)

        ' The locked bits are copied into a managed array so pixels can be set by index. At 32
        ' bits per pixel each row is width times 4 bytes, so the buffer holds pixels back to back,
        ' which the running pos offset below relies on.
        Dim new_imadata = new_image.LockBits(Rect_new_nl_nc, Drawing.Imaging.ImageLockMode.ReadWrite, new_image.PixelFormat)
        Dim new_scan0 As IntPtr = new_imadata.Scan0
        Dim new_data(new_imadata.Stride * new_image.Height - 1) As Byte
        Marshal.Copy(new_scan0, new_data, 0, new_data.Length)

        Dim position_pixel As Integer
        Dim position_pixel_mini As Integer

        ' Starting at -4 lets each loop add 4 before writing, so the first pixel lands at byte 0.
        Dim pos = -4

        ' Both calls take the same colour-bar settings, so the colour list and the interval list
        ' that Map_colorbar uses together come from matching parameters.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_distance_to_GB.name, colorbar_distance_to_GB.Reverse, colorbar_distance_to_GB.custom_color1, colorbar_distance_to_GB.custom_color2, colorbar_distance_to_GB.mono_color, colorbar_distance_to_GB.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_distance_to_GB.name, colorbar_distance_to_GB.Reverse, colorbar_distance_to_GB.custom_color1, colorbar_distance_to_GB.custom_color2, colorbar_distance_to_GB.mono_color, colorbar_distance_to_GB.progression_type).intervals
        progression_type = colorbar_distance_to_GB.progression_type

        If PGB = True Then debut_PGB("Plotting map " & suffix, i_step, n_step)
        ' nb_pix_to_smooth, the number of smoothing passes, ends at 0. That makes the condition
        ' guarding the smoothing block false, so array2 reaches the colouring loop unchanged.
        Dim nb_pix_to_smooth = 2
        nb_pix_to_smooth = 0

        ' Weights of the 3 by 3 smoothing kernel: the centre cp is 4, the side neighbours (cww
        ' above, cnw left, cne right, csp below) are 1, and the diagonals (cwp, cnwp, cse, csw)
        ' are 0.5, for a full sum of 10.
        Dim cwp As Single = 0.5
        Dim cww As Single = 1
        Dim cnwp As Single = 0.5
        Dim cnw As Single = 1
        Dim cp As Single = 4
        Dim cne As Single = 1
        Dim cse As Single = 0.5
        Dim csp As Single = 1
        Dim csw As Single = 0.5
        Dim denom As Single

        ' The interface angle is converted from degrees to radians, the unit compared with ttheta
        ' below; 5 degrees gives about 0.0873. A neighbour link counts only if its ttheta lies
        ' strictly between 0 and this value.
        Dim minimumtheta_grain_bfs As Single = CSng(EBSD_Interface.NUD_minAngleGrain.Value) * PI / 180
        Dim minimumtheta_blendrefine_graintwithbestneigh As Single = 0
        ' Smoothing runs only for a pass count from 1 up to one less than the smaller scan
        ' dimension.
        If nb_pix_to_smooth > 0 And nb_pix_to_smooth < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
            ' The loop reuses nb_pix_to_smooth as its counter. The upper bound is read once on
            ' entry, so the passes still run to the original count, and the variable then holds
            ' the current pass number.
            For nb_pix_to_smooth = 1 To nb_pix_to_smooth Step 1
                ' Each pass walks the enlarged image and maps every pixel back to its scan pixel,
                ' so each scan pixel is visited ifois squared times.
                For p2 = 0 To new_nc * new_nl - 1 Step 1
                    'on va parcourir la nouvelle image, puis on lit le pixel sur l'image de départ.
                    posY = Int(p2 / new_nl)                             ' = position sur les lignes (méthode Matlab)
                    Dim posX2 = (p2 Mod new_nl)
                    posY = Int(posY / lo_EBSD.ifois)
                    posX = Int(posX2 / lo_EBSD.ifois)

                    ' Neighbour indexes in the flat array for NbpixX = 100 and scan pixel (5, 3):
                    ' centre 305, mini 205 above, plus 405 below, g 304 left, d 306 right, mi_mi_g
                    ' 204 and mi_mi_d 206 above left and right, pl_pl_g 404 and pl_pl_d 406 below
                    ' left and right.
                    position_pixel = posY * lo_EBSD.NbpixX + posX
                    position_pixel_mini = position_pixel - lo_EBSD.NbpixX
                    Dim position_pixel_plus = position_pixel + lo_EBSD.NbpixX
                    Dim position_pixel_g = position_pixel - 1
                    Dim position_pixel_d = position_pixel + 1
                    Dim position_pixel_mi_mi_d = position_pixel - lo_EBSD.NbpixX + 1
                    Dim position_pixel_mi_mi_g = position_pixel - lo_EBSD.NbpixX - 1
                    Dim position_pixel_pl_pl_d = position_pixel + lo_EBSD.NbpixX + 1
                    Dim position_pixel_pl_pl_g = position_pixel + lo_EBSD.NbpixX - 1

                    ' Pass 1 reads leval, so the repeated visits to one scan pixel all write the
                    ' same value. Later passes read array2 itself, which already holds values
                    ' written earlier in the same pass.
                    If nb_pix_to_smooth = 1 Then
                        ' Corners and edges use only the neighbours that exist, with unchanged
                        ' weights. Each corner sums to 6.5 and each edge to 8, and the division
                        ' after the branch normalises by that sum.
                        If posX = 0 And posY = 0 Then
                            array2(position_pixel) = leval(position_pixel) * cp + leval(position_pixel_d) * cne + leval(position_pixel_plus) * csp + leval(position_pixel_pl_pl_d) * csw
                            denom = cp + cne + csp + csw
                        ElseIf posX = lo_EBSD.NbpixX - 1 And posY = 0 Then
                            array2(position_pixel) = leval(position_pixel_g) * cnw + leval(position_pixel) * cp + leval(position_pixel_pl_pl_g) * cse + leval(position_pixel_plus) * csp
                            denom = cnw + cp + cse + csp
                        ElseIf posX = 0 And posY = lo_EBSD.NbpixY - 1 Then
                            array2(position_pixel) = leval(position_pixel_mini) * cww + leval(position_pixel_mi_mi_d) * cnwp + leval(position_pixel) * cp + leval(position_pixel_d) * cne
                            denom = cww + cnwp + cp + cne
                        ElseIf posX = lo_EBSD.NbpixX - 1 And posY = lo_EBSD.NbpixY - 1 Then
                            array2(position_pixel) = leval(position_pixel_mi_mi_g) * cwp + leval(position_pixel_mini) * cww + leval(position_pixel_g) * cnw + leval(position_pixel) * cp
                            denom = cwp + cww + cnw + cp
                        Else
                            If posY = 0 Then
                                array2(position_pixel) = leval(position_pixel_g) * cnw + leval(position_pixel) * cp + leval(position_pixel_d) * cne + leval(position_pixel_pl_pl_g) * cse + leval(position_pixel_plus) * csp + leval(position_pixel_pl_pl_d) * csw
                                denom = cnw + cp + cne + cse + csp + csw
                            ElseIf posY = lo_EBSD.NbpixY - 1 Then
                                array2(position_pixel) = leval(position_pixel_mi_mi_g) * cwp + leval(position_pixel_mini) * cww + leval(position_pixel_mi_mi_d) * cnwp + leval(position_pixel_g) * cnw + leval(position_pixel) * cp + leval(position_pixel_d) * cne
                                denom = cwp + cww + cnwp + cnw + cp + cne
                            ElseIf posX = lo_EBSD.NbpixX - 1 Then
                                array2(position_pixel) = leval(position_pixel_mi_mi_g) * cwp + leval(position_pixel_mini) * cww + leval(position_pixel_g) * cnw + leval(position_pixel) * cp + leval(position_pixel_pl_pl_g) * cse + leval(position_pixel_plus) * csp
                                denom = cwp + cww + cnw + cp + cse + csp
                            ElseIf posX = 0 Then
                                array2(position_pixel) = leval(position_pixel_mini) * cww + leval(position_pixel_mi_mi_d) * cnwp + leval(position_pixel) * cp + leval(position_pixel_d) * cne + leval(position_pixel_plus) * csp + leval(position_pixel_pl_pl_d) * csw
                                denom = cww + cnwp + cp + cne + csp + csw
                            Else
                                'nord-ouest
                                If (lo_EBSD.ttheta(position_pixel_mi_mi_g, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mi_mi_g, 1) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_mi_mi_g, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mi_mi_g, 0) >= minimumtheta_grain_bfs) Then
                                    ' Interior pixels drop neighbours across links that fail the
                                    ' angle test, that is, with ttheta at or below 0 or at or
                                    ' above the grain angle. Going by the indexes, ttheta(q, 0) is
                                    ' read for the step from q to its right neighbour and
                                    ' ttheta(q, 1) for the step to the one below. A side weight is
                                    ' zeroed on one failing link, but a diagonal weight such as
                                    ' this one only when both tested links fail.
                                    cwp = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel_mini, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mini, 1) >= minimumtheta_grain_bfs Then
                                    cww = 0
                                End If
                                If (lo_EBSD.ttheta(position_pixel_mini, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mini, 0) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_mi_mi_d, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mi_mi_d, 1) >= minimumtheta_grain_bfs) Then
                                    cnwp = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel_g, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_g, 0) >= minimumtheta_grain_bfs Then
                                    cnw = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel, 0) >= minimumtheta_grain_bfs Then
                                    cne = 0
                                End If
                                If (lo_EBSD.ttheta(position_pixel_g, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_g, 1) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_pl_pl_g, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_pl_pl_g, 0) >= minimumtheta_grain_bfs) Then
                                    cse = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel, 1) >= minimumtheta_grain_bfs Then
                                    csp = 0
                                End If
                                If (lo_EBSD.ttheta(position_pixel_d, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_d, 1) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_plus, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_plus, 0) >= minimumtheta_grain_bfs) Then
                                    csw = 0
                                End If
                                array2(position_pixel) = leval(position_pixel_mi_mi_g) * cwp + leval(position_pixel_mini) * cww + leval(position_pixel_mi_mi_d) * cnwp + leval(position_pixel_g) * cnw + leval(position_pixel) * cp + leval(position_pixel_d) * cne + leval(position_pixel_pl_pl_g) * cse + leval(position_pixel_plus) * csp + leval(position_pixel_pl_pl_d) * csw
                                denom = cwp + cww + cnwp + cnw + cp + cne + cse + csp + csw
                            End If
                        End If
                        ' cp is never zeroed, so denom is at least 4. With all links kept, a
                        ' centre of 2 and every neighbour at 1 give (8 + 4 + 2) / 10 = 1.4; with
                        ' only the centre kept, the value stays as it was.
                        array2(position_pixel) /= denom

                        ' The weights are restored after every pixel, since zeros set for one
                        ' interior pixel would otherwise carry over to the next.
                        cwp = 0.5
                        cww = 1
                        cnwp = 0.5
                        cnw = 1
                        cp = 4
                        cne = 1
                        cse = 0.5
                        csp = 1
                        csw = 0.5
                    Else
                        If posX = 0 And posY = 0 Then
                            array2(position_pixel) = array2(position_pixel) * cp + array2(position_pixel_d) * cne + array2(position_pixel_plus) * csp + array2(position_pixel_pl_pl_d) * csw
                            denom = cp + cne + csp + csw
                        ElseIf posX = lo_EBSD.NbpixX - 1 And posY = 0 Then
                            array2(position_pixel) = array2(position_pixel_g) * cnw + array2(position_pixel) * cp + array2(position_pixel_pl_pl_g) * cse + array2(position_pixel_plus) * csp
                            denom = cnw + cp + cse + csp
                        ElseIf posX = 0 And posY = lo_EBSD.NbpixY - 1 Then
                            array2(position_pixel) = array2(position_pixel_mini) * cww + array2(position_pixel_mi_mi_d) * cnwp + array2(position_pixel) * cp + array2(position_pixel_d) * cne
                            denom = cww + cnwp + cp + cne
                        ElseIf posX = lo_EBSD.NbpixX - 1 And posY = lo_EBSD.NbpixY - 1 Then
                            array2(position_pixel) = array2(position_pixel_mi_mi_g) * cwp + array2(position_pixel_mini) * cww + array2(position_pixel_g) * cnw + array2(position_pixel) * cp
                            denom = cwp + cww + cnw + cp
                        Else
                            If posY = 0 Then
                                array2(position_pixel) = array2(position_pixel_g) * cnw + array2(position_pixel) * cp + array2(position_pixel_d) * cne + array2(position_pixel_pl_pl_g) * cse + array2(position_pixel_plus) * csp + array2(position_pixel_pl_pl_d) * csw
                                denom = cnw + cp + cne + cse + csp + csw
                            ElseIf posY = lo_EBSD.NbpixY - 1 Then
                                array2(position_pixel) = array2(position_pixel_mi_mi_g) * cwp + array2(position_pixel_mini) * cww + array2(position_pixel_mi_mi_d) * cnwp + array2(position_pixel_g) * cnw + array2(position_pixel) * cp + array2(position_pixel_d) * cne
                                denom = cwp + cww + cnwp + cnw + cp + cne
                            ElseIf posX = lo_EBSD.NbpixX - 1 Then
                                array2(position_pixel) = array2(position_pixel_mi_mi_g) * cwp + array2(position_pixel_mini) * cww + array2(position_pixel_g) * cnw + array2(position_pixel) * cp + array2(position_pixel_pl_pl_g) * cse + array2(position_pixel_plus) * csp
                                denom = cwp + cww + cnw + cp + cse + csp
                            ElseIf posX = 0 Then
                                array2(position_pixel) = array2(position_pixel_mini) * cww + array2(position_pixel_mi_mi_d) * cnwp + array2(position_pixel) * cp + array2(position_pixel_d) * cne + array2(position_pixel_plus) * csp + array2(position_pixel_pl_pl_d) * csw
                                denom = cww + cnwp + cp + cne + csp + csw
                            Else
                                'nord-ouest
                                If (lo_EBSD.ttheta(position_pixel_mi_mi_g, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mi_mi_g, 1) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_mi_mi_g, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mi_mi_g, 0) >= minimumtheta_grain_bfs) Then
                                    cwp = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel_mini, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mini, 1) >= minimumtheta_grain_bfs Then
                                    cww = 0
                                End If
                                If (lo_EBSD.ttheta(position_pixel_mini, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mini, 0) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_mi_mi_d, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_mi_mi_d, 1) >= minimumtheta_grain_bfs) Then
                                    cnwp = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel_g, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_g, 0) >= minimumtheta_grain_bfs Then
                                    cnw = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel, 0) >= minimumtheta_grain_bfs Then
                                    cne = 0
                                End If
                                If (lo_EBSD.ttheta(position_pixel_g, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_g, 1) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_pl_pl_g, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_pl_pl_g, 0) >= minimumtheta_grain_bfs) Then
                                    cse = 0
                                End If
                                If lo_EBSD.ttheta(position_pixel, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel, 1) >= minimumtheta_grain_bfs Then
                                    csp = 0
                                End If
                                If (lo_EBSD.ttheta(position_pixel_d, 1) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_d, 1) >= minimumtheta_grain_bfs) And (lo_EBSD.ttheta(position_pixel_plus, 0) <= minimumtheta_blendrefine_graintwithbestneigh Or lo_EBSD.ttheta(position_pixel_plus, 0) >= minimumtheta_grain_bfs) Then
                                    csw = 0
                                End If
                                array2(position_pixel) = array2(position_pixel_mi_mi_g) * cwp + array2(position_pixel_mini) * cww + array2(position_pixel_mi_mi_d) * cnwp + array2(position_pixel_g) * cnw + array2(position_pixel) * cp + array2(position_pixel_d) * cne + array2(position_pixel_pl_pl_g) * cse + array2(position_pixel_plus) * csp + array2(position_pixel_pl_pl_d) * csw
                                denom = cwp + cww + cnwp + cnw + cp + cne + cse + csp + csw
                            End If
                        End If
                        array2(position_pixel) /= denom
                        cwp = 0.5
                        cww = 1
                        cnwp = 0.5
                        cnw = 1
                        cp = 4
                        cne = 1
                        cse = 0.5
                        csp = 1
                        csw = 0.5
                    End If
                Next
            Next nb_pix_to_smooth
        End If

        ' Colouring walks the enlarged image in rows of new_nl pixels, the same order as the
        ' bitmap bytes, and finds the source scan pixel by integer division by ifois. With ifois =
        ' 3, new_nl = 300 and NbpixX = 100, p = 905 is row 3, column 5, which maps to scan pixel
        ' (1, 1), index 101.
        For p = 0 To new_nc * new_nl - 1 Step 1
            If PGB Then active_PGB(p, new_nc * new_nl, i_step, n_step)
            posY = Int(p / new_nl)                             ' = position sur les lignes (méthode Matlab)
            Dim posX3 = (p Mod new_nl)
            posY = Int(posY / lo_EBSD.ifois)
            posX = Int(posX3 / lo_EBSD.ifois)
            position_pixel = posY * lo_EBSD.NbpixX + posX

            pos = pos + 4
            Dim colortempo As System.Drawing.Color
            ' The scale here is the caller's ValMin and ValMax, not leMinABS and leMaxABS, so the
            ' data extremes do not stretch the colours.
            colortempo = Map_colorbar(ValMin, ValMax, array2(position_pixel), scale_couleurs, scale_intervals, colorbar_distance_to_GB.progression_type)
            ' Format32bppArgb stores each pixel in memory as blue, green, red, alpha; an alpha of
            ' 255 makes it fully opaque.
            new_data(pos) = colortempo.B                    'B
            new_data(pos + 1) = colortempo.G                'G
            new_data(pos + 2) = colortempo.R                'R
            new_data(pos + 3) = 255                         'Transpareny

            ' Each scan cell is written ifois squared times with the same colour, so this grid
            ' stays at scan resolution.
            lescouleurdelamap(posX, posY) = colortempo
        Next
        ' The overlay draws into new_data at the enlarged size, so it must run before the buffer
        ' is copied back. The all-maps option gets no angle range. Otherwise the two interface
        ' angle bounds, the custom map button colour and tallaza_thickness are passed.
        If Map_Calculator.CB_GB_custommap.Checked Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(new_data, new_nl, new_nc, lo_EBSD.ifois)
            Else
                plotlesTALLAZA3_NEW(new_data, new_nl, new_nc, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), lo_EBSD.ifois, Map_Calculator.btn_tallaza_color_custommap.BackColor, tallaza_thickness)
            End If
        End If

        ' Pixels are lightened in place. Where lemask_mapEBSD is 0 on every lemod-th column,
        ' newcoul is added to each channel. Elsewhere, 15 by 15 squares repeating every 50 pixels
        ' get 255, 144 and 30 added to blue, green and red. Math.Min clamps each channel, so blue
        ' 200 plus 255 gives 255.
        If FULLVERSION = False Then
            pos = -4
            ' j runs over rows and i over columns, matching the row-major byte layout, so pos
            ' stays in step with (i, j).
            For j = 0 To new_nc - 1 Step 1
                For i = 0 To new_nl - 1 Step 1
                    pos = pos + 4
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        new_data(pos) = Math.Min(new_data(pos) + newcoul, 255)
                        new_data(pos + 1) = Math.Min(new_data(pos + 1) + newcoul, 255)
                        new_data(pos + 2) = Math.Min(new_data(pos + 2) + newcoul, 255)
                    ElseIf (j Mod 50 < 15) And (i Mod 50 < 15) Then
                        new_data(pos) = Math.Min(new_data(pos) + 255, 255)
                        new_data(pos + 1) = Math.Min(new_data(pos + 1) + 144, 255)
                        new_data(pos + 2) = Math.Min(new_data(pos + 2) + 30, 255)
                    End If
                Next i
            Next j
        End If


        ' Edits exist only in the managed copy until this copy back, which has to come before
        ' UnlockBits.
        Marshal.Copy(new_data, 0, new_scan0, new_data.Length)
        new_image.UnlockBits(new_imadata)
        new_imadata = Nothing
        new_data = Nothing
        new_scan0 = IntPtr.Zero

        'Toujours afficher l'image.
        limage = new_image
        ' And binds tighter than Or, and n_step = Nothing compares with 0. So the progress bar
        ' closes when PGB is True with n_step equal to i_step, or whenever n_step is 0, as with
        ' the default arguments, even if PGB is False.
        If PGB = True And n_step = i_step Or n_step = Nothing Then fin_PGB()
    End Sub

End Class

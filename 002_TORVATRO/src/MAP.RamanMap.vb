' Turns a flat, row-major array of per-cell values into a colour map bitmap, with optional
' repeated neighbour smoothing. The values are copied into a working buffer and a per-cell data
' grid, then smoothed in place for the requested number of passes. Each bitmap pixel is then
' coloured through Map_colorbar using the stops chosen by quellecolorbar. The method leaves its
' results in shared class fields (limage, lescouleurdelamap, lesdonneesdelamap, leMin/leMax,
' scale_couleurs, scale_intervals, progression_type), which other MAP code reads. A progress bar
' is opened before smoothing, advanced per pixel and closed at the end.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports PureHDF
Imports System.Math
Partial Public Class MAP
    ''' <summary>
    ''' array must hold nb_pix_X*nb_pix_Y values, row by row. iscale is the side in bitmap pixels of
    ''' one cell, and smooth is the number of smoothing passes. The image ends in limage, per-cell
    ''' colours in lescouleurdelamap and per-cell (smoothed) values in lesdonneesdelamap.
    ''' </summary>
    Sub plot_map_raman(ByVal array() As Single, ByVal nb_pix_X As Integer, ByVal nb_pix_Y As Integer, ByVal iscale As Integer, ByVal smooth As Integer, ByVal suffix As String, ByVal evol As String, ByVal quellecolorbar As String, ByVal typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef numero_carte As Integer, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        '---------------------------------------------------------------------------------------
        'Affiche le reseau dans une bitmap
        '---------------------------------------------------------------------------------------
        colorbartype = typecolorbar
        legendetype = evol
        ' leMin/leMax take the caller's range and drive the colour mapping below, while
        ' leMinABS/leMaxABS record the data's actual extremes.
        leMin = ValMin
        leMax = ValMax
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)

        ' Both grids are sized per cell, not per bitmap pixel, and are indexed (column, row).
        ReDim lescouleurdelamap(nb_pix_X - 1, nb_pix_Y - 1)
        ReDim lesdonneesdelamap(nb_pix_X - 1, nb_pix_Y - 1)

        '-----------------------------------------------------------------------------
        'Creation de la bitmap
        '-----------------------------------------------------------------------------
        Dim k As Integer
        Dim latableau(nb_pix_X, nb_pix_Y) As Single
        Dim map_CL As Color
        Dim Largeur_bitmap, Hauteur_bitmap As Integer
        ' Each cell becomes an iscale by iscale block, e.g. nb_pix_X=4 and iscale=3 give a bitmap
        ' 12 pixels wide.
        Largeur_bitmap = nb_pix_X * iscale
        Hauteur_bitmap = nb_pix_Y * iscale
        Dim Rect As New Rectangle(0, 0, Largeur_bitmap, Hauteur_bitmap)
        Dim bmp As New Bitmap(Largeur_bitmap, Hauteur_bitmap, PixelFormat.Format32bppArgb)
        ' Scan0 is only valid while the bits stay locked, so every write to it must come before
        ' UnlockBits.
        Dim bmpdata As BitmapData = bmp.LockBits(Rect, ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim Scan0 As IntPtr = bmpdata.Scan0
        ' For 32bpp the stride is exactly 4*width, so rgbValues has 4 bytes per pixel and no row
        ' padding, which the running offset pas relies on.
        Dim rgbValues(bmpdata.Stride * bmp.Height - 1) As Byte
        Marshal.Copy(Scan0, rgbValues, 0, rgbValues.Length)
        Dim h, j, l As Integer
        ' Starting at -4 lets each loop add 4 first and land on 0 for the first pixel.
        Dim pas As Integer = -4
        Dim smooth_half As Integer = 2
        Dim smoothing_array(2, 2) As Single
        ' The smooth argument replaces the default of 2 and is used as the pass count.
        smooth_half = smooth
        Dim i_passe As Integer
        Dim m, m1, m2, m3, m4, m5, m6, m7, m8, m9 As Integer
        ' MAPIMG is the working copy that smoothing overwrites and colouring reads, indexed
        ' row*nb_pix_X + column.
        Dim MAPIMG(nb_pix_X * nb_pix_Y - 1) As Single
        Dim coef1, coef2, coef3, coef4, coef5, coef6, coef7, coef8, coef9, tt As Single
        Dim la_colorbar As String

        '---------------------------------------------------------------------------------------
        'remet  les donnees dans l'image
        '---------------------------------------------------------------------------------------
        For k = 0 To nb_pix_X * nb_pix_Y - 1
            'mettre l'image a zero
            j = Int(k / nb_pix_X)
            ' Int(k / nb_pix_X) floors a floating division to get the row, and Mod gives the
            ' column, e.g. nb_pix_X=4, k=6 gives row 1, column 2.
            h = Int(k Mod nb_pix_X)
            MAPIMG(k) = 0
            ' The data grid starts with the raw values and is overwritten cell by cell if
            ' smoothing runs.
            lesdonneesdelamap(h, j) = array(k)
            MAPIMG(k) = array(k)
        Next

        '-----------------------------------------------------------------------------
        'debut du PGB
        '-----------------------------------------------------------------------------
        If PGB Then debut_PGB("Plotting map " & suffix, i_step, n_step)

        '-----------------------------------------------------------------------------
        'lissage de l'image
        '-----------------------------------------------------------------------------
        coef1 = 0.5
        coef2 = 1.0
        coef3 = 0.5
        coef4 = 1.0
        coef5 = 4
        coef6 = 1.0
        coef7 = 0.5
        coef8 = 1.0
        coef9 = 0.5

        ' The pass count must be at least 1 and below the smaller grid side. This also forces both
        ' sides to be at least 2, so the corner and edge branches never index outside the grid. A
        ' larger smooth value skips smoothing entirely and the raw values are shown.
        If (smooth_half > 0 And smooth_half < Min(nb_pix_X, nb_pix_Y)) Then

            For i_passe = 1 To smooth_half
                ' This walks grid cells, so each cell is visited once per pass.
                For k = 0 To nb_pix_X * nb_pix_Y - 1
                    ' Multiplying by iscale and dividing back leaves l as the row and m as the
                    ' column, so m2 equals k.
                    j = Int(k / nb_pix_X) * iscale
                    h = Int(k Mod nb_pix_X) * iscale
                    l = Int(j / iscale)
                    m = Int(h / iscale)
                    m2 = l * nb_pix_X + m
                    ' Neighbour indices: m1 above, m3 below, m4 left, m5 right, m6 upper right, m7
                    ' upper left, m8 lower right, m9 lower left. Each branch below uses only those
                    ' that exist for its position.
                    m1 = m2 - nb_pix_X
                    m3 = m2 + nb_pix_X
                    m4 = m2 - 1
                    m5 = m2 + 1
                    m6 = m2 - nb_pix_X + 1
                    m7 = m2 - nb_pix_X - 1
                    m8 = m2 + nb_pix_X + 1
                    m9 = m2 + nb_pix_X - 1
                    ' The first pass reads the untouched input array, so its result does not
                    ' depend on the order cells are visited.
                    If i_passe = 1 Then
                        If m = 0 And l = 0 Then 'pixel coin en haut a gauche
                            ' Corner weights total 6.5, e.g. a corner value 13 with zero
                            ' neighbours becomes 4*13/6.5 = 8.
                            MAPIMG(m2) = coef5 * array(m2) + coef6 * array(m5) + coef8 * array(m3) + coef9 * array(m8)
                            tt = coef5 + coef6 + coef8 + coef9
                        ElseIf m = nb_pix_X - 1 And l = 0 Then 'pixel coin en haut a droite
                            ' Top right corner uses left, lower-left and lower neighbours,
                            ' mirroring the top left case.
                            MAPIMG(m2) = coef4 * array(m4) + coef5 * array(m2) + coef7 * array(m9) + coef8 * array(m3)
                            tt = coef4 + coef5 + coef7 + coef8
                        ElseIf m = 0 And l = nb_pix_Y - 1 Then 'pixel coin en bas a gauche
                            MAPIMG(m2) = coef2 * array(m1) + coef3 * array(m6) + coef5 * array(m2) + coef6 * array(m5)
                            tt = coef2 + coef3 + coef5 + coef6
                        ElseIf m = nb_pix_X - 1 And l = nb_pix_Y - 1 Then 'pixel coin en bas a droite
                            MAPIMG(m2) = coef1 * array(m7) + coef2 * array(m1) + coef4 * array(m4) + coef5 * array(m2)
                            tt = coef1 + coef2 + coef4 + coef5
                        Else
                            If l = 0 Then 'pixel du haut
                                MAPIMG(m2) = coef4 * array(m4) + coef5 * array(m2) + coef6 * array(m5) + coef7 * array(m9) + coef8 * array(m3) + coef9 * array(m8)
                                ' Edge cells drop the three missing neighbours, so the weights
                                ' total 8.
                                tt = coef4 + coef5 + coef6 + coef7 + coef8 + coef9
                            ElseIf l = nb_pix_Y - 1 Then 'pixel du bas
                                MAPIMG(m2) = coef1 * array(m7) + coef2 * array(m1) + coef3 * array(m6) + coef4 * array(m4) + coef5 * array(m2) + coef6 * array(m5)
                                tt = coef1 + coef2 + coef3 + coef4 + coef5 + coef6
                            ElseIf m = nb_pix_X - 1 Then 'pixel de droite
                                MAPIMG(m2) = coef1 * array(m7) + coef2 * array(m1) + coef4 * array(m4) + coef5 * array(m2) + coef7 * array(m9) + coef8 * array(m3)
                                tt = coef1 + coef2 + coef4 + coef5 + coef7 + coef8
                            ElseIf m = 0 Then 'pixel de gauche
                                MAPIMG(m2) = coef2 * array(m1) + coef3 * array(m6) + coef5 * array(m2) + coef6 * array(m5) + coef8 * array(m3) + coef9 * array(m8)
                                tt = coef2 + coef3 + coef5 + coef6 + coef8 + coef9
                            Else 'pixel du centre
                                MAPIMG(m2) = coef1 * array(m7) + coef2 * array(m1) + coef3 * array(m6) + coef4 * array(m4) + coef5 * array(m2) + coef6 * array(m5) + coef7 * array(m9) + coef8 * array(m3) + coef9 * array(m8)
                                ' Interior weights total 10, e.g. a value 10 surrounded by zeros
                                ' becomes 4*10/10 = 4.
                                tt = coef1 + coef2 + coef3 + coef4 + coef5 + coef6 + coef7 + coef8 + coef9
                            End If
                            ' Non-corner cells are divided and stored here and then skip the division
                            ' and store at the end of the loop.
                            MAPIMG(m2) = MAPIMG(m2) / tt
                            ' Keeps the (column, row) data grid in step with MAPIMG so later
                            ' readers of lesdonneesdelamap see the smoothed value.
                            lesdonneesdelamap(m, l) = MAPIMG(m2)
                            coef1 = 0.5
                            coef2 = 1.0
                            coef3 = 0.5
                            coef4 = 1.0
                            coef5 = 4
                            coef6 = 1.0
                            coef7 = 0.5
                            coef8 = 1.0
                            coef9 = 0.5
                            Continue For
                        End If
                    Else
                        ' From the second pass on, MAPIMG is read and written in place. A cell
                        ' therefore sees neighbours that were already updated in the same pass.
                        If m = 0 And l = 0 Then 'pixel coin en haut a gauche
                            ' Same weights as the first pass, but the inputs come from MAPIMG.
                            MAPIMG(m2) = coef5 * MAPIMG(m2) + coef6 * MAPIMG(m5) + coef8 * MAPIMG(m3) + coef9 * MAPIMG(m8)
                            tt = coef5 + coef6 + coef8 + coef9
                        ElseIf m = nb_pix_X - 1 And l = 0 Then 'pixel coin en haut a droite
                            MAPIMG(m2) = coef4 * MAPIMG(m4) + coef5 * MAPIMG(m2) + coef7 * MAPIMG(m9) + coef8 * MAPIMG(m3)
                            tt = coef4 + coef5 + coef7 + coef8
                        ElseIf m = 0 And l = nb_pix_Y - 1 Then 'pixel coin en bas a gauche
                            MAPIMG(m2) = coef2 * MAPIMG(m1) + coef3 * MAPIMG(m6) + coef5 * MAPIMG(m2) + coef6 * MAPIMG(m5)
                            tt = coef2 + coef3 + coef5 + coef6
                        ElseIf m = nb_pix_X - 1 And l = nb_pix_Y - 1 Then 'pixel coin en bas a droite
                            MAPIMG(m2) = coef1 * MAPIMG(m7) + coef2 * MAPIMG(m1) + coef4 * MAPIMG(m4) + coef5 * MAPIMG(m2)
                            tt = coef1 + coef2 + coef4 + coef5
                        ElseIf l = 0 Then 'pixel du haut
                            MAPIMG(m2) = coef4 * MAPIMG(m4) + coef5 * MAPIMG(m2) + coef6 * MAPIMG(m5) + coef7 * MAPIMG(m9) + coef8 * MAPIMG(m3) + coef9 * MAPIMG(m8)
                            tt = coef4 + coef5 + coef6 + coef7 + coef8 + coef9
                        ElseIf l = nb_pix_Y - 1 Then 'pixel du bas
                            MAPIMG(m2) = coef1 * MAPIMG(m7) + coef2 * MAPIMG(m1) + coef3 * MAPIMG(m6) + coef4 * MAPIMG(m4) + coef5 * MAPIMG(m2) + coef6 * MAPIMG(m5)
                            tt = coef1 + coef2 + coef3 + coef4 + coef5 + coef6
                        ElseIf m = nb_pix_X - 1 Then 'pixel de droite
                            MAPIMG(m2) = coef1 * MAPIMG(m7) + coef2 * MAPIMG(m1) + coef4 * MAPIMG(m4) + coef5 * MAPIMG(m2) + coef7 * MAPIMG(m9) + coef8 * MAPIMG(m3)
                            tt = coef1 + coef2 + coef4 + coef5 + coef7 + coef8
                        ElseIf m = 0 Then 'pixel de gauche
                            MAPIMG(m2) = coef2 * MAPIMG(m1) + coef3 * MAPIMG(m6) + coef5 * MAPIMG(m2) + coef6 * MAPIMG(m5) + coef8 * MAPIMG(m3) + coef9 * MAPIMG(m8)
                            tt = coef2 + coef3 + coef5 + coef6 + coef8 + coef9
                        Else 'pixel du centre
                            MAPIMG(m2) = coef1 * MAPIMG(m7) + coef2 * MAPIMG(m1) + coef3 * MAPIMG(m6) + coef4 * MAPIMG(m4) + coef5 * MAPIMG(m2) + coef6 * MAPIMG(m5) + coef7 * MAPIMG(m9) + coef8 * MAPIMG(m3) + coef9 * MAPIMG(m8)
                            tt = coef1 + coef2 + coef3 + coef4 + coef5 + coef6 + coef7 + coef8 + coef9
                        End If
                    End If
                    ' Dividing by the weight total keeps a uniform field unchanged, e.g. nine
                    ' cells of 5 give 50/10 = 5.
                    MAPIMG(m2) = MAPIMG(m2) / tt
                    ' m2 is rebuilt into row and column to store the result at (column, row) in
                    ' the data grid.
                    l = Int(m2 / nb_pix_X)
                    h = Int(m2 Mod nb_pix_X)
                    lesdonneesdelamap(h, l) = MAPIMG(m2)
                    coef1 = 0.5
                    coef2 = 1.0
                    coef3 = 0.5
                    coef4 = 1.0
                    coef5 = 4
                    coef6 = 1.0
                    coef7 = 0.5
                    coef8 = 1.0
                    coef9 = 0.5
                Next
            Next

        End If

        Minifromarray1D(MAPIMG)

        '-----------------------------------------------------------------------------
        'Affichage de la map
        '-----------------------------------------------------------------------------
        la_colorbar = ""
        ' Chooses the colour stops scale_couleurs/scale_intervals that Map_colorbar interpolates
        ' over. Any other value leaves both arrays as an earlier call set them, with la_colorbar
        ' left empty.
        Select Case quellecolorbar
            Case "Max_each_profile"
                With colorbar_Max_each_profile
                    If (leMin < 0) Or (evol = "logposneg") Then
                        ' The colorbar settings are expanded by Get_Colorbars_Structure with
                        ' arguments 300 and 100, and its colours and intervals become the stops.
                        scale_couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                        scale_intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
                        ' progression_type is kept in a shared field and in la_colorbar, which
                        ' becomes the scale mode when evol is empty.
                        progression_type = .progression_type
                        la_colorbar = .progression_type
                    Else
                        scale_couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                        scale_intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
                        progression_type = .progression_type
                        la_colorbar = .progression_type
                    End If
                End With
            Case "Max_Single_Peak"
                With colorbar_Max_Single_Peak
                    If (leMin < 0) Or (evol = "logposneg") Then
                        scale_couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                        scale_intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
                        progression_type = .progression_type
                        la_colorbar = .progression_type
                    Else
                        scale_couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                        scale_intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
                        progression_type = .progression_type
                        la_colorbar = .progression_type
                    End If
                End With
            Case "One_Color"
                ' Two stops: opaque black at 0 and the fit colour of the current peak at 1.
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)
                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                scale_couleurs(1) = lo_RAMA.Fit_Color(lo_RAMA.Fit_Pic_Courant)
                scale_intervals(0) = 0
                scale_intervals(1) = 1
            Case "Cluster"
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)
                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                ' numero_carte picks the cluster colour, so it must be a valid index into
                ' labels_clusters_couleurs.
                scale_couleurs(1) = labels_clusters_couleurs(numero_carte)
                scale_intervals(0) = 0
                scale_intervals(1) = 1
            Case "Clusters"
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)
                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                scale_couleurs(1) = labels_clusters_couleurs(numero_carte)
                scale_intervals(0) = 0
                scale_intervals(1) = 1

        End Select
        ' legendetype was already set from the original evol, so it keeps an empty value even when
        ' evol is replaced here.
        If evol = "" Then evol = la_colorbar
        pas = -4
        ' Walks every bitmap pixel and maps it back to its cell, e.g. width 12, iscale 3, nb_pix_X
        ' 4: k=40 gives pixel row 3, column 4, cell row 1, column 1, m2=5.
        For k = 0 To Largeur_bitmap * Hauteur_bitmap - 1
            ' Progress is reported per bitmap pixel, so the total is
            ' Largeur_bitmap*Hauteur_bitmap.
            If PGB Then active_PGB(k, Largeur_bitmap * Hauteur_bitmap, i_step, n_step)
            j = Int(k / Largeur_bitmap)
            h = Int(k Mod Largeur_bitmap)
            l = Int(j / iscale)
            m = Int(h / iscale)
            m2 = l * nb_pix_X + m
            ' With 4 bytes per pixel and no padding, pas equals 4*k.
            pas += 4
            If quellecolorbar = "Clusters" Then
                ' Colour comes from the caller's range leMin/leMax, not from the data extremes,
                ' and from the smoothed value in MAPIMG.
                map_CL = Map_colorbar(leMin, leMax, MAPIMG(m2), scale_couleurs, scale_intervals, evol)
            Else
                map_CL = Map_colorbar(leMin, leMax, MAPIMG(m2), scale_couleurs, scale_intervals, evol)
            End If
            ' The 32bpp ARGB layout stores bytes as blue, green, red, alpha, and alpha 255 makes
            ' every pixel opaque.
            rgbValues(pas) = map_CL.B
            rgbValues(pas + 1) = map_CL.G
            rgbValues(pas + 2) = map_CL.R
            rgbValues(pas + 3) = 255
            ' Each cell is written iscale*iscale times with the same colour.
            lescouleurdelamap(m, l) = map_CL
        Next

        'ajout du quadrillage
        If FULLVERSION = False Then
            Dim a, b As Integer
            pas = -4
            ' pas restarts and walks rows then columns, matching the buffer layout used above.
            For a = 0 To Hauteur_bitmap - 1
                For b = 0 To Largeur_bitmap - 1
                    pas += 4
                    ' lemask_mapEBSD is indexed (column, row) in bitmap pixels, so it must cover
                    ' at least Largeur_bitmap by Hauteur_bitmap. Columns that are multiples of
                    ' lemod and masked 0 are brightened by newcoul per channel, capped at 255.
                    If lemask_mapEBSD(b, a) = 0 And b Mod lemod = 0 Then
                        rgbValues(pas) = Min(rgbValues(pas) + newcoul, 255)
                        rgbValues(pas + 1) = Min(rgbValues(pas + 1) + newcoul, 255)
                        rgbValues(pas + 2) = Min(rgbValues(pas + 2) + newcoul, 255)
                    ElseIf a Mod 50 < 15 And b Mod 50 < 15 Then
                        rgbValues(pas) = Min(rgbValues(pas) + 255, 255)
                        rgbValues(pas + 1) = Min(rgbValues(pas + 1) + 144, 255)
                        rgbValues(pas + 2) = Min(rgbValues(pas + 2) + 30, 255)
                    End If
                Next
            Next
        End If

        ' Copying back must happen before UnlockBits, while Scan0 still points at the locked
        ' pixels.
        Marshal.Copy(rgbValues, 0, Scan0, rgbValues.Length)
        bmp.UnlockBits(bmpdata)
        bmpdata = Nothing
        rgbValues = Nothing
        Scan0 = Nothing

        ' limage holds the finished map.
        limage = bmp

        '-----------------------------------------------------------------------------
        'fin du PGB
        '-----------------------------------------------------------------------------
        If PGB And i_step = n_step Or n_step = 0 Then fin_PGB()

    End Sub
End Class

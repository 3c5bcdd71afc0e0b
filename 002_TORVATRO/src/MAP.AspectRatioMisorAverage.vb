' Renders per-grain values as a colour map of the EBSD scan and stores the result in Me.limage, a
' bitmap enlarged by an integer factor. Each method first builds one colour per grain from a
' colour-bar scale. It then walks every output pixel, maps it back to a scan pixel, and writes
' 32-bit BGRA bytes into a managed copy of the locked bitmap buffer. Grain boundaries are then
' drawn over those bytes, an extra pattern is added when FULLVERSION is false, and the bytes are
' copied back before unlocking. Both methods also fill lesdonneesdelamap and lescouleurdelamap at
' native scan resolution, indexed (column, row).
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP

    ''' <summary>
    ''' Colours each grain by its value in larray, which is read by grain number: grain n uses
    ''' larray(n), and slot 0 is only seen by the min/max scan. le_min and le_max set the colour-bar
    ''' range, and ifois is the enlargement factor per scan pixel.
    ''' </summary>
    Sub faitunemap_aspectratio(larray() As Single, le_min As Single, le_max As Single, ifois As Integer, colorbarname As String, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0) 'ifois multiplie la taille de la carto
        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO, then one separator character and at least 10 more
        ' characters. Otherwise Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = colorbarname
        leMin = le_min : leMax = le_max
        ' The display range comes from the caller, but the ABS range is taken from the whole
        ' array, larray(0) included.
        leMinABS = Minifromarray1D(larray) : leMaxABS = Maxifromarray1D(larray)
        ' The same colour-bar structure is built twice with identical arguments: once for its
        ' colours and once for its interval bounds.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_aspect_ratio.name, colorbar_aspect_ratio.Reverse, colorbar_aspect_ratio.custom_color1, colorbar_aspect_ratio.custom_color2, colorbar_aspect_ratio.mono_color, colorbar_aspect_ratio.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_aspect_ratio.name, colorbar_aspect_ratio.Reverse, colorbar_aspect_ratio.custom_color1, colorbar_aspect_ratio.custom_color2, colorbar_aspect_ratio.mono_color, colorbar_aspect_ratio.progression_type).intervals
        progression_type = colorbar_aspect_ratio.progression_type

        Dim lalongueur As Integer
        Dim lalargeur As Integer
        Dim lesdonnees(,) As Single
        ' These per-pixel arrays stay at native resolution even though the bitmap is ifois times
        ' larger, so each cell is rewritten ifois squared times with the same value.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)


        'faire une carte image
        lalongueur = lo_EBSD.NbpixX
        lalargeur = lo_EBSD.NbpixY
        ReDim lesdonnees(lalongueur, lalargeur)
        Dim lalongueur2 As Integer
        Dim lalargeur2 As Integer

        ' For example, a 200 x 150 scan with ifois = 3 gives a 600 x 450 bitmap.
        lalongueur2 = lalongueur * ifois
        lalargeur2 = lalargeur * ifois

        Dim Rect As New Rectangle(0, 0, lalongueur2, lalargeur2)

        Dim lecolor As Color


        Dim limage As New Bitmap(lalongueur2, lalargeur2, Imaging.PixelFormat.Format32bppArgb)


        'DIRECT BITMAP MANIPULATION ROUTINE
        Dim bmpd As BitmapData


        ' With Format32bppArgb each pixel takes 4 bytes in memory order B, G, R, A, and the stride
        ' is exactly width * 4, so the buffer has no row padding.
        bmpd = limage.LockBits(Rect, ImageLockMode.ReadWrite, limage.PixelFormat)


        Dim Scan0 As IntPtr = bmpd.Scan0


        Dim Bytes((bmpd.Stride * limage.Height) - 1) As Byte


        ' All drawing happens on this managed copy, and nothing reaches the bitmap until the copy
        ' back at the end.
        Marshal.Copy(Scan0, Bytes, 0, Bytes.Length)


        Dim i, j, k As Integer


        Dim losdevx As Single


        ' The offset starts at -4 and moves forward 4 before each pixel, so the first pixel lands
        ' at byte 0. The row-major walk below matches the buffer order because there is no
        ' padding.
        Dim ifoisx As Integer = -4 'car byte
        Dim lescouleurs_randoms(nbgrain - 1) As Color
        Dim rnd As Random = New Random()
        Dim ifoisy As Integer
        ' Grain colours are computed once per grain, not once per pixel. Grain n (1-based) is
        ' stored at index n - 1, so larray must hold at least nbgrain + 1 entries.
        For i = 0 To nbgrain - 1
            lescouleurs_randoms(i) = Map_colorbar(leMin, leMax, larray(i + 1), scale_couleurs, scale_intervals, colorbar_aspect_ratio.progression_type)
        Next

        ' The progress bar is advanced for every output pixel below, not once per row.
        If PGB = True Then debut_PGB("Plotting Grains Size Map", i_step, N_step)
        For I = 0 To (lalargeur2 * lalongueur2) - 1 Step 1
            If PGB = True Then active_PGB(I, lalargeur2 * lalongueur2, i_step, N_step)

            j = Int(I / lalongueur2)
            Dim icol As Integer = Int(I Mod lalongueur2)

            k = Int(j / ifois)
            j = Int(icol / ifois)


            ' Pixels with no positive grain number store 0 as their value.
            If igrain(j, k) > 0 Then
                lesdonneesdelamap(j, k) = larray(igrain(j, k))
            Else
                lesdonneesdelamap(j, k) = 0.0
                'pour les inclusions
            End If


            ifoisx += 4 'car pixelformat.format32bppargb
            ifoisy = -1
            ' Phase 0 marks a non-indexed pixel, drawn either as band-contrast grey or as the
            ' fixed non-indexed colour.
            If lo_EBSD.Phase(j, k) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    ' BC is clamped to 0..255 before it is written as a byte.
                    Dim BC As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(j, k))))
                    Bytes(ifoisx) = BC
                    Bytes(ifoisx + 1) = BC
                    Bytes(ifoisx + 2) = BC
                    Bytes(ifoisx + 3) = 255
                    lescouleurdelamap(j, k) = Color.FromArgb(CInt(255), CInt(BC), CInt(BC), CInt(BC))
                Else
                    Bytes(ifoisx) = Couleur_non_indexed.B
                    Bytes(ifoisx + 1) = Couleur_non_indexed.G
                    Bytes(ifoisx + 2) = Couleur_non_indexed.R
                    Bytes(ifoisx + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(j, k) = Color.FromArgb(CInt(Couleur_non_indexed.A), CInt(Couleur_non_indexed.R), CInt(Couleur_non_indexed.G), CInt(Couleur_non_indexed.B))
                End If
            Else
                'Si on veut montrer les grains
                If EBSD_Interface.CB_show_phase_grain.Checked = True Then
                    ' These tests run in priority order. This phase colour wins over the
                    ' grain-size phase colour, which wins over the single-phase filter. Each match
                    ' skips the blend.
                    Dim lacouleursparticulieredelaphasedesgrains As Color = EBSD_Interface.btn_show_phase_grain.BackColor
                    ' The phase is compared with the control value converted to Single, so only an
                    ' exact match takes this colour.
                    If lo_EBSD.Phase(j, k) = CSng(EBSD_Interface.NUD_show_phase_grain.Value) Then
                        Bytes(ifoisx) = lacouleursparticulieredelaphasedesgrains.B
                        Bytes(ifoisx + 1) = lacouleursparticulieredelaphasedesgrains.G
                        Bytes(ifoisx + 2) = lacouleursparticulieredelaphasedesgrains.R
                        Bytes(ifoisx + 3) = 255
                        lescouleurdelamap(j, k) = Color.FromArgb(255, lacouleursparticulieredelaphasedesgrains.R, lacouleursparticulieredelaphasedesgrains.G, lacouleursparticulieredelaphasedesgrains.B)
                        Continue For 'pas besoin de continuer à tester car déjà traité
                    End If
                End If
                If EBSD_Interface.CB_show_phase_grainsize.Checked = True Then
                    'Si on veut montrer les grains
                    Dim lacouleursparticulieredelaphaseavecgrainsize As Color = EBSD_Interface.btn_phase_color_grainsize.BackColor
                    If lo_EBSD.Phase(j, k) = CSng(EBSD_Interface.NUD_phase_color_grainsize.Value) Then
                        Bytes(ifoisx) = lacouleursparticulieredelaphaseavecgrainsize.B
                        Bytes(ifoisx + 1) = lacouleursparticulieredelaphaseavecgrainsize.G
                        Bytes(ifoisx + 2) = lacouleursparticulieredelaphaseavecgrainsize.R
                        Bytes(ifoisx + 3) = 255
                        lescouleurdelamap(j, k) = Color.FromArgb(255, lacouleursparticulieredelaphaseavecgrainsize.R, lacouleursparticulieredelaphaseavecgrainsize.G, lacouleursparticulieredelaphaseavecgrainsize.B)
                        Continue For 'pas besoin de continuer à tester car déjà traité
                    End If
                End If
                ' When a phase filter above 0 is set, pixels of other phases show raw BC grey.
                ' They skip the lescouleurdelamap update, so those cells keep whatever they
                ' already held.
                If EBSD_Interface.NUD_phase_grains.Value > 0 Then
                    'grainsize seuls 
                    If lo_EBSD.Phase(j, k) <> CSng(EBSD_Interface.NUD_phase_grains.Value) Then
                        Bytes(ifoisx) = lo_EBSD.BC(j, k)
                        Bytes(ifoisx + 1) = lo_EBSD.BC(j, k)
                        Bytes(ifoisx + 2) = lo_EBSD.BC(j, k)
                        Bytes(ifoisx + 3) = 255
                        Continue For 'pas besoin de continuer à tester car déjà traité
                    End If
                End If
                ' The grain colour is blended over BC + 1 using the colour's alpha. For example, R
                ' = 200, A = 128 and BC = 100 give o ≈ 0.502 and 200 * 0.502 + 101 * 0.498 ≈
                ' 150.7, which is written as 151. The written alpha is always 255.
                If igrain(j, k) > 0 Then
                    Dim r1, g1, b1, o1, r, g, b, o As Single
                    o1 = lo_EBSD.BC(j, k) + 1
                    g1 = lescouleurs_randoms(igrain(j, k) - 1).G
                    r1 = lescouleurs_randoms(igrain(j, k) - 1).R
                    b1 = lescouleurs_randoms(igrain(j, k) - 1).B
                    o = lescouleurs_randoms(igrain(j, k) - 1).A / 255
                    Dim b_calc = CInt(b1 * o + o1 * (1 - o))
                    Dim g_calc = CInt(g1 * o + o1 * (1 - o))
                    Dim r_calc = CInt(r1 * o + o1 * (1 - o))
                    ' A channel can reach 256 when BC is 255 and the colour is not opaque. Such a
                    ' channel is written as 255.
                    If b_calc > 255 Then
                        Bytes(ifoisx) = 255 'bleu
                    Else
                        Bytes(ifoisx) = CInt(b_calc) 'bleu
                    End If
                    If g_calc > 255 Then
                        Bytes(ifoisx + 1) = 255 'vert
                    Else
                        Bytes(ifoisx + 1) = CInt(g_calc) 'vert
                    End If
                    If r_calc > 255 Then
                        Bytes(ifoisx + 2) = 255 'rouge
                    Else
                        Bytes(ifoisx + 2) = CInt(r_calc) 'rouge
                    End If
                    Bytes(ifoisx + 3) = 255
                Else
                    ' An indexed pixel with no positive grain number is drawn opaque black.
                    Bytes(ifoisx) = 0 '0
                    Bytes(ifoisx + 1) = 0 '0
                    Bytes(ifoisx + 2) = 0 '0
                    Bytes(ifoisx + 3) = 255
                End If
                ' The stored colour is read back from the bytes just written, so it matches the
                ' bitmap after clamping.
                lescouleurdelamap(j, k) = Color.FromArgb(CInt(Bytes(ifoisx + 3)), CInt(Bytes(ifoisx + 2)), CInt(Bytes(ifoisx + 1)), CInt(Bytes(ifoisx)))
            End If

        Next
        ' Boundaries are drawn after the fill so they overwrite the grain colours. The custom
        ' all-maps routine takes precedence; otherwise the boundary colour is either the one set
        ' for grain size or black.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked = True Then
            plotlesTALLAZA_allmap(Bytes, lalongueur2, lalargeur2, ifois)
        Else
            If EBSD_Interface.CB_GB_GRAINSIZE.Checked Then
                plotlesTALLAZA3_NEW(Bytes, lalongueur2, lalargeur2, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor, EBSD_Interface.NUD_sizebound.Value)
            Else
                plotlesTALLAZA3_NEW(Bytes, lalongueur2, lalargeur2, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, Color.FromArgb(255, 0, 0, 0), EBSD_Interface.NUD_sizebound.Value)
            End If
        End If
        Dim ifoisy1 As Integer = -4 'car byte

        ' When FULLVERSION is false, a second pass adds a pattern by walking the same buffer in
        ' row-major order.
        If Not FULLVERSION Then

            For j = 0 To lalargeur2 - 1
                For i = 0 To lalongueur2 - 1
                    ifoisy1 += 4 'car pixelformat.format32bppargb
                    ' Pixels where the mask is 0 and the column is a multiple of lemod get newcoul
                    ' added to B, G and R, each capped at 255. Other pixels inside 15 x 15 squares
                    ' that repeat every 50 pixels get 255, 144 and 30 added to B, G and R, also
                    ' capped.
                    If lemask_mapEBSD(i, j) = 0 And (i Mod lemod) = 0 Then
                        'lines every lemod pixels at bondaries
                        Bytes(ifoisy1) = Math.Min(Bytes(ifoisy1) + newcoul, 255)
                        Bytes(ifoisy1 + 1) = Math.Min(Bytes(ifoisy1 + 1) + newcoul, 255)
                        Bytes(ifoisy1 + 2) = Math.Min(Bytes(ifoisy1 + 2) + newcoul, 255)
                    ElseIf j Mod 50 < 15 And i Mod 50 < 15 Then
                        Bytes(ifoisy1) = Math.Min(Bytes(ifoisy1) + 255, 255)
                        Bytes(ifoisy1 + 1) = Math.Min(Bytes(ifoisy1 + 1) + 144, 255)
                        Bytes(ifoisy1 + 2) = Math.Min(Bytes(ifoisy1 + 2) + 30, 255)
                    End If
                Next
            Next
        End If


        ' And binds tighter than Or, so this reads (PGB And i_step = N_step) Or N_step = 0.
        ' fin_PGB therefore runs whenever N_step is 0, even with PGB False.
        If PGB = True And i_step = N_step Or N_step = 0 Then fin_PGB()

        ' The copy back must come before UnlockBits, because Scan0 is valid only while the bits
        ' are locked. An exception here is swallowed, and Me.limage keeps its previous image.
        Try
            Marshal.Copy(Bytes, 0, Scan0, Bytes.Length)

            limage.UnlockBits(bmpd)
            bmpd = Nothing
            Bytes = Nothing
            Scan0 = IntPtr.Zero

            'fin couleur
            Me.limage = limage
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pipeline as faitunemap_aspectratio, but the values are per-grain entries of avdesograv
    ''' in radians, shown in degrees. The range comes from the data rather than from the caller.
    ''' </summary>
    Public Sub faitunemapgravAV(ifois As Integer, colorbarcode As String, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)  'ifois multiplie la taille de la carto
        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' This first min/max includes avdesograv(0), and the minimum is recomputed below without
        ' it.
        leMin = Minifromarray1D(avdesograv) * 180 / Math.PI : leMax = Maxifromarray1D(avdesograv) * 180 / Math.PI
        leMinABS = Minifromarray1D(avdesograv) * 180 / Math.PI : leMaxABS = Maxifromarray1D(avdesograv) * 180 / Math.PI
        colorbartype = colorbarcode
        Dim lalongueur As Integer
        Dim lalargeur As Integer
        Dim lesdonnees(,) As Single
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)


        'faire une carte image
        lalongueur = lo_EBSD.NbpixX
        lalargeur = lo_EBSD.NbpixY
        ReDim lesdonnees(lalongueur, lalargeur)
        Dim lalongueur2 As Integer
        Dim lalargeur2 As Integer

        lalongueur2 = lalongueur * ifois
        lalargeur2 = lalargeur * ifois

        Dim Rect As New Rectangle(0, 0, lalongueur2, lalargeur2)


        Dim lecolor As Color


        Dim limage As New Bitmap(lalongueur2, lalargeur2, Imaging.PixelFormat.Format32bppArgb)


        'DIRECT BITMAP MANIPULATION ROUTINE
        Dim bmpd As BitmapData


        bmpd = limage.LockBits(Rect, ImageLockMode.ReadWrite, limage.PixelFormat)


        Dim Scan0 As IntPtr = bmpd.Scan0


        Dim Bytes((bmpd.Stride * limage.Height) - 1) As Byte


        Marshal.Copy(Scan0, Bytes, 0, Bytes.Length)


        Dim i, j, k As Integer


        Dim losdevx As Single
        Dim ifoisx As Integer = -4 'car byte

        Dim lescouleurs_randoms(nbgrain - 1) As Color
        Dim rnd As Random = New Random()

        Dim ifoisy As Integer
        Dim avdesograv0 = avdesograv(0)
        ' For example, with {0, 0.1, 0.2} radians, slot 0 becomes 0.2, so leMin is 0.1 rad ≈ 5.73°
        ' instead of 0°. leMax and the ABS values still include slot 0.
        avdesograv(0) = Maxifromarray1D(avdesograv)
        ' Slot 0 holds the maximum only while the minimum is taken, then it is restored.
        leMin = Minifromarray1D(avdesograv) * 180 / Math.PI
        avdesograv(0) = avdesograv0
        ' The colour scale comes from the colorbar_desoint settings rather than the aspect-ratio
        ' ones.
        scale_couleurs = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_desoint.name, ModulepublicDeclarations.colorbar_desoint.Reverse, ModulepublicDeclarations.colorbar_desoint.custom_color1, ModulepublicDeclarations.colorbar_desoint.custom_color2, ModulepublicDeclarations.colorbar_desoint.mono_color, ModulepublicDeclarations.colorbar_desoint.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_desoint.name, ModulepublicDeclarations.colorbar_desoint.Reverse, ModulepublicDeclarations.colorbar_desoint.custom_color1, ModulepublicDeclarations.colorbar_desoint.custom_color2, ModulepublicDeclarations.colorbar_desoint.mono_color, ModulepublicDeclarations.colorbar_desoint.progression_type).intervals
        progression_type = ModulepublicDeclarations.colorbar_desoint.progression_type
        ' Grain n is coloured from avdesograv(n) converted to degrees, so the conversion matches
        ' leMin and leMax.
        For i = 0 To nbgrain - 1
            lescouleurs_randoms(i) = Map_colorbar(leMin, leMax, CSng(avdesograv(i + 1) * 180 / Math.PI), scale_couleurs, scale_intervals, ModulepublicDeclarations.colorbar_desoint.progression_type)
        Next
        If PGB = True Then debut_PGB("Plotting Map " & nommap, i_step, n_step)
        For I = 0 To (lalargeur2 * lalongueur2) - 1 Step 1
            If PGB = True Then active_PGB(I, lalargeur2 * lalongueur2, i_step, n_step)

            j = Int(I / lalongueur2)
            Dim icol As Integer = Int(I Mod lalongueur2)

            k = Int(j / ifois)
            j = Int(icol / ifois)


            If igrain(j, k) > 0 Then
                ' The value stored per pixel is in degrees, matching the colour-bar range.
                lesdonneesdelamap(j, k) = CSng(avdesograv(igrain(j, k)) * 180 / Math.PI)
            Else
                lesdonneesdelamap(j, k) = 0
            End If


            ifoisx += 4 'car pixelformat.format32bppargb
            ifoisy = -1
            If lo_EBSD.Phase(j, k) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim BC As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(j, k))))
                    Bytes(ifoisx) = BC
                    Bytes(ifoisx + 1) = BC
                    Bytes(ifoisx + 2) = BC
                    Bytes(ifoisx + 3) = 255
                    lescouleurdelamap(j, k) = Color.FromArgb(CInt(255), CInt(BC), CInt(BC), CInt(BC))
                Else
                    Bytes(ifoisx) = Couleur_non_indexed.B
                    Bytes(ifoisx + 1) = Couleur_non_indexed.G
                    Bytes(ifoisx + 2) = Couleur_non_indexed.R
                    Bytes(ifoisx + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(j, k) = Color.FromArgb(CInt(Couleur_non_indexed.A), CInt(Couleur_non_indexed.R), CInt(Couleur_non_indexed.G), CInt(Couleur_non_indexed.B))
                End If
            Else
                'Si on veut montrer les grains
                If EBSD_Interface.CB_show_phase_grain.Checked = True Then
                    Dim lacouleursparticulieredelaphasedesgrains As Color = EBSD_Interface.btn_show_phase_grain.BackColor
                    If lo_EBSD.Phase(j, k) = CSng(EBSD_Interface.NUD_show_phase_grain.Value) Then
                        Bytes(ifoisx) = lacouleursparticulieredelaphasedesgrains.B
                        Bytes(ifoisx + 1) = lacouleursparticulieredelaphasedesgrains.G
                        Bytes(ifoisx + 2) = lacouleursparticulieredelaphasedesgrains.R
                        Bytes(ifoisx + 3) = 255
                        lescouleurdelamap(j, k) = Color.FromArgb(255, lacouleursparticulieredelaphasedesgrains.R, lacouleursparticulieredelaphasedesgrains.G, lacouleursparticulieredelaphasedesgrains.B)
                        Continue For 'pas besoin de continuer à tester car déjà traité
                    End If
                End If
                If EBSD_Interface.NUD_phase_grains.Value > 0 Then
                    'grainsize seuls 
                    If lo_EBSD.Phase(j, k) <> CSng(EBSD_Interface.NUD_phase_grains.Value) Then
                        Bytes(ifoisx) = lo_EBSD.BC(j, k)
                        Bytes(ifoisx + 1) = lo_EBSD.BC(j, k)
                        Bytes(ifoisx + 2) = lo_EBSD.BC(j, k)
                        Bytes(ifoisx + 3) = 255
                        Continue For 'pas besoin de continuer à tester car déjà traité
                    End If
                End If


                ' Same blend as the first map. A channel above 255 is written as 255.
                If igrain(j, k) > 0 Then
                    Dim r1, g1, b1, r, g, b, o1, o As Single
                    o1 = lo_EBSD.BC(j, k) + 1
                    g1 = lescouleurs_randoms(igrain(j, k) - 1).G
                    r1 = lescouleurs_randoms(igrain(j, k) - 1).R
                    b1 = lescouleurs_randoms(igrain(j, k) - 1).B
                    o = lescouleurs_randoms(igrain(j, k) - 1).A / 255
                    Dim b_calc = CInt(b1 * o + o1 * (1 - o))
                    Dim g_calc = CInt(g1 * o + o1 * (1 - o))
                    Dim r_calc = CInt(r1 * o + o1 * (1 - o))
                    If b_calc > 255 Then
                        Bytes(ifoisx) = 255 'bleu
                    Else
                        Bytes(ifoisx) = CInt(b_calc) 'bleu
                    End If
                    If g_calc > 255 Then
                        Bytes(ifoisx + 1) = 255 'vert
                    Else
                        Bytes(ifoisx + 1) = CInt(g_calc) 'vert
                    End If
                    If r_calc > 255 Then
                        Bytes(ifoisx + 2) = 255 'rouge
                    Else
                        Bytes(ifoisx + 2) = CInt(r_calc) 'rouge
                    End If
                    Bytes(ifoisx + 3) = 255
                Else
                    Bytes(ifoisx) = 0 '0
                    Bytes(ifoisx + 1) = 0 '0
                    Bytes(ifoisx + 2) = 0 '0
                    Bytes(ifoisx + 3) = 255
                End If
                lescouleurdelamap(j, k) = Color.FromArgb(CInt(Bytes(ifoisx + 3)), CInt(Bytes(ifoisx + 2)), CInt(Bytes(ifoisx + 1)), CInt(Bytes(ifoisx)))
            End If

        Next
        ' Without the all-maps option, boundaries use the colour of btn_showGB_grainint.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked = True Then
            plotlesTALLAZA_allmap(Bytes, lalongueur2, lalargeur2, ifois)
        Else
            plotlesTALLAZA3_NEW(Bytes, lalongueur2, lalargeur2, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, EBSD_Interface.btn_showGB_grainint.BackColor, EBSD_Interface.NUD_sizebound.Value)
        End If
        Dim ifoisy1 As Integer = -4 'car byte

        ' Same optional pattern pass as in the first map.
        If Not FULLVERSION Then


            For j = 0 To lalargeur2 - 1
                For i = 0 To lalongueur2 - 1
                    ifoisy1 += 4 'car pixelformat.format32bppargb
                    If lemask_mapEBSD(i, j) = 0 And (i Mod lemod) = 0 Then
                        'lines every lemod pixels at bondaries
                        Bytes(ifoisy1) = Math.Min(Bytes(ifoisy1) + newcoul, 255)
                        Bytes(ifoisy1 + 1) = Math.Min(Bytes(ifoisy1 + 1) + newcoul, 255)
                        Bytes(ifoisy1 + 2) = Math.Min(Bytes(ifoisy1 + 2) + newcoul, 255)
                    ElseIf j Mod 50 < 15 And i Mod 50 < 15 Then
                        Bytes(ifoisy1) = Math.Min(Bytes(ifoisy1) + 255, 255)
                        Bytes(ifoisy1 + 1) = Math.Min(Bytes(ifoisy1 + 1) + 144, 255)
                        Bytes(ifoisy1 + 2) = Math.Min(Bytes(ifoisy1 + 2) + 30, 255)
                    End If
                Next
            Next
        End If


        Try

            ' The copy back comes before UnlockBits for the same reason as in the first map, and a
            ' failure again leaves Me.limage unchanged.
            Marshal.Copy(Bytes, 0, Scan0, Bytes.Length)

            limage.UnlockBits(bmpd)
            bmpd = Nothing
            Bytes = Nothing
            Scan0 = IntPtr.Zero

            'fin couleur
            Me.limage = limage
        Catch ex As Exception

        End Try
        ' Here the progress bar closes after the image is stored. The And/Or precedence is the
        ' same as in the first map.
        If PGB = True And i_step = n_step Or n_step = 0 Then fin_PGB()
    End Sub


End Class

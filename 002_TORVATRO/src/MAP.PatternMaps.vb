' Renders a per-pixel scalar grid into a 32-bit bitmap held in limage. The grid is flattened row
' by row and can be smoothed several times with a weighted 3×3 stencil. It is then coloured
' through the colorbar_pat scale, each data point filling an ifois×ifois block of a managed byte
' copy of the locked bitmap. On interior points the stencil drops neighbours across links whose
' tthetaB/tthetaD angle is outside the EBSD_Interface angle range. Boundary and mask overlays go
' into the same buffer before it is copied back, and the result, colours and data are left in
' shared fields (lescouleurdelamap, lesdonneesdelamap, leMin, leMax, pathmap, nommap).
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP


    ''' <summary>
    ''' array2D is indexed (column, row) and must cover at least NbpixX by NbpixY. ValMin and ValMax
    ''' are only read here and set the colour range. i_step and n_step are passed to the progress
    ''' calls so several maps can share one progress run.
    ''' </summary>
    Sub plot_les_maps_pattern(array2D(,) As Single, suffix As String, evol As String, typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef jdgcolor As Color, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        Dim a, c, x, y As Integer
        Dim iix, iiy As Integer
        Dim py, px As Integer
        Dim c_moins_1, c_plus_1 As Integer
        Dim daData() As Single
        Dim NGAMMA_lisse() As Single
        Dim tthetamax, tthetamin As Single
        Dim lacouleur As Color


        ' The PNG name takes at most the first 8 characters of FileSansExt.
        pathmap = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        ' Takes the 10 characters after the directory and its backslash, so suffix, space, name
        ' and ".png" together need at least 10 characters or Substring throws; e.g. "KAM
        ' sample01.png" gives "KAM sample".
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = typecolorbar
        legendetype = evol

        Dim cpt As Integer

        ' Flat buffer in row-major order, which every neighbour index in the smoothing relies on.
        ReDim daData(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)


        For a = 0 To lo_EBSD.NbpixX - 1
            For c = 0 To lo_EBSD.NbpixY - 1
                ' Row-major index: with NbpixX = 100, column 3 of row 2 lands at 2*100+3 = 203.
                cpt = c * lo_EBSD.NbpixX + a
                daData(cpt) = array2D(a, c)
            Next
        Next

        ' leMin/leMax are the caller's colour range used by Map_colorbar, while leMinABS/leMaxABS
        ' are the raw data extremes taken before any smoothing.
        leMin = ValMin
        leMax = ValMax
        leMinABS = Minifromarray1D(daData)
        leMaxABS = Maxifromarray1D(daData)

        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim KO As Integer
        Dim KO_min As Integer



        ' The degree settings are turned into radians before being compared with tthetaB and
        ' tthetaD in the masking tests; a value on or past either limit counts as out of range.
        tthetamax = EBSD_Interface.NUD_MaxAngleGND.Value * Math.PI / 180
        '---------------------------------------------------
        tthetamin = EBSD_Interface.NUD_MinAngleGND.Value * Math.PI / 180
        '---------------------------------------------------
        Dim intervals(,) As Single



        a = lo_EBSD.NbpixX       'cste
        c = lo_EBSD.NbpixY
        ReDim intervals(a, c)



        ' Output size in bitmap pixels: each data point becomes an ifois×ifois block, so 200
        ' points wide with ifois = 3 gives 600 pixels.
        iix = (a) * lo_EBSD.ifois
        iiy = (c) * lo_EBSD.ifois


        Dim bounds As New Rectangle(New Point(0, 0), New Size(iix, iiy))
        Dim small As Integer
        Dim labitmap As New Bitmap(iix, iiy, Imaging.PixelFormat.Format32bppArgb)
        ' All drawing happens in grayValues, the managed copy of the locked bits, and only reaches
        ' the bitmap when it is copied back before UnlockBits.
        Dim data As BitmapData = labitmap.LockBits(bounds, ImageLockMode.ReadWrite, labitmap.PixelFormat)
        Dim ptr As IntPtr = data.Scan0()
        Dim grayValues(data.Stride * labitmap.Height - 1) As Byte
        Marshal.Copy(ptr, grayValues, 0, grayValues.Length)

        ' Byte offset starts one pixel before 0 because it is advanced by 4 before each write.
        Dim kk As Integer = -4

        Dim itaff As Integer
        Dim fois As Integer
        Dim TavMoy(,) As Single
        Dim itv, iGAm As Integer
        Dim coefsomme As Single
        Dim somme_coef As Single


        '------------------------------------------------------------------
        fois = 2
        ReDim TavMoy(2, 2)

        ' The numeric control's value replaces the 2 above and sets how many smoothing passes run.
        fois = EBSD_Interface.NUD_pat_Smoothlevel.Value

        '------------------------------------------------------------------
        ReDim NGAMMA_lisse(lo_EBSD.nbpix - 1)


        ' itv is the row and iGAm the column of flat index c. NGAMMA_lisse starts as a copy of the
        ' raw data so that, when no smoothing runs, the raw values are coloured.
        For c = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            itv = Int(c / lo_EBSD.NbpixX)
            iGAm = Int(c Mod lo_EBSD.NbpixX)
            NGAMMA_lisse(c) = 0
            lesdonneesdelamap(iGAm, itv) = daData(c)
            NGAMMA_lisse(c) = daData(c)
        Next

        If PGB Then
            debut_PGB("Plotting map " + suffix, i_step, n_step)
        End If

        ' Stencil weights: 4 on the centre, 1 on the four sides and 1/2 on the four diagonals,
        ' summing to 10 for a full interior neighbourhood.
        Dim coefX_moins_1_Y_moins_1 As Single = 1 / 2
        Dim coefX_Y_moins_1 As Single = 1
        Dim coefXplus1_Y_moins_1 As Single = 1 / 2

        Dim coefX_moins_1_Y As Single = 1
        Dim coefX_Y As Single = 4
        Dim coefXplus1_Y As Single = 1

        Dim coefX_moins_1_Yplus1 As Single = 1 / 2
        Dim coefX_Yplus1 As Single = 1
        Dim coefXplus1_Yplus1 As Single = 1 / 2


        ' Smoothing runs only when 0 < fois < the smaller grid dimension; on a 50×80 grid up to 49
        ' passes are allowed, and any other value leaves the raw data.
        If fois > 0 And fois < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            For iaff = 1 To fois
                ' The loop runs over output pixels; only the first pixel of each block
                ' recomputes its data point, so each data point is computed once per pass.
                For itaff = 0 To iiy * iix - 1
                    py = Int(itaff / iix)
                    px = Int(itaff Mod iix)
                    ' Skips every output pixel but the top-left one of its block, so each data
                    ' point is updated once per pass.
                    If px Mod lo_EBSD.ifois <> 0 Or py Mod lo_EBSD.ifois <> 0 Then Continue For

                    itv = Int(py / lo_EBSD.ifois)
                    iGAm = Int(px / lo_EBSD.ifois)

                    ' Flat neighbour indices, e.g. with NbpixX = 100 and c = 205: small 105 (up),
                    ' y 104, a 106, c_moins_1 204, c_plus_1 206, x 305 (down), KO_min 304, KO 306.
                    c = itv * lo_EBSD.NbpixX + iGAm

                    small = c - lo_EBSD.NbpixX
                    x = c + lo_EBSD.NbpixX
                    c_moins_1 = c - 1
                    c_plus_1 = c + 1
                    a = c - lo_EBSD.NbpixX + 1
                    y = c - lo_EBSD.NbpixX - 1
                    KO = c + lo_EBSD.NbpixX + 1
                    KO_min = c + lo_EBSD.NbpixX - 1

                    ' The first pass reads only daData, so every result uses unsmoothed
                    ' neighbours. Later passes read and write NGAMMA_lisse in place, so the left
                    ' and upper neighbours already hold this pass's values.
                    If iaff = 1 Then
                        ' Corners and edges use only the neighbours that exist and no angle
                        ' masking; the top-left corner divides by 4+1+1+0.5 = 6.5, a top-row point
                        ' by 8.
                        If iGAm = 0 And itv = 0 Then
                            NGAMMA_lisse(c) = daData(c) * coefX_Y + daData(c_plus_1) * coefXplus1_Y + daData(x) * coefX_Yplus1 + daData(KO) * coefXplus1_Yplus1
                            coefsomme = coefX_Y + coefXplus1_Y + coefX_Yplus1 + coefXplus1_Yplus1
                        ElseIf iGAm = lo_EBSD.NbpixX - 1 And itv = 0 Then
                            NGAMMA_lisse(c) = daData(c_moins_1) * coefX_moins_1_Y + daData(c) * coefX_Y + daData(KO_min) * coefX_moins_1_Yplus1 + daData(x) * coefX_Yplus1
                            coefsomme = coefX_moins_1_Y + coefX_Y + coefX_moins_1_Yplus1 + coefX_Yplus1
                        ElseIf iGAm = 0 And itv = lo_EBSD.NbpixY - 1 Then
                            NGAMMA_lisse(c) = daData(small) * coefX_Y_moins_1 + daData(a) * coefXplus1_Y_moins_1 + daData(c) * coefX_Y + daData(c_plus_1) * coefXplus1_Y
                            coefsomme = coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_Y + coefXplus1_Y
                        ElseIf iGAm = lo_EBSD.NbpixX - 1 And itv = lo_EBSD.NbpixY - 1 Then
                            NGAMMA_lisse(c) = daData(y) * coefX_moins_1_Y_moins_1 + daData(small) * coefX_Y_moins_1 + daData(c_moins_1) * coefX_moins_1_Y + daData(c) * coefX_Y
                            coefsomme = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefX_moins_1_Y + coefX_Y
                        ElseIf itv = 0 Then
                            NGAMMA_lisse(c) = daData(c_moins_1) * coefX_moins_1_Y + daData(c) * coefX_Y + daData(c_plus_1) * coefXplus1_Y + daData(KO_min) * coefX_moins_1_Yplus1 + daData(x) * coefX_Yplus1 + daData(KO) * coefXplus1_Yplus1
                            coefsomme = coefX_moins_1_Y + coefX_Y + coefXplus1_Y + coefX_moins_1_Yplus1 + coefX_Yplus1 + coefXplus1_Yplus1
                        ElseIf itv = lo_EBSD.NbpixY - 1 Then
                            NGAMMA_lisse(c) = daData(y) * coefX_moins_1_Y_moins_1 + daData(small) * coefX_Y_moins_1 + daData(a) * coefXplus1_Y_moins_1 + daData(c_moins_1) * coefX_moins_1_Y + daData(c) * coefX_Y + daData(c_plus_1) * coefXplus1_Y
                            coefsomme = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_moins_1_Y + coefX_Y + coefXplus1_Y
                        ElseIf iGAm = lo_EBSD.NbpixX - 1 Then
                            NGAMMA_lisse(c) = daData(y) * coefX_moins_1_Y_moins_1 + daData(small) * coefX_Y_moins_1 + daData(c_moins_1) * coefX_moins_1_Y + daData(c) * coefX_Y + daData(KO_min) * coefX_moins_1_Yplus1 + daData(x) * coefX_Yplus1
                            coefsomme = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefX_moins_1_Y + coefX_Y + coefX_moins_1_Yplus1 + coefX_Yplus1
                        ElseIf iGAm = 0 Then
                            NGAMMA_lisse(c) = daData(small) * coefX_Y_moins_1 + daData(a) * coefXplus1_Y_moins_1 + daData(c) * coefX_Y + daData(c_plus_1) * coefXplus1_Y + daData(x) * coefX_Yplus1 + daData(KO) * coefXplus1_Yplus1
                            coefsomme = coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_Y + coefXplus1_Y + coefX_Yplus1 + coefXplus1_Yplus1
                        Else
                            ' Interior points only: a side weight is zeroed when its single link
                            ' angle is out of range. A diagonal is zeroed only when both of its
                            ' two links are out of range, tthetaD linking horizontal neighbours
                            ' and tthetaB vertical ones. Without tthetaB the fixed stencil is
                            ' used.
                            If tthetaB IsNot Nothing Then
                                If (tthetaB(iGAm - 1, itv - 1) <= tthetamin Or tthetaB(iGAm - 1, itv - 1) >= tthetamax) And (tthetaD(iGAm - 1, itv - 1) <= tthetamin Or tthetaD(iGAm - 1, itv - 1) >= tthetamax) Then
                                    coefX_moins_1_Y_moins_1 = 0
                                End If
                                If tthetaB(iGAm, itv - 1) <= tthetamin Or tthetaB(iGAm, itv - 1) >= tthetamax Then
                                    coefX_Y_moins_1 = 0
                                End If
                                If (tthetaD(iGAm, itv - 1) <= tthetamin Or tthetaD(iGAm, itv - 1) >= tthetamax) And (tthetaB(iGAm + 1, itv - 1) <= tthetamin Or tthetaB(iGAm + 1, itv - 1) >= tthetamax) Then
                                    coefXplus1_Y_moins_1 = 0
                                End If
                                If tthetaD(iGAm - 1, itv) <= tthetamin Or tthetaD(iGAm - 1, itv) >= tthetamax Then
                                    coefX_moins_1_Y = 0
                                End If
                                If tthetaD(iGAm, itv) <= tthetamin Or tthetaD(iGAm, itv) >= tthetamax Then
                                    coefXplus1_Y = 0
                                End If
                                If (tthetaB(iGAm - 1, itv) <= tthetamin Or tthetaB(iGAm - 1, itv) >= tthetamax) And (tthetaD(iGAm - 1, itv + 1) <= tthetamin Or tthetaD(iGAm - 1, itv + 1) >= tthetamax) Then
                                    coefX_moins_1_Yplus1 = 0
                                End If
                                If tthetaB(iGAm, itv) <= tthetamin Or tthetaB(iGAm, itv) >= tthetamax Then
                                    coefX_Yplus1 = 0
                                End If
                                If (tthetaB(iGAm + 1, itv) <= tthetamin Or tthetaB(iGAm + 1, itv) >= tthetamax) And (tthetaD(iGAm, itv + 1) <= tthetamin Or tthetaD(iGAm, itv + 1) >= tthetamax) Then
                                    coefXplus1_Yplus1 = 0
                                End If
                            End If
                            NGAMMA_lisse(c) = daData(y) * coefX_moins_1_Y_moins_1 + daData(small) * coefX_Y_moins_1 + daData(a) * coefXplus1_Y_moins_1 + daData(c_moins_1) * coefX_moins_1_Y + daData(c) * coefX_Y + daData(c_plus_1) * coefXplus1_Y + daData(KO_min) * coefX_moins_1_Yplus1 + daData(x) * coefX_Yplus1 + daData(KO) * coefXplus1_Yplus1
                            coefsomme = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_moins_1_Y + coefX_Y + coefXplus1_Y + coefX_moins_1_Yplus1 + coefX_Yplus1 + coefXplus1_Yplus1
                        End If
                        ' The centre weight is never zeroed, so the divisor is at least 4; with
                        ' only the right link out of range an interior point divides by 9.
                        NGAMMA_lisse(c) = NGAMMA_lisse(c) / coefsomme

                        ' The masking overwrites the shared weight variables, so they are restored
                        ' here; otherwise a zero would carry over to every later pixel.
                        coefX_moins_1_Y_moins_1 = 1 / 2
                        coefX_Y_moins_1 = 1
                        coefXplus1_Y_moins_1 = 1 / 2

                        coefX_moins_1_Y = 1
                        coefX_Y = 4
                        coefXplus1_Y = 1

                        coefX_moins_1_Yplus1 = 1 / 2
                        coefX_Yplus1 = 1
                        coefXplus1_Yplus1 = 1 / 2
                    Else
                        ' Same stencil and border cases as the first pass, applied to the partly
                        ' updated NGAMMA_lisse.
                        If iGAm = 0 And itv = 0 Then
                            NGAMMA_lisse(c) = NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(c_plus_1) * coefXplus1_Y + NGAMMA_lisse(x) * coefX_Yplus1 + NGAMMA_lisse(KO) * coefXplus1_Yplus1
                            somme_coef = coefX_Y + coefXplus1_Y + coefX_Yplus1 + coefXplus1_Yplus1
                        ElseIf iGAm = lo_EBSD.NbpixX - 1 And itv = 0 Then
                            NGAMMA_lisse(c) = NGAMMA_lisse(c_moins_1) * coefX_moins_1_Y + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(KO_min) * coefX_moins_1_Yplus1 + NGAMMA_lisse(x) * coefX_Yplus1
                            somme_coef = coefX_moins_1_Y + coefX_Y + coefX_moins_1_Yplus1 + coefX_Yplus1
                        ElseIf iGAm = 0 And itv = lo_EBSD.NbpixY - 1 Then
                            NGAMMA_lisse(c) = NGAMMA_lisse(small) * coefX_Y_moins_1 + NGAMMA_lisse(a) * coefXplus1_Y_moins_1 + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(c_plus_1) * coefXplus1_Y
                            somme_coef = coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_Y + coefXplus1_Y
                        ElseIf iGAm = lo_EBSD.NbpixX - 1 And itv = lo_EBSD.NbpixY - 1 Then
                            NGAMMA_lisse(c) = NGAMMA_lisse(y) * coefX_moins_1_Y_moins_1 + NGAMMA_lisse(small) * coefX_Y_moins_1 + NGAMMA_lisse(c_moins_1) * coefX_moins_1_Y + NGAMMA_lisse(c) * coefX_Y
                            somme_coef = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefX_moins_1_Y + coefX_Y
                        ElseIf itv = 0 Then
                            NGAMMA_lisse(c) = NGAMMA_lisse(c_moins_1) * coefX_moins_1_Y + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(c_plus_1) * coefXplus1_Y + NGAMMA_lisse(KO_min) * coefX_moins_1_Yplus1 + NGAMMA_lisse(x) * coefX_Yplus1 + NGAMMA_lisse(KO) * coefXplus1_Yplus1
                            somme_coef = coefX_moins_1_Y + coefX_Y + coefXplus1_Y + coefX_moins_1_Yplus1 + coefX_Yplus1 + coefXplus1_Yplus1
                        ElseIf itv = lo_EBSD.NbpixY - 1 Then

                            NGAMMA_lisse(c) = NGAMMA_lisse(y) * coefX_moins_1_Y_moins_1 + NGAMMA_lisse(small) * coefX_Y_moins_1 + NGAMMA_lisse(a) * coefXplus1_Y_moins_1 + NGAMMA_lisse(c_moins_1) * coefX_moins_1_Y + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(c_plus_1) * coefXplus1_Y
                            somme_coef = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_moins_1_Y + coefX_Y + coefXplus1_Y
                        ElseIf iGAm = lo_EBSD.NbpixX - 1 Then

                            NGAMMA_lisse(c) = NGAMMA_lisse(y) * coefX_moins_1_Y_moins_1 + NGAMMA_lisse(small) * coefX_Y_moins_1 + NGAMMA_lisse(c_moins_1) * coefX_moins_1_Y + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(KO_min) * coefX_moins_1_Yplus1 + NGAMMA_lisse(x) * coefX_Yplus1
                            somme_coef = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefX_moins_1_Y + coefX_Y + coefX_moins_1_Yplus1 + coefX_Yplus1
                        ElseIf iGAm = 0 Then

                            NGAMMA_lisse(c) = NGAMMA_lisse(small) * coefX_Y_moins_1 + NGAMMA_lisse(a) * coefXplus1_Y_moins_1 + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(c_plus_1) * coefXplus1_Y + NGAMMA_lisse(x) * coefX_Yplus1 + NGAMMA_lisse(KO) * coefXplus1_Yplus1
                            somme_coef = coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_Y + coefXplus1_Y + coefX_Yplus1 + coefXplus1_Yplus1
                        Else
                            ' Same link-angle masking as in the first pass, on the same
                            ' tthetaB/tthetaD entries.
                            If tthetaB IsNot Nothing Then
                                If (tthetaB(iGAm - 1, itv - 1) <= tthetamin Or tthetaB(iGAm - 1, itv - 1) >= tthetamax) And (tthetaD(iGAm - 1, itv - 1) <= tthetamin Or tthetaD(iGAm - 1, itv - 1) >= tthetamax) Then
                                    coefX_moins_1_Y_moins_1 = 0
                                End If
                                If tthetaB(iGAm, itv - 1) <= tthetamin Or tthetaB(iGAm, itv - 1) >= tthetamax Then
                                    coefX_Y_moins_1 = 0
                                End If
                                If (tthetaD(iGAm, itv - 1) <= tthetamin Or tthetaD(iGAm, itv - 1) >= tthetamax) And (tthetaB(iGAm + 1, itv - 1) <= tthetamin Or tthetaB(iGAm + 1, itv - 1) >= tthetamax) Then
                                    coefXplus1_Y_moins_1 = 0
                                End If
                                If tthetaD(iGAm - 1, itv) <= tthetamin Or tthetaD(iGAm - 1, itv) >= tthetamax Then
                                    coefX_moins_1_Y = 0
                                End If
                                If tthetaD(iGAm, itv) <= tthetamin Or tthetaD(iGAm, itv) >= tthetamax Then
                                    coefXplus1_Y = 0
                                End If
                                If (tthetaB(iGAm - 1, itv) <= tthetamin Or tthetaB(iGAm - 1, itv) >= tthetamax) And (tthetaD(iGAm - 1, itv + 1) <= tthetamin Or tthetaD(iGAm - 1, itv + 1) >= tthetamax) Then
                                    coefX_moins_1_Yplus1 = 0
                                End If
                                If tthetaB(iGAm, itv) <= tthetamin Or tthetaB(iGAm, itv) >= tthetamax Then
                                    coefX_Yplus1 = 0
                                End If
                                If (tthetaB(iGAm + 1, itv) <= tthetamin Or tthetaB(iGAm + 1, itv) >= tthetamax) And (tthetaD(iGAm, itv + 1) <= tthetamin Or tthetaD(iGAm, itv + 1) >= tthetamax) Then
                                    coefXplus1_Yplus1 = 0
                                End If
                            End If


                            NGAMMA_lisse(c) = NGAMMA_lisse(y) * coefX_moins_1_Y_moins_1 + NGAMMA_lisse(small) * coefX_Y_moins_1 + NGAMMA_lisse(a) * coefXplus1_Y_moins_1 + NGAMMA_lisse(c_moins_1) * coefX_moins_1_Y + NGAMMA_lisse(c) * coefX_Y + NGAMMA_lisse(c_plus_1) * coefXplus1_Y + NGAMMA_lisse(KO_min) * coefX_moins_1_Yplus1 + NGAMMA_lisse(x) * coefX_Yplus1 + NGAMMA_lisse(KO) * coefXplus1_Yplus1
                            somme_coef = coefX_moins_1_Y_moins_1 + coefX_Y_moins_1 + coefXplus1_Y_moins_1 + coefX_moins_1_Y + coefX_Y + coefXplus1_Y + coefX_moins_1_Yplus1 + coefX_Yplus1 + coefXplus1_Yplus1
                        End If
                        ' Normalised as in the first pass; at least 4 because the centre weight
                        ' stays.
                        NGAMMA_lisse(c) = NGAMMA_lisse(c) / somme_coef

                        ' Weights reset for the next pixel, for the same reason as after the first
                        ' pass.
                        coefX_moins_1_Y_moins_1 = 1 / 2
                        coefX_Y_moins_1 = 1
                        coefXplus1_Y_moins_1 = 1 / 2

                        coefX_moins_1_Y = 1
                        coefX_Y = 4
                        coefXplus1_Y = 1

                        coefX_moins_1_Yplus1 = 1 / 2
                        coefX_Yplus1 = 1
                        coefXplus1_Yplus1 = 1 / 2

                    End If
                Next

            Next
        End If

        Minifromarray1D(NGAMMA_lisse)
        suffix = ""

        ' Both calls build the same 300×100 colour-bar structure from colorbar_pat, one keeping
        ' its colours and the other its interval bounds, which Map_colorbar uses together.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_pat.name, colorbar_pat.Reverse, colorbar_pat.custom_color1, colorbar_pat.custom_color2, colorbar_pat.mono_color, colorbar_pat.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_pat.name, colorbar_pat.Reverse, colorbar_pat.custom_color1, colorbar_pat.custom_color2, colorbar_pat.mono_color, colorbar_pat.progression_type).intervals
        suffix = colorbar_pat.progression_type
        progression_type = colorbar_pat.progression_type

        ' When no legend mode is given, the colour bar's progression type is passed to
        ' Map_colorbar instead; legendetype still keeps the value received.
        If evol = "" Then evol = suffix


        kk = -4
        ' Unlike the smoothing loop, this loop visits every output pixel so each block is filled.
        For itaff = 0 To iiy * iix - 1
            If PGB Then
                active_PGB(itaff, iiy * iix, i_step, n_step)
            End If
            py = Int(itaff / iix)
            px = Int(itaff Mod iix)

            ' Maps the output pixel back to its data point; with ifois = 3, px = 7 gives column 2.
            itv = Int(py / lo_EBSD.ifois)
            iGAm = Int(px / lo_EBSD.ifois)

            c = itv * lo_EBSD.NbpixX + iGAm
            ' kk = 4 × itaff, which matches the row layout because a 32 bpp row holds exactly 4 ×
            ' iix bytes.
            kk = kk + 4

            ' Phase 0 points take the non-indexed colour with its own alpha whatever their value.
            If lo_EBSD.Phase(iGAm, itv) = 0 Then
                lacouleur = Couleur_non_indexed
                ' Format32bppArgb stores each pixel in memory as B, G, R, A, hence this byte
                ' order.
                grayValues(kk) = Couleur_non_indexed.B
                grayValues(kk + 1) = Couleur_non_indexed.G
                grayValues(kk + 2) = Couleur_non_indexed.R
                grayValues(kk + 3) = Couleur_non_indexed.A
            Else
                lacouleur = Map_colorbar(leMin, leMax, NGAMMA_lisse(c), scale_couleurs, scale_intervals, evol)
                grayValues(kk) = lacouleur.B
                grayValues(kk + 1) = lacouleur.G
                grayValues(kk + 2) = lacouleur.R
                ' Indexed points are always drawn opaque.
                grayValues(kk + 3) = 255
            End If
            ' Each data point's colour is written ifois² times, once per pixel of its block, with
            ' the same value.
            lescouleurdelamap(iGAm, itv) = lacouleur
        Next
        If EBSD_Interface.CB_pat_add_boundaries.Checked AndAlso EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            ' Boundaries are drawn into the same byte buffer, after the colours and before the
            ' mask overlay, only when both checkboxes are ticked.
            plotlesTALLAZA_allmap(grayValues, iix, iiy, lo_EBSD.ifois)
        End If

        ' Overlay on the finished colours: mask-0 pixels in columns divisible by lemod are
        ' lightened by newcoul. Otherwise the top-left 15×15 corner of each 50-pixel tile gets
        ' 255, 144 and 30 added to B, G and R. Every channel is capped at 255.
        If FULLVERSION = False Then
            kk = -4
            For i = 0 To iiy - 1
                For j = 0 To iix - 1
                    kk = kk + 4
                    ' lemask_mapEBSD is indexed in output pixels (column j, row i), so it must
                    ' cover iix by iiy.
                    If lemask_mapEBSD(j, i) = 0 And j Mod lemod = 0 Then
                        grayValues(kk) = Math.Min(grayValues(kk) + newcoul, 255)
                        grayValues(kk + 1) = Math.Min(grayValues(kk + 1) + newcoul, 255)
                        grayValues(kk + 2) = Math.Min(grayValues(kk + 2) + newcoul, 255)
                    ElseIf i Mod 50 < 15 And j Mod 50 < 15 Then
                        grayValues(kk) = Math.Min(grayValues(kk) + 255, 255)
                        grayValues(kk + 1) = Math.Min(grayValues(kk + 1) + 144, 255)
                        grayValues(kk + 2) = Math.Min(grayValues(kk + 2) + 30, 255)

                    End If
                Next
            Next
        End If


        ' Writes the finished buffer back into the bitmap before unlocking; changes to grayValues
        ' after this point would not appear in the image.
        Marshal.Copy(grayValues, 0, ptr, grayValues.Length)
        labitmap.UnlockBits(data)
        data = Nothing
        grayValues = Nothing
        ptr = Nothing
        ' The bitmap stays in limage for later use by the class.
        limage = labitmap

        ' And binds tighter than Or, so fin_PGB runs when PGB is set and this is the last step, or
        ' whenever n_step is 0.
        If PGB And i_step = n_step Or n_step = 0 Then
            fin_PGB()
        End If

    End Sub
End Class

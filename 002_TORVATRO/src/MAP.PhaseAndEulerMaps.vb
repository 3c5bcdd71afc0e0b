' Renders per-point map data into a Bitmap that is enlarged by an integer factor and then stored
' in limage. Each grid cell becomes a multi×multi block of pixels. The per-cell colours go to
' lescouleurdelamap and the data to lesdonneesdelamap. Both methods lock the bitmap, copy its
' bytes into a managed buffer and fill that buffer cell by cell. Colours come from lo_EBSD phases,
' band contrast (BC) or Euler angles, and EBSD_Interface check boxes choose how non-indexed points
' look. Optional overlays follow, then the buffer is copied back and the bitmap unlocked.
' faitunemapEuler also wraps the Phi angles of lo_EBSD in place before colouring.
Partial Public Class MAP

    'plotmap phase
    Public Sub faitunemap_phase(ByVal array(,) As Single, ByVal scaletype As String, ByVal lacouleur As Color, ByVal minscale As Single, ByVal maxscale As Single, ByVal multi As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        ' The fields set here (legendetype, pathmap, nommap, leMin, leMax, leMinABS, leMaxABS)
        ' stay on the instance after the call, so later code reads the values of the last map
        ' drawn.
        legendetype = "phases"

        pathmap = nomcarto
        ' Takes the 10 characters that follow DirName_TORVATRO and one separator. nomcarto must start
        ' with that directory and have at least 10 more characters, or Substring throws
        ' ArgumentOutOfRangeException.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = minscale
        leMax = maxscale
        ' leMinABS and leMaxABS are the real extremes of the data, while leMin and leMax are the
        ' requested colour scale; the two can differ.
        leMinABS = Minifromarray(array)
        leMaxABS = Maxifromarray(array)

        colorbartype = "" 'mis pour reinitialisation

        Dim n As Integer = array.GetLength(0)
        Dim m As Integer = array.GetLength(1)

        ReDim lesdonneesdelamap(n - 1, m - 1)
        ' The ReDim allocation is replaced by the caller's array reference, so lesdonneesdelamap
        ' and array are the same object and not a copy.
        lesdonneesdelamap = array

        ' Holds one Color per data cell, not per image pixel, so it keeps the data grid size
        ' whatever multi is; later assignments for a block overwrite it with the same value.
        ReDim lescouleurdelamap(n - 1, m - 1)

        'montage image
        'pred scale refdonnees
        Dim n_pix As Integer = array.GetLength(0)
        Dim m_pix As Integer = array.GetLength(1)

        Dim arrayuphi1 As Single(,) = array
        ReDim arrayuphi1(n_pix, m_pix)

        ' Dimension 0 of the data is the image width (x) and dimension 1 the height (y). For
        ' example, a 100×80 grid with multi=3 gives a 300×240 bitmap.
        Dim n_multiplot As Integer = n_pix * multi
        Dim m_multiplot As Integer = m_pix * multi

        Dim rec1 As New Rectangle(0, 0, n_multiplot, m_multiplot) 'rectangle objet

        Dim locarte As Bitmap
        ' Format32bppArgb stores each pixel as four bytes in B, G, R, A order, which is why every
        ' fill below writes pixels(compteur) as blue and pixels(compteur+3) as alpha.
        locarte = New Bitmap(n_multiplot, m_multiplot, Imaging.PixelFormat.Format32bppArgb)

        ' The bits stay locked until UnlockBits at the end. Any early exit between here and there
        ' would leave the bitmap locked.
        Dim BmpDest As Imaging.BitmapData = locarte.LockBits(rec1, Imaging.ImageLockMode.ReadWrite, locarte.PixelFormat())
        Dim p As IntPtr = BmpDest.Scan0()
        ' For 32 bits per pixel the stride is exactly width×4, so the buffer has no row padding
        ' and a running counter that grows by 4 stays on pixel boundaries across rows.
        Dim pixels((BmpDest.Stride * locarte.Height) - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(p, pixels, 0, pixels.Length)

        If PGB Then
            ' Progress is reported by row: active_PGB gets jy out of m_multiplot in every branch
            ' below, with i_step and n_step placing this map within a batch.
            debut_PGB("Plotting Map " + nommap, i_step, n_step)
        End If

        Dim couleur As Color
        Dim byt As Integer
        ' scaletype picks the colouring rule. Any value not listed leaves the buffer as read from
        ' the new bitmap, and the overlays and copy-back still run.
        Select Case scaletype
            Case "phasemap"

                ' compteur starts at -4 so the first +4 makes it 0. Because jy is the outer loop
                ' and ix the inner one, compteur=(jy×width+ix)×4 matches the bitmap's row-major
                ' byte order.
                Dim compteur As Integer = -4
                Dim i_ As Integer = 0
                Dim j_ As Integer = 0
                'down right

                For jy = 0 To m_multiplot - 1
                    ' Gives the progress call the current image row, so its steps total
                    ' m_multiplot rather than the data height.
                    If PGB Then active_PGB(jy, m_multiplot, i_step, n_step)

                    ' Maps an image row back to its data row: jy/multi is a floating division that
                    ' Int floors, so with multi=3 rows 6, 7 and 8 all read j_=2.
                    j_ = Int(jy / multi)
                    For ix = 0 To n_multiplot - 1
                        i_ = Int(ix / multi)
                        compteur = compteur + 4

                        'filtre les points de phases 0
                        If lo_EBSD.Phase(i_, j_) > 0 Then
                            'attention phase va de 1 à np
                            Dim Index As Integer = CInt(lo_EBSD.Phase(i_, j_) - 1)
                            ' Phase values run from 1 to the number of phases, so Phase-1 indexes
                            ' les_phases from 0. Phase 0 and below go to the non-indexed branch
                            ' instead.
                            couleur = lo_EBSD.les_phases(Index).couleur

                            ' CB SUPERPO BC +PH
                            If EBSD_Interface.cb_bcsuper_phase.Checked Then
                                ' Half-and-half blend of the phase colour with BC+1 as a grey
                                ' level. The oddly named locals still pair each channel with
                                ' itself. For example, couleur.B=200 and BC=99 give
                                ' new_B=CInt(200×0.5+100×0.5)=150.
                                Dim grayscale1 = CSng(lo_EBSD.BC(i_, j_) + 1)

                                Dim B1 = couleur.G()
                                Dim G1 = couleur.R()
                                Dim R1 = couleur.B()

                                Dim alpha As Single = 0.5
                                Dim beta As Single = 1 - alpha
                                Dim new_B As Integer = CInt((R1 * alpha + grayscale1 * beta))
                                Dim new_G As Integer = CInt((B1 * alpha + grayscale1 * beta))
                                Dim new_R As Integer = CInt((G1 * alpha + grayscale1 * beta))

                                ' Set pixel color using integer values directly
                                If new_B > 255 Then
                                    ' A blended channel above 255 (only possible when BC is high)
                                    ' falls back to the pure phase colour for that channel alone,
                                    ' so each channel is handled on its own.
                                    pixels(compteur) = couleur.B  ' B channel
                                Else
                                    pixels(compteur) = new_B  ' B channel
                                End If
                                If new_G > 255 Then
                                    pixels(compteur + 1) = couleur.G  ' G channel
                                Else
                                    pixels(compteur + 1) = new_G  ' G channel
                                End If
                                If new_R > 255 Then
                                    pixels(compteur + 2) = couleur.R  ' R channel
                                Else
                                    pixels(compteur + 2) = new_R  ' R channel
                                End If
                                pixels(compteur + 3) = 255  ' Alpha channel

                            Else
                                pixels(compteur) = couleur.B  ' B channel
                                pixels(compteur + 1) = couleur.G  ' G channel
                                pixels(compteur + 2) = couleur.R  ' R channel
                                pixels(compteur + 3) = 255  ' Alpha channel
                            End If

                            ' Rebuilds the cell colour from the bytes just written so that
                            ' lescouleurdelamap matches the image exactly, blend included.
                            lescouleurdelamap(i_, j_) = Color.FromArgb(CType(pixels(compteur + 3), Integer), CType(pixels(compteur + 2), Integer), CType(pixels(compteur + 1), Integer), CType(pixels(compteur), Integer))


                        Else
                            ' With this box checked, non-indexed points are shown as BC scaled to
                            ' its maximum, and points with zero BC are then coloured by the option
                            ' below.
                            If EBSD_Interface.CB_BC_phase_unidexed.Checked Then
                                If lo_EBSD.BCMax > 0 Then
                                    ' Scales BC to 0..254.99999 so CByte never gets 255.5. For
                                    ' example, BC=128 and BCMax=255 give 127.999…, which CByte
                                    ' rounds to 128.
                                    byt = CByte((lo_EBSD.BC(i_, j_) / lo_EBSD.BCMax) * 254.99999)
                                Else
                                    byt = 0
                                End If

                                couleur = System.Drawing.Color.FromArgb(255, byt, byt, byt)
                                pixels(compteur) = couleur.B  ' B channel
                                pixels(compteur + 1) = couleur.G  ' G channel
                                pixels(compteur + 2) = couleur.R  ' R channel
                                pixels(compteur + 3) = 255  ' Alpha channel
                                lescouleurdelamap(i_, j_) = couleur

                                ' Only points with zero BC are recoloured. With RB_non_index_BC
                                ' they end up black again, otherwise they take
                                ' Couleur_non_indexed, including its own alpha.
                                If lo_EBSD.BC(i_, j_) = 0 Then

                                    If EBSD_Interface.RB_non_index_BC.Checked Then

                                        ' Clamps BC into 0..255 before it is used as a grey level,
                                        ' so out-of-range BC values saturate instead of
                                        ' overflowing CByte.
                                        Dim grayScaleValue As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_, j_)))

                                        ' Set the color of the pixel using the grayscale value
                                        pixels(compteur) = CByte(grayScaleValue)  ' B channel
                                        pixels(compteur + 1) = CByte(grayScaleValue)  ' G channel
                                        pixels(compteur + 2) = CByte(grayScaleValue)  ' R channel
                                        pixels(compteur + 3) = 255  ' Alpha channel

                                        lescouleurdelamap(i_, j_) = Color.FromArgb(255, grayScaleValue, grayScaleValue, grayScaleValue)
                                    Else
                                        pixels(compteur) = Couleur_non_indexed.B()  ' B channel
                                        pixels(compteur + 1) = Couleur_non_indexed.G()  ' G channel
                                        pixels(compteur + 2) = Couleur_non_indexed.R()  ' R channel
                                        pixels(compteur + 3) = Couleur_non_indexed.A()  ' Alpha channel

                                        lescouleurdelamap(i_, j_) = Color.FromArgb(CType(Couleur_non_indexed.A(), Integer), CType(Couleur_non_indexed.R(), Integer), CType(Couleur_non_indexed.G(), Integer), CType(Couleur_non_indexed.B(), Integer))
                                    End If
                                End If

                            ElseIf EBSD_Interface.RB_non_index_BC.Checked Then
                                ' Without the scaled-BC box, non-indexed points show raw BC
                                ' clamped to 0..255, so BC values are taken to be already in byte
                                ' range.
                                Dim grayScaleValue As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_, j_)))

                                ' Set the color of the pixel using the grayscale value
                                pixels(compteur) = CByte(grayScaleValue)  ' B channel
                                pixels(compteur + 1) = CByte(grayScaleValue)  ' G channel
                                pixels(compteur + 2) = CByte(grayScaleValue)  ' R channel
                                pixels(compteur + 3) = 255  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(255, grayScaleValue, grayScaleValue, grayScaleValue)

                            Else
                                pixels(compteur) = Couleur_non_indexed.B()  ' B channel
                                pixels(compteur + 1) = Couleur_non_indexed.G()  ' G channel
                                pixels(compteur + 2) = Couleur_non_indexed.R()  ' R channel
                                pixels(compteur + 3) = Couleur_non_indexed.A()  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(CType(Couleur_non_indexed.A(), Integer), CType(Couleur_non_indexed.R(), Integer), CType(Couleur_non_indexed.G(), Integer), CType(Couleur_non_indexed.B(), Integer))
                            End If
                        End If
                    Next
                Next
            ' Indexed points show the array value directly as grey. CByte needs every such value
            ' within 0..255 and throws OverflowException otherwise, since nothing clamps it here.
            Case "DirectPlotGray"
                Dim compteur As Integer = -4
                Dim i_ As Integer = 0
                Dim j_ As Integer = 0

                For jy = 0 To m_multiplot - 1
                    If PGB Then
                        If PGB Then
                            active_PGB(jy, m_multiplot, i_step, n_step)
                        End If
                    End If

                    j_ = Int(jy / multi)
                    For ix = 0 To n_multiplot - 1
                        i_ = Int(ix / multi)
                        compteur = compteur + 4

                        If lo_EBSD.Phase(i_, j_) > 0 Then
                            ' Non-indexed points ignore the array value and use the shared BC or
                            ' Couleur_non_indexed rule.
                            pixels(compteur) = CByte(array(i_, j_))
                            pixels(compteur + 1) = CByte(array(i_, j_))
                            pixels(compteur + 2) = CByte(array(i_, j_))
                            pixels(compteur + 3) = 255
                            lescouleurdelamap(i_, j_) = Color.FromArgb(255, CInt(array(i_, j_)), CInt(array(i_, j_)), CInt(array(i_, j_)))
                        Else

                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                Dim grayScaleValue As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_, j_)))

                                ' Set the color of the pixel using the grayscale value
                                pixels(compteur) = CByte(grayScaleValue)  ' B channel
                                pixels(compteur + 1) = CByte(grayScaleValue)  ' G channel
                                pixels(compteur + 2) = CByte(grayScaleValue)  ' R channel
                                pixels(compteur + 3) = 255  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(255, grayScaleValue, grayScaleValue, grayScaleValue)
                            Else
                                pixels(compteur) = Couleur_non_indexed.B()  ' B channel
                                pixels(compteur + 1) = Couleur_non_indexed.G()  ' G channel
                                pixels(compteur + 2) = Couleur_non_indexed.R()  ' R channel
                                pixels(compteur + 3) = Couleur_non_indexed.A()  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(CType(Couleur_non_indexed.A(), Integer), CType(Couleur_non_indexed.R(), Integer), CType(Couleur_non_indexed.G(), Integer), CType(Couleur_non_indexed.B(), Integer))
                            End If
                        End If
                    Next
                Next


            ' Indexed points take the colour that jetcolorbar returns for the value on the
            ' minscale..maxscale scale, and non-indexed points follow the BC or
            ' Couleur_non_indexed rule.
            Case "Jet"
                Dim compteur As Integer = -4
                Dim i_ As Integer = 0
                Dim j_ As Integer = 0

                For jy = 0 To m_multiplot - 1
                    If PGB Then
                        active_PGB(jy, m_multiplot, i_step, n_step)
                    End If
                    j_ = Int(jy / multi)
                    For ix = 0 To n_multiplot - 1
                        i_ = Int(ix / multi)
                        compteur = compteur + 4

                        ' The jet colour is computed for every cell, even non-indexed ones that
                        ' then discard it.
                        couleur = jetcolorbar(minscale, maxscale, array(i_, j_))

                        If lo_EBSD.Phase(i_, j_) > 0 Then

                            pixels(compteur) = couleur.B()  ' B channel
                            pixels(compteur + 1) = couleur.G()  ' G channel
                            pixels(compteur + 2) = couleur.R()  ' R channel
                            pixels(compteur + 3) = 255  ' Alpha channel
                            lescouleurdelamap(i_, j_) = couleur
                        Else

                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                Dim grayScaleValue As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_, j_)))

                                ' Set the color of the pixel using the grayscale value
                                pixels(compteur) = CByte(grayScaleValue)  ' B channel
                                pixels(compteur + 1) = CByte(grayScaleValue)  ' G channel
                                pixels(compteur + 2) = CByte(grayScaleValue)  ' R channel
                                pixels(compteur + 3) = 255  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(255, grayScaleValue, grayScaleValue, grayScaleValue)

                            Else
                                pixels(compteur) = Couleur_non_indexed.B()  ' B channel
                                pixels(compteur + 1) = Couleur_non_indexed.G()  ' G channel
                                pixels(compteur + 2) = Couleur_non_indexed.R()  ' R channel
                                pixels(compteur + 3) = Couleur_non_indexed.A()  ' Alpha channel
                                lescouleurdelamap(i_, j_) = Color.FromArgb(CType(Couleur_non_indexed.A(), Integer), CType(Couleur_non_indexed.R(), Integer), CType(Couleur_non_indexed.G(), Integer), CType(Couleur_non_indexed.B(), Integer))
                            End If
                        End If

                    Next
                Next

            ' Unlike Jet, phase is not checked here, so every point, non-indexed ones included,
            ' gets its jet colour.
            Case "JetPATX" 'jet PAT +BC DG
                Dim compteur As Integer = -4
                Dim i_ As Integer = 0
                Dim j_ As Integer = 0

                For jy = 0 To m_multiplot - 1
                    If PGB Then
                        active_PGB(jy, m_multiplot, i_step, n_step)
                    End If

                    j_ = Int(jy / multi)
                    For ix = 0 To n_multiplot - 1
                        i_ = Int(ix / multi)
                        compteur = compteur + 4

                        couleur = jetcolorbar(minscale, maxscale, array(i_, j_))
                        pixels(compteur) = couleur.B()  ' B channel
                        pixels(compteur + 1) = couleur.G()  ' G channel
                        pixels(compteur + 2) = couleur.R()  ' R channel
                        pixels(compteur + 3) = 255  ' Alpha channel

                        lescouleurdelamap(i_, j_) = couleur
                    Next
                Next

            ' Grey ramp over minscale..maxscale, further scaled by lacouleur.B/255 so a darker
            ' blue component caps the brightness; no phase filtering is applied.
            Case "Gray"
                Dim compteur As Integer = -4
                Dim i_ As Integer = 0
                Dim j_ As Integer = 0
                Dim byte2 As Integer

                For jy = 0 To m_multiplot - 1
                    If PGB Then
                        active_PGB(jy, m_multiplot, i_step, n_step)
                    End If
                    j_ = Int(jy / multi)
                    For ix = 0 To n_multiplot - 1
                        i_ = Int(ix / multi)
                        compteur = compteur + 4

                        ' A zero maxscale draws the whole map black.
                        If maxscale = 0 Then
                            byte2 = 0
                        Else
                            Try
                                ' For example, minscale=0, maxscale=100, value 50 and
                                ' lacouleur.B=255 give 50×254.99999/100=127.499995, which becomes
                                ' 127. If maxscale equals minscale the division gives infinity or
                                ' NaN, CInt throws, and the Catch sets 0.
                                byte2 = CInt(((array(i_, j_) - minscale) * 254.99999 / (maxscale - minscale)) * lacouleur.B / 255)
                            Catch ex As Exception
                                byte2 = 0
                            End Try
                        End If

                        ' Values outside the scale clamp to black or white rather than wrapping,
                        ' which keeps CByte below from throwing.
                        If byte2 > 255 Then
                            byte2 = 255
                        End If
                        If byte2 < 0 Then
                            byte2 = 0
                        End If

                        pixels(compteur) = CByte(byte2)
                        pixels(compteur + 1) = CByte(byte2)
                        pixels(compteur + 2) = CByte(byte2)
                        pixels(compteur + 3) = 255


                        lescouleurdelamap(i_, j_) = Color.FromArgb(255, CType(byte2, Integer), CType(byte2, Integer), CType(byte2, Integer))

                    Next
                Next

            ' Indexed points take their jet colour and non-indexed points follow the shared BC or
            ' Couleur_non_indexed rule.
            Case "Jetnonindex"
                Dim compteur As Integer = -4
                Dim i_ As Integer = 0
                Dim j_ As Integer = 0

                For jy = 0 To m_multiplot - 1
                    If PGB Then
                        active_PGB(jy, m_multiplot, i_step, n_step)
                    End If
                    j_ = Int(jy / multi)
                    For ix = 0 To n_multiplot - 1
                        i_ = Int(ix / multi)
                        compteur = compteur + 4
                        couleur = jetcolorbar(minscale, maxscale, array(i_, j_))
                        If lo_EBSD.Phase(i_, j_) > 0 Then
                            pixels(compteur) = couleur.B()  ' B channel
                            pixels(compteur + 1) = couleur.G()  ' G channel
                            pixels(compteur + 2) = couleur.R()  ' R channel
                            pixels(compteur + 3) = 255  ' Alpha channel

                            lescouleurdelamap(i_, j_) = couleur
                        Else


                            If EBSD_Interface.RB_non_index_BC.Checked Then
                                Dim grayScaleValue As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_, j_)))

                                ' Set the color of the pixel using the grayscale value
                                pixels(compteur) = CByte(grayScaleValue)  ' B channel
                                pixels(compteur + 1) = CByte(grayScaleValue)  ' G channel
                                pixels(compteur + 2) = CByte(grayScaleValue)  ' R channel
                                pixels(compteur + 3) = 255  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(255, grayScaleValue, grayScaleValue, grayScaleValue)

                            Else
                                pixels(compteur) = Couleur_non_indexed.B()  ' B channel
                                pixels(compteur + 1) = Couleur_non_indexed.G()  ' G channel
                                pixels(compteur + 2) = Couleur_non_indexed.R()  ' R channel
                                pixels(compteur + 3) = Couleur_non_indexed.A()  ' Alpha channel

                                lescouleurdelamap(i_, j_) = Color.FromArgb(CType(Couleur_non_indexed.A(), Integer), CType(Couleur_non_indexed.R(), Integer), CType(Couleur_non_indexed.G(), Integer), CType(Couleur_non_indexed.B(), Integer))
                            End If
                        End If



                    Next
                Next


        End Select

        ' Boundaries are drawn straight into the byte buffer. This has to happen before the copy
        ' back to the bitmap, or the lines would not appear.
        If EBSD_Interface.CB_GB_Phase.Checked Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                Call plotlesTALLAZA_allmap(pixels, n_multiplot, m_multiplot, multi)
            Else
                ' Only boundaries with misorientation between the two NUD angle limits are drawn,
                ' in opaque white, with thickness taken from NUD_sizebound.
                Call plotlesTALLAZA3_NEW(pixels, n_multiplot, m_multiplot, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, multi, Color.FromArgb(255, 255, 255, 255), EBSD_Interface.NUD_sizebound.Value)
            End If
        End If
        ' This pass runs over image pixel coordinates, not data cells, so lemask_mapEBSD must be
        ' at least n_multiplot by m_multiplot.
        If Not FULLVERSION Then

            Dim compteur As Integer = -4
            For jy = 0 To m_multiplot - 1
                For ix = 0 To n_multiplot - 1
                    compteur = compteur + 4
                    ' Where the mask is 0, every lemod-th column is brightened by newcoul on each
                    ' colour channel, capped at 255.
                    If lemask_mapEBSD(ix, jy) = 0 And ix Mod lemod = 0 Then
                        pixels(compteur) = Math.Min(pixels(compteur) + newcoul, 255)
                        pixels(compteur + 1) = Math.Min(pixels(compteur + 1) + newcoul, 255)
                        pixels(compteur + 2) = Math.Min(pixels(compteur + 2) + newcoul, 255)

                    ElseIf (jy Mod 50 < 15) And (ix Mod 50 < 15) Then
                        ' Elsewhere, 15×15 squares repeat every 50 pixels. Because bytes run B, G,
                        ' R, they add 255 to blue, 144 to green and 30 to red, each capped at 255.
                        pixels(compteur) = Math.Min(pixels(compteur) + 255, 255)
                        pixels(compteur + 1) = Math.Min(pixels(compteur + 1) + 144, 255)
                        pixels(compteur + 2) = Math.Min(pixels(compteur + 2) + 30, 255)
                    End If
                Next
            Next
        End If
        ' Parsed as (PGB And n_step = i_step) Or n_step = 0, so the bar is closed after the last
        ' step of a batch, or whenever n_step is 0 whatever PGB is.
        If PGB And n_step = i_step Or n_step = 0 Then
            fin_PGB()
        End If

        ' Writes the filled buffer back into the locked bits. Only after this call do the changes
        ' reach the bitmap.
        Runtime.InteropServices.Marshal.Copy(pixels, 0, p, pixels.Length)

        locarte.UnlockBits(BmpDest)
        BmpDest = Nothing
        pixels = Nothing
        p = IntPtr.Zero

        ' limage keeps the finished bitmap. The method returns nothing, so callers read the result
        ' from this field.
        limage = locarte

    End Sub

    ''' <summary>
    ''' Colours indexed points by their three Euler angles: each angle is stretched linearly over
    ''' its own min..max range stored in lo_EBSD and mapped to one colour channel. The array only
    ''' sets the size and the stored data, and lacouleur and scaletype are not read.
    ''' </summary>
    Public Sub faitunemapEuler(ByVal array(,) As Single, ByVal scaletype As String, ByVal lacouleur As Color, ByVal multi As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        Dim i As Integer
        Dim j As Integer

        pathmap = nomcarto

        ' Same fixed 10-character name slice as in faitunemap_phase, with the same length
        ' precondition on nomcarto.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = "" 'mis pour reinitialisation

        Dim n As Integer = array.GetLength(0)
        Dim m As Integer = array.GetLength(1)

        ReDim lesdonneesdelamap(n - 1, m - 1)
        lesdonneesdelamap = array


        ReDim lescouleurdelamap(n - 1, m - 1)


        leMinABS = Minifromarray(array)
        leMaxABS = Maxifromarray(array)
        'montage image
        'pred scale refdonnees
        Dim n_pix As Integer = array.GetLength(0)
        Dim m_pix As Integer = array.GetLength(1)

        Dim arrayuphi1 As Single(,) = array
        ReDim arrayuphi1(n_pix, m_pix)

        Dim n_multiplot As Integer = n_pix * multi
        Dim m_multiplot As Integer = m_pix * multi
        Dim rec1 As New Rectangle(0, 0, n_multiplot, m_multiplot) 'rectangle objet
        Dim locarte As Bitmap
        locarte = New Bitmap(n_multiplot, m_multiplot, Imaging.PixelFormat.Format32bppArgb)
        Dim BmpDest As Imaging.BitmapData = locarte.LockBits(rec1, Imaging.ImageLockMode.ReadWrite, locarte.PixelFormat())
        Dim p As IntPtr = BmpDest.Scan0()
        Dim pixels((BmpDest.Stride * locarte.Height) - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(p, pixels, 0, pixels.Length)

        If PGB Then
            debut_PGB("Plotting Map " + nommap, i_step, n_step)
        End If

        'autocalibre postprocess angle
        For ix = 0 To lo_EBSD.NbpixX - 1
            ' Wraps the angles in place in lo_EBSD, so the change persists for every later user.
            ' Phi1 and Phi2 end in 0..2π and Phi0 in 0..π. For example, Phi1=7 becomes 0.717 and
            ' Phi1=-1 becomes 5.283.
            For jy = 0 To lo_EBSD.NbpixY - 1
                i = ix
                j = jy
                ' The test is strictly greater, so a value of exactly 2π (or π for Phi0) is kept
                ' as it is.
                Do While lo_EBSD.Phi1(i, j) > (2 * Math.PI)
                    lo_EBSD.Phi1(i, j) = lo_EBSD.Phi1(i, j) - 2 * Math.PI
                Loop
                While lo_EBSD.Phi0(i, j) > Math.PI
                    lo_EBSD.Phi0(i, j) = lo_EBSD.Phi0(i, j) - Math.PI
                End While
                While lo_EBSD.Phi2(i, j) > (2 * Math.PI)
                    lo_EBSD.Phi2(i, j) = lo_EBSD.Phi2(i, j) - 2 * Math.PI
                End While

                While lo_EBSD.Phi1(i, j) < 0
                    lo_EBSD.Phi1(i, j) = lo_EBSD.Phi1(i, j) + 2 * Math.PI
                End While

                While lo_EBSD.Phi0(i, j) < 0
                    lo_EBSD.Phi0(i, j) = lo_EBSD.Phi0(i, j) + Math.PI
                End While

                While lo_EBSD.Phi2(i, j) < 0
                    lo_EBSD.Phi2(i, j) = lo_EBSD.Phi2(i, j) + 2 * Math.PI
                End While
            Next
        Next

        'reverse red so the map is on the right order with x down 


        Dim compteur As Integer = -4
        Dim i_ As Integer = 0
        Dim j_ As Integer = 0
        Dim B2, G2, R2 As Single

        ' Uses the same byte walk as faitunemap_phase: compteur starts at -4 and grows by 4 per
        ' image pixel, row by row.
        For jy = 0 To m_multiplot - 1
            If PGB Then
                active_PGB(jy, m_multiplot, i_step, n_step)
            End If
            j_ = Int(jy / multi)
            'down right
            For ix = 0 To n_multiplot - 1
                i_ = Int(ix / multi)
                compteur = compteur + 4
                B2 = 0
                G2 = 0
                R2 = 0
                ' A channel whose angle range is zero stays at 0 instead of dividing by zero.
                ' phi1Min and phi1Max are not recomputed after the wrapping above, so Phi1 values
                ' outside them scale below 0 or above 255.
                If lo_EBSD.phi1Max - lo_EBSD.phi1Min > 0 Then
                    B2 = (lo_EBSD.Phi1(i_, j_) - lo_EBSD.phi1Min) / (lo_EBSD.phi1Max - lo_EBSD.phi1Min) * 255
                End If
                If lo_EBSD.phi0Max - lo_EBSD.phi0Min > 0 Then
                    G2 = (lo_EBSD.Phi0(i_, j_) - lo_EBSD.phi0Min) / (lo_EBSD.phi0Max - lo_EBSD.phi0Min) * 255
                End If
                If lo_EBSD.phi2Max - lo_EBSD.phi2Min > 0 Then
                    R2 = (lo_EBSD.Phi2(i_, j_) - lo_EBSD.phi2Min) / (lo_EBSD.phi2Max - lo_EBSD.phi2Min) * 255
                End If

                'on affiche la phase
                If lo_EBSD.Phase(i_, j_) > 0 Then
                    ' The blue byte gets phi2 and the red byte gets phi1, so the image shows phi1
                    ' as red, Phi0 as green and phi2 as blue. For example, phi1=π on a 0..2π range
                    ' gives 127.5, which CByte rounds to 128. CByte throws OverflowException
                    ' outside 0..255.
                    pixels(compteur) = CByte(R2)
                    pixels(compteur + 1) = CByte(G2)
                    pixels(compteur + 2) = CByte(B2)
                    pixels(compteur + 3) = 255
                    ' FromArgb takes red, green and blue in that order, so this stored colour
                    ' matches the bytes written above.
                    lescouleurdelamap(i_, j_) = Color.FromArgb(255, CType(B2, Integer), CType(G2, Integer), CType(R2, Integer))

                Else
                    ' Non-indexed points use the same rule as the other maps: clamped raw BC as
                    ' grey, or Couleur_non_indexed.
                    If EBSD_Interface.RB_non_index_BC.Checked Then
                        Dim grayScaleValue As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_, j_)))

                        ' Set the color of the pixel using the grayscale value
                        pixels(compteur) = CByte(grayScaleValue)  ' B channel
                        pixels(compteur + 1) = CByte(grayScaleValue)  ' G channel
                        pixels(compteur + 2) = CByte(grayScaleValue)  ' R channel
                        pixels(compteur + 3) = 255  ' Alpha channel

                        lescouleurdelamap(i_, j_) = Color.FromArgb(255, grayScaleValue, grayScaleValue, grayScaleValue)

                    Else
                        pixels(compteur) = Couleur_non_indexed.B()  ' B channel
                        pixels(compteur + 1) = Couleur_non_indexed.G()  ' G channel
                        pixels(compteur + 2) = Couleur_non_indexed.R()  ' R channel
                        pixels(compteur + 3) = Couleur_non_indexed.A()  ' Alpha channel

                        lescouleurdelamap(i_, j_) = Color.FromArgb(CType(Couleur_non_indexed.A(), Integer), CType(Couleur_non_indexed.R(), Integer), CType(Couleur_non_indexed.G(), Integer), CType(Couleur_non_indexed.B(), Integer))
                    End If
                End If
            Next
        Next

        ' Same image-space overlay as in faitunemap_phase. It reuses i and j, which the angle loop
        ' had used only as copies of ix and jy.
        If Not FULLVERSION Then
            Dim compteur2 As Integer = -4
            For j = 0 To m_multiplot - 1
                For i = 0 To n_multiplot - 1
                    compteur2 = compteur2 + 4
                    ' Mask-0 pixels in every lemod-th column are brightened by newcoul, capped at
                    ' 255.
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        pixels(compteur2) = Math.Min(pixels(compteur2) + newcoul, 255)
                        pixels(compteur2 + 1) = Math.Min(pixels(compteur2 + 1) + newcoul, 255)
                        pixels(compteur2 + 2) = Math.Min(pixels(compteur2 + 2) + newcoul, 255)

                    ElseIf (j Mod 50 < 15) And (i Mod 50 < 15) Then
                        ' Repeating 15×15 squares every 50 pixels, adding 255, 144 and 30 to the
                        ' B, G and R bytes, each capped at 255.
                        pixels(compteur2) = Math.Min(pixels(compteur2) + 255, 255)
                        pixels(compteur2 + 1) = Math.Min(pixels(compteur2 + 1) + 144, 255)
                        pixels(compteur2 + 2) = Math.Min(pixels(compteur2 + 2) + 30, 255)
                    End If
                Next
            Next

        End If


        ' Same precedence as in faitunemap_phase: the bar closes at the last batch step, or
        ' whenever n_step is 0.
        If PGB And n_step = i_step Or n_step = 0 Then
            fin_PGB()
        End If

        Runtime.InteropServices.Marshal.Copy(pixels, 0, p, pixels.Length)

        locarte.UnlockBits(BmpDest)
        BmpDest = Nothing
        pixels = Nothing
        p = IntPtr.Zero
        ' The bitmap is unlocked before it is published, so limage never holds a locked image.
        limage = locarte

    End Sub

End Class

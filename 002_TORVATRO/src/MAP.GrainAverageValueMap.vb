' Paints one value per grain as a colour map over the EBSD pixel grid and stores the bitmap in
' limage. The grain values are turned into a colour table with the shared colour bar settings.
' Each output pixel, enlarged ifois times, is then coloured from its grain's colour blended with
' band contrast, or from the non-indexed and phase options of the interface. Boundaries and the
' limited-version pattern are drawn onto the same byte buffer before it is copied back into the
' bitmap.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Partial Public Class MAP

    Sub faitunemapmoyav(laquantite() As Single, colorbarcode As String, ifois As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        'ifois = pour assurer qu'avec le nbpix on est egal a alongx x alongy
        pathmap = nomcarto
        ' nommap is the ten characters following the TORVATRO directory and its separator, so the
        ' padded "G.O.S.    " test below depends on that fixed width. A shorter path makes
        ' Substring throw.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' leMinABS and leMaxABS keep the range of the whole array, including slot 0, before slot 0
        ' is overwritten below.
        leMin = Minifromarray1D(laquantite)
        leMax = Maxifromarray1D(laquantite)
        leMinABS = Minifromarray1D(laquantite)
        leMaxABS = Maxifromarray1D(laquantite)
        colorbartype = colorbarcode
        ' Both arrays have one cell per EBSD pixel. The pixel loop writes each cell ifois² times,
        ' always with the same value.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim laplus_basse, laplus_haute As Integer
        Dim nbpixX, nbpixY As Integer
        nbpixX = lo_EBSD.NbpixX
        nbpixY = lo_EBSD.NbpixY
        Dim limg As Bitmap
        Dim nuage(nbpixX, nbpixY) As Single
        Dim nbpixXmajor As Integer
        Dim nbpixYmajor As Integer
        nbpixXmajor = nbpixX * ifois
        nbpixYmajor = nbpixY * ifois
        Dim rect As Rectangle = New Rectangle(0, 0, nbpixXmajor, nbpixYmajor)
        ' Format32bppArgb gives a stride of exactly four bytes per pixel. So the loop can walk the
        ' buffer with a running offset i4 that ignores the row boundary.
        limg = New Bitmap(nbpixXmajor, nbpixYmajor, Imaging.PixelFormat.Format32bppArgb)
        Dim bmpData As Imaging.BitmapData = limg.LockBits(rect, ImageLockMode.ReadWrite, limg.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        Dim rgbValues(bmpData.Stride * limg.Height - 1) As Byte
        Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)
        Dim lacouleur As Drawing.Color
        Dim icol, irow, icolg, irowg, nmax, i As Integer
        nmax = nbpixXmajor * nbpixYmajor
        Dim nuancier(nbgrain - 1) As Drawing.Color
        'creer un nuancier de couleur pour tous les grains
        Dim alea As New Random
        Dim i4 = -4
        Dim ilig As Integer

        ' Slot 0 holds the value used for grain number 0, so it is set to the maximum and cannot
        ' lower the minimum. For example, with slot 0 at 0 and grain values from 5 to 20, leMin
        ' goes from 0 to 5.
        laquantite(0) = leMax
        leMin = Minifromarray1D(laquantite)


        ' For the G.O.S. map, the colour range comes from the angle limits of the interface
        ' instead of the data.
        If nommap = "G.O.S.    " Then
            leMin = EBSD_Interface.NUD_MinAngle_Int.Value
            leMax = EBSD_Interface.NUD_MaxAngle_Int.Value
        End If
        ' The grain shape maps take the custom scale of the shape factor panel when it is ticked.
        If EBSD_Interface.CB_custom_aspect_ratio.Checked Then
            If nommap = "Aspect Rat" Then
                leMin = EBSD_Interface.NUD_aspect_ratio_min.Value
                leMax = EBSD_Interface.NUD_aspect_ratio_max.Value
            ElseIf nommap = "Inclinatio" Then
                leMin = EBSD_Interface.NUD_aspect_angle_min.Value
                leMax = EBSD_Interface.NUD_aspect_angle_max.Value
            End If
        End If


        'Calcul de la scale de couleur
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).intervals
        progression_type = colorbar_desoint.progression_type

        ' Grain numbers start at 1 while nuancier starts at 0, so grain g takes its colour from
        ' laquantite(g) and is read back as nuancier(g - 1).
        For i = 0 To nbgrain - 1

            nuancier(i) = Map_colorbar(leMin, leMax, laquantite(i + 1), scale_couleurs, scale_intervals, colorbar_desoint.progression_type)

        Next i


        If PGB = True Then
            debut_PGB("Plotting Map " + nommap, i_step, n_step)
        End If


        For i = 0 To nmax - 1
            If PGB = True Then
                active_PGB(i, nmax, i_step, n_step)
            End If

            ' This maps an output pixel back to its EBSD pixel by integer division. For example,
            ' with nbpixX = 100 and ifois = 2, the row is 200 bytes-pixels wide; i = 401 gives
            ' irow 2 and icol 1, hence irowg 1 and icolg 0.
            irow = Int(i / nbpixXmajor)
            icol = Int(i Mod nbpixXmajor)
            irowg = Int(irow / ifois)
            icolg = Int(icol / ifois)
            laplus_basse = lo_EBSD.NbpixX
            ' i4 moves on before any branch, so Continue For further down still leaves the offset
            ' aligned with the next pixel.
            i4 += 4

            ' A pixel with grain number 0 stores laquantite(0), which is leMax after the overwrite
            ' above.
            lesdonneesdelamap(icolg, irowg) = laquantite(igrain(icolg, irowg))

            ' Phase 0 is treated as non-indexed. It is drawn either as grey from band contrast,
            ' clamped to 0–255, or in Couleur_non_indexed. The buffer order is B, G, R, A.
            If lo_EBSD.Phase(icolg, irowg) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    Dim gris As Integer
                    gris = Math.Max(0, Math.Min(255, lo_EBSD.BC(icolg, irowg)))
                    rgbValues(i4) = gris
                    rgbValues(i4 + 1) = gris
                    rgbValues(i4 + 2) = gris
                    rgbValues(i4 + 3) = 255
                    lescouleurdelamap(icolg, irowg) = Color.FromArgb(255, gris, gris, gris)
                Else
                    rgbValues(i4) = Couleur_non_indexed.B
                    rgbValues(i4 + 1) = Couleur_non_indexed.G
                    rgbValues(i4 + 2) = Couleur_non_indexed.R
                    rgbValues(i4 + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(icolg, irowg) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            Else
                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim cl As Color
                    cl = EBSD_Interface.btn_show_phase_grain.BackColor
                    If lo_EBSD.Phase(icolg, irowg) = EBSD_Interface.NUD_show_phase_grain.Value Then


                        rgbValues(i4) = cl.B
                        rgbValues(i4 + 1) = cl.G
                        rgbValues(i4 + 2) = cl.R
                        rgbValues(i4 + 3) = 255
                        ' Highlighted-phase pixels skip the rest of the loop, so lescouleurdelamap
                        ' is set here.
                        lescouleurdelamap(icolg, irowg) = Color.FromArgb(255, cl.R, cl.G, cl.B)
                        Continue For

                    End If

                End If


                ' When a phase filter is set, pixels of other phases show only their band contrast
                ' in grey.
                If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso lo_EBSD.Phase(icolg, irowg) <> EBSD_Interface.NUD_phase_grains.Value Then
                    rgbValues(i4) = lo_EBSD.BC(icolg, irowg)
                    rgbValues(i4 + 1) = lo_EBSD.BC(icolg, irowg)
                    rgbValues(i4 + 2) = lo_EBSD.BC(icolg, irowg)
                    rgbValues(i4 + 3) = 255

                Else
                    If igrain(icolg, irowg) > 0 Then
                        Dim mcoul As Single
                        mcoul = lo_EBSD.BC(icolg, irowg) + 1
                        Dim g As Single
                        Dim b As Single
                        Dim r As Single
                        ' The channel names are crossed here, and crossed again when written. newR
                        ' goes to the blue byte and newB to the red byte, so each colour channel
                        ' lands in its own BGRA slot.
                        g = nuancier(igrain(icolg, irowg) - 1).G
                        b = nuancier(igrain(icolg, irowg) - 1).R
                        r = nuancier(igrain(icolg, irowg) - 1).B
                        Dim gain As Single
                        ' The alpha of the grain colour is the blend weight against band contrast
                        ' plus one. For example, alpha 128, a channel of 200 and BC 99 give about
                        ' 200×0.502 + 100×0.498 ≈ 150. With alpha 255, the result is the pure
                        ' grain colour.
                        gain = nuancier(igrain(icolg, irowg) - 1).A / 255.0F
                        Dim newB, newG, newR As Integer
                        newR = r * gain + mcoul * (1 - gain)
                        newG = g * gain + mcoul * (1 - gain)
                        newB = b * gain + mcoul * (1 - gain)

                        ' Only the upper limit is clamped, because the blend can exceed 255 when
                        ' band contrast plus one does.
                        If newR > 255 Then
                            rgbValues(i4) = 255
                        Else
                            rgbValues(i4) = newR
                        End If

                        If newG > 255 Then
                            rgbValues(i4 + 1) = 255
                        Else
                            rgbValues(i4 + 1) = newG
                        End If

                        If newB > 255 Then
                            rgbValues(i4 + 2) = 255
                        Else
                            rgbValues(i4 + 2) = newB
                        End If
                        rgbValues(i4 + 3) = 255
                    Else
                        rgbValues(i4) = 0
                        rgbValues(i4 + 1) = 0
                        rgbValues(i4 + 2) = 0
                        rgbValues(i4 + 3) = 255
                    End If

                    ' The stored colour is read back from the bytes just written, in A, R, G, B
                    ' order.
                    lescouleurdelamap(icolg, irowg) = Color.FromArgb(rgbValues(i4 + 3), rgbValues(i4 + 2), rgbValues(i4 + 1), rgbValues(i4))
                End If
            End If
        Next


        ' Boundaries are drawn directly into rgbValues at the enlarged size. This happens before
        ' the bytes return to the bitmap.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            plotlesTALLAZA_allmap(rgbValues, nbpixXmajor, nbpixYmajor, ifois)
        Else
            plotlesTALLAZA3_NEW(rgbValues, nbpixXmajor, nbpixYmajor, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, Color.FromArgb(255, 0, 0, 0), EBSD_Interface.NUD_sizebound.Value)

        End If



        Dim index = -4
        Dim m_image As Bitmap

        'Pixellation of the image
        If FULLVERSION = False Then

            ' In the limited version, masked pixels on every lemod-th column are lightened by
            ' newcoul. Other pixels in 15×15 squares repeating every 50 pixels get fixed offsets
            ' added to their blue, green and red bytes, capped at 255.
            For j As Integer = 0 To nbpixYmajor - 1
                For i = 0 To nbpixXmajor - 1
                    index += 4
                    If lemask_mapEBSD(i, j) = 0 And (i Mod lemod = 0) Then
                        rgbValues(index) = Math.Min((rgbValues(index) + newcoul), 255)
                        rgbValues(index + 1) = Math.Min((rgbValues(index + 1) + newcoul), 255)
                        rgbValues(index + 2) = Math.Min((rgbValues(index + 2) + newcoul), 255)
                    Else
                        If (j Mod 50 < 15) And (i Mod 50 < 15) Then
                            rgbValues(index) = Math.Min((rgbValues(index) + 255), 255)
                            rgbValues(index + 1) = Math.Min((rgbValues(index + 1) + 144), 255)
                            rgbValues(index + 2) = Math.Min((rgbValues(index + 2) + 30), 255)
                        End If
                    End If

                Next
            Next

        End If

        ' With the default i_step = n_step = 0, the progress bar is closed. In a multi-step run,
        ' it is closed only on the last step.
        If PGB And (i_step = n_step) Then fin_PGB()

        Try
            ' The bitmap must be unlocked after the copy back. If anything here throws, the
            ' exception is dropped and limage keeps its earlier image.
            Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)
            limg.UnlockBits(bmpData)
            bmpData = Nothing
            rgbValues = Nothing
            ptr = IntPtr.Zero

            limage = limg


        Catch ex As Exception

        End Try
    End Sub


End Class

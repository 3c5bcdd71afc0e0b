' Renders a per-pixel scalar array into a 32-bit bitmap that is stored in limage, in two variants.
' The first colors only pixels of the phase chosen in the crystal-plasticity panel and shows other
' pixels in gray or a fixed color. The second colors every indexed pixel, then passes the buffer
' to plotlesTALLAZA3_NEW. Both store names, ranges and data extremes in shared fields and build
' color and interval tables from their own colorbar settings. Each output pixel is traced back to
' a source pixel by dividing by ifois, and the byte buffer is copied back before unlocking.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization

Partial Public Class MAP

    ''' <summary>
    ''' Colors come from ValMin and ValMax, not from the data extremes, so values outside that range
    ''' are left to Map_colorbar to handle.
    ''' </summary>
    Public Sub plotlacarteDEFOMEG_cp(ByVal array2() As Single, ByVal suffix As String, ByVal ValMin As Single, ByVal ValMax As Single, ByVal flagtypemap As String, ByRef jdgcolor As Color, tallaza_thickness As Integer, Optional PGB As Boolean = True)

        ' The part after the directory needs at least 10 characters, or Substring throws.
        pathmap = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = ValMin
        leMax = ValMax
        ' leMinABS and leMaxABS keep the true extremes of the data beside the requested display
        ' range in leMin and leMax.
        leMinABS = Minifromarray1D(array2)
        leMaxABS = Maxifromarray1D(array2)
        colorbartype = flagtypemap

        ' Both shared grids are resized here and indexed (column, row) at source resolution,
        ' whatever the upscaling.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim j, ii, jj, kk As Integer

        Dim tab(lo_EBSD.nbpix - 1) As Single

        For kk = 0 To lo_EBSD.nbpix - 1
            ' Row-major unpacking: with NbpixX = 4, kk = 9 gives row j = 2 and column jj = 1.
            j = Int(kk / lo_EBSD.NbpixX)
            jj = Int(kk Mod lo_EBSD.NbpixX)
            tab(kk) = array2(kk)
            lesdonneesdelamap(jj, j) = tab(kk)
        Next kk

        With lo_EBSD
            Dim i, k, x, y As Integer

            Dim BC_plot(.NbpixX, .NbpixY) As Single
            ' ifois is an integer upscaling factor, so each source pixel becomes an ifois by ifois
            ' block in the image.
            Dim SizeI = .NbpixX * .ifois
            Dim SizeJ = .NbpixY * .ifois
            Dim rect As New Rectangle(0, 0, SizeI, SizeJ)
            Dim bmp_File As New System.Drawing.Bitmap(SizeI, SizeJ, PixelFormat.Format32bppArgb)
            Dim bmpData As System.Drawing.Imaging.BitmapData = bmp_File.LockBits(rect, ImageLockMode.ReadWrite, bmp_File.PixelFormat)
            Dim ptr As IntPtr = bmpData.Scan0
            ' With 32 bits per pixel, rows carry no padding, so the stride equals SizeI * 4 and a
            ' running index that steps by 4 stays in line with the rows.
            Dim rgbaValues(bmpData.Stride * bmp_File.Height - 1) As Byte

            Marshal.Copy(ptr, rgbaValues, 0, rgbaValues.Length)

            Dim index1 As Integer = -4

            ' Both calls use the same settings, so the color table and its interval table match
            ' entry for entry.
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_CrystPlast.name,
                                                     colorbar_CrystPlast.Reverse, colorbar_CrystPlast.custom_color1, colorbar_CrystPlast.custom_color2,
                                                     colorbar_CrystPlast.mono_color, colorbar_CrystPlast.progression_type).couleurs

            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_CrystPlast.name,
                                                      colorbar_CrystPlast.Reverse, colorbar_CrystPlast.custom_color1, colorbar_CrystPlast.custom_color2,
                                                      colorbar_CrystPlast.mono_color, colorbar_CrystPlast.progression_type).intervals

            progression_type = colorbar_CrystPlast.progression_type

            If PGB = True Then
                ' The bar is driven through the shared step counters I_Step_G and N_Step_G, which
                ' lets one bar span several maps.
                debut_PGB("Plotting map " & suffix, I_Step_G, N_Step_G)
            End If

            For kk = 0 To SizeJ * SizeI - 1 Step 1
                If PGB = True Then
                    active_PGB(kk, SizeJ * SizeI, I_Step_G, N_Step_G)
                End If

                ' Example with ifois = 2 and NbpixX = 3, so SizeI = 6: kk = 13 gives output row j
                ' = 2 and column i2 = 1, source row i = 1 and column k = 0, and array index ii =
                ' 3.
                j = Int(kk / SizeI)
                Dim i2 As Integer = Int(kk Mod SizeI)
                i = Int(j / lo_EBSD.ifois)
                k = Int(i2 / lo_EBSD.ifois)
                ii = i * lo_EBSD.NbpixX + k
                ' Each branch below writes all four bytes of the pixel in memory order blue,
                ' green, red, alpha.
                index1 += 4

                If lo_EBSD.Phase(k, i) = 0 Then
                    If EBSD_Interface.RB_non_index_BC.Checked = True Then
                        ' Raw band contrast is clamped to 0..255 here without the BCMin/BCMax
                        ' scaling used for other phases.
                        Dim Val_Gray As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(k, i))))

                        rgbaValues(index1) = Val_Gray
                        rgbaValues(index1 + 1) = Val_Gray
                        rgbaValues(index1 + 2) = Val_Gray
                        rgbaValues(index1 + 3) = 255
                        lescouleurdelamap(k, i) = Color.FromArgb((255), (CInt(Val_Gray)),
                                                  CInt(Val_Gray), CInt(Val_Gray))
                    Else
                        rgbaValues(index1) = Couleur_non_indexed.B
                        rgbaValues(index1 + 1) = Couleur_non_indexed.G
                        rgbaValues(index1 + 2) = Couleur_non_indexed.R
                        rgbaValues(index1 + 3) = Couleur_non_indexed.A
                        lescouleurdelamap(k, i) = Color.FromArgb(CInt(Couleur_non_indexed.A), CInt(Couleur_non_indexed.R),
                                                CInt(Couleur_non_indexed.G), CInt(Couleur_non_indexed.B))
                    End If
                ElseIf lo_EBSD.Phase(k, i) <> CSng(Crystal_Plasticity_EBSD.NUD_cryst_plast_phase.Value) Then
                    ' Other phases get band contrast stretched over BCMin..BCMax: with BCMin 20,
                    ' BCMax 220 and BC 120, the gray is CInt(127.5) = 128. Their lescouleurdelamap
                    ' entry keeps its ReDim default.
                    Dim Val_Gray As Integer = Math.Min(Math.Max(CInt(
                                                                    (lo_EBSD.BC(k, i) - lo_EBSD.BCMin) /
                                                                    (lo_EBSD.BCMax - lo_EBSD.BCMin) * 255), 0), 255)

                    rgbaValues(index1) = Val_Gray
                    rgbaValues(index1 + 1) = Val_Gray
                    rgbaValues(index1 + 2) = Val_Gray
                    rgbaValues(index1 + 3) = 255

                Else

                    ' tab is in source row-major order, so ii, not the output index, selects the
                    ' value.
                    Dim value = tab(ii)


                    Dim temp As Color = Map_colorbar(ValMin, ValMax, value, scale_couleurs, scale_intervals, colorbar_CrystPlast.progression_type)

                    rgbaValues(index1) = temp.B
                    rgbaValues(index1 + 1) = temp.G
                    rgbaValues(index1 + 2) = temp.R
                    rgbaValues(index1 + 3) = 255
                    lescouleurdelamap(k, i) = temp

                End If

            Next kk

            ' When FULLVERSION is False, an overlay is added at output resolution. Pixels where
            ' lemask_mapEBSD is zero on every lemod-th column are lightened by newcoul. Otherwise,
            ' the top-left 15 by 15 corner of each 50 by 50 tile is tinted. Each sum is capped at
            ' 255 before it is stored back into a byte.
            If FULLVERSION = False Then
                Dim index3 = -4
                For y = 0 To SizeJ - 1
                    For x = 0 To SizeI - 1
                        index3 += 4
                        If lemask_mapEBSD(x, y) = 0 And x Mod lemod = 0 Then
                            rgbaValues(index3) = Math.Min(rgbaValues(index3) + newcoul, 255)
                            rgbaValues(index3 + 1) = Math.Min(rgbaValues(index3 + 1) + newcoul, 255)
                            rgbaValues(index3 + 2) = Math.Min(rgbaValues(index3 + 2) + newcoul, 255)
                        ElseIf y Mod 50 < 15 And x Mod 50 < 15 Then
                            rgbaValues(index3) = Math.Min(rgbaValues(index3) + 255, 255)
                            rgbaValues(index3 + 1) = Math.Min(rgbaValues(index3 + 1) + 144, 255)
                            rgbaValues(index3 + 2) = Math.Min(rgbaValues(index3 + 2) + 30, 255)


                        End If

                    Next
                Next
            End If
            ' Without this copy back, the bitmap would keep its original bytes, because the edits
            ' were made only to the managed buffer.
            Marshal.Copy(rgbaValues, 0, ptr, rgbaValues.Length)

            bmp_File.UnlockBits(bmpData)
            bmpData = Nothing
            rgbaValues = Nothing
            ptr = Nothing
            ' The bitmap is only handed over here; pathmap and nommap are set for use elsewhere.
            limage = bmp_File

            ' With PGB False, the bar is still closed on the last step of a multi-step run or when
            ' no steps are counted.
            If PGB = True Or I_Step_G = N_Step_G Or N_Step_G = 0 Then
                fin_PGB()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pipeline as plotlacarteDEFOMEG_cp, but without a phase filter and with its own posneg
    ''' colorbar settings. Here jdgcolor and tallaza_thickness are passed to the boundary drawing.
    ''' </summary>
    Public Sub plotlacarteDEFOMEG_cp_posneg(ByVal array2() As Single, ByVal suffix As String, ByVal ValMin As Single, ByVal ValMax As Single, ByVal flagtypemap As String, ByRef jdgcolor As Color, tallaza_thickness As Integer, Optional PGB As Boolean = True)

        pathmap = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = ValMin
        leMax = ValMax
        leMinABS = Minifromarray1D(array2)
        leMaxABS = Maxifromarray1D(array2)
        colorbartype = flagtypemap

        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim j, ii, jj, kk As Integer

        Dim tab(lo_EBSD.nbpix - 1) As Single

        For kk = 0 To lo_EBSD.nbpix - 1
            j = Int(kk / lo_EBSD.NbpixX)
            jj = Int(kk Mod lo_EBSD.NbpixX)
            tab(kk) = array2(kk)
            lesdonneesdelamap(jj, j) = tab(kk)
        Next kk

        With lo_EBSD
            Dim i, k, x, y As Integer

            Dim BC_plot(.NbpixX, .NbpixY) As Single
            Dim SizeI = .NbpixX * .ifois
            Dim SizeJ = .NbpixY * .ifois
            Dim rect As New Rectangle(0, 0, SizeI, SizeJ)
            Dim bmp_File As New System.Drawing.Bitmap(SizeI, SizeJ, PixelFormat.Format32bppArgb)
            Dim bmpData As System.Drawing.Imaging.BitmapData = bmp_File.LockBits(rect, ImageLockMode.ReadWrite, bmp_File.PixelFormat)
            Dim ptr As IntPtr = bmpData.Scan0
            Dim rgbaValues(bmpData.Stride * bmp_File.Height - 1) As Byte

            Marshal.Copy(ptr, rgbaValues, 0, rgbaValues.Length)

            Dim index1 As Integer = -4

            ' The posneg colorbar settings drive both the color and interval tables, so changing
            ' them does not affect the single-phase map.
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_CrystPlastposneg.name,
                                                     colorbar_CrystPlastposneg.Reverse, colorbar_CrystPlastposneg.custom_color1, colorbar_CrystPlastposneg.custom_color2,
                                                     colorbar_CrystPlastposneg.mono_color, colorbar_CrystPlastposneg.progression_type).couleurs

            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_CrystPlastposneg.name,
                                                      colorbar_CrystPlastposneg.Reverse, colorbar_CrystPlastposneg.custom_color1, colorbar_CrystPlastposneg.custom_color2,
                                                      colorbar_CrystPlastposneg.mono_color, colorbar_CrystPlastposneg.progression_type).intervals

            progression_type = colorbar_CrystPlastposneg.progression_type

            If PGB = True Then
                debut_PGB("Plotting map " & suffix, I_Step_G, N_Step_G)
            End If

            For kk = 0 To SizeJ * SizeI - 1 Step 1
                If PGB = True Then
                    active_PGB(kk, SizeJ * SizeI, I_Step_G, N_Step_G)
                End If

                j = Int(kk / SizeI)
                Dim i2 As Integer = Int(kk Mod SizeI)
                i = Int(j / lo_EBSD.ifois)
                k = Int(i2 / lo_EBSD.ifois)
                ii = i * lo_EBSD.NbpixX + k
                index1 += 4

                ' Non-indexed pixels become fully transparent black here, rather than gray or a
                ' fixed color.
                If lo_EBSD.Phase(k, i) = 0 Then
                    rgbaValues(index1) = 0
                    rgbaValues(index1 + 1) = 0
                    rgbaValues(index1 + 2) = 0
                    rgbaValues(index1 + 3) = 0
                Else

                    ' Every indexed phase is colored, so pixels of every phase share the same
                    ' value range.
                    Dim value = tab(ii)


                    Dim temp As Color = Map_colorbar(ValMin, ValMax, value, scale_couleurs, scale_intervals, colorbar_CrystPlastposneg.progression_type)

                    rgbaValues(index1) = temp.B
                    rgbaValues(index1 + 1) = temp.G
                    rgbaValues(index1 + 2) = temp.R
                    rgbaValues(index1 + 3) = 255
                    lescouleurdelamap(k, i) = temp

                End If

            Next kk

            ' The call gets the buffer before the overlay and before the copy back, so anything it
            ' writes ends up under the overlay and in the image. Its angle limits come from the
            ' main interface.
            plotlesTALLAZA3_NEW(rgbaValues, SizeI, SizeJ, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), lo_EBSD.ifois, jdgcolor, tallaza_thickness)


            ' This is the same overlay as in the single-phase map, applied after the boundary
            ' drawing.
            If FULLVERSION = False Then
                Dim index3 = -4
                For y = 0 To SizeJ - 1
                    For x = 0 To SizeI - 1
                        index3 += 4
                        If lemask_mapEBSD(x, y) = 0 And x Mod lemod = 0 Then
                            rgbaValues(index3) = Math.Min(rgbaValues(index3) + newcoul, 255)
                            rgbaValues(index3 + 1) = Math.Min(rgbaValues(index3 + 1) + newcoul, 255)
                            rgbaValues(index3 + 2) = Math.Min(rgbaValues(index3 + 2) + newcoul, 255)
                        ElseIf y Mod 50 < 15 And x Mod 50 < 15 Then
                            rgbaValues(index3) = Math.Min(rgbaValues(index3) + 255, 255)
                            rgbaValues(index3 + 1) = Math.Min(rgbaValues(index3 + 1) + 144, 255)
                            rgbaValues(index3 + 2) = Math.Min(rgbaValues(index3 + 2) + 30, 255)


                        End If

                    Next
                Next
            End If
            ' This must run before UnlockBits, or the colored and boundary pixels never reach the
            ' bitmap.
            Marshal.Copy(rgbaValues, 0, ptr, rgbaValues.Length)

            bmp_File.UnlockBits(bmpData)
            bmpData = Nothing
            rgbaValues = Nothing
            ptr = Nothing
            limage = bmp_File

            ' The same rule as above closes the shared progress bar after this map.
            If PGB = True Or I_Step_G = N_Step_G Or N_Step_G = 0 Then
                fin_PGB()
            End If
        End With
    End Sub

End Class

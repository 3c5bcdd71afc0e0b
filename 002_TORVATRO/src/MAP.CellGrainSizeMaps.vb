' Renders two per-pixel maps into the shared bitmap limage: one that tints each cell with a shade
' of its parent grain, and one that colours each grain from a colorbar by its size. Both follow
' the same path. They size the shared arrays lesdonneesdelamap and lescouleurdelamap to the scan
' grid and lock a 32-bit bitmap scaled ifois times. They walk every output pixel back to its scan
' point and write BGRA bytes, let the boundary routines draw over those bytes, then copy them back
' and unlock. Band contrast fills non-indexed or filtered-out points and sits under grain colours,
' which are mixed over it by alpha. The progress calls come in order: debut_PGB before the loop,
' active_PGB per pixel, and fin_PGB only on the last step or a single-step run.
Imports State_Save

Partial Public Class MAP

    ''' <summary>
    ''' Builds the cell map at ifois output pixels per scan point; nomcarto sets pathmap and nommap,
    ''' and i_step with N_step place this run inside a multi-step progress sequence.
    ''' </summary>
    Public Sub faitunemapcell(ByVal ifois As Integer,
                              ByRef nomcarto As String,
                              Optional ByVal PGB As Boolean = True,
                              Optional i_step As Integer = 0,
                              Optional N_step As Integer = 0)

        pathmap = nomcarto
        ' nomcarto must begin with DirName_TORVATRO plus one separator character and have at least 10
        ' more characters after it, or Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        ' The cell map has no numeric scale, so the shared range values are zeroed and
        ' colorbartype is emptied.
        leMin = 0
        leMax = 0
        leMinABS = 0
        leMaxABS = 0
        colorbartype = ""
        ' Both arrays are indexed (x, y) over the scan grid and are filled inside the pixel loop;
        ' each scan point is written ifois squared times with the same value.
        ReDim lesdonneesdelamap(0 To lo_EBSD.NbpixX - 1,
                                  0 To lo_EBSD.NbpixY - 1)
        Dim bmp As Drawing.Bitmap
        ReDim lescouleurdelamap(0 To lo_EBSD.NbpixX - 1,
                                0 To lo_EBSD.NbpixY - 1)

        Dim myimg(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single

        ' Output size in pixels; for example 100 by 80 scan points with ifois 3 give a 300 by 240
        ' bitmap.
        Dim w As Integer = lo_EBSD.NbpixX * ifois
        Dim h2 As Integer = lo_EBSD.NbpixY * ifois
        Dim rect As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, 0, w, h2)

        bmp = New Drawing.Bitmap(w, h2, Imaging.PixelFormat.Format32bppArgb)

        ' With Format32bppArgb the stride is 4 times w, so the running offset o below steps one
        ' pixel at a time with no row padding; each pixel sits in memory as B, G, R, A.
        Dim bmpdata = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr = bmpdata.Scan0
        Dim bytes = New Byte((bmpdata.Stride * bmp.Height) - 1) {}
        System.Runtime.InteropServices.Marshal.Copy(ptr, bytes, 0, bytes.Length)
        Dim cc As Color

        Dim ii, jj, iii, jjj As Integer
        ' o starts at -4 so that the first increment inside the loop points at byte 0.
        Dim o As Integer = -4

        Dim tab_colors(0 To nbgrain - 1) As Color
        Dim tab_cell_colors(0 To nbcell - 1) As Color
        Dim rnd_seed As New Random

        Dim cell_new_color As Color
        Dim nbx As Integer

        ' Each grain gets a random base colour with channels from 32 to 254, since Next excludes
        ' its upper bound, then passed through degradecolorbarideal; a new Random is made per
        ' call, so grain shades change each time the map is drawn.
        For iigrain As Integer = 0 To nbgrain - 1
            cell_new_color = Color.FromArgb(255, rnd_seed.Next(32, 255), rnd_seed.Next(32, 255), rnd_seed.Next(32, 255))
            tab_colors(iigrain) = degradecolorbarideal(0, 1,
            0.75, cell_new_color, 2)
        Next iigrain
        ' cell_in_grain gives the 0-based grain of each 0-based cell. The cells of a grain take
        ' that grain's shade, each one 10 lighter per channel than the one before.
        For iigrain As Integer = 0 To nbgrain - 1
            Dim c As Integer = 0
            For icell As Integer = 0 To nbcell - 1

                If cell_in_grain(icell) = iigrain Then
                    c += 1
                    ' For example a grain shade with R 100 gives its first cell R 110 and its
                    ' third R 130; a channel at 250 is already held at 255 from the first cell on.
                    tab_cell_colors(icell) = Color.FromArgb(tab_colors(iigrain).A,
                    Math.Min(tab_colors(iigrain).R + (c * 10), 255),
                    Math.Min(tab_colors(iigrain).G + (c * 10), 255),
                    Math.Min(tab_colors(iigrain).B + (c * 10), 255))
                End If
            Next icell
        Next iigrain

        ' The progress bar opens only when PGB is set; active_PGB receives the pixel index and the
        ' pixel total so it can advance within the i_step of N_step band.
        If PGB = True Then
            debut_PGB("Plotting Grains Map", i_step, N_step)
        End If

        For i As Integer = 0 To (h2 * w) - 1
            If PGB = True Then
                active_PGB(i, h2 * w, i_step, N_step)
            End If
            ' Row ii and column jj of the output pixel are divided by ifois to find the scan
            ' point; with w 200 and ifois 2, i 450 gives row 2, column 50, so scan point x 25, y
            ' 1.
            ii = Int(i / w)
            jj = i Mod w

            jjj = Int(ii / ifois)
            iii = Int(jj / ifois)

            nbx = lo_EBSD.NbpixX
            o = o + 4
            ' The data array stores the grain number for every scan point, non-indexed ones
            ' included.
            lesdonneesdelamap(iii, jjj) = igrain(iii, jjj)

            ' Phase 0 marks a non-indexed point: it shows either its band contrast, clamped to
            ' 0..255, as opaque gray, or the fixed Couleur_non_indexed colour.
            If lo_EBSD.Phase(iii, jjj) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim Bc As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(iii, jjj))))

                    bytes(o) = Bc
                    bytes(o + 1) = Bc
                    bytes(o + 2) = Bc
                    bytes(o + 3) = 255

                    lescouleurdelamap(iii, jjj) = Color.FromArgb(255, Bc, Bc, Bc)
                Else
                    bytes(o) = Couleur_non_indexed.B
                    bytes(o + 1) = Couleur_non_indexed.G
                    bytes(o + 2) = Couleur_non_indexed.R
                    bytes(o + 3) = Couleur_non_indexed.A

                    lescouleurdelamap(iii, jjj) = Color.FromArgb(Couleur_non_indexed.A,
                                                             Couleur_non_indexed.R,
                                                             Couleur_non_indexed.G,
                                                             Couleur_non_indexed.B)
                End If
            Else 'Phase >0
                '=============display things in a specific color======================

                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    ' When highlighting is on, points of the chosen phase are painted opaque in
                    ' the button colour, the colour array is set, and the rest of the loop body is
                    ' skipped.
                    Dim phasecol As Color = EBSD_Interface.btn_show_phase_grain.BackColor

                    If lo_EBSD.Phase(iii, jjj) = EBSD_Interface.NUD_show_phase_grain.Value Then
                        bytes(o) = phasecol.B
                        bytes(o + 1) = phasecol.G
                        bytes(o + 2) = phasecol.R
                        bytes(o + 3) = 255
                        lescouleurdelamap(iii, jjj) = Color.FromArgb(255, phasecol.R, phasecol.G, phasecol.B)
                        Continue For
                    End If
                End If
                '=============display only one phase======================

                If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso lo_EBSD.Phase(iii, jjj) <> EBSD_Interface.NUD_phase_grains.Value Then
                    ' A non-zero NUD_phase_grains keeps only that phase in colour; points of any
                    ' other phase show band contrast as gray.
                    bytes(o) = lo_EBSD.BC(iii, jjj)
                    bytes(o + 1) = lo_EBSD.BC(iii, jjj)
                    bytes(o + 2) = lo_EBSD.BC(iii, jjj)
                    bytes(o + 3) = 255
                Else

                    ' icell is 1-based, so cell n reads tab_cell_colors(n - 1); 0 means the point
                    ' is in no cell and is drawn black.
                    If icell(iii, jjj) > 0 Then
                        ' The cell colour is mixed over band contrast plus one by its alpha:
                        ' channel = colour * a + (BC + 1) * (1 - a). With alpha 128, a red of 200
                        ' and BC 99 this gives 200 * 0.502 + 100 * 0.498, about 150.
                        Dim rr As Single = (lo_EBSD.BC(iii, jjj) + 1)

                        Dim gg As Single = tab_cell_colors(icell(iii, jjj) - 1).G
                        Dim rb As Single = tab_cell_colors(icell(iii, jjj) - 1).R
                        Dim bb As Single = tab_cell_colors(icell(iii, jjj) - 1).B

                        Dim aa As Single = tab_cell_colors(icell(iii, jjj) - 1).A / CSng(255)

                        Dim p1, p2, p3 As Integer

                        p1 = Math.Round(bb * (aa) + rr * (1 - aa))
                        p2 = Math.Round(gg * (aa) + rr * (1 - aa))
                        p3 = Math.Round(rb * (aa) + rr * (1 - aa))

                        ' BC + 1 reaches 256 when BC is 255, so each mixed channel is capped at
                        ' 255 before CByte, which would throw on a larger value.
                        If p1 > 255 Then
                            bytes(o + 0) = 255
                        Else
                            bytes(o + 0) = CByte(p1)
                        End If

                        If p2 > 255 Then
                            bytes(o + 1) = 255
                        Else
                            bytes(o + 1) = CByte(p2)
                        End If

                        If p3 > 255 Then
                            bytes(o + 2) = 255
                        Else
                            bytes(o + 2) = CByte(p3)
                        End If
                        bytes(o + 3) = 255
                    Else
                        bytes(o) = 0
                        bytes(o + 1) = 0
                        bytes(o + 2) = 0
                        bytes(o + 3) = 255
                    End If
                    ' The colour array is read back from the bytes just written, so it matches the
                    ' bitmap before boundaries and other overlays are added.
                    lescouleurdelamap(iii, jjj) = Color.FromArgb(bytes(o + 3),
                                                             bytes(o + 2),
                                                             bytes(o + 1),
                                                             bytes(o))
                End If
            End If
        Next

        ' Boundaries are drawn into the same byte buffer once every pixel is filled. Without the
        ' all-maps option two passes run: half-alpha white with the cell tolerance angle, then
        ' half-alpha red with the grain minimum angle, both bounded by NUD_MaxBoundAngle; the red
        ' pass works on bytes the white pass may already have changed.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            plotlesTALLAZA_allmap(bytes, w, h2, ifois)
        Else
            plotlesTALLAZA3_NEW(bytes, w, h2,
                        EBSD_Interface.NUD_Cell_tol_angle.Value,
                        EBSD_Interface.NUD_MaxBoundAngle.Value,
                        ifois, Color.FromArgb(128, 255, 255, 255), 0)

            plotlesTALLAZA3_NEW(bytes, w, h2,
                        EBSD_Interface.NUD_minAngleGrain.Value,
                        EBSD_Interface.NUD_MaxBoundAngle.Value,
                        ifois, Color.FromArgb(128, 255, 0, 0), 0)
        End If

        '==============demo version=========
        Dim myc As Integer = -4
        ' When FULLVERSION is off, bitmap pixels where lemask_mapEBSD is 0 in every lemod-th
        ' column are lightened by newcoul, and elsewhere 15 by 15 squares repeating every 50
        ' pixels get 255, 144 and 30 added to blue, green and red; all adds stop at 255. This runs
        ' after lescouleurdelamap is set, so that array never carries these marks.
        If Not FULLVERSION Then
            For i As Integer = 0 To h2 - 1
                For j As Integer = 0 To w - 1
                    myc = myc + 4
                    If lemask_mapEBSD(j, i) = 0 And ((j Mod lemod) = 0) Then
                        bytes(myc) = Math.Min(bytes(myc) + newcoul, 255)
                        bytes(myc + 1) = Math.Min(bytes(myc + 1) + newcoul, 255)
                        bytes(myc + 2) = Math.Min(bytes(myc + 2) + newcoul, 255)
                    Else
                        If ((i Mod 50) < 15) And ((j Mod 50) < 15) Then
                            bytes(myc) = Math.Min(bytes(myc) + 255, 255)
                            bytes(myc + 1) = Math.Min(bytes(myc + 1) + 144, 255)
                            bytes(myc + 2) = Math.Min(bytes(myc + 2) + 30, 255)
                        End If
                    End If
                Next
            Next
        End If
        '============end demo version======

        If (PGB = True And N_step = i_step) Or N_step = 0 Then
            ' The bar is closed only on the last step of a multi-step run, or whenever N_step is
            ' 0, even if PGB was not set.
            fin_PGB()

        End If

        ' The bytes must be copied back and the bits unlocked before the bitmap goes to limage; if
        ' any of this throws, the exception is swallowed and limage keeps its previous image.
        Try

            System.Runtime.InteropServices.Marshal.Copy(bytes, 0, ptr, bytes.Length)
            bmp.UnlockBits(bmpdata)
            bmpdata = Nothing
            bytes = Nothing
            ptr = Nothing
            limage = bmp

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds the grain size map: each grain's GrSize value is mapped through colorbar_grainmap
    ''' between leMin and leMax, followed by the same pixel walk, alpha mixing and overlays as the
    ''' cell map.
    ''' </summary>
    Public Sub faitunemapgrainsize(ByVal ifois As Integer,
                                   ByVal colorbarname As String,
                               ByRef nomcarto As String,
                              Optional ByVal PGB As Boolean = True,
                              Optional i_step As Integer = 0,
                              Optional N_step As Integer = 0)

        pathmap = nomcarto
        ' nomcarto needs the same length as in faitunemapcell: 10 characters after the directory
        ' name and its separator.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        colorbartype = colorbarname

        ' A custom scale comes from the two numeric fields; reversed bounds are put in order and
        ' equal bounds are widened by one, so min 50 with max 10 becomes 10..50 and 20 with 20
        ' becomes 20..21.
        If EBSD_Interface.CB_custom_scale_GRAINS.Checked Then
            leMin = EBSD_Interface.NUD_custom_scale_grain_size_min.Value
            leMax = EBSD_Interface.NUD_custom_scale_grain_size_max.Value

            If leMin > leMax Then
                Dim permut As Single
                permut = leMin
                leMin = leMax
                leMax = permut
            End If
            If leMin = leMax Then
                leMax = leMax + 1
            End If
        Else
            leMin = Minifromarray1D(GrSize)
            leMax = Maxifromarray1D(GrSize)
        End If

        ' The ABS pair always holds the full GrSize range, whichever scale is displayed.
        leMinABS = Minifromarray1D(GrSize)
        leMaxABS = Maxifromarray1D(GrSize)
        '=========init colorbar for the map==================
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_grainmap.name, colorbar_grainmap.Reverse, colorbar_grainmap.custom_color1, colorbar_grainmap.custom_color2, colorbar_grainmap.mono_color, colorbar_grainmap.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_grainmap.name, colorbar_grainmap.Reverse, colorbar_grainmap.custom_color1, colorbar_grainmap.custom_color2, colorbar_grainmap.mono_color, colorbar_grainmap.progression_type).intervals
        progression_type = colorbar_grainmap.progression_type
        '========================================================

        ReDim lesdonneesdelamap(0 To lo_EBSD.NbpixX - 1,
                                0 To lo_EBSD.NbpixY - 1)
        Dim bmp As Drawing.Bitmap
        ReDim lescouleurdelamap(0 To lo_EBSD.NbpixX - 1,
                                0 To lo_EBSD.NbpixY - 1)


        Dim myimg(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single

        Dim w As Integer = lo_EBSD.NbpixX * ifois
        Dim h2 As Integer = lo_EBSD.NbpixY * ifois
        Dim rect As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, 0, w, h2)

        bmp = New Drawing.Bitmap(w, h2, Imaging.PixelFormat.Format32bppArgb)


        Dim bmpdata = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr = bmpdata.Scan0
        Dim bytes = New Byte((bmpdata.Stride * bmp.Height) - 1) {}
        System.Runtime.InteropServices.Marshal.Copy(ptr, bytes, 0, bytes.Length)
        Dim cc As Color

        Dim ii, jj, iii, jjj As Integer
        Dim o As Integer = -4

        Dim tab_colors(0 To nbgrain - 1) As Color

        Dim rnd_seed As New Random


        Dim nbx As Integer

        ' Grain k reads GrSize(k) and its colour goes to tab_colors(k - 1); index 0 is set to
        ' leMax before the lookup.
        GrSize(0) = leMax
        For iigrain As Integer = 0 To nbgrain - 1
            tab_colors(iigrain) = Map_colorbar(leMin, leMax, GrSize(iigrain + 1), scale_couleurs, scale_intervals, colorbar_grainmap.progression_type)
        Next iigrain

        If PGB = True Then
            debut_PGB("Plotting Grains Size Map", i_step, N_step)
        End If

        For i As Integer = 0 To (h2 * w) - 1
            If PGB = True Then
                active_PGB(i, h2 * w, i_step, N_step)
            End If
            ii = Int(i / w)
            jj = i Mod w

            jjj = Int(ii / ifois)
            iii = Int(jj / ifois)

            nbx = lo_EBSD.NbpixX
            o = o + 4
            ' The data array gets the grain size, or 0 for points outside any grain.
            If igrain(iii, jjj) > 0 Then
                lesdonneesdelamap(iii, jjj) = GrSize(igrain(iii, jjj))
            Else
                lesdonneesdelamap(iii, jjj) = 0
            End If

            If lo_EBSD.Phase(iii, jjj) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim Bc As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(iii, jjj))))

                    bytes(o) = Bc
                    bytes(o + 1) = Bc
                    bytes(o + 2) = Bc
                    bytes(o + 3) = 255

                    lescouleurdelamap(iii, jjj) = Color.FromArgb(255, Bc, Bc, Bc)
                Else
                    bytes(o) = Couleur_non_indexed.B
                    bytes(o + 1) = Couleur_non_indexed.G
                    bytes(o + 2) = Couleur_non_indexed.R
                    bytes(o + 3) = Couleur_non_indexed.A

                    lescouleurdelamap(iii, jjj) = Color.FromArgb(Couleur_non_indexed.A,
                                                             Couleur_non_indexed.R,
                                                             Couleur_non_indexed.G,
                                                             Couleur_non_indexed.B)
                End If
            Else 'Phase >0
                '=============display things in a specific color======================

                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim phasecol As Color = EBSD_Interface.btn_show_phase_grain.BackColor

                    If lo_EBSD.Phase(iii, jjj) = EBSD_Interface.NUD_show_phase_grain.Value Then
                        bytes(o) = phasecol.B
                        bytes(o + 1) = phasecol.G
                        bytes(o + 2) = phasecol.R
                        bytes(o + 3) = 255
                        ' Jumping to fin_pixel still records the highlight colour in
                        ' lescouleurdelamap.
                        GoTo fin_pixel
                    End If
                End If

                ' A second phase highlight, specific to this map, is checked only when the first
                ' one did not match.
                If EBSD_Interface.CB_show_phase_grainsize.Checked Then
                    Dim phasecol As Color = EBSD_Interface.btn_phase_color_grainsize.BackColor

                    If lo_EBSD.Phase(iii, jjj) = EBSD_Interface.NUD_phase_color_grainsize.Value Then
                        bytes(o) = phasecol.B
                        bytes(o + 1) = phasecol.G
                        bytes(o + 2) = phasecol.R
                        bytes(o + 3) = 255
                        GoTo fin_pixel
                    End If
                End If
                '=============display only one phase======================

                If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso lo_EBSD.Phase(iii, jjj) <> EBSD_Interface.NUD_phase_grains.Value Then
                    bytes(o) = lo_EBSD.BC(iii, jjj)
                    bytes(o + 1) = lo_EBSD.BC(iii, jjj)
                    bytes(o + 2) = lo_EBSD.BC(iii, jjj)
                    bytes(o + 3) = 255
                Else

                    ' Mixing matches the cell map, with the grain's colorbar colour in place of a
                    ' cell shade; igrain is 1-based and 0 draws black.
                    If igrain(iii, jjj) > 0 Then
                        Dim rr As Single = (lo_EBSD.BC(iii, jjj) + 1)

                        Dim gg As Single = tab_colors(igrain(iii, jjj) - 1).G
                        Dim rb As Single = tab_colors(igrain(iii, jjj) - 1).R
                        Dim bb As Single = tab_colors(igrain(iii, jjj) - 1).B

                        Dim aa As Single = tab_colors(igrain(iii, jjj) - 1).A / CSng(255)

                        Dim p1, p2, p3 As Integer

                        p1 = Math.Round(bb * (aa) + rr * (1 - aa))
                        p2 = Math.Round(gg * (aa) + rr * (1 - aa))
                        p3 = Math.Round(rb * (aa) + rr * (1 - aa))

                        If p1 > 255 Then
                            bytes(o + 0) = 255
                        Else
                            bytes(o + 0) = CByte(p1)
                        End If

                        If p2 > 255 Then
                            bytes(o + 1) = 255
                        Else
                            bytes(o + 1) = CByte(p2)
                        End If

                        If p3 > 255 Then
                            bytes(o + 2) = 255
                        Else
                            bytes(o + 2) = CByte(p3)
                        End If
                        bytes(o + 3) = 255
                    Else
                        bytes(o) = 0
                        bytes(o + 1) = 0
                        bytes(o + 2) = 0
                        bytes(o + 3) = 255
                    End If
                End If
            End If
' Every pixel path reaches this label, so the colour array always mirrors the final bytes before
' boundaries and overlays.
fin_pixel:
            lescouleurdelamap(iii, jjj) = Color.FromArgb(bytes(o + 3),
                                                         bytes(o + 2),
                                                         bytes(o + 1),
                                                         bytes(o))
        Next

        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            plotlesTALLAZA_allmap(bytes, w, h2, ifois)
        Else
            ' Here boundaries are optional and use the grain minimum angle, the chosen button
            ' colour and NUD_sizebound as the last argument.
            If EBSD_Interface.CB_GB_GRAINSIZE.Checked Then

                plotlesTALLAZA3_NEW(bytes, w, h2,
                            EBSD_Interface.NUD_minAngleGrain.Value,
                            EBSD_Interface.NUD_MaxBoundAngle.Value,
                            ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor,
                            EBSD_Interface.NUD_sizebound.Value)

            End If
        End If

        '==============demo version=========
        Dim myc As Integer = -4
        ' Same column and square overlay as in the cell map, again applied after lescouleurdelamap
        ' is filled.
        If Not FULLVERSION Then
            For i As Integer = 0 To h2 - 1
                For j As Integer = 0 To w - 1
                    myc = myc + 4
                    If lemask_mapEBSD(j, i) = 0 And ((j Mod lemod) = 0) Then
                        bytes(myc) = Math.Min(bytes(myc) + newcoul, 255)
                        bytes(myc + 1) = Math.Min(bytes(myc + 1) + newcoul, 255)
                        bytes(myc + 2) = Math.Min(bytes(myc + 2) + newcoul, 255)
                    Else
                        If ((i Mod 50) < 15) And ((j Mod 50) < 15) Then
                            bytes(myc) = Math.Min(bytes(myc) + 255, 255)
                            bytes(myc + 1) = Math.Min(bytes(myc + 1) + 144, 255)
                            bytes(myc + 2) = Math.Min(bytes(myc + 2) + 30, 255)
                        End If
                    End If
                Next
            Next
        End If
        '============end demo version======

        If (PGB = True And N_step = i_step) Or N_step = 0 Then
            fin_PGB()

        End If

        ' As in the cell map, a failure here leaves limage unchanged.
        Try

            System.Runtime.InteropServices.Marshal.Copy(bytes, 0, ptr, bytes.Length)
            bmp.UnlockBits(bmpdata)
            bmpdata = Nothing
            bytes = Nothing
            ptr = Nothing
            limage = bmp

        Catch ex As Exception

        End Try


    End Sub

End Class

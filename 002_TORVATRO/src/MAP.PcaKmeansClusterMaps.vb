' Renders EBSD maps into a 32-bit ARGB Bitmap stored in limage: two per-pixel maps coloured by
' cluster label, and one grain map coloured by each grain's cluster. Each method locks the bitmap
' and copies its bytes into a managed array. It writes pixels in BGRA order, upscaling each EBSD
' pixel to a block of multi by multi output pixels. The boundary plotters and an optional overlay
' then edit the same array before it is copied back and unlocked. Along with the image, each
' method refills the shared grids lesdonneesdelamap and lescouleurdelamap at source resolution, as
' well as the name, range and legend fields, so each call replaces what the previous map left
' there.
Partial Public Class MAP

    ''' <summary>
    ''' Builds a pixel map. letab holds a zero-based cluster index for each EBSD pixel in row-major
    ''' order, with at least NbpixX*NbpixY entries. letabqual holds a per-pixel value that shades
    ''' the colour when the quality or contribution options are ticked. labels_clusters_couleurs
    ''' must have an entry for every value in letab.
    ''' </summary>
    Public Sub faitunemap_pixels_PCA(letab() As Integer, letabqual() As Single, scaletype As String, lacouleur As Color, _
                               minscale As Single, maxscale As Single, multi As Integer, ByRef nomcarto As String _
                               , Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        legendetype = "phases"
        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO plus one separator and have at least 10 more
        ' characters. Otherwise Substring throws before anything is drawn.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = minscale
        leMax = maxscale
        colorbartype = ""
        Dim nx = lo_EBSD.NbpixX
        Dim ny = lo_EBSD.NbpixY
        ' The data grids are sized to the source grid, while the bitmap below is multi times
        ' larger in each direction.
        ReDim lesdonneesdelamap(nx - 1, ny - 1)
        ReDim lescouleurdelamap(nx - 1, ny - 1)
        ReDim lesdonneesdelamap2(nx - 1, ny - 1)
        Dim nnx = nx
        Dim nny = ny
        Dim lesvert(nnx, nny) As Single
        Dim le_i, le_j, indice, indiceTALLAZA As Integer
        Dim vraiei, vraiej, laphase As Integer
        Dim nwx, nwy, i, j As Integer
        Dim data(,) As Byte
        Dim data2() As Byte
        ' Output size in pixels. For example, a 120 x 80 scan with multi = 3 gives a 360 x 240
        ' image. A multi of 0 gives a zero-size bitmap, which the Bitmap constructor rejects.
        nwx = nnx * multi
        nwy = nny * multi
        Dim rect As Rectangle = New Rectangle(0, 0, nwx, nwy)
        Dim lesimages As Bitmap
        lesimages = New Bitmap(nwx, nwy, Imaging.PixelFormat.Format32bppArgb)
        ' Locks the whole bitmap for read/write and copies its bytes into data2. All drawing
        ' happens on this managed copy, and nothing reaches the bitmap until the copy back at the
        ' end.
        Dim bmd As System.Drawing.Imaging.BitmapData = lesimages.LockBits(rect, Imaging.ImageLockMode.ReadWrite, lesimages.PixelFormat)
        Dim scan0 As IntPtr = bmd.Scan0
        Dim bytes As Integer = bmd.Stride * lesimages.Height
        ReDim data2(bytes - 1)
        System.Runtime.InteropServices.Marshal.Copy(scan0, data2, 0, data2.Length)
        Dim ct As Color
        ' Byte offset of the current pixel, started at -4 so the first += 4 lands on 0. At 32 bits
        ' per pixel the stride is exactly 4 * nwx, so stepping by 4 per pixel in row order stays
        ' aligned with rows without reading Stride.
        Dim inddata As Integer = -4
        le_i = 0
        le_j = 0
        Dim scale_intervals_2() As Single
        ' Range of letabqual, used as the domain of the quality colour scale and computed once
        ' before the loop.
        Dim minqual = Minifromarray1D(letabqual)
        Dim maxqual = Maxifromarray1D(letabqual)

        If (PGB) Then
            debut_PGB("Plotting Map " & nommap, i_step, n_step)
        End If
        For j = 0 To nwy - 1
            If (PGB) Then
                active_PGB(j, nwy, i_step, n_step)
            End If
            ' Maps the output row back to a source row by floor division: with multi = 3, output
            ' rows 0 to 2 all read source row 0.
            le_j = Int(j / multi)
            For i = 0 To nwx - 1
                le_i = Int(i / multi)
                inddata += 4
                ' Row-major index into letab and letabqual. Example: NbpixX = 100, multi = 2 and
                ' output pixel (5, 7) give le_i = 2, le_j = 3 and indice = 302.
                indice = le_i + le_j * lo_EBSD.NbpixX
                If EBSD_PCA.CB_map_quality.Checked Or EBSD_PCA.CB_map_contrib.Checked Then
                    ' Two-stop scale from opaque black at 0 to this pixel's cluster colour at 1.
                    ' It is rebuilt per pixel because the top colour depends on the cluster, and
                    ' it lives in non-local fields, so they keep the last pixel's scale
                    ' afterwards.
                    ReDim scale_couleurs(1)
                    ReDim scale_intervals(1)
                    scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                    scale_couleurs(1) = labels_clusters_couleurs(letab(indice))
                    scale_intervals(0) = 0
                    scale_intervals(1) = 1
                    ' Looks up letabqual(indice) within [minqual, maxqual] on that
                    ' black-to-cluster scale, so the pixel's value sets its shade.
                    ct = Map_colorbar(minqual, maxqual, letabqual(indice), scale_couleurs, scale_intervals, "linear")
                    lesdonneesdelamap(le_i, le_j) = letabqual(indice)
                    ' In this mode the data grid holds the quality value and the second grid holds
                    ' the one-based cluster number as text.
                    lesdonneesdelamap2(le_i, le_j) = (letab(indice) + 1).ToString()
                Else
                    ct = labels_clusters_couleurs(letab(indice))
                    ' Cluster labels are stored one-based, so a letab value of 0 is recorded as 1.
                    lesdonneesdelamap(le_i, le_j) = letab(indice) + 1
                End If
                If EBSD_PCA.cb_bcsuper_phase.Checked Then
                    'let X = AWN, Y = Source, Z = Dest
                    'let N = 0.5
                    'Dest = Z * N + X * (1 - N)
                    Dim rr, gg, bb As Single
                    ' Blends each channel half and half with band contrast plus one. Example: a
                    ' channel of 200 with BC 100 gives 200*0.5 + 101*0.5 = 150.5, which the
                    ' Integer conversion rounds half-to-even to 150.
                    Dim lebc As Single = lo_EBSD.BC(le_i, le_j) + 1
                    gg = ct.G
                    bb = ct.B
                    rr = ct.R
                    Dim betaBC As Single = 0.5
                    Dim newB As Integer = (bb * betaBC + lebc * (1 - betaBC))
                    Dim newG As Integer = (gg * betaBC + lebc * (1 - betaBC))
                    Dim newR As Integer = (rr * betaBC + lebc * (1 - betaBC))
                    ' A result above 255 does not fit a Byte, so that channel keeps the unblended
                    ' colour rather than being capped. For example, a channel of 255 with BC 255
                    ' gives 255.5, which rounds to 256.
                    If newB > 255 Then
                        data2(inddata) = ct.B
                    Else
                        data2(inddata) = newB
                    End If
                    If (newG > 255) Then
                        data2(inddata + 1) = ct.G
                    Else
                        data2(inddata + 1) = newG
                    End If
                    If newR > 255 Then
                        data2(inddata + 2) = ct.R
                    Else
                        data2(inddata + 2) = newR
                    End If
                    data2(inddata + 3) = 255
                Else
                    ' Bytes go in B, G, R, A order because Format32bppArgb pixels are laid out
                    ' little-endian in memory.
                    data2(inddata) = ct.B ' BLUE
                    data2(inddata + 1) = ct.G ' GREEN
                    data2(inddata + 2) = ct.R ' RED
                    data2(inddata + 3) = 255
                End If
                ' Records the colour before any BC blend, so lescouleurdelamap can differ from the
                ' bitmap when blending is on.
                lescouleurdelamap(le_i, le_j) = ct
            Next
        Next
        ' Boundaries are drawn after all pixel colours, so they overwrite them in data2, but they
        ' are not recorded in lescouleurdelamap.
        If (EBSD_Interface.CB_GB_Phase.Checked) Then
            If (EBSD_Interface.CB_Custom_Bound_All_maps.Checked) Then
                plotlesTALLAZA_allmap(data2, nwx, nwy, multi)
            Else
                ' Uses the interface's angle range and line size, with opaque white lines.
                plotlesTALLAZA3_NEW(data2, nwx, nwy, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, multi, Color.FromArgb(255, 255, 255, 255), EBSD_Interface.NUD_sizebound.Value)
            End If

        End If
        ' Overlay pass over the whole output image. lemask_mapEBSD is indexed by output
        ' coordinates, so it must be at least nwx by nwy.
        If (FULLVERSION = False) Then
            Dim auxx, auxy As Integer
            Dim indim As Integer
            indim = -4
            For auxy = 0 To nwy - 1
                For auxx = 0 To nwx - 1
                    indim += 4
                    ' Where the mask is 0 on every lemod-th column, each colour channel is raised
                    ' by newcoul and capped at 255. Elsewhere, pixels in the top-left 15 x 15
                    ' corner of every 50 x 50 tile get fixed per-channel increments, also capped.
                    If (lemask_mapEBSD(auxx, auxy) = 0) And (auxx Mod lemod = 0) Then
                        data2(indim) = Math.Min(data2(indim) + newcoul, 255)
                        data2(indim + 1) = Math.Min(data2(indim + 1) + newcoul, 255)
                        data2(indim + 2) = Math.Min(data2(indim + 2) + newcoul, 255)
                    Else
                        If (auxy Mod 50) < 15 And (auxx Mod 50 < 15) Then
                            data2(indim) = Math.Min(data2(indim) + 255, 255)
                            data2(indim + 1) = Math.Min(data2(indim + 1) + 144, 255)
                            data2(indim + 2) = Math.Min(data2(indim + 2) + 30, 255)
                        End If


                    End If

                Next
            Next

        End If
        ' VB binds And tighter than Or, so this reads (PGB And n_step = i_step) Or n_step = 0. The
        ' progress bar is closed on the last step of a sequence, or whenever n_step is 0, even if
        ' PGB is False.
        If (PGB And n_step = i_step Or n_step = 0) Then
            fin_PGB()
        End If
        ' Writes data2 back into the locked bits before unlocking; without this copy the drawing
        ' would never reach the bitmap.
        System.Runtime.InteropServices.Marshal.Copy(data2, 0, scan0, data2.Length)
        lesimages.UnlockBits(bmd)
        bmd = Nothing
        data2 = Nothing
        scan0 = IntPtr.Zero
        ' The finished bitmap is published through the shared limage field.
        limage = lesimages
    End Sub

    ''' <summary>
    ''' Builds a grain map. igrain gives each source pixel a one-based grain number, with 0 meaning
    ''' no grain, and letab here holds one cluster index per grain, so grain g is drawn in the
    ''' colour of cluster letab(g - 1). It walks the output image with a single flat index, and
    ''' ifois is the upscaling factor.
    ''' </summary>
    Public Sub faitunemapgrain_Clusters_Kmeans(letab() As Integer, letabqual() As Single, ifois As Integer, _
                                    ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)
        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' Resets the range fields, since this map has no numeric colour bar.
        leMin = 0
        leMax = 0
        leMinABS = 0
        leMaxABS = 0
        colorbartype = ""
        legendetype = "Clusters"
        ' Grids at source resolution; each entry is written ifois squared times with the same
        ' value.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim nnx = lo_EBSD.NbpixX
        Dim nny = lo_EBSD.NbpixY
        Dim lesvert(nnx, nny) As Single
        Dim le_j, le_i As Integer
        Dim nouvelle_i, nouvelle_j, nouvel_ind As Integer
        Dim grain_mask As Single
        Dim n, indice, indiceTALLAZA As Integer
        Dim vraiei, vraiej, laphase As Integer
        Dim nwx, nwy As Integer
        Dim i As Integer
        Dim j As Integer
        Dim data() As Byte
        nwx = nnx * ifois
        nwy = nny * ifois
        Dim rect As Rectangle = New Rectangle(0, 0, nwx, nwy)
        Dim lesimages As Bitmap
        lesimages = New Bitmap(nwx, nwy, Imaging.PixelFormat.Format32bppArgb)
        Dim bmd As System.Drawing.Imaging.BitmapData = lesimages.LockBits(rect, Imaging.ImageLockMode.ReadWrite, lesimages.PixelFormat)
        Dim scan0 As IntPtr = bmd.Scan0
        Dim bytes As Integer = bmd.Stride * lesimages.Height
        ReDim data(bytes - 1)
        System.Runtime.InteropServices.Marshal.Copy(scan0, data, 0, data.Length)
        Dim ct As Color
        Dim ir, ig, ib As Integer
        Dim dataqual(,) As Single
        Dim indaux, indauy As Integer
        Dim indexe As Boolean
        Dim vert, relief As Single
        Dim indim As Integer = -4
        ' One colour per grain, so igrain values must lie in 1..nbgrain and letab must have at
        ' least nbgrain entries.
        Dim listecoulGRAIN(nbgrain - 1) As Color
        Dim r As New Random()
        Dim couleur_pour_bordureTALLAZA As Color
        Dim phasedesovment As Integer
        Dim minqual = Minifromarray1D(letabqual)
        Dim maxqual = Maxifromarray1D(letabqual)

        For auxcoulg = 0 To nbgrain - 1
            couleur_pour_bordureTALLAZA = Color.FromArgb(255, r.Next(32, 255), r.Next(32, 255), r.Next(32, 255))
            listecoulGRAIN(auxcoulg) = degradecolorbarideal(0, 1, 0.75, couleur_pour_bordureTALLAZA, 2)
            ' Each entry ends up as its grain's cluster colour, replacing the value assigned on
            ' the line above.
            listecoulGRAIN(auxcoulg) = labels_clusters_couleurs(letab(auxcoulg))

            listecoulGRAIN(auxcoulg) = labels_clusters_couleurs(letab(auxcoulg))

        Next

        If (PGB) Then
            debut_PGB("Plotting Grains Map", i_step, N_step)
        End If
        ' Flat walk over the output pixels. For example, nwx = 300 and indice = 905 give row j = 3
        ' and column i = 5, which then floor-divide by ifois to a source pixel.
        For indice = 0 To nwx * nwy - 1
            If (PGB) Then
                active_PGB(indice, nwx * nwy, i_step, N_step)
            End If
            j = Int(indice / nwx)
            i = (indice Mod nwx)
            vraiej = Int(j / ifois)
            vraiei = Int(i / ifois)
            Dim indice_sans_mult = vraiei + vraiej * lo_EBSD.NbpixX

            ' Same 4-byte step as a nested row loop, because the flat index visits pixels in row
            ' order.
            indim += 4
            ' The data grid stores the grain number, not the cluster.
            lesdonneesdelamap(vraiei, vraiej) = igrain(vraiei, vraiej)
            ' Phase 0 marks a non-indexed pixel, which is drawn as BC grey or in
            ' Couleur_non_indexed and never in a grain colour.
            If lo_EBSD.Phase(vraiei, vraiej) = 0 Then
                'pixel non indexe
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ' BC is limited to 0..255 here so it fits a Byte.
                    Dim nvvaleur As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(vraiei, vraiej)))
                    data(indim) = nvvaleur
                    data(indim + 1) = nvvaleur
                    data(indim + 2) = nvvaleur
                    data(indim + 3) = 255
                    lescouleurdelamap(vraiei, vraiej) = Color.FromArgb(255, nvvaleur, nvvaleur, nvvaleur)
                Else
                    data(indim) = Couleur_non_indexed.B
                    data(indim + 1) = Couleur_non_indexed.G
                    data(indim + 2) = Couleur_non_indexed.R
                    data(indim + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(vraiei, vraiej) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If

            Else
                'pixel indexe
                Dim phase_affichee As Boolean = False
                ' Order of precedence for indexed pixels: the highlighted phase colour comes
                ' first. Next, BC grey for phases other than NUD_phase_grains when that value is
                ' above 0. Then the grain colour, BC-blended or plain, and finally black for
                ' pixels with no grain.
                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim lacouleur = EBSD_Interface.btn_show_phase_grain.BackColor
                    If lo_EBSD.Phase(vraiei, vraiej) = EBSD_Interface.NUD_show_phase_grain.Value Then

                        data(indim) = lacouleur.B
                        data(indim + 1) = lacouleur.G
                        data(indim + 2) = lacouleur.R
                        data(indim + 3) = 255
                        phase_affichee = True
                    End If
                End If
                If Not phase_affichee Then
                    If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso lo_EBSD.Phase(vraiei, vraiej) <> EBSD_Interface.NUD_phase_grains.Value Then
                        ' Pixels outside the selected phase are shown as greyscale band contrast.
                        data(indim) = lo_EBSD.BC(vraiei, vraiej)
                        data(indim + 1) = lo_EBSD.BC(vraiei, vraiej)
                        data(indim + 2) = lo_EBSD.BC(vraiei, vraiej)
                        data(indim + 3) = 255

                    ElseIf (igrain(vraiei, vraiej) > 0) And EBSD_Interface.CB_Kmeans_BC.Checked Then
                        Dim rr, gg, bb As Single
                        Dim lebc As Single = lo_EBSD.BC(vraiei, vraiej) + 1
                        gg = listecoulGRAIN(igrain(vraiei, vraiej) - 1).G
                        bb = listecoulGRAIN(igrain(vraiei, vraiej) - 1).B
                        rr = listecoulGRAIN(igrain(vraiei, vraiej) - 1).R
                        Dim betaBC As Single = 0.5
                        Dim newB As Integer = (bb * betaBC + lebc * (1 - betaBC))
                        Dim newG As Integer = (gg * betaBC + lebc * (1 - betaBC))
                        Dim newR As Integer = (rr * betaBC + lebc * (1 - betaBC))
                        ' Channels that would exceed 255 keep the unblended grain colour.
                        If newB > 255 Then
                            data(indim) = bb
                        Else
                            data(indim) = newB
                        End If
                        If (newG > 255) Then
                            data(indim + 1) = gg
                        Else
                            data(indim + 1) = newG
                        End If
                        If newR > 255 Then
                            data(indim + 2) = rr
                        Else
                            data(indim + 2) = newR
                        End If
                        data(indim + 3) = 255
                    ElseIf (igrain(vraiei, vraiej) > 0) Then
                        data(indim) = listecoulGRAIN(igrain(vraiei, vraiej) - 1).B
                        data(indim + 1) = listecoulGRAIN(igrain(vraiei, vraiej) - 1).G
                        data(indim + 2) = listecoulGRAIN(igrain(vraiei, vraiej) - 1).R
                        data(indim + 3) = 255
                    Else
                        ' Indexed pixels outside any grain (igrain = 0) are drawn opaque black.
                        data(indim) = 0
                        data(indim + 1) = 0
                        data(indim + 2) = 0
                        data(indim + 3) = 255

                    End If
                End If
            End If
            ' Reads the colour back from the bytes just written, so the recorded colour matches
            ' the bitmap in every branch, including the BC blend. In the non-indexed branch it
            ' rewrites the value stored earlier with the same colour.
            lescouleurdelamap(vraiei, vraiej) = Color.FromArgb(data(indim + 3), data(indim + 2), data(indim + 1), data(indim))
        Next
        ' Here boundaries do not depend on CB_GB_Phase. The all-maps option wins; otherwise
        ' grain-size boundaries use NUD_minAngleGrain and the chosen boundary colour.
        If (EBSD_Interface.CB_Custom_Bound_All_maps.Checked) Then
            plotlesTALLAZA_allmap(data, nwx, nwy, ifois)
        Else
            If EBSD_Interface.CB_GB_GRAINSIZE.Checked Then
                plotlesTALLAZA3_NEW(data, nwx, nwy, EBSD_Interface.NUD_minAngleGrain.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor, EBSD_Interface.NUD_sizebound.Value)

            End If

        End If
        Dim auxx, auxy As Integer
        indim = -4
        ' Same overlay as in the pixel maps, indexed by output coordinates.
        If (FULLVERSION = False) Then
            For auxy = 0 To nwy - 1
                For auxx = 0 To nwx - 1
                    indim += 4
                    If (lemask_mapEBSD(auxx, auxy) = 0) And (auxx Mod lemod = 0) Then
                        data(indim) = Math.Min(data(indim) + newcoul, 255)
                        data(indim + 1) = Math.Min(data(indim + 1) + newcoul, 255)
                        data(indim + 2) = Math.Min(data(indim + 2) + newcoul, 255)
                    Else
                        If (auxy Mod 50) < 15 And (auxx Mod 50 < 15) Then
                            data(indim) = Math.Min(data(indim) + 255, 255)
                            data(indim + 1) = Math.Min(data(indim + 1) + 144, 255)
                            data(indim + 2) = Math.Min(data(indim + 2) + 30, 255)
                        End If


                    End If

                Next
            Next
        End If


        ' Same grouping as before: the bar closes on the last step, or whenever N_step is 0.
        If (PGB And N_step = i_step Or N_step = 0) Then
            fin_PGB()
        End If
        ' Copies back and unlocks. If this throws, limage is not assigned and keeps the previous
        ' image.
        Try
            System.Runtime.InteropServices.Marshal.Copy(data, 0, scan0, data.Length)
            lesimages.UnlockBits(bmd)
            bmd = Nothing
            data = Nothing
            scan0 = IntPtr.Zero

            limage = lesimages
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same pixel map as faitunemap_pixels_PCA but without quality shading: every pixel takes its
    ''' cluster colour. The BC blend is switched by CB_Kmeans_BC instead of the PCA form's checkbox.
    ''' letab follows the same row-major layout, with one zero-based cluster per source pixel.
    ''' </summary>
    Public Sub faitunemap_pixels_Clusters_Kmeans(letab() As Integer, letabqual() As Single, scaletype As String, lacouleur As Color, _
                               minscale As Single, maxscale As Single, multi As Integer _
                               , ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        legendetype = "Clusters"
        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = minscale
        leMax = maxscale
        colorbartype = ""
        Dim nx = lo_EBSD.NbpixX
        Dim ny = lo_EBSD.NbpixY
        ReDim lesdonneesdelamap(nx - 1, ny - 1)
        ReDim lescouleurdelamap(nx - 1, ny - 1)
        ReDim lesdonneesdelamap2(nx - 1, ny - 1)
        Dim nnx = nx
        Dim nny = ny
        Dim lesvert(nnx, nny) As Single
        Dim le_i, le_j, indice, indiceTALLAZA As Integer
        Dim vraiei, vraiej, laphase As Integer
        Dim nwx, nwy, i, j As Integer
        Dim data(,) As Byte
        Dim data2() As Byte
        nwx = nnx * multi
        nwy = nny * multi
        Dim rect As Rectangle = New Rectangle(0, 0, nwx, nwy)
        Dim lesimages As Bitmap
        lesimages = New Bitmap(nwx, nwy, Imaging.PixelFormat.Format32bppArgb)
        Dim bmd As System.Drawing.Imaging.BitmapData = lesimages.LockBits(rect, Imaging.ImageLockMode.ReadWrite, lesimages.PixelFormat)
        Dim scan0 As IntPtr = bmd.Scan0
        Dim bytes As Integer = bmd.Stride * lesimages.Height
        ReDim data2(bytes - 1)
        System.Runtime.InteropServices.Marshal.Copy(scan0, data2, 0, data2.Length)
        Dim ct As Color
        Dim inddata As Integer = -4
        le_i = 0
        le_j = 0
        Dim scale_intervals_2() As Single

        Dim minqual = Minifromarray1D(letabqual)
        Dim maxqual = Maxifromarray1D(letabqual)
        If (PGB) Then
            debut_PGB("Plotting Map " & nommap, i_step, n_step)
        End If
        For j = 0 To nwy - 1
            If (PGB) Then
                active_PGB(j, nwy, i_step, n_step)
            End If
            ' Floor division maps each run of multi output rows or columns to one source pixel.
            le_j = Int(j / multi)
            For i = 0 To nwx - 1
                le_i = Int(i / multi)
                inddata += 4
                ' Row-major source index, computed as in the PCA map.
                indice = le_i + le_j * lo_EBSD.NbpixX
                ct = labels_clusters_couleurs(letab(indice))
                ' One-based cluster number, as in the PCA map.
                lesdonneesdelamap(le_i, le_j) = letab(indice) + 1
                If EBSD_Interface.CB_Kmeans_BC.Checked Then
                    'let X = AWN, Y = Source, Z = Dest
                    'let N = 0.5
                    'Dest = Z * N + X * (1 - N)
                    Dim rr, gg, bb As Single
                    ' Same 50/50 blend with BC + 1; channels that would exceed 255 keep the
                    ' cluster colour.
                    Dim lebc As Single = lo_EBSD.BC(le_i, le_j) + 1
                    gg = ct.G
                    bb = ct.B
                    rr = ct.R
                    Dim betaBC As Single = 0.5
                    Dim newB As Integer = (bb * betaBC + lebc * (1 - betaBC))
                    Dim newG As Integer = (gg * betaBC + lebc * (1 - betaBC))
                    Dim newR As Integer = (rr * betaBC + lebc * (1 - betaBC))
                    If newB > 255 Then
                        data2(inddata) = ct.B
                    Else
                        data2(inddata) = newB
                    End If
                    If (newG > 255) Then
                        data2(inddata + 1) = ct.G
                    Else
                        data2(inddata + 1) = newG
                    End If
                    If newR > 255 Then
                        data2(inddata + 2) = ct.R
                    Else
                        data2(inddata + 2) = newR
                    End If
                    data2(inddata + 3) = 255
                Else
                    data2(inddata) = ct.B
                    data2(inddata + 1) = ct.G
                    data2(inddata + 2) = ct.R
                    data2(inddata + 3) = 255

                End If
                ' Records the unblended cluster colour, as in the PCA map.
                lescouleurdelamap(le_i, le_j) = ct
            Next
        Next
        ' Boundaries and overlay follow the same order as the PCA map: both edit data2 after the
        ' pixel loop and before the copy back.
        If (EBSD_Interface.CB_GB_Phase.Checked) Then
            If (EBSD_Interface.CB_Custom_Bound_All_maps.Checked) Then
                plotlesTALLAZA_allmap(data2, nwx, nwy, multi)
            Else
                plotlesTALLAZA3_NEW(data2, nwx, nwy, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, multi, Color.FromArgb(255, 255, 255, 255), EBSD_Interface.NUD_sizebound.Value)
            End If

        End If
        If (FULLVERSION = False) Then
            Dim auxx, auxy As Integer
            Dim indim As Integer
            indim = -4
            For auxy = 0 To nwy - 1
                For auxx = 0 To nwx - 1
                    indim += 4
                    If (lemask_mapEBSD(auxx, auxy) = 0) And (auxx Mod lemod = 0) Then
                        data2(indim) = Math.Min(data2(indim) + newcoul, 255)
                        data2(indim + 1) = Math.Min(data2(indim + 1) + newcoul, 255)
                        data2(indim + 2) = Math.Min(data2(indim + 2) + newcoul, 255)
                    Else
                        If (auxy Mod 50) < 15 And (auxx Mod 50 < 15) Then
                            data2(indim) = Math.Min(data2(indim) + 255, 255)
                            data2(indim + 1) = Math.Min(data2(indim + 1) + 144, 255)
                            data2(indim + 2) = Math.Min(data2(indim + 2) + 30, 255)
                        End If


                    End If

                Next
            Next

        End If
        ' By VB operator precedence this is (PGB And n_step = i_step) Or n_step = 0.
        If (PGB And n_step = i_step Or n_step = 0) Then
            fin_PGB()
        End If
        ' The copy back must come before UnlockBits for the drawing to reach the bitmap.
        System.Runtime.InteropServices.Marshal.Copy(data2, 0, scan0, data2.Length)
        lesimages.UnlockBits(bmd)
        bmd = Nothing
        data2 = Nothing
        scan0 = IntPtr.Zero
        ' Published through limage, replacing the previous map's image.
        limage = lesimages

    End Sub
End Class

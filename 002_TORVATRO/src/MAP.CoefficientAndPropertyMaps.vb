' Turns a grid of per-point values into a 32-bit ARGB bitmap that is stored in limage, and keeps
' matching colour and value grids in lescouleurdelamap and lesdonneesdelamap. Both methods run the
' same steps in the same order. They record the map name, path and scale limits in shared fields,
' then lock a new bitmap and copy its bytes into a managed buffer. They fill that buffer one
' enlarged pixel at a time with colours from Map_colorbar, apply the pass used when FULLVERSION is
' false, and copy the buffer back before unlocking. Both report progress through debut_PGB,
' active_PGB and fin_PGB.
Imports System.Math
Imports TORVATRO.My.Resources
Imports NationalInstruments.Common
Imports System.Management
Imports System.Runtime.InteropServices


Partial Public Class MAP


    ''' <summary>
    ''' Colours a flattened, row-major value array sized to the lo_EBSD grid. Each grid cell becomes
    ''' an ifois-by-ifois block of pixels. Points with phase 0 are drawn grey from BC or in
    ''' Couleur_non_indexed, and one chosen phase can be painted in a fixed colour. Every other
    ''' point is mapped between ValMin and ValMax with the colorbar_Cmaps scale, and the result is
    ''' left in limage. An optional weighted neighbour smoothing can run first. ValMin and ValMax
    ''' are only read, even though they are passed ByRef.
    ''' </summary>
    Sub plot_les_Cmaps(array() As Single, suffix As String, evol As String, typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef jdgcolor As Color, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)


        ' The PNG name takes at most the first 8 characters of FileSansExt.
        Dim newfilename = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        ' Only the path is recorded in pathmap; nothing is written to disk here.
        pathmap = newfilename
        ' Takes the 10 characters after the directory and its backslash, so suffix, space and name
        ' must give at least 10 characters or Substring throws. Example: suffix "GND" and
        ' FileSansExt "sample01" give "GND sample01.png", so nommap is "GND sample".
        nommap = newfilename.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = typecolorbar
        legendetype = evol

        ' leMin and leMax are the limits that drive colouring. leMinABS and leMaxABS keep the raw
        ' extremes of the unsmoothed input.
        leMin = ValMin
        leMax = ValMax
        leMinABS = Public_Functions.Minifromarray1D(array)
        leMaxABS = Public_Functions.Maxifromarray1D(array)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim B As Integer
        Dim idistv, idisth As Integer
        Dim x1, y1, k1 As Integer
        Dim jj, nx, ny, nxpix, nypix As Integer
        Dim coulpix As Color
        Dim maxang As Single
        Dim minang As Single
        ' The controls hold degrees and the conversion gives radians, so tthetaB and tthetaD must
        ' hold radians for the comparisons below to mean anything.
        minang = EBSD_Interface.NUD_MinAngleGND.Value * Math.PI / 180
        maxang = EBSD_Interface.NUD_MaxAngleGND.Value * Math.PI / 180


        Dim Nxc1 = lo_EBSD.NbpixX
        Dim Nyc1 = lo_EBSD.NbpixY
        Dim Sourcexy(Nxc1, Nyc1) As Single
        ' The bitmap is ifois times larger than the grid on each axis. Example: 100 by 80 cells
        ' with ifois 3 give 300 by 240 pixels.
        Dim NXC = Nxc1 * lo_EBSD.ifois
        Dim NYC = Nyc1 * lo_EBSD.ifois
        Dim rect As New Rectangle With {.Width = NXC, .Height = NYC}
        Dim bitmap As Bitmap = New Bitmap(NXC, NYC, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim bitmapData As System.Drawing.Imaging.BitmapData = bitmap.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, bitmap.PixelFormat)
        Dim scan0 As IntPtr = bitmapData.Scan0
        Dim numBytes = (bitmapData.Stride * bitmap.Height)
        Dim interop(numBytes - 1) As Byte
        ' The pixel bytes are edited in this managed copy and written back in one Marshal.Copy at
        ' the end. LockBits must stay active until then.
        Marshal.Copy(scan0, interop, 0, interop.Length)

        Dim index As Integer
        Dim k, l As Integer
        Dim jusqua As Single

        ' Each pixel takes 4 bytes in BGRA order. Starting at -4 and adding 4 before each write
        ' puts the first pixel at byte 0. For Format32bppArgb the stride equals width times 4, so
        ' no row padding has to be skipped.
        Dim k_save As Integer = -4
        Dim eliso(2, 2) As Single

        Dim liss As Integer = 2
        liss = 0

        ' Must hold at least NbpixX times NbpixY entries, because the loop below fills that many.
        Dim newdata(lo_EBSD.nbpix - 1) As Single

        ' Row-major unpacking. Example: with NbpixX 100, jj 250 gives ny 2 and nx 50.
        ' lesdonneesdelamap keeps the raw input even when smoothing later changes newdata.
        For jj = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            ny = Int(jj / lo_EBSD.NbpixX)
            nx = Int(jj Mod lo_EBSD.NbpixX)
            newdata(jj) = 0
            lesdonneesdelamap(nx, ny) = array(jj)
            newdata(jj) = array(jj)
        Next jj
        If PGB Then Public_Functions.debut_PGB("Plotting map " & suffix, i_step, n_step)
        ' Smoothing weights: 4 for the centre, 1 for each orthogonal neighbour (cfois up, cfoise
        ' left, csur2ed right, cfoised down) and 0.5 for each diagonal. An interior cell with all
        ' weights active therefore divides by 10.
        Dim csur2e, cfois, csur2s, cfoise, csure, csur2ed, csur2sed, cfoised As Single
        Dim cpidefault As Single
        csur2e = 0.5
        cfois = 1
        csur2s = 0.5
        cfoise = 1
        csure = 4
        csur2ed = 1
        csur2sed = 0.5
        cfoised = 1
        cpidefault = 0.5
        ' Runs liss smoothing passes, and only when liss is positive and below the smaller grid
        ' dimension.
        If liss > 0 And liss < System.Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
            For jisto = 1 To liss
                ' The loop walks the enlarged pixels, so each grid cell is recomputed once for
                ' every pixel that covers it.
                For index = 0 To (NYC * NXC - 1) Step 1

                    nypix = Int(index / NXC)
                    nxpix = index Mod NXC
                    ny = Int(nypix / lo_EBSD.ifois)
                    nx = Int(nxpix / lo_EBSD.ifois)
                    ' The index offsets used below are: idistv, the cell above; idisth, below; x1,
                    ' left; y1, right; k1, up-right; l, up-left; k, down-right; k_save, down-left.
                    jj = ny * lo_EBSD.NbpixX + nx
                    idistv = jj - lo_EBSD.NbpixX
                    idisth = jj + lo_EBSD.NbpixX
                    x1 = jj - 1
                    y1 = jj + 1
                    k1 = jj - lo_EBSD.NbpixX + 1
                    l = jj - lo_EBSD.NbpixX - 1
                    k = jj + lo_EBSD.NbpixX + 1
                    k_save = jj + lo_EBSD.NbpixX - 1


                    ' The first pass reads the original array. Later passes read newdata in place,
                    ' so neighbours already updated in the same pass feed into the cells after
                    ' them.
                    If jisto = 1 Then
                        ' Corners and edges leave out the neighbours that lie outside the grid and
                        ' divide only by the weights they used. Example: the top-left corner
                        ' divides by 4 + 1 + 1 + 0.5 = 6.5.
                        If nx = 0 And ny = 0 Then
                            newdata(jj) = (array(jj) * csure + array(y1) * csur2ed + array(idisth) * cfoised + array(k) * cpidefault)
                            jusqua = csure + csur2ed + cfoised + cpidefault
                            GoTo tagsuit
                        ElseIf nx = lo_EBSD.NbpixX - 1 And ny = 0 Then
                            newdata(jj) = (array(x1) * cfoise + array(jj) * csure + array(k_save) * csur2sed + array(idisth) * cfoised)
                            jusqua = cfoise + csure + csur2sed + cfoised
                            GoTo tagsuit
                        ElseIf nx = 0 And ny = lo_EBSD.NbpixY - 1 Then
                            newdata(jj) = (array(idistv) * cfois + array(k1) * csur2s + array(jj) * csure + array(y1) * csur2ed)
                            jusqua = cfois + csur2s + csure + csur2ed
                            GoTo tagsuit
                        ElseIf nx = lo_EBSD.NbpixX - 1 And ny = lo_EBSD.NbpixY - 1 Then
                            newdata(jj) = (array(l) * csur2e + array(idistv) * cfois + array(x1) * cfoise + array(jj) * csure)
                            jusqua = csur2e + cfois + cfoise + csure
                            GoTo tagsuit
                        ElseIf ny = 0 Then
                            newdata(jj) = (array(x1) * cfoise + array(jj) * csure + array(y1) * csur2ed + array(k_save) * csur2sed + array(idisth) * cfoised + array(k) * cpidefault)
                            jusqua = cfoise + csure + csur2ed + csur2sed + cfoised + cpidefault
                        ElseIf ny = lo_EBSD.NbpixY - 1 Then
                            newdata(jj) = (array(l) * csur2e + array(idistv) * cfois + array(k1) * csur2s + array(x1) * cfoise + array(jj) * csure + array(y1) * csur2ed)
                            jusqua = csur2e + cfois + csur2s + cfoise + csure + csur2ed
                        ElseIf nx = lo_EBSD.NbpixX - 1 Then
                            newdata(jj) = (array(l) * csur2e + array(idistv) * cfois + array(x1) * cfoise + array(jj) * csure + array(k_save) * csur2sed + array(idisth) * cfoised)
                            jusqua = csur2e + cfois + cfoise + csure + csur2sed + cfoised

                        ElseIf nx = 0 Then

                            newdata(jj) = (array(idistv) * cfois + array(k1) * csur2s + array(jj) * csure + array(y1) * csur2ed + array(idisth) * cfoised + array(k) * cpidefault)
                            jusqua = cfois + csur2s + csure + csur2ed + cfoised + cpidefault

                        Else

                            ' When boundary angles exist, a neighbour's weight is set to 0 if the
                            ' angle between it and the centre lies outside the open range from
                            ' minang to maxang. A diagonal is dropped only when both of its angle
                            ' tests fail. The centre weight csure is never changed.
                            If IsNothing(tthetaB) = False Then
                                If (tthetaB(nx - 1, ny - 1) <= minang Or tthetaB(nx - 1, ny - 1) >= maxang) And (tthetaD(nx - 1, ny - 1) <= minang Or tthetaD(nx - 1, ny - 1) >= maxang) Then csur2e = 0

                                If (tthetaB(nx, ny - 1) <= minang Or tthetaB(nx, ny - 1) >= maxang) Then cfois = 0

                                If (tthetaD(nx, ny - 1) <= minang Or tthetaD(nx, ny - 1) >= maxang) And (tthetaB(nx + 1, ny - 1) <= minang Or tthetaB(nx + 1, ny - 1) >= maxang) Then csur2s = 0

                                If (tthetaD(nx - 1, ny) <= minang Or tthetaD(nx - 1, ny) >= maxang) Then cfoise = 0
                                If (tthetaD(nx, ny) <= minang Or tthetaD(nx, ny) >= maxang) Then csur2ed = 0

                                If (tthetaB(nx - 1, ny) <= minang Or tthetaB(nx - 1, ny) >= maxang) And (tthetaD(nx - 1, ny + 1) <= minang Or tthetaD(nx - 1, ny + 1) >= maxang) Then csur2sed = 0

                                If (tthetaB(nx, ny) <= minang Or tthetaB(nx, ny) >= maxang) Then cfoised = 0

                                If (tthetaB(nx + 1, ny) <= minang Or tthetaB(nx + 1, ny) >= maxang) And (tthetaD(nx, ny + 1) <= minang Or tthetaD(nx, ny + 1) >= maxang) Then cpidefault = 0
                            End If
                            ' Example: the centre is 0, the four orthogonal neighbours are 1, the
                            ' diagonals are 0 and no weight is dropped. The sum is 4 and jusqua is
                            ' 10, so the value becomes 0.4.
                            newdata(jj) = (array(l) * csur2e + array(idistv) * cfois + array(k1) * csur2s + array(x1) * cfoise + array(jj) * csure + array(y1) * csur2ed + array(k_save) * csur2sed + array(idisth) * cfoised + array(k) * cpidefault)

                            jusqua = csur2e + cfois + csur2s + cfoise + csure + csur2ed + csur2sed + cfoised + cpidefault

                        End If
                        ' Edge and interior cells on the first pass are normalised here. Corner
                        ' cells jump to tagsuit instead and are divided there.
                        newdata(jj) = (newdata(jj) / jusqua)

                        ' pour réinitialiser les valeurs
                        csur2e = 0.5
                        cfois = 1
                        csur2s = 0.5
                        cfoise = 1
                        csure = 4
                        csur2ed = 1
                        csur2sed = 0.5
                        cfoised = 1
                        cpidefault = 0.5
                        ' Jumps past tagsuit so that this cell is not divided a second time.
                        GoTo tagsuitrep
                    End If
                    ' Second and later passes use the same kernel and edge cases, but read values
                    ' from newdata.
                    If nx = 0 And ny = 0 Then
                        newdata(jj) = (newdata(jj) * csure + newdata(y1) * csur2ed + newdata(idisth) * cfoised + newdata(k) * cpidefault)
                        jusqua = (csure + csur2ed + cfoised + cpidefault)

                    ElseIf nx = lo_EBSD.NbpixX - 1 And ny = 0 Then
                        newdata(jj) = (newdata(x1) * cfoise + newdata(jj) * csure + newdata(k_save) * csur2sed + newdata(idisth) * cfoised)
                        jusqua = (cfoise + csure + csur2sed + cfoised)

                    ElseIf nx = 0 And ny = lo_EBSD.NbpixY - 1 Then
                        newdata(jj) = (newdata(idistv) * cfois + newdata(k1) * csur2s + newdata(jj) * csure + newdata(y1) * csur2ed)
                        jusqua = (cfois + csur2s + csure + csur2ed)

                    ElseIf nx = lo_EBSD.NbpixX - 1 And ny = lo_EBSD.NbpixY - 1 Then
                        newdata(jj) = (newdata(l) * csur2e + newdata(idistv) * cfois + newdata(x1) * cfoise + newdata(jj) * csure)
                        jusqua = (csur2e + cfois + cfoise + csure)

                    ElseIf ny = 0 Then
                        newdata(jj) = (newdata(x1) * cfoise + newdata(jj) * csure + newdata(y1) * csur2ed + newdata(k_save) * csur2sed + newdata(idisth) * cfoised + newdata(k) * cpidefault)

                        jusqua = (cfoise + csure + csur2ed + csur2sed + cfoised + cpidefault)
                    ElseIf ny = lo_EBSD.NbpixY - 1 Then
                        newdata(jj) = (newdata(l) * csur2e + newdata(idistv) * cfois + newdata(k1) * csur2s + newdata(x1) * cfoise + newdata(jj) * csure + newdata(y1) * csur2ed)
                        jusqua = (csur2e + cfois + csur2s + cfoise + csure + csur2ed)
                    ElseIf nx = lo_EBSD.NbpixX - 1 Then
                        newdata(jj) = (newdata(l) * csur2e + newdata(idistv) * cfois + newdata(x1) * cfoise + newdata(jj) * csure + newdata(k_save) * csur2sed + newdata(idisth) * cfoised)
                        jusqua = (csur2e + cfois + cfoise + csure + csur2sed + cfoised)

                    ElseIf nx = 0 Then

                        newdata(jj) = (newdata(idistv) * cfois + newdata(k1) * csur2s + newdata(jj) * csure + newdata(y1) * csur2ed + newdata(idisth) * cfoised + newdata(k) * cpidefault)
                        jusqua = (cfois + csur2s + csure + csur2ed + cfoised + cpidefault)

                    Else
                        If IsNothing(tthetaB) = False Then
                            If (tthetaB(nx - 1, ny - 1) <= minang Or tthetaB(nx - 1, ny - 1) >= maxang) And (tthetaD(nx - 1, ny - 1) <= minang Or tthetaD(nx - 1, ny - 1) >= maxang) Then csur2e = 0

                            If (tthetaB(nx, ny - 1) <= minang Or tthetaB(nx, ny - 1) >= maxang) Then cfois = 0

                            If (tthetaD(nx, ny - 1) <= minang Or tthetaD(nx, ny - 1) >= maxang) And (tthetaB(nx + 1, ny - 1) <= minang Or tthetaB(nx + 1, ny - 1) >= maxang) Then csur2s = 0

                            If (tthetaD(nx - 1, ny) <= minang Or tthetaD(nx - 1, ny) >= maxang) Then cfoise = 0
                            If (tthetaD(nx, ny) <= minang Or tthetaD(nx, ny) >= maxang) Then csur2ed = 0

                            If (tthetaB(nx - 1, ny) <= minang Or tthetaB(nx - 1, ny) >= maxang) And (tthetaD(nx - 1, ny + 1) <= minang Or tthetaD(nx - 1, ny + 1) >= maxang) Then csur2sed = 0
                            If (tthetaB(nx, ny) <= minang Or tthetaB(nx, ny) >= maxang) Then cfoised = 0
                            If (tthetaB(nx + 1, ny) <= minang Or tthetaB(nx + 1, ny) >= maxang) And (tthetaD(nx, ny + 1) <= minang Or tthetaD(nx, ny + 1) >= maxang) Then cpidefault = 0

                        End If
                        newdata(jj) = (newdata(l) * csur2e + newdata(idistv) * cfois + newdata(k1) * csur2s + newdata(x1) * cfoise + newdata(jj) * csure + newdata(y1) * csur2ed + newdata(k_save) * csur2sed + newdata(idisth) * cfoised + newdata(k) * cpidefault)
                        jusqua = (csur2e + cfois + csur2s + cfoise + csure + csur2ed + csur2sed + cfoised + cpidefault)

                    End If
' Corner cells from the first pass arrive here through GoTo and continue into the reset below.
tagsuit:            newdata(jj) = (newdata(jj) / jusqua)


' The reset is reached on every path, so each cell starts again from the full set of weights.
tagsuitrep:         'pour réinitialiser les valeurs
                    csur2e = 0.5
                    cfois = 1
                    csur2s = 0.5
                    cfoise = 1
                    csure = 4
                    csur2ed = 1
                    csur2sed = 0.5
                    cfoised = 1
                    cpidefault = 0.5

                Next
            Next
        End If

        Dim moy = Minifromarray1D(newdata)
        Dim typcolbar_out As String = ""
        ' Both colorbar types load the same colorbar_Cmaps scale. Any other value leaves
        ' scale_couleurs and scale_intervals as the last call set them, and leaves typcolbar_out
        ' empty.
        Select Case typecolorbar
            Case "pos"
                scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_Cmaps.name, colorbar_Cmaps.Reverse, colorbar_Cmaps.custom_color1, colorbar_Cmaps.custom_color2, colorbar_Cmaps.mono_color, colorbar_Cmaps.progression_type).couleurs
                scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_Cmaps.name, colorbar_Cmaps.Reverse, colorbar_Cmaps.custom_color1, colorbar_Cmaps.custom_color2, colorbar_Cmaps.mono_color, colorbar_Cmaps.progression_type).intervals
                typcolbar_out = colorbar_Cmaps.progression_type
                progression_type = colorbar_Cmaps.progression_type
            Case "posneg"
                scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_Cmaps.name, colorbar_Cmaps.Reverse, colorbar_Cmaps.custom_color1, colorbar_Cmaps.custom_color2, colorbar_Cmaps.mono_color, colorbar_Cmaps.progression_type).couleurs
                scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_Cmaps.name, colorbar_Cmaps.Reverse, colorbar_Cmaps.custom_color1, colorbar_Cmaps.custom_color2, colorbar_Cmaps.mono_color, colorbar_Cmaps.progression_type).intervals
                typcolbar_out = colorbar_Cmaps.progression_type
                progression_type = colorbar_Cmaps.progression_type
        End Select
        ' An empty evol falls back to the colorbar's progression type and is then passed to
        ' Map_colorbar as the progression mode.
        If evol = "" Then evol = typcolbar_out
        k_save = -4
        Dim colmap As Color
        For index = 0 To (NYC * NXC - 1) Step 1
            If PGB Then Public_Functions.active_PGB(index, NYC * NXC, i_step, n_step)

            ' Maps each bitmap pixel back to its grid cell. Example: with ifois 3 and NXC 300,
            ' index 905 gives pixel (5, 3), cell (1, 1) and jj 101.
            nypix = Int(index / NXC)
            nxpix = index Mod NXC
            ny = Int(nypix / lo_EBSD.ifois)
            nx = Int(nxpix / lo_EBSD.ifois)
            jj = ny * lo_EBSD.NbpixX + nx
            k_save = k_save + 4
            ' Phase 0 points are never colour-mapped. Depending on the radio button they show BC
            ' clamped to the range 0 to 255 as grey, or Couleur_non_indexed.
            If lo_EBSD.Phase(nx, ny) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    B = Math.Max(0.0F, Math.Min(255.0F, lo_EBSD.BC(nx, ny)))
                    interop(k_save) = B
                    interop(k_save + 1) = B
                    interop(k_save + 2) = B
                    interop(k_save + 3) = 255
                    lescouleurdelamap(nx, ny) = System.Drawing.Color.FromArgb(255, B, B, B)
                Else

                    interop(k_save) = Couleur_non_indexed.B
                    interop(k_save + 1) = Couleur_non_indexed.G
                    interop(k_save + 2) = Couleur_non_indexed.R
                    interop(k_save + 3) = Couleur_non_indexed.A

                    lescouleurdelamap(nx, ny) = System.Drawing.Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If

            Else
                If EBSD_Interface.CB_phase_color.Checked = True Then
                    coulpix = EBSD_Interface.btn_phase_color.BackColor
                    ' The chosen phase takes the button's colour at full alpha and skips
                    ' Map_colorbar. next_04 still records that colour in lescouleurdelamap.
                    If lo_EBSD.Phase(nx, ny) = Convert.ToSingle(EBSD_Interface.NUD_phase_color.Value) Then

                        interop(k_save) = coulpix.B
                        interop(k_save + 1) = coulpix.G
                        interop(k_save + 2) = coulpix.R
                        interop(k_save + 3) = 255
                        colmap = coulpix
                        GoTo next_04
                    End If
                End If
                ' Uses the caller's limits leMin and leMax, not the data extremes, and reads the
                ' value that smoothing may have changed.
                colmap = Map_colorbar(leMin, leMax, newdata(jj), scale_couleurs, scale_intervals, evol)

                interop(k_save) = colmap.B
                interop(k_save + 1) = colmap.G
                interop(k_save + 2) = colmap.R
                interop(k_save + 3) = 255

next_04:        lescouleurdelamap(nx, ny) = colmap
            End If

        Next

        ' When FULLVERSION is false, every byte offset is recomputed the same way over the full
        ' bitmap. Pixels where lemask_mapEBSD is 0 and x is a multiple of lemod get newcoul added
        ' to B, G and R. Other pixels in the top-left 15 by 15 corner of each 50-pixel square get
        ' fixed amounts added. Math.Min keeps each byte at or below 255. Alpha is left as it is.
        If Not FULLVERSION Then
            k_save = -4
            For y = 0 To bitmap.Height - 1
                For x = 0 To bitmap.Width - 1
                    k_save = k_save + 4
                    If lemask_mapEBSD(x, y) = 0 And x Mod lemod = 0 Then
                        interop(k_save) = Math.Min(interop(k_save) + newcoul, 255)
                        interop(k_save + 1) = Math.Min(interop(k_save + 1) + newcoul, 255)
                        interop(k_save + 2) = Math.Min(interop(k_save + 2) + newcoul, 255)
                    Else
                        If y Mod 50 < 15 And x Mod 50 < 15 Then

                            interop(k_save) = Math.Min(interop(k_save) + 255, 255)
                            interop(k_save + 1) = Math.Min(interop(k_save + 1) + 144, 255)
                            interop(k_save + 2) = Math.Min(interop(k_save + 2) + 30, 255)

                        End If

                    End If
                Next
            Next
        End If
        ' Writes the edited bytes back before unlocking. Once unlocked, the bitmap is handed to
        ' limage, which now owns it.
        Marshal.Copy(interop, 0, scan0, interop.Length)
        bitmap.UnlockBits(bitmapData)
        bitmapData = Nothing
        interop = Nothing
        scan0 = IntPtr.Zero
        limage = bitmap
        ' Closes the progress bar on the last step of a run with progress shown. When n_step is 0
        ' it closes it whatever PGB is.
        If (PGB And i_step = n_step) Or n_step = 0 Then
            Public_Functions.fin_PGB()
        End If
    End Sub

    ''' <summary>
    ''' Colours a 2D property array with the colorbar_prop_ebsd scale between minscale and maxscale.
    ''' Each cell is drawn as a multi-by-multi block of pixels. When jdgbool is set, boundary lines
    ''' are drawn into the same pixel buffer before it is written back. The shared grids are sized
    ''' from lo_EBSD but indexed by the array, so the array must not be larger than NbpixX by
    ''' NbpixY.
    ''' </summary>
    Sub faitunecartoPROPERTIES(array As Single(,), scaletype As String, lacouleur As Color, minscale As Single, maxscale As Single, multi As Integer, jdgbool As Boolean, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)

        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO and a backslash, followed by at least 10
        ' characters.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = minscale
        leMax = maxscale
        colorbartype = scaletype
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' These record the raw extremes of the array. The colours come from minscale and maxscale
        ' instead, so values outside that range are handled by Map_colorbar.
        leMinABS = Public_Functions.Minifromarray(array)
        leMaxABS = Public_Functions.Maxifromarray(array)

        Dim Nx0 = array.GetLength(0)
        Dim Ny0 = array.GetLength(1)
        Dim Sourcexy(Nx0, Ny0) As Single

        ' multi is the enlargement factor, so each cell covers a multi-by-multi block. Example:
        ' multi 2 and a 50 by 40 array give a 100 by 80 bitmap.
        Dim NXC = Nx0 * multi
        Dim NYC = Ny0 * multi

        Dim Sink_xy(NYC, NXC) As Single

        Dim rect As New Rectangle With {.Width = NXC, .Height = NYC}
        Dim bitmap As Bitmap = New Bitmap(NXC, NYC, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim bitmapData As System.Drawing.Imaging.BitmapData = bitmap.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, bitmap.PixelFormat)
        Dim scan0 As IntPtr = bitmapData.Scan0
        Dim numBytes = (bitmapData.Stride * bitmap.Height)
        Dim interop(numBytes - 1) As Byte
        Marshal.Copy(scan0, interop, 0, interop.Length)
        Dim nx, ny As Integer
        Dim coul As Color

        If PGB Then Public_Functions.debut_PGB("Plotting Map " & nommap, i_step, n_step)
        Dim k_save As Integer = -4

        nx = 0
        ny = 0

        ' Unlike plot_les_Cmaps, this method always loads a scale, so the scale fields never carry
        ' over from an earlier call.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_prop_ebsd.name, colorbar_prop_ebsd.Reverse, colorbar_prop_ebsd.custom_color1, colorbar_prop_ebsd.custom_color2, colorbar_prop_ebsd.mono_color, colorbar_prop_ebsd.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_prop_ebsd.name, colorbar_prop_ebsd.Reverse, colorbar_prop_ebsd.custom_color1, colorbar_prop_ebsd.custom_color2, colorbar_prop_ebsd.mono_color, colorbar_prop_ebsd.progression_type).intervals
        progression_type = colorbar_prop_ebsd.progression_type
        ' Rows are the outer loop and columns the inner one, which matches the bitmap's row-major
        ' byte order that k_save steps through 4 bytes at a time.
        For iy = 0 To NYC - 1
            ny = Int(iy / multi)
            If PGB Then Public_Functions.active_PGB(iy, NYC - 1, i_step, n_step)
            For ix = 0 To NXC - 1
                nx = Int(ix / multi)

                k_save = k_save + 4

                coul = Public_Functions.Map_colorbar(minscale, maxscale, array(nx, ny), scale_couleurs, scale_intervals, colorbar_prop_ebsd.progression_type)
                interop(k_save) = coul.B
                interop(k_save + 1) = coul.G
                interop(k_save + 2) = coul.R
                interop(k_save + 3) = 255

                ' Rebuilds the colour from the bytes just written, so the stored colour always has
                ' full alpha. Each cell is written once for every pixel in its block, each time
                ' with the same values.
                lescouleurdelamap(nx, ny) = System.Drawing.Color.FromArgb(interop(k_save + 3), interop(k_save + 2), interop(k_save + 1), interop(k_save))
                lesdonneesdelamap(nx, ny) = array(nx, ny)
            Next
        Next
        ' The boundary overlay has to draw into interop at this point, before the pass below and
        ' before the copy back, so that it appears in the final image. The per-map call passes
        ' lo_EBSD.ifois as its scale rather than multi, together with black and the size control.
        If jdgbool Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(interop, NXC, NYC, multi)
            Else
                plotlesTALLAZA3_NEW(interop, NXC, NYC, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, lo_EBSD.ifois, Color.FromArgb(255, 0, 0, 0), EBSD_Interface.NUD_sizebound.Value)
            End If

        End If
        k_save = -4
        ' Same pass as in plot_les_Cmaps: brightens masked columns by newcoul and adds fixed
        ' amounts in the corner block of each 50-pixel square, with every byte capped at 255.
        If Not FULLVERSION Then
            For y = 0 To bitmap.Height - 1
                For x = 0 To bitmap.Width - 1

                    k_save = k_save + 4
                    If lemask_mapEBSD(x, y) = 0 And x Mod lemod = 0 Then

                        interop(k_save) = Math.Min(interop(k_save) + newcoul, 255)
                        interop(k_save + 1) = Math.Min(interop(k_save + 1) + newcoul, 255)
                        interop(k_save + 2) = Math.Min(interop(k_save + 2) + newcoul, 255)
                    Else
                        If y Mod 50 < 15 And x Mod 50 < 15 Then

                            interop(k_save) = Math.Min(interop(k_save) + 255, 255)
                            interop(k_save + 1) = Math.Min(interop(k_save + 1) + 144, 255)
                            interop(k_save + 2) = Math.Min(interop(k_save + 2) + 30, 255)

                        End If
                    End If
                Next
            Next
        End If

        ' Any exception during the copy back or the unlock is swallowed. If that happens before
        ' the last assignment, limage keeps its previous image.
        Try
            Marshal.Copy(interop, 0, scan0, interop.Length)
            bitmap.UnlockBits(bitmapData)
            bitmapData = Nothing
            interop = Nothing
            scan0 = IntPtr.Zero
            limage = bitmap
        Catch ex As Exception

        End Try
        ' Same rule as in plot_les_Cmaps: the progress bar closes on the final step, or always
        ' when n_step is 0.
        If (PGB And i_step = n_step) Or n_step = 0 Then
            Public_Functions.fin_PGB()
        End If

    End Sub

End Class

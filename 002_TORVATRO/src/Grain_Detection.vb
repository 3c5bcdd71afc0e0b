' Detects grains in an EBSD map and rebuilds the maps that show them. detectgr disables the
' interface, commits the tolerance angle and runs one of three detection routines: band contrast,
' periodic or standard. It then redraws the grain maps, rebuilds the grain ID and triple layers
' (and the unit cell layer if asked) and re-enables the interface. redraw_grain_maps swaps fresh
' grain and grain size maps into listmap, and each map advances the shared progress step I_Step_G.
' vazydetectionBC reads the per-grain pixel lists from a binary file to compute equivalent-circle
' diameters and per-phase averages in shared module-level arrays.
Partial Public Class Grain_Detection
    Private comptpt() As Integer
    Public Sub detectgr(flag_completion As Boolean, Optional PGB As Boolean = True, Optional periodique As Boolean = False, Optional draw_layer As Boolean = True)
        TORVATRO.EBSD_Interface.Enabled = False

        'on s'assure que le percentage value du SDUD grain est correctement entré (donc changement de focus)
        TORVATRO.EBSD_Interface.NUD_minAngleGrain.Value = TORVATRO.EBSD_Interface.NUD_minAngleGrain.Value
        ' This text must be set before redraw_grain_maps, which appends it to the comment of both
        ' maps.
        COMMENTAIRE_grain_detection = "The grain tolerance angle is " & TORVATRO.EBSD_Interface.NUD_minAngleGrain.Value.ToString & "°."
        'on detecte les grains

        If TORVATRO.EBSD_Interface.CB_Grain_from_BC.Checked Then
            ' The band-contrast option wins over the periodique flag, so periodic detection runs
            ' only when that checkbox is cleared.
            vazydetectionBC()
        ElseIf periodique Then
            vazydetection_periodique(flag_completion, PGB, 0, 0)
        Else
            vazydetection(flag_completion, PGB, 0, 0)

        End If
        sav_bqp = EBSD_Interface.CB_Reference_Grain_Int.SelectedItem

        ' The info is written only when the report form's window handle already exists.
        If report_EBSD.IsHandleCreated Then
            TORVATRO.EBSD_Interface.writeinfoGR()
        End If
        redraw_grain_maps(PGB)
        TORVATRO.EBSD_Interface.lbl_gr_done.Visible = True

        TORVATRO.EBSD_Interface.create_layer_grainID(False)
        TORVATRO.EBSD_Interface.create_layer_triple(False)
        If draw_layer = True Then
            TORVATRO.EBSD_Interface.create_layer_unitcell(False)
        End If
        TORVATRO.EBSD_Interface.Enabled = True
    End Sub

    Public Sub redraw_grain_maps(PGB As Boolean)
        ' The old grain map is removed before it is replaced, so listmap holds a single grain map
        ' after each redraw.
        I_Step_G += 1 : listmap.Remove(map_GRAIN)
        map_GRAIN = New MAP
        ' The PNG name takes at most the first 8 characters of FileSansExt.
        map_GRAIN.faitunemapgrain(lo_EBSD.ifois, DirName_TORVATRO & "\" & "GRAINS_MAP" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", PGB, I_Step_G, N_Step_G)
        map_GRAIN.titre = "Grains Map"
        map_GRAIN.COMMENTAIRE = "Each grain is colored randomly on the band contrast map. " & COMMENTAIRE_grain_detection
        listmap.Add(map_GRAIN)
        EBSD_Interface.CreateMyListView()
        currentmap = map_GRAIN
        EBSD_Interface.redraw(currentmap)

        ' The second map advances the step counter again, so one redraw uses two progress steps.
        I_Step_G += 1 : listmap.Remove(map_grsize)
        map_grsize = New MAP
        map_grsize.unite = "µm"
        map_grsize.faitunemapgrainsize(lo_EBSD.ifois, colorbar_grainmap.name, DirName_TORVATRO & "\" & "Grain Size" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", PGB, I_Step_G, N_Step_G)
        map_grsize.titre = "Grains Sizes"
        map_grsize.COMMENTAIRE = "Each grain is colored according its size, i.e. the diameter of the equivalent circle to its surface. " & COMMENTAIRE_grain_detection
        listmap.Add(map_grsize)
        TORVATRO.EBSD_Interface.CreateMyListView()
        currentmap = map_grsize
        EBSD_Interface.redraw(currentmap)

    End Sub

    Public Sub vazydetectionBC()
        Dim pic As New Process()
        Dim AngleMaxGBval As Single
        '*********************************************************************************************
        ' DETECTION DES GRAINS
        '*********************************************************************************************
        ' construit les grains par accretion de voxels
        '*********************************************************************************************

        AngleMaxGBval = CSng(EBSD_Interface.NUD_minAngleGrain.Text)
        ' cutoff pour identifier un joint de grain en degres
        Dim No_phase = EBSD_Interface.CB_nophases.Checked
        ' This must run before the loop below, which reads the pixel lists and uses surface, AvBS,
        ' AvBC and AvMAD as they stand after these calls.
        graindetectionBC(AngleMaxGBval)
        firstneigh() 'only 4 neighbours

        '''''''' on affecte à chaque grain sa surface ''''''''''''''''''''''
        ReDim GrSize(nbgrain)
        FileOpen(44, mypath & "\" & "PixInGrain2.Bin", OpenMode.Binary)
        Dim ValDivide As Single
        Dim AverageGrainSize_ph(lo_EBSD.Nbphase) As Single
        Dim ix As Integer : Dim ixP As Integer : Dim jyP As Integer : Dim phase As Single
        Dim ididi As Integer : Dim nbpoint As Integer
        Dim buf() As Integer

        Dim surfacepix_ph(lo_EBSD.Nbphase) As Single
        ReDim AverageGrainSizesurf_phase(lo_EBSD.Nbphase)
        ReDim AverageGrainSize_phase(lo_EBSD.Nbphase)
        ReDim nbgrainhase(lo_EBSD.Nbphase)

        For k = 1 To nbgrain 'di,dj: coordinates of the pixel,
            ' Each record holds the grain value, the pixel count nbpoint, then nbpoint integer
            ' pixel indices, read in that order.
            FileGet(44, ididi) 'value in the grain,
            FileGet(44, nbpoint) 'nb of pixels in the grain
            ReDim buf(nbpoint - 1)
            FileGet(44, buf)
            ix = buf(0)
            ' The grain's phase is taken from its first pixel, decoding the linear index ix = x +
            ' y*NbpixX; with NbpixX = 100 and ix = 250 this gives x = 50, y = 2.
            ixP = Int(ix Mod lo_EBSD.NbpixX)
            jyP = Int(ix / lo_EBSD.NbpixX)
            phase = lo_EBSD.Phase(ixP, jyP)
            ' Equivalent circle diameter: a surface of 100 gives 2*sqrt(100/π) ≈ 11.28.
            GrSize(k) = 2 * Math.Sqrt(surface(k) / Math.PI)
            ValDivide = ValDivide + GrSize(k)
            surfacepix_ph(phase) = surfacepix_ph(phase) + nbpoint * lo_EBSD.surfpix
            nbgrainhase(phase) = nbgrainhase(phase) + 1
            AverageGrainSize_ph(phase) = AverageGrainSize_ph(phase) + GrSize(k) 'à remettre si l'on met en eval d'angle de dispersion
            ' Each accumulated value is scaled by surfpix/surface(k), which divides it by the
            ' grain's surface counted in pixels.
            AvBS(k) = AvBS(k) / surface(k) * lo_EBSD.surfpix
            AvBC(k) = AvBC(k) / surface(k) * lo_EBSD.surfpix
            AvMAD(k) = AvMAD(k) / surface(k) * lo_EBSD.surfpix

        Next
        For iphase = 1 To lo_EBSD.Nbphase
            ' A phase with no grains keeps 0.
            If nbgrainhase(iphase) > 0 Then
                AverageGrainSizesurf_phase(iphase) = 2 * Math.Sqrt(surfacepix_ph(iphase) / nbgrainhase(iphase) / Math.PI)
                AverageGrainSize_phase(iphase) = AverageGrainSize_ph(iphase) / nbgrainhase(iphase)
            End If
        Next
        ' The overall surface average uses every pixel of the map, whatever its phase, divided
        ' over all grains.
        AverageGrainSizesurf = 2 * Math.Sqrt(lo_EBSD.nbpix * lo_EBSD.surfpix / nbgrain / Math.PI)
        AverageGrainSize = ValDivide / nbgrain 'à remettre si l'on met en eval d'angle de dispersion


        FileClose(44)

    End Sub
End Class

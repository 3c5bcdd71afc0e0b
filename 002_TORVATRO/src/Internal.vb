''' <summary>
''' Builds disorientation maps of an EBSD scan against three kinds of reference orientation: the
''' pixel at each grain's XG, YG position, each grain's GrEul orientation, or one orientation typed
''' by the user. It also builds a colour image from the axis components and a set of Nye-tensor maps
''' from rotation-gradient arrays. Each vazy* method fills shared per-pixel arrays (disorientation
''' plus x, y, z axis components) using the phase symmetry matrices and DesoFromMatandAXes2_DP, then
''' calls its redraw_int_* partner. That partner swaps the old MAP objects in listmap for new ones
''' and redraws. The grain-based methods need grain detection first and read PixInGrain2.Bin on file
''' number 44 one grain after another. I_Step_G and N_Step_G carry one shared progress count through
''' all these steps.
''' </summary>
Public Class Internal
    Dim ScaleFactor As Single
    Dim MinPlot As Single

    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    '%%%%%%%%%%%%%%%%%%%%%%     INTRA
    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    '%%%%%% disorientation between the orientation of the point of reference and each orientation of each pixel of the grains
    '%%%%%% the disorientation is expressed in the koordinates of the sample
    Public Sub vazyinternal(ByVal flag_plot_maps As Boolean, Optional PGB As Boolean = True)
        Dim a(3) As Single 'disorientation/x/y/z
        Dim e As quadruplet
        ' Symmetry operators of the current grain's phase, split into one array per matrix element
        ' (11 to 33); DesoFromMatandAXes2_DP receives all nine together with NbSym, which tells
        ' how many leading entries are valid.
        Dim matgr11(48) As Double
        Dim matgr12(48) As Double
        Dim matgr13(48) As Double
        Dim matgr21(48) As Double
        Dim matgr22(48) As Double
        Dim matgr23(48) As Double
        Dim matgr31(48) As Double
        Dim matgr32(48) As Double
        Dim matgr33(48) As Double
        ' euler holds the nine values EULER1D_DP builds for the reference pixel; eulerbis is
        ' rebuilt for each member pixel and compared against it.
        Dim euler(8) As Double
        Dim eulerbis(8) As Double
        Dim le, lem As Integer
        Dim tmp() As Integer

        ' Clearing the picture and pumping pending messages lets the form show the empty picture
        ' box before the long grain loop starts.
        EBSD_Interface.PictureBox1.Image = Nothing
        Application.DoEvents()
        ' Grain detection reruns when no grain sizes exist yet, or when the reference-grain choice
        ' in the combo box differs from sav_bqp saved at the previous run; otherwise the grain
        ' data and PixInGrain2.Bin from the previous detection are reused.
        If (GrSize Is Nothing) Or sav_bqp <> EBSD_Interface.CB_Reference_Grain_Int.SelectedItem Then
            Dim dl As New Grain_Detection
            dl.detectgr(False, PGB, False, True)
        End If
        sav_bqp = EBSD_Interface.CB_Reference_Grain_Int.SelectedItem
        ' Closing file number 44 first frees the handle if an earlier run left it open, because
        ' FileOpen on a number that is already open raises an error.
        FileClose(44)

        ' Each grain record is read in sequence: an Integer label, an Integer pixel count, then
        ' that many Integer pixel indices. The records must come in grain order 1 to nbgrain
        ' because the loop never seeks.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)

        ' ReDim without Preserve zeroes every array, so the per-grain sums start at 0. Per-pixel
        ' arrays are indexed y*NbpixX + x; per-grain arrays have nbgrain+1 slots and are used from
        ' index 1.
        ReDim ladesograv(lo_EBSD.nbpix - 1)
        ReDim lacurvgrav1(lo_EBSD.nbpix - 1)
        ReDim lacurvgrav2(lo_EBSD.nbpix - 1)
        ReDim lacurvgrav3(lo_EBSD.nbpix - 1)
        ReDim avdesograv(nbgrain)
        ReDim Sumdesograv(nbgrain)
        ReDim avdesogravMAX(nbgrain)
        Dim ix, iy As Integer
        Dim tempo As Single

        Dim NbSym As Integer
        ' Symmetry matrices are copied once from the DataTable rows into arrays indexed (operator,
        ' phase), so the pixel loop does no row lookups; columns 0 to 8 of a row are the elements
        ' 11, 12, 13, 21 ... 33 in reading order.
        Dim matsym11(48, lo_EBSD.Nbphase - 1),
            matsym12(48, lo_EBSD.Nbphase - 1),
            matsym13(48, lo_EBSD.Nbphase - 1),
            matsym21(48, lo_EBSD.Nbphase - 1),
            matsym22(48, lo_EBSD.Nbphase - 1),
            matsym23(48, lo_EBSD.Nbphase - 1),
            matsym31(48, lo_EBSD.Nbphase - 1),
            matsym32(48, lo_EBSD.Nbphase - 1),
            matsym33(48, lo_EBSD.Nbphase - 1) As Double
        For p = 0 To lo_EBSD.Nbphase - 1
            For i = 0 To lo_EBSD.LesMatSyms(p).Rows.Count - 1
                matsym11(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(0)
                matsym12(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(1)
                matsym13(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(2)
                matsym21(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(3)
                matsym22(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(4)
                matsym23(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(5)
                matsym31(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(6)
                matsym32(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(7)
                matsym33(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(8)
            Next
        Next

        If PGB Then
            I_Step_G += 1
            debut_PGB("Calculating Disorientation", I_Step_G, N_Step_G)
        End If
        ' Grains are processed in file order; k1 is both the record number in PixInGrain2.Bin and
        ' the index into XG, YG and the per-grain result arrays.
        For k1 As Integer = 1 To nbgrain
            If PGB Then active_PGB(k1, nbgrain, I_Step_G, N_Step_G)

            ' Because tmp is resized to lem elements before the array FileGet, exactly lem pixel
            ' indices are read, leaving the file positioned at the next grain's record.
            FileGet(44, le)
            FileGet(44, lem)
            ReDim tmp(lem - 1)
            FileGet(44, tmp)

            ' The reference pixel is the grid cell containing XG, YG: for example XG = 12.7 with
            ' stepX = 0.5 gives 25.4, truncated to column 25.
            ix = Int(XG(k1) / lo_EBSD.stepX)
            iy = Int(YG(k1) / lo_EBSD.stepY)
            ' The grain is processed only if the reference cell carries this grain's label le.
            ' When XG, YG falls on another grain, every pixel of this grain is marked with -99
            ' instead.
            If igrain(ix, iy) = le Then
                avdesogravMAX(k1) = 0
                ' Phase numbers are 1-based with 0 meaning not indexed, hence the -1 when picking
                ' the symmetry set of the reference pixel's phase.
                If lo_EBSD.Phase(ix, iy) > 0 Then
                    NbSym = lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1).Rows.Count
                    For i = 0 To NbSym - 1
                        matgr11(i) = matsym11(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr12(i) = matsym12(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr13(i) = matsym13(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr21(i) = matsym21(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr22(i) = matsym22(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr23(i) = matsym23(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr31(i) = matsym31(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr32(i) = matsym32(i, lo_EBSD.Phase(ix, iy) - 1)
                        matgr33(i) = matsym33(i, lo_EBSD.Phase(ix, iy) - 1)
                    Next
                End If
                ' The reference orientation is taken before ix and iy are reused below for the
                ' member pixels.
                euler = EULER1D_DP(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                For k As Integer = 0 To lem - 1
                    If lo_EBSD.Phase(ix, iy) > 0 Then
                        ' Linear pixel index back to grid coordinates: with NbpixX = 100, index
                        ' 1234 gives column 34 (remainder) and row Int(12.34) = 12.
                        ix = Int(tmp(k) Mod lo_EBSD.NbpixX)
                        iy = Int(tmp(k) / lo_EBSD.NbpixX)
                        ' tempo is the distance, in scan units, from the member pixel to the
                        ' grain's XG, YG point; it is zero only for a pixel whose grid position
                        ' matches that point exactly.
                        tempo = Math.Sqrt((ix * lo_EBSD.stepX - XG(k1)) * (ix * lo_EBSD.stepX - XG(k1)) + (iy * lo_EBSD.stepY - YG(k1)) * (iy * lo_EBSD.stepY - YG(k1)))
                        eulerbis = EULER1D_DP(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                        ' The member pixel's orientation goes first and the reference second; the
                        ' result carries the disorientation angle in deso and the axis components
                        ' in x, y and z.
                        e = DesoFromMatandAXes2_DP(eulerbis, euler, matgr11, matgr12, matgr13, matgr21, matgr22, matgr23, matgr31, matgr32, matgr33, NbSym, True)
                        a(0) = e.deso
                        a(1) = e.x
                        a(2) = e.y
                        a(3) = e.z
                        ' The pixel at zero distance keeps its disorientation but gets zero axis
                        ' components, and it adds nothing to the grain sum or the grain maximum.
                        If tempo <> 0 Then
                            ladesograv(tmp(k)) = a(0)
                            lacurvgrav1(tmp(k)) = a(1)
                            lacurvgrav2(tmp(k)) = a(2)
                            lacurvgrav3(tmp(k)) = a(3)

                            ' avdesograv accumulates the sum here and becomes an average only
                            ' after the pixel loop; avdesogravMAX starts at 0 for each grain and
                            ' keeps the largest disorientation seen.
                            avdesograv(k1) = avdesograv(k1) + ladesograv(tmp(k))
                            If avdesogravMAX(k1) < a(0) Then avdesogravMAX(k1) = a(0)
                        Else

                            ladesograv(tmp(k)) = a(0)
                            lacurvgrav1(tmp(k)) = 0
                            lacurvgrav2(tmp(k)) = 0
                            lacurvgrav3(tmp(k)) = 0

                        End If
                    End If
                Next k
            Else
                ' The -99 marker fills all four arrays for every pixel of the skipped grain; later
                ' steps that take a minimum over these arrays, such as deso_to_fsd, will see it.
                For k As Integer = 0 To lem - 1
                    ladesograv(tmp(k)) = -99
                    lacurvgrav1(tmp(k)) = -99
                    lacurvgrav2(tmp(k)) = -99
                    lacurvgrav3(tmp(k)) = -99
                Next k
            End If
            ' Sumdesograv keeps the raw sum; the average divides by lem, the full pixel count. For
            ' example, four pixels of which three off-centre have 1, 2 and 3 give sum 6 and
            ' average 1.5; skipped grains stay at 0.
            Sumdesograv(k1) = avdesograv(k1)
            avdesograv(k1) = avdesograv(k1) / (lem)
        Next k1
        FileClose(44)
        ' And binds tighter than Or, so this reads (PGB And I_Step_G = N_Step_G) Or N_Step_G = 0:
        ' with N_Step_G = 0 the bar is closed even when PGB is False.
        If PGB And I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        redraw_int_grav(flag_plot_maps, PGB)
    End Sub
    ''' <summary>
    ''' Rebuilds the five reference-point maps from the arrays vazyinternal filled. The old maps are
    ''' removed from listmap even when flag_plot_maps is False, so a call with False just drops
    ''' them.
    ''' </summary>
    Public Sub redraw_int_grav(ByVal flag_plot_maps As Boolean, Optional PGB As Boolean = True)
        listmap.Remove(map_GRAV_1)
        listmap.Remove(map_GRAV_2)
        listmap.Remove(map_GRAV_3)
        listmap.Remove(map_GRAV_D)
        listmap.Remove((map_avdesograv))

        ' Each map block follows the same order: create, set the unit, render with faitunemapgrav
        ' (array, colour bar, file path, grain-boundary checkbox and colour, progress), then set
        ' the title and comment, add to listmap, make it current and redraw.
        If flag_plot_maps Then
            '------------------------------
            '------- disorientation composantes
            map_GRAV_1 = New MAP()
            map_GRAV_1.unite = "°"
            ' Each map step raises I_Step_G before drawing so the shared progress bar advances.
            ' Each PNG name takes at most the first 8 characters of FileSansExt.
            I_Step_G += 1 : map_GRAV_1.faitunemapgrav(lacurvgrav1, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W1_REF____" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_GRAV_1.titre = "Disorientation / Reference / x"
            map_GRAV_1.COMMENTAIRE = "Map of the disorientation with respect to the sample X-axis between the orientation of the reference point and the orientation of each of the other points composing the grains. " & COMMENTAIRE_grain_detection & " " & COMMENTAIRE_reference_point
            listmap.Add(map_GRAV_1)
            currentmap = map_GRAV_1
            EBSD_Interface.redraw(currentmap)
            map_GRAV_2 = New MAP()
            map_GRAV_2.unite = "°"
            ' The y-axis component map is built exactly like the x map, from lacurvgrav2.
            I_Step_G += 1 : map_GRAV_2.faitunemapgrav(lacurvgrav2, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W2_REF____ " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_GRAV_2.titre = "Disorientation / Reference / y"
            map_GRAV_2.COMMENTAIRE = "Map of the disorientation with respect to the sample Y-axis between the orientation of the reference point and the orientation of each of the other points composing the grains. " & COMMENTAIRE_grain_detection & " " & COMMENTAIRE_reference_point
            listmap.Add(map_GRAV_2)
            currentmap = map_GRAV_2
            EBSD_Interface.redraw(currentmap)

            map_GRAV_3 = New MAP()
            map_GRAV_3.unite = "°"
            ' The z-axis component map is built exactly like the x map, from lacurvgrav3.
            I_Step_G += 1 : map_GRAV_3.faitunemapgrav(lacurvgrav3, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W3_REF____ " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_GRAV_3.titre = "Disorientation / Reference / z"
            map_GRAV_3.COMMENTAIRE = "Map of the disorientation with respect to the sample Z-axis between the orientation of the reference point and the orientation of each of the other points composing the grains. " & COMMENTAIRE_grain_detection & " " & COMMENTAIRE_reference_point
            listmap.Add(map_GRAV_3)
            currentmap = map_GRAV_3
            EBSD_Interface.redraw(currentmap)
            '------------------------------
            '------- disorientation
            map_GRAV_D = New MAP()
            map_GRAV_D.unite = "°"
            ' The total disorientation map uses ladesograv and the colour bar colorbar_desoint
            ' instead of the component colour bar.
            I_Step_G += 1 : map_GRAV_D.faitunemapgrav(ladesograv, colorbar_desoint.name, 0, DirName_TORVATRO & "\DISOR_REF_ " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_GRAV_D.titre = "Disorientation / Reference Orientation"
            map_GRAV_D.COMMENTAIRE = "Map of the disorientation between the orientation of the reference point and the orientation of each of the other points composing the grains. " & COMMENTAIRE_grain_detection & " " & COMMENTAIRE_reference_point
            listmap.Add(map_GRAV_D)
            currentmap = map_GRAV_D
            EBSD_Interface.redraw(currentmap)
            ' The optional axis colour map takes its projection direction and phase number from
            ' the four numeric controls; the phase value must lie between 1 and Nbphase because
            ' proj_axes_stereo indexes LesMatSyms with it minus one.
            If EBSD_Interface.CB_plot_disor_axes_IPF.Checked Then
                proj_axes_stereo(EBSD_Interface.NUD_x_deso_axes_IPF.Value, EBSD_Interface.NUD_y_deso_axes_IPF.Value, EBSD_Interface.NUD_z_deso_axes_IPF.Value, _
                                 EBSD_Interface.NUD_ph_deso_axes_IPF.Value, "GRAV")
            End If
            '------------------------------
            '------- disorientation moyenne
            map_avdesograv = New MAP()
            map_avdesograv.unite = "°"
            ' The per-grain average map is rendered by faitunemapgravAV, which receives only
            ' lo_EBSD.ifois, the colour bar, the path and progress values, and no result array.
            I_Step_G += 1 : map_avdesograv.faitunemapgravAV(lo_EBSD.ifois, colorbar_desoint.name, DirName_TORVATRO & "\AV_GR_OR  " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", PGB, I_Step_G, N_Step_G)

            map_avdesograv.titre = "< Disorientation / Reference Orientation > (per grain)"
            map_avdesograv.COMMENTAIRE = "Average disorientation per grain between the orientation of the reference point and each of the other point composing the grains." & vbCrLf & COMMENTAIRE_grain_detection & " " & COMMENTAIRE_reference_point
            listmap.Add(map_avdesograv)
            currentmap = map_avdesograv
            EBSD_Interface.redraw(currentmap)
            ' The map list view is rebuilt once all maps are in listmap, then the current map is
            ' set back to the total disorientation map so it stays on screen.
            EBSD_Interface.CreateMyListView()
            currentmap = map_GRAV_D
            EBSD_Interface.redraw(currentmap)
        End If
    End Sub
    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    '%%%%%%%%%%%%%%%%%%%%%%     AVERAGE GRAIN ORIENTATION OR GOS
    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    Public Sub vazyaverage(ByVal flag_plot_maps As Boolean, Optional PGB As Boolean = True)
        Dim e As quadruplet
        Dim matgr11(48) As Double
        Dim matgr12(48) As Double
        Dim matgr13(48) As Double
        Dim matgr21(48) As Double
        Dim matgr22(48) As Double
        Dim matgr23(48) As Double
        Dim matgr31(48) As Double
        Dim matgr32(48) As Double
        Dim matgr33(48) As Double
        Dim euler(8) As Double
        Dim eulerbis(8) As Double
        ' 3600 is a starting value larger than any disorientation the loop can store, so the first
        ' pixel of each grain always replaces it; it is reset per grain.
        Dim minideso As Single = 3600
        Dim le, lem As Integer
        Dim tmp() As Integer
        Dim ix, iy As Integer
        ' Only a missing GrSize triggers detection here, since the reference is each grain's GrEul
        ' orientation rather than a chosen reference grain.
        If GrSize Is Nothing Then
            Dim dk As New Grain_Detection
            dk.detectgr(False, PGB, False, True)
        End If
        FileClose(44)

        If PGB Then
            I_Step_G += 1
            debut_PGB("Calculating Disorientations", I_Step_G, N_Step_G)
        End If
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim NbSym As Integer
        ' Gosoverd is sized by pixel count but filled by grain index 1 to nbgrain;
        ' Loc_min_deso_from_average holds one grid position per grain.
        ReDim ladesoaver(lo_EBSD.nbpix - 1)
        ReDim ladesoaver1(lo_EBSD.nbpix - 1)
        ReDim ladesoaver2(lo_EBSD.nbpix - 1)
        ReDim ladesoaver3(lo_EBSD.nbpix - 1)
        ReDim Gosoverd(lo_EBSD.nbpix - 1)
        ReDim avdesoaver(nbgrain)
        ReDim avdesoaverMAX(nbgrain)
        ReDim Loc_min_deso_from_average(nbgrain)

        Dim matsym11(48, lo_EBSD.Nbphase - 1),
            matsym12(48, lo_EBSD.Nbphase - 1),
            matsym13(48, lo_EBSD.Nbphase - 1),
            matsym21(48, lo_EBSD.Nbphase - 1),
            matsym22(48, lo_EBSD.Nbphase - 1),
            matsym23(48, lo_EBSD.Nbphase - 1),
            matsym31(48, lo_EBSD.Nbphase - 1),
            matsym32(48, lo_EBSD.Nbphase - 1),
            matsym33(48, lo_EBSD.Nbphase - 1) As Double
        For p = 0 To lo_EBSD.Nbphase - 1
            For i = 0 To lo_EBSD.LesMatSyms(p).Rows.Count - 1
                matsym11(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(0)
                matsym12(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(1)
                matsym13(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(2)
                matsym21(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(3)
                matsym22(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(4)
                matsym23(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(5)
                matsym31(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(6)
                matsym32(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(7)
                matsym33(i, p) = lo_EBSD.LesMatSyms(p).Rows(i).Item(8)
            Next
        Next

        ' Grain records are read in the same sequential layout as in vazyinternal: label, count,
        ' then the pixel indices.
        For k1 As Integer = 1 To nbgrain
            If PGB Then active_PGB(k1, nbgrain, I_Step_G, N_Step_G)

            FileGet(44, le)
            FileGet(44, lem)
            ReDim tmp(lem - 1)
            FileGet(44, tmp)

            avdesoaverMAX(k1) = 0
            ' The reference for every pixel of the grain is the grain's GrEul angles (fi1, fi,
            ' fi2), not any measured pixel.
            euler = EULER1D_DP(GrEul(k1).fi1, GrEul(k1).fi, GrEul(k1).fi2)
            ' The symmetry set comes from the phase of the grain's first pixel, so this needs lem
            ' of at least 1 and that pixel's phase of at least 1.
            ix = Int(tmp(0) Mod lo_EBSD.NbpixX)
            iy = Int(tmp(0) / lo_EBSD.NbpixX)
            NbSym = lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1).Rows.Count
            For i = 0 To NbSym - 1
                matgr11(i) = matsym11(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr12(i) = matsym12(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr13(i) = matsym13(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr21(i) = matsym21(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr22(i) = matsym22(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr23(i) = matsym23(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr31(i) = matsym31(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr32(i) = matsym32(i, lo_EBSD.Phase(ix, iy) - 1)
                matgr33(i) = matsym33(i, lo_EBSD.Phase(ix, iy) - 1)
            Next
            minideso = 3600

            For k As Integer = 0 To lem - 1
                ix = Int(tmp(k) Mod lo_EBSD.NbpixX)
                iy = Int(tmp(k) / lo_EBSD.NbpixX)
                eulerbis = EULER1D_DP(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                e = DesoFromMatandAXes2_DP(eulerbis, euler, matgr11, matgr12, matgr13, matgr21, matgr22, matgr23, matgr31, matgr32, matgr33, NbSym, True)
                ladesoaver(tmp(k)) = e.deso
                ladesoaver1(tmp(k)) = e.x
                ladesoaver2(tmp(k)) = e.y
                ladesoaver3(tmp(k)) = e.z
                avdesoaver(k1) = avdesoaver(k1) + ladesoaver(tmp(k))
                If avdesoaverMAX(k1) < e.deso Then avdesoaverMAX(k1) = e.deso
                ' Strict less-than keeps the first pixel found when several share the smallest
                ' disorientation; the stored location is that pixel's grid column and row.
                If e.deso < minideso Then
                    minideso = e.deso
                    Loc_min_deso_from_average(k1).X = ix
                    Loc_min_deso_from_average(k1).Y = iy
                End If
            Next k
            ' The per-pixel values are summed in radians and the mean is converted to degrees: a
            ' sum of 0.5 over 10 pixels gives 0.05 rad, about 2.865 degrees.
            avdesoaver(k1) = CSng((avdesoaver(k1) / lem) * 180 / Math.PI)
            ' Dividing by GrSize gives the per-grain ratio drawn by the GOS-over-size map; for
            ' example 2.865 degrees over a size of 10 gives 0.2865.
            Gosoverd(k1) = CSng(avdesoaver(k1) / GrSize(k1))
        Next k1
        Dim dl As New Grain_Detection
        ' faitlamoyenne3 runs after all grain averages are final and while file 44 is still open.
        dl.faitlamoyenne3(False, 0, 0)
        FileClose(44)
        If PGB And I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        redraw_int_aver(flag_plot_maps, PGB)

    End Sub

    ''' <summary>
    ''' Rebuilds the average-orientation maps from the arrays vazyaverage filled; as with the other
    ''' redraw methods, the old maps leave listmap before the flag is checked.
    ''' </summary>
    Public Sub redraw_int_aver(ByVal flag_plot_maps As Boolean, Optional PGB As Boolean = True)
        listmap.Remove(map_AVER_1)
        listmap.Remove(map_AVER_2)
        listmap.Remove(map_AVER_3)
        listmap.Remove(map_AVER)
        listmap.Remove(map_avdesomoy)
        listmap.Remove(map_gosoverd)
        If flag_plot_maps Then
            '------------------------------
            '------- disorientation composantes
            map_AVER_1 = New MAP()
            map_AVER_1.unite = "°"
            I_Step_G += 1 : map_AVER_1.faitunemapgrav(ladesoaver1, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W1_AVER_OR" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_AVER_1.titre = "Disorientation / Average Grain Orientation / x"
            map_AVER_1.COMMENTAIRE = "Map of the disorientation with respect to the sample X-axis between the average orientation of the grain and the orientation of each point  composing the grains. " & COMMENTAIRE_grain_detection
            listmap.Add(map_AVER_1)
            currentmap = map_AVER_1
            EBSD_Interface.redraw(currentmap)
            map_AVER_2 = New MAP()
            map_AVER_2.unite = "°"
            I_Step_G += 1 : map_AVER_2.faitunemapgrav(ladesoaver2, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W2_AVER_OR" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_AVER_2.titre = "Disorientation / Average Grain Orientation / y"
            map_AVER_2.COMMENTAIRE = "Map of the disorientation with respect to the sample Y-axis between the average orientation of the grain and the orientation of each point  composing the grains. " & COMMENTAIRE_grain_detection
            listmap.Add(map_AVER_2)
            currentmap = map_AVER_2
            EBSD_Interface.redraw(currentmap)
            '------
            map_AVER_3 = New MAP()
            map_AVER_3.unite = "°"
            I_Step_G += 1 : map_AVER_3.faitunemapgrav(ladesoaver3, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W3_AVER_OR" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_AVER_3.titre = "Disorientation / Average Grain Orientation / z"
            map_AVER_3.COMMENTAIRE = "Map of the disorientation with respect to the sample Z-axis between the average orientation of the grain and the orientation of each point composing the grains. " & COMMENTAIRE_grain_detection
            listmap.Add(map_AVER_3)
            currentmap = map_AVER_3
            EBSD_Interface.redraw(currentmap)
            '------------------------------
            '------- disorientation
            map_AVER = New MAP()
            map_AVER.unite = "°"
            ' The total disorientation map against the grain average uses ladesoaver and the
            ' colorbar_desoint colour bar.
            I_Step_G += 1 : map_AVER.faitunemapgrav(ladesoaver, colorbar_desoint.name, 0, DirName_TORVATRO & "\DISOR_AVER" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)
            map_AVER.titre = "Disorientation / Average Grain Orientation (GOS)"
            map_AVER.COMMENTAIRE = "Map of the disorientation between the average orientation of the grain and the orientation of each point composing the grains. " & COMMENTAIRE_grain_detection
            listmap.Add(map_AVER)
            currentmap = map_AVER
            EBSD_Interface.redraw(currentmap)
            If EBSD_Interface.CB_plot_disor_axes_IPF.Checked Then
                proj_axes_stereo(EBSD_Interface.NUD_x_deso_axes_IPF.Value, EBSD_Interface.NUD_y_deso_axes_IPF.Value, EBSD_Interface.NUD_z_deso_axes_IPF.Value, _
                                 EBSD_Interface.NUD_ph_deso_axes_IPF.Value, "AVER")
            End If
            '------------------------------
            '------- disorientation moyenne
            map_avdesomoy = New MAP()
            map_avdesomoy.unite = "°"
            ' faitunemapmoyav takes the per-grain array avdesoaver (degrees, indexed by grain)
            ' rather than a per-pixel array.
            I_Step_G += 1 : map_avdesomoy.faitunemapmoyav(avdesoaver, colorbar_desoint.name, lo_EBSD.ifois, DirName_TORVATRO & "\G.O.S.    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", PGB, I_Step_G, N_Step_G)
            map_avdesomoy.titre = "< Disorientation / Average Grain Orientation (GOS) > (per grain)"
            map_avdesomoy.COMMENTAIRE = "Average per grain of the disorientation between the average orientation of the grain and the orientation of each point composing the grains. " & COMMENTAIRE_grain_detection
            listmap.Add(map_avdesomoy)
            currentmap = map_avdesomoy
            EBSD_Interface.redraw(currentmap)

            '------------------------------
            '------- GOS sur D
            If EBSD_Interface.CB_GOSoverD.Checked Then
                map_gosoverd = New MAP()
                map_gosoverd.unite = "° / µm"
                I_Step_G += 1 : map_gosoverd.faitunemapmoyav(Gosoverd, colorbar_desoint.name, lo_EBSD.ifois, DirName_TORVATRO & "\G.O.S.ov_D" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", PGB, I_Step_G, N_Step_G)
                map_gosoverd.titre = "Grain Orientation Spread (GOS) over Grain Size > (per grain)"
                map_gosoverd.COMMENTAIRE = "Average per grain of the disorientation between the average orientation of the grain and the orientation of each composing the grains divided by the average grain diameter. " & COMMENTAIRE_grain_detection
                listmap.Add(map_gosoverd)
                currentmap = map_gosoverd
                EBSD_Interface.redraw(currentmap)
            End If
            ' After the list view is rebuilt, map_AVER becomes the displayed map.
            EBSD_Interface.CreateMyListView()

            currentmap = map_AVER
            EBSD_Interface.redraw(currentmap)
            '-------
            If PGB Then fin_PGB()
        End If
    End Sub

    ''' <summary>
    ''' Builds a colour image from the three reference-point axis component arrays, so vazyinternal
    ''' must have filled lacurvgrav1 to 3 first. The arrays are changed in place: each is shifted so
    ''' its minimum is 0, and a later redraw_int_grav draws the shifted values.
    ''' </summary>
    Public Sub deso_to_fsd()
        listmap.Remove(map_FSD)
        ' Enumerable.Min throws on an empty array. A -99 marker from a skipped grain becomes the
        ' minimum, so every value in that array moves up by 99.
        Dim minideso1 As Single = Enumerable.Min(lacurvgrav1)
        Dim minideso2 As Single = Enumerable.Min(lacurvgrav2)
        Dim minideso3 As Single = Enumerable.Min(lacurvgrav3)

        For j As Integer = 0 To lo_EBSD.nbpix - 1
            lacurvgrav1(j) -= minideso1
            lacurvgrav2(j) -= minideso2
            lacurvgrav3(j) -= minideso3
        Next j


        Dim std_Dev_r As Single = 0
        Dim std_Dev_g As Single = 0
        Dim std_Dev_b As Single = 0
        Dim maximum1 As Single = 0
        Dim minimum1 As Single = 1.0E+26
        Dim maximum2 As Single = 0
        Dim minimum2 As Single = 1.0E+26
        Dim maximum3 As Single = 0
        Dim minimum3 As Single = 1.0E+26
        ' After the shift each minimum is exactly 0, so minimum1 to 3 subtract nothing in the
        ' scaling loop below.
        minimum1 = Enumerable.Min(lacurvgrav1)
        minimum2 = Enumerable.Min(lacurvgrav2)
        minimum3 = Enumerable.Min(lacurvgrav3)
        maximum1 = Enumerable.Max(lacurvgrav1)
        maximum2 = Enumerable.Max(lacurvgrav2)
        maximum3 = Enumerable.Max(lacurvgrav3)

        Dim bx(,) As Single = New Single(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
        Dim by(,) As Single = New Single(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
        Dim bz(,) As Single = New Single(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
        Dim mapout(,) As Color = New Color(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}

        Dim vsum1 As Double = 0
        Dim vsum2 As Double = 0
        Dim vsum3 As Double = 0
        Dim sum_r2 As Double = 0
        Dim sum_g2 As Double = 0
        Dim sum_b2 As Double = 0
        ' nbarchant must equal the length of the component arrays, which are indexed y*NbpixX + x
        ' below.
        Dim nbarchant As Integer = lo_EBSD.NbpixX * lo_EBSD.NbpixY
        Dim vbx As Double
        Dim temp As String
        Dim tmin As Single
        Dim tmax As Single
        Dim ii As Integer
        ' Each value is divided by nbarchant before it is summed and squared. After the loop the
        ' sums are divided by nbarchant once more, so vsum1 to 3 and the spreads are in these
        ' divided units.
        For irowMap As Integer = 0 To lo_EBSD.NbpixY - 1
            For icolMap As Integer = 0 To lo_EBSD.NbpixX - 1
                ii = icolMap + irowMap * lo_EBSD.NbpixX
                vbx = lacurvgrav1(ii) / nbarchant
                vsum1 += vbx
                sum_r2 += vbx * vbx

                vbx = lacurvgrav2(ii) / nbarchant
                vsum2 += vbx
                sum_g2 += vbx * vbx

                vbx = lacurvgrav3(ii) / nbarchant
                vsum3 += vbx
                sum_b2 += vbx * vbx
            Next icolMap
        Next irowMap
        vsum1 /= nbarchant
        vsum2 /= nbarchant
        vsum3 /= nbarchant
        ' Spread with the n-1 denominator; a one-pixel map makes that denominator zero.
        std_Dev_r = Math.Sqrt((sum_r2 - nbarchant * vsum1 * vsum1) / (nbarchant - 1))
        std_Dev_g = Math.Sqrt((sum_g2 - nbarchant * vsum2 * vsum2) / (nbarchant - 1))
        std_Dev_b = Math.Sqrt((sum_b2 - nbarchant * vsum3 * vsum3) / (nbarchant - 1))
        ' bx, by and bz hold each pixel's divided value; pixels whose three values are all exactly
        ' zero are left at 0 and come out black.
        For irowMap As Integer = 0 To lo_EBSD.NbpixY - 1
            For icolMap As Integer = 0 To lo_EBSD.NbpixX - 1
                ii = icolMap + irowMap * lo_EBSD.NbpixX
                bx(icolMap, irowMap) = lacurvgrav1(ii) / nbarchant - minimum1
                by(icolMap, irowMap) = lacurvgrav2(ii) / nbarchant - minimum2
                bz(icolMap, irowMap) = lacurvgrav3(ii) / nbarchant - minimum3
                If bz(icolMap, irowMap) = 0 AndAlso by(icolMap, irowMap) = 0 AndAlso bx(icolMap, irowMap) = 0 Then
                Else
                    ' Each channel is stretched linearly over the window mean minus to mean plus
                    ' three spreads and clamped to 0 to 255. For example, tmin = 0 and tmax = 2
                    ' map a value of 0.5 to 63.75. A window of zero width leaves the value
                    ' unscaled.
                    tmax = vsum1 + 3 * std_Dev_r
                    tmin = vsum1 - 3 * std_Dev_r
                    If tmax - tmin > 0 Then
                        bx(icolMap, irowMap) = Math.Min(Math.Max((bx(icolMap, irowMap) - tmin) / (tmax - tmin) * 255, 0), 255)
                    End If
                    tmax = vsum2 + 3 * std_Dev_g
                    tmin = vsum2 - 3 * std_Dev_g
                    If tmax - tmin > 0 Then
                        by(icolMap, irowMap) = Math.Min(Math.Max((by(icolMap, irowMap) - tmin) / (tmax - tmin) * 255, 0), 255)
                    End If
                    tmax = vsum3 + 3 * std_Dev_b
                    tmin = vsum3 - 3 * std_Dev_b
                    If tmax - tmin > 0 Then
                        bz(icolMap, irowMap) = Math.Min(Math.Max((bz(icolMap, irowMap) - tmin) / (tmax - tmin) * 255, 0), 255)
                    End If
                End If
            Next icolMap
        Next irowMap

        ' Here irowMap runs over x and icolMap over y, matching the (x, y) order of mapout. Red
        ' comes from the z component, green from y and blue from x.
        For irowMap As Integer = 0 To lo_EBSD.NbpixX - 1
            For icolMap As Integer = 0 To lo_EBSD.NbpixY - 1
                mapout(irowMap, icolMap) = Color.FromArgb(255, CInt(bz(irowMap, icolMap)), CInt(by(irowMap, icolMap)), CInt(bx(irowMap, icolMap)))
            Next icolMap
        Next irowMap
        temp = DirName_TORVATRO & "\F.S.D.    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        listmap.Remove(map_FSD)

        map_FSD = New MAP()
        ' The colour map is rendered, handed to affectemap, added to listmap and then made the
        ' current map after the list view is rebuilt.
        map_FSD.faitunemapcolor(mapout, lo_EBSD.ifois, temp, False, Color.FromArgb(255, 0, 0, 0), True, 0, 0)
        affectemap(map_FSD)
        map_FSD.titre = "Virtual Forward Scatter Detector Map"
        listmap.Add(map_FSD)
        EBSD_Interface.redraw(map_FSD)
        EBSD_Interface.CreateMyListView()
        currentmap = map_FSD
        EBSD_Interface.redraw(currentmap)
    End Sub

    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    '%%%%%%%%%%%%%%%%%%%%%%     CUSTOM ORIENTATION
    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    Public Sub vazycustom(ByVal flag_plot_maps As Boolean, Optional PGB As Boolean = True)
        ' Lepixel is the linear index y*NbpixX + x of the current pixel into the custom result
        ' arrays.
        Dim Lepixel As Integer
        Dim eulerbis(8) As Double
        Dim e As quadruplet

        Dim matsym11(48),
            matsym12(48),
            matsym13(48),
            matsym21(48),
            matsym22(48),
            matsym23(48),
            matsym31(48),
            matsym32(48),
            matsym33(48) As Double

        If GrSize Is Nothing Then
            Dim dk As New Grain_Detection
            dk.detectgr(False, PGB, False, True)
        End If

        ' The textbox names cross twice: f0 reads TB_cust_f1 and f1l is built from f0, so
        ' EULER1D_DP finally gets TB_cust_f1, TB_cust_f0 and TB_cust_f2 in that order. CSng on
        ' non-numeric text throws.
        Dim f0 As Single = CSng(EBSD_Interface.TB_cust_f1.Text)
        Dim s As Integer
        Dim f1 As Single = CSng(EBSD_Interface.TB_cust_f0.Text)
        Dim f2 As Single = CSng(EBSD_Interface.TB_cust_f2.Text)
        ReDim ladesocustom(lo_EBSD.nbpix - 1)
        ReDim ladesocustom1(lo_EBSD.nbpix - 1)
        ReDim ladesocustom2(lo_EBSD.nbpix - 1)
        ReDim ladesocustom3(lo_EBSD.nbpix - 1)
        Dim eulcustom(8) As Double
        ' Degrees typed by the user become radians: 90 gives about 1.5708.
        Dim f1l As Single = CSng(f0 * Math.PI / 180)
        Dim f0l As Single = CSng(f1 * Math.PI / 180)
        Dim f2l As Single = CSng(f2 * Math.PI / 180)

        eulcustom = EULER1D_DP(f1l, f0l, f2l)

        Dim matsym11v(48, lo_EBSD.Nbphase - 1),
            matsym12v(48, lo_EBSD.Nbphase - 1),
            matsym13v(48, lo_EBSD.Nbphase - 1),
            matsym21v(48, lo_EBSD.Nbphase - 1),
            matsym22v(48, lo_EBSD.Nbphase - 1),
            matsym23v(48, lo_EBSD.Nbphase - 1),
            matsym31v(48, lo_EBSD.Nbphase - 1),
            matsym32v(48, lo_EBSD.Nbphase - 1),
            matsym33v(48, lo_EBSD.Nbphase - 1) As Double
        ' With one phase the symmetry set and its count s are loaded once here and reused for
        ' every pixel; with several phases they are reloaded per pixel in the loop below.
        If lo_EBSD.Nbphase = 1 Then
            s = lo_EBSD.LesMatSyms(0).Rows.Count
            For i = 0 To s - 1
                matsym11(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(0)
                matsym12(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(1)
                matsym13(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(2)
                matsym21(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(3)
                matsym22(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(4)
                matsym23(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(5)
                matsym31(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(6)
                matsym32(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(7)
                matsym33(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(8)
            Next
        End If

        If PGB Then
            I_Step_G += 1
            debut_PGB("Calculating Disorientations", I_Step_G, N_Step_G)
        End If
        ' Per-phase tables indexed (operator, phase), filled from the DataTable rows in the same
        ' element order as the single-phase copy.
        For k As Integer = 0 To lo_EBSD.Nbphase - 1
            For i = 0 To lo_EBSD.LesMatSyms(k).Rows.Count - 1
                matsym11v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(0)
                matsym12v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(1)
                matsym13v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(2)
                matsym21v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(3)
                matsym22v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(4)
                matsym23v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(5)
                matsym31v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(6)
                matsym32v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(7)
                matsym33v(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(8)
            Next
        Next
        ' Progress advances per column; every pixel of the map is visited, not only grain members.
        For i As Integer = 0 To lo_EBSD.NbpixX - 1
            If PGB Then active_PGB(i, lo_EBSD.NbpixX, I_Step_G, N_Step_G)
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                Lepixel = j * lo_EBSD.NbpixX + i
                ' Unindexed pixels (phase 0) get disorientation 0, and their axis components stay
                ' 0 from the ReDim above.
                If lo_EBSD.Phase(i, j) > 0 Then
                    ' With several phases, the pixel's own phase set is copied into the 1D arrays
                    ' and s is updated before the comparison.
                    If lo_EBSD.Nbphase > 1 Then
                        s = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count
                        For k = 0 To s - 1
                            matsym11(k) = matsym11v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym12(k) = matsym12v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym13(k) = matsym13v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym21(k) = matsym21v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym22(k) = matsym22v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym23(k) = matsym23v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym31(k) = matsym31v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym32(k) = matsym32v(k, lo_EBSD.Phase(i, j) - 1)
                            matsym33(k) = matsym33v(k, lo_EBSD.Phase(i, j) - 1)
                        Next
                    End If
                    eulerbis = EULER1D_DP(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                    ' The pixel orientation goes first and the user's orientation second, the same
                    ' order as in the grain methods.
                    e = DesoFromMatandAXes2_DP(eulerbis, eulcustom, matsym11, matsym12, matsym13, matsym21, matsym22, matsym23, matsym31, matsym32, matsym33, s, True)
                    ladesocustom(Lepixel) = e.deso
                    ladesocustom1(Lepixel) = e.x
                    ladesocustom2(Lepixel) = e.y
                    ladesocustom3(Lepixel) = e.z
                Else
                    ladesocustom(Lepixel) = 0
                End If
            Next
        Next
        If PGB And I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        redraw_int_custom(flag_plot_maps, PGB)
    End Sub
    ''' <summary>
    ''' Rebuilds the custom-orientation maps. Their comments do not append the grain-detection notes
    ''' because these values cover every pixel of the map.
    ''' </summary>
    Public Sub redraw_int_custom(ByVal flag_plot_maps As Boolean, Optional PGB As Boolean = True)
        listmap.Remove(map_CUST_1)
        listmap.Remove(map_CUST_2)
        listmap.Remove(map_CUST_3)
        listmap.Remove(map_Custom)
        If flag_plot_maps Then
            '------------------------------
            '------ composante 1
            map_CUST_1 = New MAP()
            map_CUST_1.unite = "°"
            I_Step_G += 1 : map_CUST_1.faitunemapgrav(ladesocustom1, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W1_CUSTOM " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_CUST_1.titre = "Disorientation / Custom Orientation / x"
            map_CUST_1.COMMENTAIRE = "Map of the disorientation with respect to the sample X-axis between the choosen custom orientation and the orientation of each point of the map."
            listmap.Add(map_CUST_1)
            currentmap = map_CUST_1
            EBSD_Interface.redraw(currentmap)
            '------
            map_CUST_2 = New MAP()
            map_CUST_2.unite = "°"
            I_Step_G += 1 : map_CUST_2.faitunemapgrav(ladesocustom2, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W2_CUSTOM " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_CUST_2.titre = "Disorientation / Custom Orientation / y"
            map_CUST_2.COMMENTAIRE = "Map of the disorientation with respect to the sample Y-axis between the choosen custom orientation and the orientation of each point of the map."
            listmap.Add(map_CUST_2)
            currentmap = map_CUST_2
            EBSD_Interface.redraw(currentmap)
            '------
            map_CUST_3 = New MAP()
            map_CUST_3.unite = "°"
            I_Step_G += 1 : map_CUST_3.faitunemapgrav(ladesocustom3, colorbar_desointcompo.name, 0, DirName_TORVATRO & "\W3_CUSTOM " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_CUST_3.titre = "Disorientation / Custom Orientation / z"
            map_CUST_3.COMMENTAIRE = "Map of the disorientation with respect to the sample Z-axis between the choosen custom orientation and the orientation of each point of the map."
            listmap.Add(map_CUST_3)
            currentmap = map_CUST_3
            EBSD_Interface.redraw(currentmap)
            '------------------------------
            '------- deso
            map_Custom = New MAP()
            map_Custom.unite = "°"
            I_Step_G += 1 : map_Custom.faitunemapgrav(ladesocustom, colorbar_desoint.name, 0, DirName_TORVATRO & "\DISOR_CUST" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", EBSD_Interface.CB_GB_Int.Checked, EBSD_Interface.btn_showGB_grainint.BackColor, PGB, I_Step_G, N_Step_G)

            map_Custom.titre = "Disorientation / Custom Orientation"
            map_Custom.COMMENTAIRE = "Map of the disorientation between the choosen custom orientation and the orientation of each point of the map."
            listmap.Add(map_Custom)
            ' The optional axis map is built before the list view is rebuilt; map_Custom is only
            ' redrawn after that.
            If EBSD_Interface.CB_plot_disor_axes_IPF.Checked Then
                proj_axes_stereo(EBSD_Interface.NUD_x_deso_axes_IPF.Value, EBSD_Interface.NUD_y_deso_axes_IPF.Value, EBSD_Interface.NUD_z_deso_axes_IPF.Value, _
                                 EBSD_Interface.NUD_ph_deso_axes_IPF.Value, "CUST")
            End If
            '------
            EBSD_Interface.CreateMyListView()
            currentmap = map_Custom
            EBSD_Interface.redraw(currentmap)
            If PGB Then fin_PGB()
        End If
    End Sub
    ''' <summary>
    ''' Colours each pixel by the direction of its disorientation axis, taken from the arrays named
    ''' by lecas ("GRAV", "AVER" or "CUST"), through projection_IPF_couleur_NEW with the phase
    ''' symmetry. It stores the colours in couleurIPFaxes and arrows in quiverX and quiverY, then
    ''' adds one colour map per case to listmap.
    ''' </summary>
    Private Sub proj_axes_stereo(proj1 As Single, proj2 As Single, proj3 As Single, laphase As Integer, lecas As String)
        Dim V1, V2, V3 As Single
        Dim norme As Single
        Dim ww(8) As Single 'matrice des trois vecteurs
        Dim mu1a, mu2a, mu3a As Single
        Dim cp As IPF_couleur_rhotheta
        Dim tm As Declaration_indexation.VecteurIndexation
        Dim mr, mt As Single
        Dim coupleix As Integer

        Call debut_PGB("Plotting IPF", 0, 0)
        ' These arrays are reallocated on each call, so pixels skipped below keep the default
        ' Color value and zero arrows.
        ReDim couleurIPFaxes(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim quiverX(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim quiverY(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim mat(2, 2) As Single
        ' laphase must lie between 1 and Nbphase, since it indexes the symmetry tables with
        ' laphase minus one.
        Dim Nsym As Integer = lo_EBSD.LesMatSyms(laphase - 1).Rows.Count
        Dim Syst As String = lo_EBSD.LesSyms(laphase - 1)
'----------------------------------------
        Dim matsym11(48, lo_EBSD.Nbphase - 1),
                matsym12(48, lo_EBSD.Nbphase - 1),
                matsym13(48, lo_EBSD.Nbphase - 1),
                matsym21(48, lo_EBSD.Nbphase - 1),
                matsym22(48, lo_EBSD.Nbphase - 1),
                matsym23(48, lo_EBSD.Nbphase - 1),
                matsym31(48, lo_EBSD.Nbphase - 1),
                matsym32(48, lo_EBSD.Nbphase - 1),
                matsym33(48, lo_EBSD.Nbphase - 1) As Double
        Dim phase_interval As Structure_Phase
        For k As Integer = 0 To lo_EBSD.Nbphase - 1
            For i = 0 To lo_EBSD.LesMatSyms(k).Rows.Count - 1
                matsym11(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(0)
                matsym12(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(1)
                matsym13(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(2)
                matsym21(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(3)
                matsym22(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(4)
                matsym23(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(5)
                matsym31(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(6)
                matsym32(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(7)
                matsym33(i, k) = lo_EBSD.LesMatSyms(k).Rows(i).Item(8)
            Next
        Next
        Dim matsym11p(24) As Double
        Dim matsym12p(24) As Double
        Dim matsym13p(24) As Double
        Dim matsym21p(24) As Double
        Dim matsym22p(24) As Double
        Dim matsym23p(24) As Double
        Dim matsym31p(24) As Double
        Dim matsym32p(24) As Double
        Dim matsym33p(24) As Double

        ' coupleix is the linear index y*NbpixX + x into whichever axis component arrays lecas
        ' selects.
        For i As Integer = 0 To lo_EBSD.NbpixX - 1
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                coupleix = j * lo_EBSD.NbpixX + i
                Dim carado = lecas
                Select Case carado
                    Case "GRAV"
                        norme = CSng(Math.Sqrt(lacurvgrav1(coupleix) * lacurvgrav1(coupleix) + lacurvgrav2(coupleix) * lacurvgrav2(coupleix) + lacurvgrav3(coupleix) * lacurvgrav3(coupleix)))
                        ' A zero axis (for example the reference pixel itself, whose components
                        ' were set to 0) cannot be normalised, so the pixel is skipped entirely.
                        If norme = 0 Then GoTo next_pixel
                        V1 = lacurvgrav1(coupleix) / norme
                        V2 = lacurvgrav2(coupleix) / norme
                        V3 = lacurvgrav3(coupleix) / norme
                    Case "AVER"
                        norme = CSng(Math.Sqrt(ladesoaver1(coupleix) * ladesoaver1(coupleix) + ladesoaver2(coupleix) * ladesoaver2(coupleix) + ladesoaver3(coupleix) * ladesoaver3(coupleix)))
                        If norme = 0 Then GoTo next_pixel
                        V1 = ladesoaver1(coupleix) / norme
                        V2 = ladesoaver2(coupleix) / norme
                        V3 = ladesoaver3(coupleix) / norme
                    Case "CUST"
                        norme = CSng(Math.Sqrt(ladesocustom1(coupleix) * ladesocustom1(coupleix) + ladesocustom2(coupleix) * ladesocustom2(coupleix) + ladesocustom3(coupleix) * ladesocustom3(coupleix)))
                        If norme = 0 Then GoTo next_pixel
                        V1 = ladesocustom1(coupleix) / norme
                        V2 = ladesocustom2(coupleix) / norme
                        V3 = ladesocustom3(coupleix) / norme
                End Select
                ww = EULER1D(V1, V2, V3)
                mu1a = ww(0) * proj1 + ww(1) * proj2 + ww(2) * proj3
                mu2a = ww(3) * proj1 + ww(4) * proj2 + ww(5) * proj3
                mu3a = ww(6) * proj1 + ww(7) * proj2 + ww(8) * proj3
                mu1a = V1
                mu2a = V2
                mu3a = V3
                ' The unit axis V is what gets normalised again and projected; a zero result gives
                ' zeros and skips colouring.
                norme = CSng(Math.Sqrt(mu1a * mu1a + mu2a * mu2a + mu3a * mu3a))
                If norme = 0 Then
                    mu1a = 0
                    mu2a = 0
                    mu3a = 0
                Else
                    mu1a /= norme
                    mu2a /= norme
                    mu3a /= norme
                    ' With the all-phase box ticked, each indexed pixel is coloured with its own
                    ' phase's symmetry and phase data; unindexed pixels are left uncoloured.
                    If EBSD_Interface.CB_all_phase_internal_axes_deso.Checked Then
                        If lo_EBSD.Phase(i, j) > 0 Then
                            For ip = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count - 1
                                matsym11p(ip) = matsym11(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym12p(ip) = matsym12(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym13p(ip) = matsym13(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym21p(ip) = matsym21(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym22p(ip) = matsym22(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym23p(ip) = matsym23(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym31p(ip) = matsym31(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym32p(ip) = matsym32(ip, lo_EBSD.Phase(i, j) - 1)
                                matsym33p(ip) = matsym33(ip, lo_EBSD.Phase(i, j) - 1)
                            Next
                            phase_interval = lo_EBSD.les_phases(lo_EBSD.Phase(i, j) - 1)
                            cp = projection_IPF_couleur_NEW(mu1a, mu2a, mu3a, phase_interval, matsym11p, matsym12p, matsym13p, matsym21p, matsym22p, matsym23p, matsym31p, matsym32p, matsym33p, lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count)
                            couleurIPFaxes(i, j) = cp.lacouleur
                            mt = cp.theta
                            mr = cp.rho
                        End If
                    Else
                        ' Otherwise only pixels of phase laphase are projected. Other pixels show
                        ' their band contrast as grey, clamped to 0 to 255: a BC of 300 gives 255
                        ' and -5 gives 0.
                        If lo_EBSD.Phase(i, j) <> laphase Then
                            Dim bid As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i, j)))
                            couleurIPFaxes(i, j) = Color.FromArgb(255, bid, bid, bid)
                            GoTo next_pixel
                        End If
                        For ip = 0 To lo_EBSD.LesMatSyms(laphase - 1).Rows.Count - 1
                            matsym11p(ip) = matsym11(ip, laphase - 1)
                            matsym12p(ip) = matsym12(ip, laphase - 1)
                            matsym13p(ip) = matsym13(ip, laphase - 1)
                            matsym21p(ip) = matsym21(ip, laphase - 1)
                            matsym22p(ip) = matsym22(ip, laphase - 1)
                            matsym23p(ip) = matsym23(ip, laphase - 1)
                            matsym31p(ip) = matsym31(ip, laphase - 1)
                            matsym32p(ip) = matsym32(ip, laphase - 1)
                            matsym33p(ip) = matsym33(ip, laphase - 1)
                        Next
                        phase_interval = lo_EBSD.les_phases(laphase - 1)
                        cp = projection_IPF_couleur_NEW(mu1a, mu2a, mu3a, phase_interval, matsym11p, matsym12p, matsym13p, matsym21p, matsym22p, matsym23p, matsym31p, matsym32p, matsym33p, lo_EBSD.LesMatSyms(laphase - 1).Rows.Count)
                        couleurIPFaxes(i, j) = cp.lacouleur
                        mt = cp.theta
                        mr = cp.rho
                    End If


                    quiverX(i, j) = CSng(Math.Cos(mt) * mr)
                    quiverY(i, j) = CSng(Math.Sin(mt) * mr)
                    tm.x = mu1a
                    tm.y = mu2a
                    tm.z = mu3a
                    ' The final arrow components are the x and y of the unit axis after
                    ' multiplication by the matrix EULER1Dtrans builds from the pixel's own Euler
                    ' angles.
                    tm = Prod_Mat_Vect1D(EULER1Dtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j)), tm)

                    quiverX(i, j) = tm.x
                    quiverY(i, j) = tm.y
                End If

' Skipped pixels jump here so the loops continue with the next pixel.
next_pixel:
            Next
        Next
        Select Case lecas
            Case "GRAV"
                ' Reading nommap throws while the previous map variable is still Nothing, and the
                ' empty Catch absorbs that. The old map leaves listmap only when its nommap
                ' matches this prefix and phase, so an axis map made for another phase stays
                ' listed.
                Try
                    If map_GRAV_AXES_IPF.nommap = "DISO_AX_P" & laphase.ToString Then
                        listmap.Remove(map_GRAV_AXES_IPF)
                    End If
                Catch ex As Exception
                End Try
                ' The PNG name joins the case prefix, the phase number and at most the first 8
                ' characters of FileSansExt.
                Dim nomsauve As String = DirName_TORVATRO & "\DISO_AX_P" & laphase.ToString & "_" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                map_GRAV_AXES_IPF = New MAP()
                I_Step_G += 1 : map_GRAV_AXES_IPF.faitunemapcolor(couleurIPFaxes, lo_EBSD.ifois, nomsauve, True, Color.FromArgb(255, 0, 0, 0), True, I_Step_G, N_Step_G)

                map_GRAV_AXES_IPF.titre = "Disorientation Axis Map / Refernce Orientation"
                listmap.Add(map_GRAV_AXES_IPF)
            Case "AVER"
                Try
                    If map_AVER_AXES_IPF.nommap = "AVER_AX_P" & laphase.ToString Then
                        listmap.Remove(map_AVER_AXES_IPF)
                    End If
                Catch ex As Exception
                End Try
                Dim nomsauve As String = DirName_TORVATRO & "\AVER_AX_P" & laphase.ToString & "_" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                map_AVER_AXES_IPF = New MAP()
                I_Step_G += 1 : map_AVER_AXES_IPF.faitunemapcolor(couleurIPFaxes, lo_EBSD.ifois, nomsauve, True, Color.FromArgb(255, 0, 0, 0), True, I_Step_G, N_Step_G)

                map_AVER_AXES_IPF.titre = "Disorientation Axis Map / Average Grain Orientation Center"
                listmap.Add(map_AVER_AXES_IPF)
            Case "CUST"
                Try
                    If map_CUST_AXES_IPF.nommap = "CUST_AX_P" & laphase.ToString Then
                        listmap.Remove(map_CUST_AXES_IPF)
                    End If
                Catch ex As Exception
                End Try
                Dim nomsauve As String = DirName_TORVATRO & "\CUST_AX_P" & laphase.ToString & "_" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                map_CUST_AXES_IPF = New MAP()
                I_Step_G += 1 : map_CUST_AXES_IPF.faitunemapcolor(couleurIPFaxes, lo_EBSD.ifois, nomsauve, True, Color.FromArgb(255, 0, 0, 0), True, I_Step_G, N_Step_G)

                map_CUST_AXES_IPF.titre = "Disorientation Axis Map / Custom Orientation"
                listmap.Add(map_CUST_AXES_IPF)
        End Select

    End Sub

    ''' <summary>
    ''' Turns the rotation component arrays Wyz, Wxz and Wxy, indexed y*NbpixX + x, into eight
    ''' Nye-tensor maps. It takes forward differences to the right-hand and lower neighbour when the
    ''' neighbour is in the same grain and the pixel is indexed, and adds the maps to listmap.
    ''' </summary>
    Private Sub GND_from_wij(Wyz As Array, Wxz As Array, Wxy As Array, deso As Array)
        listmap.Remove(map_a11_cc)
        listmap.Remove(map_a22_cc)
        listmap.Remove(map_a12_cc)
        listmap.Remove(map_a21_cc)
        listmap.Remove(map_a13_cc)
        listmap.Remove(map_a23_cc)
        listmap.Remove(map_a33_cc)
        listmap.Remove(map_noracc)
        map_a11_cc = New MAP()
        map_a22_cc = New MAP()
        map_a12_cc = New MAP()
        map_a21_cc = New MAP()
        map_a13_cc = New MAP()
        map_a23_cc = New MAP()
        map_a33_cc = New MAP()
        map_noracc = New MAP()
        ' Only the unit label depends on the Burgers-vector checkbox; no scaling of the values
        ' happens in this method.
        If EBSD_Interface.CB_Burgers_vector.Checked Then
            map_a11_cc.unite = "m⁻²"
            map_a22_cc.unite = "m⁻²"
            map_a12_cc.unite = "m⁻²"
            map_a21_cc.unite = "m⁻²"
            map_a13_cc.unite = "m⁻²"
            map_a23_cc.unite = "m⁻²"
            map_a33_cc.unite = "m⁻²"
            map_noracc.unite = "m⁻²"
        Else
            map_a11_cc.unite = "µm⁻¹"
            map_a22_cc.unite = "µm⁻¹"
            map_a12_cc.unite = "µm⁻¹"
            map_a21_cc.unite = "µm⁻¹"
            map_a13_cc.unite = "µm⁻¹"
            map_a23_cc.unite = "µm⁻¹"
            map_a33_cc.unite = "µm⁻¹"
            map_noracc.unite = "µm⁻¹"
        End If
        map_a11_cc.titre = "Nye tensor compenent 11 (partial)"
        map_a22_cc.titre = "Nye tensor compenent 22 (partial)"
        map_a12_cc.titre = "Nye tensor compenent 12 "
        map_a21_cc.titre = "Nye tensor compenent 21 "
        map_a13_cc.titre = "Nye tensor compenent 13 "
        map_a23_cc.titre = "Nye tensor compenent 23 "
        map_a33_cc.titre = "Nye tensor compenent 33 "
        map_noracc.titre = "Nye tensor Norm"

        Dim deso_cutoff As Single = CSng(CSng(EBSD_Interface.NUD_minAngleGrain.Value) * Math.PI / 180)

        Dim i, irowMap, icolMap As Integer
        Dim v11 As Single
        Dim v22 As Single
        ' New arrays start at zero, so pixels on the last column or row, where a difference cannot
        ' be taken, keep 0 for those components.
        Dim ac11(lo_EBSD.nbpix - 1) As Single
        Dim ac12(lo_EBSD.nbpix - 1) As Single
        Dim ac13(lo_EBSD.nbpix - 1) As Single
        Dim ac21(lo_EBSD.nbpix - 1) As Single
        Dim ac22(lo_EBSD.nbpix - 1) As Single
        Dim ac23(lo_EBSD.nbpix - 1) As Single
        Dim ac31(lo_EBSD.nbpix - 1) As Single
        Dim ac32(lo_EBSD.nbpix - 1) As Single

        For irowMap = 0 To lo_EBSD.NbpixX - 1
            For icolMap = 0 To lo_EBSD.NbpixY - 1
                ' Despite the names, irowMap is the x index and icolMap the y index, so i =
                ' y*NbpixX + x, matching the other arrays.
                i = icolMap * lo_EBSD.NbpixX + irowMap
                v11 = 0
                v22 = 0
                If (irowMap + 1 <= lo_EBSD.NbpixX - 1) Then
                    ' Differences are taken only inside one grain and at indexed pixels, so grain
                    ' boundaries give 0. For example Wyz of 0.001 and 0.003 with stepX = 0.5 give
                    ' 0.004.
                    If (igrain(irowMap, icolMap) = igrain(irowMap + 1, icolMap) And lo_EBSD.Phase(irowMap, icolMap) > 0) Then
                        ac12(i) = (Wyz(i + 1) - Wyz(i)) / lo_EBSD.stepX
                        ac13(i) = (-(Wxz(i + 1) - Wxz(i))) / lo_EBSD.stepX
                        ac21(i) = (-(Wxy(i + 1) - Wxy(i))) / lo_EBSD.stepX
                        v11 = (Wyz(i + 1) - Wyz(i)) / lo_EBSD.stepX
                    Else
                        ac12(i) = 0
                        ac13(i) = 0
                        ac21(i) = 0
                        v11 = 0
                    End If
                End If
                ' The lower neighbour is NbpixX positions further on in the linear index; these
                ' differences are divided by stepY.
                If (icolMap + 1 <= lo_EBSD.NbpixY - 1) Then
                    If (igrain(irowMap, icolMap) = igrain(irowMap, icolMap + 1) And lo_EBSD.Phase(irowMap, icolMap) > 0) Then
                        ac11(i) = (Wxz(i + lo_EBSD.NbpixX) - Wxz(i)) / lo_EBSD.stepY
                        ac22(i) = (-(Wyz(i + lo_EBSD.NbpixX) - Wyz(i))) / lo_EBSD.stepY
                        ac23(i) = (-(Wxy(i + lo_EBSD.NbpixX) - Wxy(i))) / lo_EBSD.stepY
                        v22 = (Wxz(i + lo_EBSD.NbpixX) - Wxz(i)) / lo_EBSD.stepY
                    Else
                        ac11(i) = 0
                        ac22(i) = 0
                        ac23(i) = 0
                        v22 = 0
                    End If
                End If
                ' ac31 is the sum of the x-difference of Wyz and the y-difference of Wxz, the
                ' values also stored in ac12 and ac11; ac32 is the root of the sum of squares of
                ' the seven components.
                ac31(i) = v11 + v22
                ac32(i) = CSng(Math.Sqrt(ac11(i) ^ 2 + ac12(i) ^ 2 + ac13(i) ^ 2 + ac22(i) ^ 2 + ac21(i) ^ 2 + ac23(i) ^ 2 + ac31(i) ^ 2))
            Next
        Next
        Dim a11min As Single
        Dim a22min As Single
        Dim nummin As Single
        Dim nummax As Single
        ' With the custom scale, all component maps share the range read from the two aij
        ' textboxes, and the norm map uses those same two textboxes.
        a11min = CSng(EBSD_Interface.TB_gnd_aij_min.Text)
        a22min = CSng(EBSD_Interface.TB_gnd_aij_max.Text)
        nummin = CSng(EBSD_Interface.TB_gnd_aij_min.Text)
        nummax = CSng(EBSD_Interface.TB_gnd_aij_max.Text)
        If (EBSD_Interface.CB_GND_custom_scale.Checked) Then
            ' The arrays do not follow the map names here: map_a22_cc draws ac12, map_a12_cc ac13,
            ' map_a21_cc ac22 and map_a13_cc ac21.
            map_a11_cc.plotlagnd_NEW(ac11, "GND a11 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a22_cc.plotlagnd_NEW(ac12, "GND a22 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a12_cc.plotlagnd_NEW(ac13, "GND a12 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a21_cc.plotlagnd_NEW(ac22, "GND a21 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a13_cc.plotlagnd_NEW(ac21, "GND a13 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a23_cc.plotlagnd_NEW(ac23, "GND a23 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a33_cc.plotlagnd_NEW(ac31, "GND a33 cc", "", colorbar_GNDaij.name, a11min, a22min, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_noracc.plotlagnd_NEW(ac32, "GND nor cc", "", colorbar_GNDnorm.name, nummin, nummax, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
        Else

            ' Without the custom scale, each map's range is its own array's minimum and maximum
            ' times the colour-bar factor: with min -2, max 4 and factor 0.5 the range is -1 to 2.
            Dim ratio As Single = CSng(EBSD_Interface.NUD_GND_colorbar_factor.Value)
            map_a11_cc.plotlagnd_NEW(ac11, "GND a11 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac11) * ratio, Maxifromarray1D(ac11) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a22_cc.plotlagnd_NEW(ac12, "GND a22 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac12) * ratio, Maxifromarray1D(ac12) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a12_cc.plotlagnd_NEW(ac13, "GND a12 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac13) * ratio, Maxifromarray1D(ac13) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a21_cc.plotlagnd_NEW(ac22, "GND a21 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac22) * ratio, Maxifromarray1D(ac22) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a13_cc.plotlagnd_NEW(ac21, "GND a13 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac21) * ratio, Maxifromarray1D(ac21) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a23_cc.plotlagnd_NEW(ac23, "GND a23 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac23) * ratio, Maxifromarray1D(ac23) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_a33_cc.plotlagnd_NEW(ac31, "GND a33 cc", "", colorbar_GNDaij.name, Minifromarray1D(ac31) * ratio, Maxifromarray1D(ac31) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
            map_noracc.plotlagnd_NEW(ac32, "GND nor cc", "", colorbar_GNDnorm.name, Minifromarray1D(ac32) * ratio, Maxifromarray1D(ac32) * ratio, EBSD_Interface.btn_tallaza_color_GND.BackColor, True, 0, 0)
        End If
        ' The maps are removed again before being added, so each appears in listmap once.
        listmap.Remove(map_a11_cc)
        listmap.Remove(map_a22_cc)
        listmap.Remove(map_a12_cc)
        listmap.Remove(map_a21_cc)
        listmap.Remove(map_a13_cc)
        listmap.Remove(map_a23_cc)
        listmap.Remove(map_a33_cc)
        listmap.Remove(map_noracc)
        listmap.Add(map_a11_cc)
        listmap.Add(map_a22_cc)
        listmap.Add(map_a12_cc)
        listmap.Add(map_a21_cc)
        listmap.Add(map_a13_cc)
        listmap.Add(map_a23_cc)
        listmap.Add(map_a33_cc)
        listmap.Add(map_noracc)
    End Sub

End Class

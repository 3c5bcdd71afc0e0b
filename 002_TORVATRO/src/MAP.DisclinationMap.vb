' Renders a per-cell scalar field as a colour-map bitmap. The values are copied into a row-major
' working buffer and optionally smoothed over several passes with a weighted 3x3 stencil. Each
' data cell is then painted as an ifois-by-ifois block of a 32-bit image through a locked byte
' buffer. The colour range is symmetric about zero unless a custom scale is ticked in the
' interface; when it is not, the range in use is written back to the interface boxes. Unindexed
' cells and one optionally chosen phase skip the colour bar, and boundary and demo overlays are
' drawn into the same byte buffer before it is copied back. The image, path, range, per-cell
' colours and raw data are left in instance fields, and the progress bar runs when PGB is true.
Partial Public Class MAP
    Public Sub plotladcl(ByVal array() As Single, ByVal suffix As String, ByVal typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef jdgcolor As String, ByVal compo_or_norme As String, Optional ByVal PGB As Boolean = True)

        Dim laligne As Integer
        Dim ligneMAX As Integer
        Dim colMAX As Integer
        Dim position As Integer
        Dim couleur As Color
        Dim smoothfactor As Integer
        Dim unSR As System.Drawing.Rectangle
        Dim nouvelleimage As Bitmap
        Dim pixdata As System.Drawing.Imaging.BitmapData
        Dim pixscan0 As IntPtr
        Dim doublecolors() As Byte
        Dim ligneoriginale As Integer
        Dim colonneoriginale As Integer
        Dim ligneoriginaleMin As Integer
        Dim colonneoriginaleMin As Integer
        Dim matricetravail(,) As Single
        Dim onestep As Integer

        ' The PNG name takes at most the first 8 characters of the file name without extension.
        Dim suffixe As String = ModulepublicDeclarations.DirName_TORVATRO & "\" & suffix & " " & ModulepublicDeclarations.FileSansExt.Substring(0, Math.Min(8, ModulepublicDeclarations.FileSansExt.Length)) & ".png"

        ' The Substring on the next line needs at least 10 characters after the separating
        ' backslash, or it throws. For example, suffix "DCL" with the name "ab" gives "DCL
        ' ab.png", exactly 10 characters, and nommap becomes that whole string.
        Me.pathmap = suffixe
        Me.nommap = suffixe.Substring(ModulepublicDeclarations.DirName_TORVATRO.Length + 1, 10)

        ' ValMin seeds leMin here, but leMin is overwritten a few lines below.
        Me.leMin = ValMin
        Me.leMax = ValMax
        Me.colorbartype = typecolorbar

        ' The absolute extremes are taken from the raw input, before any smoothing, so they
        ' describe the data rather than the plotted values.
        Me.leMinABS = Minifromarray1D(array)
        Me.leMaxABS = Maxifromarray1D(array)

        ' The default colour range is symmetric about zero around ValMax: ValMax = 0.02 gives
        ' -0.02 to 0.02. The custom-scale branch further down can replace both ends.
        Me.leMin = -Me.leMax

        ' Both per-cell arrays are indexed (column, row) over data cells, not image pixels.
        ' Colours are filled during the painting loop and raw values in the copy loop just below.
        ReDim Me.lescouleurdelamap(0 To ModulepublicDeclarations.lo_EBSD.NbpixX - 1, 0 To ModulepublicDeclarations.lo_EBSD.NbpixY - 1)
        ReDim Me.lesdonneesdelamap(0 To ModulepublicDeclarations.lo_EBSD.NbpixX - 1, 0 To ModulepublicDeclarations.lo_EBSD.NbpixY - 1)
        Dim TresholdMaxH As Single
        TresholdMaxH = CSng(CSng(EBSD_Interface.NUD_MaxAngleDCL.Text) * Math.PI / 180.0)

        Dim TresholdMinH As Single
        TresholdMinH = CSng(CSng(EBSD_Interface.NUD_MinAngleDCL.Text) * Math.PI / 180.0)

        ' laligne is the row length in data cells. A linear position p maps to row p \ NbpixX and
        ' column p Mod NbpixX, the row-major layout used by array and array1 throughout.
        laligne = ModulepublicDeclarations.lo_EBSD.NbpixX
        ligneMAX = ModulepublicDeclarations.lo_EBSD.NbpixY
        ReDim matricetravail(laligne, ligneMAX)

        ' Each data cell becomes an ifois-by-ifois block of pixels. A 200x150 scan with ifois = 3
        ' gives a 600x450 image.
        colMAX = laligne * ModulepublicDeclarations.lo_EBSD.ifois
        ligneMAX = ligneMAX * ModulepublicDeclarations.lo_EBSD.ifois

        unSR = New Rectangle(0, 0, colMAX, ligneMAX)
        nouvelleimage = New Bitmap(colMAX, ligneMAX, Imaging.PixelFormat.Format32bppArgb)

        'acces aux bits de l'image
        pixdata = nouvelleimage.LockBits(unSR, Imaging.ImageLockMode.ReadWrite, nouvelleimage.PixelFormat)
        ' Scan0 is the address of the first locked row. The locked bits are edited only through
        ' the managed copy doublecolors and are written back once at the end.
        pixscan0 = pixdata.Scan0()
        ' Stride is the byte length of one image row. For this 32-bit format it is 4 bytes per
        ' pixel, so a 600x450 image needs 2400 * 450 = 1,080,000 bytes.
        ReDim doublecolors(pixdata.Stride * nouvelleimage.Height - 1)
        Runtime.InteropServices.Marshal.Copy(pixscan0, doublecolors, 0, doublecolors.Length)

        Dim position2 As Integer
        ' step2 starts one pixel before the buffer so that the first +4 in the painting loop lands
        ' on byte 0.
        Dim step2 As Integer = -4
        smoothfactor = 2
        Dim Filtre3x3(2, 2) As Single
        ' The interface value replaces the 2 assigned above. Zero, or a value at least as large as
        ' the smaller map dimension, disables smoothing.
        smoothfactor = EBSD_Interface.NUD_SmoothLevelDCL.Value

        Dim left As Integer
        Dim right As Integer
        Dim up As Integer
        Dim down As Integer
        Dim upleft As Integer
        Dim downleft As Integer
        Dim upright As Integer
        Dim downright As Integer

        ' array1 receives the smoothed values and is what gets coloured. array itself is only
        ' read, so pass 1 always starts from the raw data.
        Dim array1(ModulepublicDeclarations.lo_EBSD.nbpix - 1) As Single
        Dim FC0C As Single
        Dim FLC As Single
        Dim FCC As Single
        Dim FRC As Single
        Dim FCU As Single
        Dim FUL As Single
        Dim FUR As Single
        Dim FUC As Single
        Dim FLU As Single
        Dim somme_coeff As Single


        ' Worked example: with NbpixX = 100, position 250 lands at row 2, column 50. It stores the
        ' raw value both in the (column, row) map and in array1, so array1 is already correct if
        ' no smoothing pass runs.
        For position = 0 To ModulepublicDeclarations.lo_EBSD.NbpixX * ModulepublicDeclarations.lo_EBSD.NbpixY - 1
            ligneoriginale = CInt(Int(position / laligne))  ' integer
            colonneoriginale = Int(position Mod laligne)
            array1(position) = 0
            lesdonneesdelamap(colonneoriginale, ligneoriginale) = array(position)
            array1(position) = array(position)
        Next
        'plot 1: on plot simplement
        'toujours plotter la map avec les vraies donnees


        If PGB Then debut_PGB("Plotting map " & suffix, 0, 0)

        ' Stencil weights: 4 for the centre, 1 for the four neighbours one row or one column away,
        ' and 0.5 for the four diagonals. A full interior stencil sums to 10.
        FC0C = 0.5
        FLC = 1
        FCC = 0.5
        FRC = 1
        FCU = 4
        FUL = 1
        FUR = 0.5
        FUC = 1
        FLU = 0.5


        ' Both bounds are checked together; outside this range array1 keeps the raw copy.
        If smoothfactor > 0 And smoothfactor < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            ' Each onestep is one full pass over every data cell.
            For onestep = 1 To smoothfactor  ' onestep ++++++++++++

                ' This loop runs over image pixels, not data pixels, but only the first pixel of
                ' each ifois block smooths its data cell, once per step. Position2 maps every
                ' pixel of one ifois block back to the same data cell.
                For position = 0 To colMAX * ligneMAX - 1
                    ' Worked example with colMAX = 600 and ifois = 3: pixel 1805 is image row 3,
                    ' column 5, which is data row 1, column 1. It is skipped by the test below
                    ' because 5 Mod 3 is 2, while pixel 1800 (column 0) is the one that processes
                    ' that cell.
                    ligneoriginale = CInt(Int(position / colMAX))  ' integer
                    colonneoriginale = Int(position Mod colMAX)
                    ligneoriginaleMin = CInt(Int(ligneoriginale / ModulepublicDeclarations.lo_EBSD.ifois))
                    colonneoriginaleMin = CInt(Int(colonneoriginale / ModulepublicDeclarations.lo_EBSD.ifois))

                    position2 = ligneoriginaleMin * ModulepublicDeclarations.lo_EBSD.NbpixX + colonneoriginaleMin
                    If (ligneoriginale Mod ModulepublicDeclarations.lo_EBSD.ifois) <> 0 Or (colonneoriginale Mod ModulepublicDeclarations.lo_EBSD.ifois) <> 0 Then Continue For

                    ' Offsets in the row-major buffer: left and right are the same column in the
                    ' previous and next row, and up and down are the previous and next column in
                    ' the same row. upleft is the previous row, next column; downleft the previous
                    ' row, previous column; upright the next row, next column; downright the next
                    ' row, previous column.
                    left = position2 - lo_EBSD.NbpixX
                    right = position2 + lo_EBSD.NbpixX
                    up = position2 - 1
                    down = position2 + 1
                    upleft = position2 - lo_EBSD.NbpixX + 1
                    downleft = position2 - lo_EBSD.NbpixX - 1
                    upright = position2 + lo_EBSD.NbpixX + 1
                    downright = position2 + lo_EBSD.NbpixX - 1


                    ' Pass 1 reads only the untouched input, so it is a plain weighted average.
                    ' Later passes read and write array1 in place, so neighbours earlier in scan
                    ' order already hold this pass's values.
                    If onestep = 1 Then

                        ' Corners keep only the in-range neighbours. At column 0, row 0 these are
                        ' the next column, the next row and their diagonal, weighted 4 + 1 + 1 +
                        ' 0.5 = 6.5.
                        If colonneoriginaleMin = 0 And ligneoriginaleMin = 0 Then
                            array1(position2) = array(position2) * FCU +
                                                array(down) * FUL +
                                                array(right) * FUC +
                                                array(upright) * FLU
                            somme_coeff = FCU + FUL + FUC + FLU
                        ElseIf colonneoriginaleMin = lo_EBSD.NbpixX - 1 And ligneoriginaleMin = 0 Then
                            array1(position2) = array(up) * FRC +
                                                array(position2) * FCU +
                                                array(downright) * FUR +
                                                array(right) * FUC
                            somme_coeff = FRC + FCU + FUR + FUC
                        ElseIf colonneoriginaleMin = 0 And ligneoriginaleMin = lo_EBSD.NbpixY - 1 Then
                            array1(position2) = array(left) * FLC +
                                                array(upleft) * FCC +
                                                array(position2) * FCU +
                                                array(down) * FUL
                            somme_coeff = FLC + FCC + FCU + FUL
                        ElseIf colonneoriginaleMin = lo_EBSD.NbpixX - 1 And ligneoriginaleMin = lo_EBSD.NbpixY - 1 Then
                            array1(position2) = array(downleft) * FC0C +
                                                array(left) * FLC +
                                                array(up) * FRC +
                                                array(position2) * FCU
                            somme_coeff = FC0C + FLC + FRC + FCU
                        Else
                            ' Non-corner edges drop the three terms that would fall outside: row 0
                            ' drops the previous-row terms, the last row drops the next-row terms.
                            ' Column tests drop the terms that would wrap into the neighbouring
                            ' row.
                            If ligneoriginaleMin = 0 Then
                                array1(position2) = array(up) * FRC +
                                                    array(position2) * FCU +
                                                    array(down) * FUL +
                                                    array(downright) * FUR +
                                                    array(right) * FUC +
                                                    array(upright) * FLU
                                somme_coeff = FRC + FCU + FUL + FUR + FUC + FLU
                            ElseIf ligneoriginaleMin = lo_EBSD.NbpixY - 1 Then
                                array1(position2) = array(downleft) * FC0C +
                                                    array(left) * FLC +
                                                    array(upleft) * FCC +
                                                    array(up) * FRC +
                                                    array(position2) * FCU +
                                                    array(down) * FUL
                                somme_coeff = FC0C + FLC + FCC + FRC + FCU + FUL
                            ElseIf colonneoriginaleMin = lo_EBSD.NbpixX - 1 Then
                                array1(position2) = array(downleft) * FC0C +
                                                    array(left) * FLC +
                                                    array(up) * FRC +
                                                    array(position2) * FCU +
                                                    array(downright) * FUR +
                                                    array(right) * FUC
                                somme_coeff = FC0C + FLC + FRC + FCU + FUR + FUC
                            ElseIf colonneoriginaleMin = 0 Then
                                array1(position2) = array(left) * FLC +
                                                    array(upleft) * FCC +
                                                    array(position2) * FCU +
                                                    array(down) * FUL +
                                                    array(right) * FUC +
                                                    array(upright) * FLU
                                somme_coeff = FLC + FCC + FCU + FUL + FUC + FLU
                            Else
                                ' Interior worked example: a centre of 11 with all eight
                                ' neighbours at 1 gives 44 + 4 + 2 = 50, which divided by 10
                                ' becomes 5.
                                array1(position2) = array(downleft) * FC0C +
                                                    array(left) * FLC +
                                                    array(upleft) * FCC +
                                                    array(up) * FRC +
                                                    array(position2) * FCU +
                                                    array(down) * FUL +
                                                    array(downright) * FUR +
                                                    array(right) * FUC +
                                                    array(upright) * FLU
                                somme_coeff = FC0C + FLC + FCC + FRC + FCU + FUL + FUR + FUC + FLU
                            End If
                        End If
                        ' Dividing by the sum of the weights actually used keeps a uniform field
                        ' unchanged on edges and corners too. For example, all values 7 at a
                        ' corner give 45.5 / 6.5 = 7.
                        array1(position2) = array1(position2) / somme_coeff
                        ' The weights are reassigned to the same values they started with, so
                        ' every cell and pass uses the same stencil.
                        FC0C = 0.5
                        FLC = 1
                        FCC = 0.5
                        FRC = 1
                        FCU = 4
                        FUL = 1
                        FUR = 0.5
                        FUC = 1
                        FLU = 0.5
                    Else
                        ' Same case split as pass 1, but the sources are array1, so smoothing
                        ' compounds across passes.
                        If colonneoriginaleMin = 0 And ligneoriginaleMin = 0 Then
                            array1(position2) = array1(position2) * FCU +
                                                array1(down) * FUL +
                                                array1(right) * FUC +
                                                array1(upright) * FLU
                            somme_coeff = FCU + FUL + FUC + FLU
                        ElseIf colonneoriginaleMin = lo_EBSD.NbpixX - 1 And ligneoriginaleMin = 0 Then
                            array1(position2) = array1(up) * FRC +
                                                array1(position2) * FCU +
                                                array1(downright) * FUR +
                                                array1(right) * FUC
                            somme_coeff = FRC + FCU + FUR + FUC
                        ElseIf colonneoriginaleMin = 0 And ligneoriginaleMin = lo_EBSD.NbpixY - 1 Then
                            array1(position2) = array1(left) * FLC +
                                                array1(upleft) * FCC +
                                                array1(position2) * FCU +
                                                array1(down) * FUL
                            somme_coeff = FLC + FCC + FCU + FUL
                        ElseIf colonneoriginaleMin = lo_EBSD.NbpixX - 1 And ligneoriginaleMin = lo_EBSD.NbpixY - 1 Then
                            array1(position2) = array1(downleft) * FC0C +
                                                array1(left) * FLC +
                                                array1(up) * FRC +
                                                array1(position2) * FCU
                            somme_coeff = FC0C + FLC + FRC + FCU
                        Else
                            If ligneoriginaleMin = 0 Then
                                array1(position2) = array1(up) * FRC +
                                                    array1(position2) * FCU +
                                                    array1(down) * FUL +
                                                    array1(downright) * FUR +
                                                    array1(right) * FUC +
                                                    array1(upright) * FLU
                                somme_coeff = FRC + FCU + FUL + FUR + FUC + FLU
                            ElseIf ligneoriginaleMin = lo_EBSD.NbpixY - 1 Then
                                array1(position2) = array1(downleft) * FC0C +
                                                    array1(left) * FLC +
                                                    array1(upleft) * FCC +
                                                    array1(up) * FRC +
                                                    array1(position2) * FCU +
                                                    array1(down) * FUL
                                somme_coeff = FC0C + FLC + FCC + FRC + FCU + FUL
                            ElseIf colonneoriginaleMin = lo_EBSD.NbpixX - 1 Then
                                array1(position2) = array1(downleft) * FC0C +
                                                    array1(left) * FLC +
                                                    array1(up) * FRC +
                                                    array1(position2) * FCU +
                                                    array1(downright) * FUR +
                                                    array1(right) * FUC
                                somme_coeff = FC0C + FLC + FRC + FCU + FUR + FUC
                            ElseIf colonneoriginaleMin = 0 Then
                                array1(position2) = array1(left) * FLC +
                                                    array1(upleft) * FCC +
                                                    array1(position2) * FCU +
                                                    array1(down) * FUL +
                                                    array1(right) * FUC +
                                                    array1(upright) * FLU
                                somme_coeff = FLC + FCC + FCU + FUL + FUC + FLU
                            Else
                                array1(position2) = array1(downleft) * FC0C +
                                                    array1(left) * FLC +
                                                    array1(upleft) * FCC +
                                                    array1(up) * FRC +
                                                    array1(position2) * FCU +
                                                    array1(down) * FUL +
                                                    array1(downright) * FUR +
                                                    array1(right) * FUC +
                                                    array1(upright) * FLU
                                somme_coeff = FC0C + FLC + FCC + FRC + FCU + FUL + FUR + FUC + FLU
                            End If
                        End If

                        ' Same normalisation as pass 1, by the weight sum of the branch taken.
                        array1(position2) = array1(position2) / somme_coeff
                        FC0C = 0.5
                        FLC = 1
                        FCC = 0.5
                        FRC = 1
                        FCU = 4
                        FUL = 1
                        FUR = 0.5
                        FUC = 1
                        FLU = 0.5
                    End If ' onestep = 1
                Next position

            Next onestep ' One step
        End If
        Minifromarray1D(array1)


        ' When ticked, the typed bounds replace the symmetric default, with a separate pair of
        ' boxes for "compo" and for any other value of compo_or_norme.
        If EBSD_Interface.CB_DCL_custom_scale.Checked Then
            If compo_or_norme = "compo" Then
                leMin = CSng(EBSD_Interface.TB_DCL_min_compo.Text)
                leMax = CSng(EBSD_Interface.TB_DCL_max_compo.Text)
            Else
                leMin = CSng(EBSD_Interface.TB_DCL_min_norm.Text)
                leMax = CSng(EBSD_Interface.TB_DCL_max_norm.Text)
            End If
        Else
            ' Otherwise the range actually used is shown in the boxes in compact scientific form;
            ' for example 0.0123 is displayed as "1.23e-2".
            If compo_or_norme = "compo" Then
                EBSD_Interface.TB_DCL_min_compo.Text = leMin.ToString("0.00e0")
                EBSD_Interface.TB_DCL_max_compo.Text = leMax.ToString("0.00e0")
            Else
                EBSD_Interface.TB_DCL_min_norm.Text = leMin.ToString("0.00e0")
                EBSD_Interface.TB_DCL_max_norm.Text = leMax.ToString("0.00e0")
            End If
        End If


        ' on recharge la colorbar car dans le cas du plot de transistry le progressiontype de EBSD_Intrerface aura change en transistory ce qui va tout salir!
        If compo_or_norme = "compo" Then
            ' The structure is built twice with identical arguments, once for its colours and once
            ' for its intervals, so both lists describe the same bar.
            Me.scale_couleurs = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_discli.name, ModulepublicDeclarations.colorbar_discli.Reverse, ModulepublicDeclarations.colorbar_discli.custom_color1, ModulepublicDeclarations.colorbar_discli.custom_color2, ModulepublicDeclarations.colorbar_discli.mono_color, ModulepublicDeclarations.colorbar_discli.progression_type).couleurs
            Me.scale_intervals = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_discli.name, ModulepublicDeclarations.colorbar_discli.Reverse, ModulepublicDeclarations.colorbar_discli.custom_color1, ModulepublicDeclarations.colorbar_discli.custom_color2, ModulepublicDeclarations.colorbar_discli.mono_color, ModulepublicDeclarations.colorbar_discli.progression_type).intervals
            Me.progression_type = ModulepublicDeclarations.colorbar_discli.progression_type
        Else
            Me.scale_couleurs = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_discli_norme.name, ModulepublicDeclarations.colorbar_discli_norme.Reverse, ModulepublicDeclarations.colorbar_discli_norme.custom_color1, ModulepublicDeclarations.colorbar_discli_norme.custom_color2, ModulepublicDeclarations.colorbar_discli_norme.mono_color, ModulepublicDeclarations.colorbar_discli_norme.progression_type).couleurs
            Me.scale_intervals = Get_Colorbars_Structure(300, 100, ModulepublicDeclarations.colorbar_discli_norme.name, ModulepublicDeclarations.colorbar_discli_norme.Reverse, ModulepublicDeclarations.colorbar_discli_norme.custom_color1, ModulepublicDeclarations.colorbar_discli_norme.custom_color2, ModulepublicDeclarations.colorbar_discli_norme.mono_color, ModulepublicDeclarations.colorbar_discli_norme.progression_type).intervals
            Me.progression_type = ModulepublicDeclarations.colorbar_discli_norme.progression_type
        End If


        'plot 2: on plot correctement
        step2 = -4
        ' One iteration per image pixel. position2 gives the data cell, and step2 is the byte
        ' offset 4 * position. The bytes are written in blue, green, red, alpha order, matching
        ' this 32-bit ARGB layout in memory.
        For position = 0 To colMAX * ligneMAX - 1
            If PGB Then active_PGB(position, colMAX * ligneMAX, 0, 0)
            ligneoriginale = CInt(Int(position / colMAX))  ' integer
            colonneoriginale = Int(position Mod colMAX)
            ligneoriginaleMin = CInt(Int(ligneoriginale / ModulepublicDeclarations.lo_EBSD.ifois))
            colonneoriginaleMin = CInt(Int(colonneoriginale / ModulepublicDeclarations.lo_EBSD.ifois))
            position2 = ligneoriginaleMin * ModulepublicDeclarations.lo_EBSD.NbpixX + colonneoriginaleMin

            step2 = step2 + 4

            ' Phase 0 cells never use the smoothed value: they get either a grey level or the
            ' fixed non-indexed colour.
            If ModulepublicDeclarations.lo_EBSD.Phase(colonneoriginaleMin, ligneoriginaleMin) = 0 Then 'Phase non indexée
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim tempcouleur As Integer
                    ' The band-contrast value is clamped to the byte range, so 300 becomes 255 and
                    ' -5 becomes 0. It is then used for all three colour channels with full
                    ' opacity.
                    tempcouleur = CInt(Math.Max(0, Math.Min(255, ModulepublicDeclarations.lo_EBSD.BC(colonneoriginaleMin, ligneoriginaleMin))))
                    doublecolors(step2) = tempcouleur
                    doublecolors(step2 + 1) = tempcouleur
                    doublecolors(step2 + 2) = tempcouleur
                    doublecolors(step2 + 3) = 255
                    lescouleurdelamap(colonneoriginaleMin, ligneoriginaleMin) = Color.FromArgb(255, tempcouleur, tempcouleur, tempcouleur)
                Else
                    ' The fixed colour keeps its own alpha, unlike the other branches, which force
                    ' 255.
                    doublecolors(step2) = ModulepublicDeclarations.Couleur_non_indexed.B
                    doublecolors(step2 + 1) = ModulepublicDeclarations.Couleur_non_indexed.G
                    doublecolors(step2 + 2) = ModulepublicDeclarations.Couleur_non_indexed.R
                    doublecolors(step2 + 3) = ModulepublicDeclarations.Couleur_non_indexed.A
                    lescouleurdelamap(colonneoriginaleMin, ligneoriginaleMin) = Color.FromArgb(ModulepublicDeclarations.Couleur_non_indexed.A, ModulepublicDeclarations.Couleur_non_indexed.R, ModulepublicDeclarations.Couleur_non_indexed.G, ModulepublicDeclarations.Couleur_non_indexed.B)
                End If
            Else

                ' When phase colouring is enabled, cells whose phase equals the chosen number get
                ' the button's colour and skip the colour bar entirely.
                Dim phasecoloree As Boolean = False
                If EBSD_Interface.CB_phase_colorDCL.Checked Then
                    Dim couleurphase2 As Color = EBSD_Interface.btn_tallaza_color_GND.BackColor
                    If lo_EBSD.Phase(colonneoriginaleMin, ligneoriginaleMin) = CSng(EBSD_Interface.NUD_phase_colorDCL.Value) Then
                        doublecolors(step2) = couleurphase2.B
                        doublecolors(step2 + 1) = couleurphase2.G
                        doublecolors(step2 + 2) = couleurphase2.R
                        doublecolors(step2 + 3) = 255
                        lescouleurdelamap(colonneoriginaleMin, ligneoriginaleMin) = Color.FromArgb(255, couleurphase2.R, couleurphase2.G, couleurphase2.B)
                        phasecoloree = True
                    End If
                End If
                If Not phasecoloree Then
                    If compo_or_norme = "compo" Then
                        ' The smoothed value of the cell is mapped through the bar over leMin to
                        ' leMax with the progression type of the matching bar.
                        couleur = Map_colorbar(leMin, leMax, array1(position2), scale_couleurs, scale_intervals, colorbar_discli.progression_type)
                    Else
                        couleur = Map_colorbar(leMin, leMax, array1(position2), scale_couleurs, scale_intervals, colorbar_discli_norme.progression_type)
                    End If
                    doublecolors(step2) = couleur.B
                    doublecolors(step2 + 1) = couleur.G
                    doublecolors(step2 + 2) = couleur.R
                    doublecolors(step2 + 3) = 255
                    ' Every pixel of a block writes the same colour to the same cell entry, so the
                    ' per-cell colour map ends up with one value per data cell.
                    lescouleurdelamap(colonneoriginaleMin, ligneoriginaleMin) = couleur
                End If
            End If
        Next


        ' Boundaries are drawn straight into the byte buffer after colouring, so they sit on top
        ' of the map. They are only drawn when each cell covers more than one pixel.
        If EBSD_Interface.CB_GB_DCL.Checked = True And ModulepublicDeclarations.lo_EBSD.ifois > 1 Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(doublecolors, colMAX, ligneMAX, ModulepublicDeclarations.lo_EBSD.ifois)
            Else
                ' The angle range and line size come from the interface, and the colour passed in
                ' is opaque black.
                plotlesTALLAZA3_NEW(doublecolors, colMAX, ligneMAX, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), ModulepublicDeclarations.lo_EBSD.ifois, Color.FromArgb(255, 0, 0, 0), CInt(EBSD_Interface.NUD_sizebound.Value))
            End If
        End If


        ' DEMO
        If ModulepublicDeclarations.FULLVERSION = False Then
            ' positiongris walks the buffer in the same 4-byte steps as step2, row by row.
            Dim positiongris As Integer = -4
            For lignedegris = 0 To ligneMAX - 1
                For colonnedegris = 0 To colMAX - 1
                    positiongris += 4
                    ' Where the mask is 0 and the column is a multiple of lemod, each colour
                    ' channel is raised by newcoul and capped at 255. The sum is done in Integer,
                    ' so it cannot wrap.
                    If ModulepublicDeclarations.lemask_mapEBSD(colonnedegris, lignedegris) = 0 And (colonnedegris Mod ModulepublicDeclarations.lemod) = 0 Then
                        doublecolors(positiongris) = Math.Min(doublecolors(positiongris) + ModulepublicDeclarations.newcoul, 255)
                        doublecolors(positiongris + 1) = Math.Min(doublecolors(positiongris + 1) + ModulepublicDeclarations.newcoul, 255)
                        doublecolors(positiongris + 2) = Math.Min(doublecolors(positiongris + 2) + ModulepublicDeclarations.newcoul, 255)
                    ElseIf (lignedegris Mod 50) < 15 And (colonnedegris Mod 50) < 15 Then
                        doublecolors(positiongris) = Math.Min(doublecolors(positiongris) + 255, 255)
                        doublecolors(positiongris + 1) = Math.Min(doublecolors(positiongris + 1) + 144, 255)
                        doublecolors(positiongris + 2) = Math.Min(doublecolors(positiongris + 2) + 30, 255)
                    End If
                Next
            Next
        End If


        'now recopier le scanE dans pixdata
        Runtime.InteropServices.Marshal.Copy(doublecolors, 0, pixscan0, doublecolors.Length)
        ' The bytes are copied back before UnlockBits; edits made to doublecolors after unlocking
        ' would never reach the bitmap.
        nouvelleimage.UnlockBits(pixdata)
        pixdata = Nothing
        doublecolors = Nothing
        pixscan0 = Nothing
        ' The finished bitmap is stored on the instance for later display or saving under pathmap.
        Me.limage = nouvelleimage
        ' Closes the progress bar only if it was opened above.
        If PGB Then fin_PGB()
    End Sub

End Class

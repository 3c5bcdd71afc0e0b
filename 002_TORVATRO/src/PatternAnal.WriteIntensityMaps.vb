' The code turns integrated intensity arrays, with one value per scan point indexed (i, j) over
' pat_nbpixX by pat_nbpixY, into display maps for every virtual-detector mask the user has ticked.
' Single-channel results go through MAP.faitunemap_anal with a window of mean ± key_r standard
' deviations. Color composites (forward scatter, sector mixing and maximum, conical dark field)
' are built pixel by pixel as Color arrays and handed to MAP.faitunemapcolor. Every map follows
' the same steps: remove the old object from listmap or listmap_patx according to TORVATRO_TYPE,
' create and fill a new MAP held in a form field, call affectemap, set titre, add it back and
' redraw it through EBSD_Interface. The Intens_Integree_* arrays must already be filled and sized
' to the pixel grid before the method runs, and the list view is rebuilt once, after all options.
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' For each ticked mask option, builds maps from the precomputed integrated intensity arrays.
    ''' Each map is scaled from its own mean and standard deviation and saved as a PNG under
    ''' DirName_TORVATRO. It replaces the previous map of the same kind in listmap (EBSD) or
    ''' listmap_patx (PATX) and is then redrawn. Options are processed in a fixed order, and each
    ''' one is independent of the others.
    ''' </summary>
    Private Sub ecritout()

        ' nbmask is the number of entries in lo_EBSD.KIKU_coormap. Most blocks divide each raw
        ' integrated value by it, and every block uses it as the sample count N for the mean and
        ' the standard deviation, whatever the size of the pixel grid. It is held as Single, so
        ' the statistics below mix Single and Double arithmetic.
        Dim nbmask As Single = lo_EBSD.KIKU_coormap.Length

        ' These are reused accumulators. During the pixel loops Mean_intens is the running sum and
        ' s_intens the running sum of squares, and after the loops Mean_intens holds the mean.
        ' Each block resets both to zero before summing.
        Dim Mean_intens, s_intens As Double
        ' key_r sets the half-width of the display window passed to faitunemap_anal. Its bounds
        ' are Mean_intens − 2σ and Mean_intens + 2σ, so a mean of 2.5 with σ ≈ 1.29 gives a window
        ' of roughly −0.08 to 5.08.
        Dim key_r As Single = 2

        'rectangular mask

        Dim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1) As Single
        ' Full output path of the current rectangular map, passed to faitunemap_anal as the file
        ' name to save.
        Dim titre_study As String


        If ChK_Mask_Rectangulaire.Checked Then

            ' r comes from NuD_Rectangle. Rectangles are indexed on the third dimension of
            ' Intens_Integree_rect, so that array must hold at least nb_rect layers.
            Dim r = Convert.ToInt32(NuD_Rectangle.Value)

            'get rid of the previous one already in the map list
            Try
                ' Maps from the previous run are taken out of both lists, because that run may
                ' have used either TORVATRO_TYPE. If map_BF_R was never allocated, reading Length
                ' throws, and the empty Catch leaves the lists unchanged, so the first run still
                ' proceeds.
                For i = 0 To map_BF_R.Length - 1
                    listmap.Remove(map_BF_R(i))
                    listmap_patx.Remove(map_BF_R(i))
                Next
            Catch ex As Exception


            End Try


            ' The array is reset to one slot, and each loop pass grows it with ReDim Preserve.
            ' Because m runs through every value from 0 to nb_rect − 1, it ends with exactly
            ' nb_rect maps when TORVATRO_TYPE is EBSD or PATX.
            ReDim map_BF_R(0 To 0)
            ' A full grid gives r * r rectangles. For example, r = 3 gives 9 maps.
            Dim nb_rect = r * r
            ' If either one-direction box is ticked, only r strips are integrated, so r = 3 gives
            ' 3 maps instead of 9.
            If CB_rect_horizontal_only.Checked Or CB_rect_vertical_only.Checked Then
                nb_rect = r

            End If

            For m = 0 To nb_rect - 1

                ' A fresh array for each rectangle, so a MAP built from the previous rectangle
                ' never shares or sees this one's values.
                ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)
                Mean_intens = 0
                s_intens = 0

                For i = 0 To pat_nbpixX - 1

                    For j = 0 To pat_nbpixY - 1

                        ' Each pixel's value is averaged over nbmask before it enters the sums
                        ' used for the statistics.
                        ImageBase(i, j) = Intens_Integree_rect(i, j, m) / nbmask

                        Mean_intens = Mean_intens + ImageBase(i, j)
                        s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)
                    Next
                Next

                ' The sum becomes the mean, with nbmask as N.
                Mean_intens = (Mean_intens) / (nbmask)

                ' Sample standard deviation by the shortcut formula sqrt((Σx² − N·mean²)/(N − 1)).
                ' For N = 4 and values 1, 2, 3, 4: Σx² = 30, mean = 2.5, 30 − 25 = 5, 5/3 ≈ 1.667
                ' and σ ≈ 1.29. With nbmask = 1 the divisor is zero, and the Double result is NaN
                ' or infinite.
                Dim sig_intens As Single = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

                ' Any TORVATRO_TYPE other than EBSD or PATX computes the statistics but creates, saves
                ' and lists no map.
                Select Case TORVATRO_TYPE
                    Case "EBSD"
                        ' Every file name built in this method takes at most the first 8 characters
                        ' of FileSansExt.
                        titre_study = DirName_TORVATRO & "\RECT_" & (m + 1).ToString & "    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                        ' ReDim Preserve keeps the maps already built for lower indices and adds
                        ' one slot for this rectangle.
                        ReDim Preserve map_BF_R(0 To m)
                        map_BF_R(m) = New MAP

                        ' The lower and upper window bounds are mean ∓ key_r·σ of this rectangle's
                        ' own values, so each rectangle map is contrast-stretched independently of
                        ' the others.
                        map_BF_R(m).faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study, True)
                        ' After affectemap, the object is removed again before Add, so it ends up
                        ' listed exactly once even if it was already in listmap at this point.
                        affectemap(map_BF_R(m))
                        listmap.Remove(map_BF_R(m))
                        ' The title is set before Add, so the list holds the numbered title, for
                        ' example "Pattern Rectangular Integration Map - 3".
                        map_BF_R(m).titre = "Pattern Rectangular Integration Map - " & (m + 1).ToString
                        listmap.Add(map_BF_R(m))
                        ' Each rectangle is redrawn as soon as it is listed, not after the loop.
                        EBSD_Interface.redraw(map_BF_R(m))

                    ' Same sequence as the EBSD branch, but it works on listmap_patx.
                    Case "PATX"
                        titre_study = DirName_TORVATRO & "\RECT_" & (m + 1).ToString & "    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                        ReDim Preserve map_BF_R(0 To m)
                        map_BF_R(m) = New MAP
                        map_BF_R(m).faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study, True)
                        affectemap(map_BF_R(m))
                        listmap_patx.Remove(map_BF_R(m))
                        map_BF_R(m).titre = "Pattern Rectangular Integration Map - " & (m + 1).ToString

                        listmap_patx.Add(map_BF_R(m))
                        EBSD_Interface.redraw(map_BF_R(m))
                End Select

            Next


        End If
        'FSD Mask
        If Chk_Mask_FSD.Checked Then
            ' Three per-channel planes of normalized values, later stretched to the 0–255 range.
            Dim ImageRMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageGMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageBMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            ' Final per-pixel colors handed to faitunemapcolor.
            Dim NewImageMask(pat_nbpixX - 1, pat_nbpixY - 1) As Color

            Dim sat As Single = 0
            ' These starting values are overwritten before any use inside the scaling loop.
            Dim val As Single = 10 ^ 26


            Dim titre_study2 As String
            Dim Mean_intens_R As Double = 0
            Dim Mean_intens_G As Double = 0
            Dim Mean_intens_B As Double = 0
            Dim s_intens_R As Double = 0
            Dim s_intens_G As Double = 0
            Dim s_intens_B As Double = 0

            ' lection holds one normalized channel value while the sums are built.
            Dim lection As Double

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1

                    ' Channels 0, 1 and 2 are read from the third dimension of
                    ' Intens_Integree_FSD, so that array needs at least three layers.
                    lection = Intens_Integree_FSD(i, j, 0) / nbmask
                    Mean_intens_R = Mean_intens_R + lection
                    s_intens_R = s_intens_R + lection * lection

                    lection = Intens_Integree_FSD(i, j, 1) / nbmask
                    Mean_intens_G = Mean_intens_G + lection
                    s_intens_G = s_intens_G + lection * lection

                    lection = Intens_Integree_FSD(i, j, 2) / nbmask
                    Mean_intens_B = Mean_intens_B + lection
                    s_intens_B = s_intens_B + lection * lection

                Next
            Next

            ' Each channel's mean uses nbmask as N, as in the single-channel blocks.
            Mean_intens_R = (Mean_intens_R) / (nbmask)
            Mean_intens_G = (Mean_intens_G) / (nbmask)
            Mean_intens_B = (Mean_intens_B) / (nbmask)

            ' Each channel gets its own σ, so the three channels are stretched independently and
            ' their relative brightness is not preserved.
            Dim sig_intens_R As Single = Sqrt((s_intens_R - nbmask * Mean_intens_R * Mean_intens_R) / (nbmask - 1))
            Dim sig_intens_G As Single = Sqrt((s_intens_G - nbmask * Mean_intens_G * Mean_intens_G) / (nbmask - 1))
            Dim sig_intens_B As Single = Sqrt((s_intens_B - nbmask * Mean_intens_B * Mean_intens_B) / (nbmask - 1))

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1

                    ' The planes are filled with the same normalized values that fed the
                    ' statistics.
                    ImageRMask(i, j) = Intens_Integree_FSD(i, j, 0) / nbmask
                    ImageGMask(i, j) = Intens_Integree_FSD(i, j, 1) / nbmask
                    ImageBMask(i, j) = Intens_Integree_FSD(i, j, 2) / nbmask
                    ' A pixel whose three channels are all zero is skipped and stays 0, so it
                    ' remains black rather than being mapped into a window whose lower bound may
                    ' be negative.
                    If ImageBMask(i, j) <> 0 OrElse ImageGMask(i, j) <> 0 OrElse ImageRMask(i, j) <> 0 Then
                        ' The FSD window is ±3σ. For mean 100 and σ 10: val = 70 and sat = 130, so
                        ' a value of 115 becomes (115 − 70)/60·255 = 191.25. Values below 70 clamp
                        ' to 0 and values above 130 clamp to 255.
                        sat = Mean_intens_R + 3 * sig_intens_R
                        val = Mean_intens_R - 3 * sig_intens_R
                        ' When σ is zero the window collapses, and the channel keeps its
                        ' normalized value without rescaling.
                        If sat - val > 0 Then ImageRMask(i, j) = Min(Max((ImageRMask(i, j) - val) / (sat - val) * 255, 0), 255)


                        ' Green uses the same ±3σ rule with its own mean and σ.
                        sat = Mean_intens_G + 3 * sig_intens_G
                        val = Mean_intens_G - 3 * sig_intens_G
                        If sat - val > 0 Then ImageGMask(i, j) = Min(Max((ImageGMask(i, j) - val) / (sat - val) * 255, 0), 255)

                        ' Blue uses the same ±3σ rule with its own mean and σ.
                        sat = Mean_intens_B + 3 * sig_intens_B
                        val = Mean_intens_B - 3 * sig_intens_B
                        If sat - val > 0 Then ImageBMask(i, j) = Min(Max((ImageBMask(i, j) - val) / (sat - val) * 255, 0), 255)

                    End If

                Next
            Next

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1

                    ' Color.FromArgb takes alpha, red, green, blue in that order, so the plane
                    ' built from channel 2 fills red and the plane from channel 0 fills blue. The
                    ' Single values are converted to Integer on the way.
                    NewImageMask(i, j) = Color.FromArgb(255, ImageBMask(i, j), ImageGMask(i, j), ImageRMask(i, j))

                Next
            Next


            Select Case TORVATRO_TYPE
                Case "EBSD"
                    ' There is one FSD map per run, so the file name has no index.
                    titre_study2 = DirName_TORVATRO & "\F.S.D." & "    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                    'get rid of the previous

                    listmap.Remove(map_FSD)



                    ' The old map was removed from the list before the field is reassigned. After
                    ' New, the field no longer refers to it, and it could not be removed.
                    map_FSD = New MAP
                    ' The color array is saved and displayed as given. No window is applied here,
                    ' because the scaling was already done above.
                    map_FSD.faitunemapcolor(NewImageMask, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_FSD)

                    map_FSD.titre = "Virtual Forward Scatter Detector Map"
                    listmap.Add(map_FSD)
                    EBSD_Interface.redraw(map_FSD)
                Case "PATX"
                    titre_study2 = DirName_TORVATRO & "\F.S.D." & "    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The PATX branch repeats the EBSD steps on listmap_patx.
                    listmap_patx.Remove(map_FSD)

                    map_FSD = New MAP
                    map_FSD.faitunemapcolor(NewImageMask, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_FSD)

                    ' A second Remove after affectemap keeps the new object from appearing twice
                    ' in listmap_patx.
                    listmap_patx.Remove(map_FSD)
                    map_FSD.titre = "Virtual Forward Scatter Detector Map"
                    listmap_patx.Add(map_FSD)
                    EBSD_Interface.redraw(map_FSD)
            End Select
        End If


        ' titre_study1 is shared by the circular, annular, HAADF and custom sector blocks, and
        ' each block sets it before use.
        Dim titre_study1 As String

        'Circular Mask
        If ChK_Mask_Circulaire.Checked Then
            ' The name has a fixed prefix and no index, so each run overwrites the previous
            ' circular PNG of the same base name.
            titre_study1 = DirName_TORVATRO & "\CIRCULAR__" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
            ' Cleared so values left by the rectangle loop do not remain in the array passed to
            ' the new MAP.
            ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)
            Mean_intens = 0
            s_intens = 0


            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1


                    ' Intens_Integree_Circ has two dimensions, with one integrated value per scan
                    ' point.
                    ImageBase(i, j) = Intens_Integree_Circ(i, j) / nbmask

                    Mean_intens = Mean_intens + ImageBase(i, j)
                    s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)

                Next
            Next

            Mean_intens = (Mean_intens) / (nbmask)

            ' Same sample standard deviation formula as the rectangle block, with nbmask as N.
            Dim sig_intens As Single = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

            Select Case TORVATRO_TYPE
                Case "EBSD"

                    ' The previous circular map is removed from listmap while map_BF_CIRC still
                    ' refers to it.
                    listmap.Remove(map_BF_CIRC)


                    map_BF_CIRC = New MAP
                    ' The window is mean ± 2σ of the circular values, passed with the path built
                    ' above.
                    map_BF_CIRC.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                    affectemap(map_BF_CIRC)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_BF_CIRC)
                    ' The circular map is listed as "Bright Field".
                    map_BF_CIRC.titre = "Bright Field"
                    listmap.Add(map_BF_CIRC)
                    EBSD_Interface.redraw(map_BF_CIRC)
                Case "PATX"


                    ' The PATX branch follows the same order on listmap_patx.
                    listmap_patx.Remove(map_BF_CIRC)


                    map_BF_CIRC = New MAP
                    map_BF_CIRC.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                    affectemap(map_BF_CIRC)
                    ' A second Remove before Add keeps the map listed once in listmap_patx.
                    listmap_patx.Remove(map_BF_CIRC)
                    map_BF_CIRC.titre = "Bright Field"
                    listmap_patx.Add(map_BF_CIRC)
                    EBSD_Interface.redraw(map_BF_CIRC)

            End Select
        End If

        'Annular Mask
        If Chk_Mask_Annulaire.Checked Then

            'Annular Circular
            ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)
            ' Path of the annular map, the first of the two maps this option produces.
            titre_study1 = DirName_TORVATRO & "\ANNULAR___" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
            Mean_intens = 0
            s_intens = 0


            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1


                    ' Each annular value is averaged over nbmask, as in the circular block.
                    ImageBase(i, j) = Intens_Integree_Annu(i, j) / nbmask

                    Mean_intens = Mean_intens + ImageBase(i, j)
                    s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)

                Next
            Next

            Mean_intens = (Mean_intens) / (nbmask)

            ' sig_intens is declared here and reused by the HAADF map below.
            Dim sig_intens As Single = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

            Select Case TORVATRO_TYPE
                Case "EBSD"


                    ' The previous annular map is removed while map_BF_ANNU still refers to it.
                    listmap.Remove(map_BF_ANNU)

                    map_BF_ANNU = New MAP
                    map_BF_ANNU.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                    affectemap(map_BF_ANNU)
                    listmap.Remove(map_BF_ANNU)


                    ' The annular map is listed as "Dark Field".
                    map_BF_ANNU.titre = "Dark Field"
                    listmap.Add(map_BF_ANNU)
                    EBSD_Interface.redraw(map_BF_ANNU)

                Case "PATX"

                    ' The PATX branch removes the old annular map from listmap_patx first.
                    listmap_patx.Remove(map_BF_ANNU)

                    map_BF_ANNU = New MAP
                    map_BF_ANNU.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                    affectemap(map_BF_ANNU)

                    ' A second Remove before Add keeps the map listed once.
                    listmap_patx.Remove(map_BF_ANNU)
                    map_BF_ANNU.titre = "Dark Field"
                    listmap_patx.Add(map_BF_ANNU)
                    EBSD_Interface.redraw(map_BF_ANNU)
            End Select


            'HAADF Mode PRoduce Z-contrast image
            ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)
            ' A second map from the same checkbox. It reads the separate
            ' Intens_Integree_Annu_HAADF array and has its own output file.
            titre_study1 = DirName_TORVATRO & "\BF_HAAD   " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
            Mean_intens = 0
            s_intens = 0


            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1


                    ' Normalized by nbmask like the annular values.
                    ImageBase(i, j) = Intens_Integree_Annu_HAADF(i, j) / nbmask

                    Mean_intens = Mean_intens + ImageBase(i, j)
                    s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)

                Next
            Next

            Mean_intens = (Mean_intens) / (nbmask)

            ' The annular sig_intens is overwritten here, so the annular map above must already be
            ' built before this line.
            sig_intens = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

            Select Case TORVATRO_TYPE

                Case "EBSD"

                    ' The previous HAADF map is removed while map_BF_HAAD still refers to it.
                    listmap.Remove(map_BF_HAAD)

                    map_BF_HAAD = New MAP
                    map_BF_HAAD.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                    affectemap(map_BF_HAAD)
                    listmap.Remove(map_BF_HAAD)


                    ' The HAADF map is listed as "High Angle Annular Dark Field".
                    map_BF_HAAD.titre = "High Angle Annular Dark Field"
                    listmap.Add(map_BF_HAAD)
                    EBSD_Interface.redraw(map_BF_HAAD)

                Case "PATX"

                    ' The PATX branch removes the old HAADF map from listmap_patx first.
                    listmap_patx.Remove(map_BF_HAAD)

                    map_BF_HAAD = New MAP
                    map_BF_HAAD.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                    affectemap(map_BF_HAAD)
                    ' A second Remove before Add keeps the map listed once.
                    listmap_patx.Remove(map_BF_HAAD)


                    map_BF_HAAD.titre = "High Angle Annular Dark Field"
                    listmap_patx.Add(map_BF_HAAD)
                    EBSD_Interface.redraw(map_BF_HAAD)

            End Select

        End If

        'Secteur Mask
        If Chk_Mask_Secteur.Checked Then

            ' number_sector comes from NUD_Secteur. The loops below index ListView1.Items(k) and
            ' Color_Tab(k), so ListView1 must hold at least number_sector items and number_sector
            ' must not exceed 12, or an index exception is raised.
            Dim number_sector = Convert.ToInt32(NUD_Secteur.Value)
            ' Color_Tab holds one fixed color per sector index, 0 to 11. Its R, G and B components
            ' are used as weights in the mixing map and shown as they are in the maximum map.
            Dim Color_Tab(11) As Color
            Color_Tab(0) = Color.FromArgb(255, 255, 0, 0)
            Color_Tab(1) = Color.FromArgb(255, 0, 255, 0)
            Color_Tab(2) = Color.FromArgb(255, 0, 0, 255)
            Color_Tab(3) = Color.FromArgb(255, 128, 0, 128)
            Color_Tab(4) = Color.FromArgb(255, 128, 128, 0)
            Color_Tab(5) = Color.FromArgb(255, 0, 128, 128)
            Color_Tab(6) = Color.FromArgb(255, 85, 0, 170)
            Color_Tab(7) = Color.FromArgb(255, 170, 85, 0)
            Color_Tab(8) = Color.FromArgb(255, 0, 170, 85)
            Color_Tab(9) = Color.FromArgb(255, 51, 102, 102)
            Color_Tab(10) = Color.FromArgb(255, 102, 102, 51)
            Color_Tab(11) = Color.FromArgb(255, 102, 51, 102)


            ' The planes start at zero and accumulate weighted sums in the mixing loop.
            Dim ImageRMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageGMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageBMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim titre_study2 As String

            Try
                ' Maps from the previous run are removed from both lists. A map_BF_S that was
                ' never allocated throws on Length, and the Catch ignores it.
                For i = 0 To map_BF_S.Length - 1
                    listmap.Remove(map_BF_S(i))
                    listmap_patx.Remove(map_BF_S(i))
                Next
            Catch ex As Exception

            End Try

            ' Reset to one slot. Only checked sectors grow it below.
            ReDim map_BF_S(0 To 0)

            For k = 0 To number_sector - 1

                ' The array is reallocated for every sector, including unchecked ones that leave
                ' it unused.
                ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)

                ' Only ticked sectors produce a map. ReDim Preserve to k leaves lower unticked
                ' slots as Nothing: with three sectors and only the third ticked, map_BF_S has
                ' three slots and the first two are Nothing. Those slots are then passed to Remove
                ' on the next run.
                If ListView1.Items(k).Checked = True Then


                    Mean_intens = 0

                    s_intens = 0

                    For i = 0 To pat_nbpixX - 1

                        For j = 0 To pat_nbpixY - 1

                            ' Sector values are used as stored, without division by nbmask. The
                            ' sum is still divided by nbmask to give the mean below.
                            ImageBase(i, j) = Intens_Integree_Secteur(i, j, k)

                            Mean_intens = Mean_intens + ImageBase(i, j)
                            s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)
                        Next
                    Next

                    Mean_intens = (Mean_intens) / (nbmask)

                    Dim sig_intens As Single = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

                    Select Case TORVATRO_TYPE
                        Case "EBSD"


                            ' The name is SECTOR followed by the 1-based index, two spaces and the
                            ' shortened base name, so each ticked sector has its own PNG.
                            titre_study2 = DirName_TORVATRO & "\SECTOR " & (k + 1).ToString & "  " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                            ' ReDim Preserve keeps the maps already built for lower sector
                            ' indices.
                            ReDim Preserve map_BF_S(0 To k)
                            map_BF_S(k) = New MAP

                            map_BF_S(k).faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study2, True)
                            affectemap(map_BF_S(k))
                            ' A second Remove before Add keeps the map listed once.
                            listmap.Remove(map_BF_S(k))
                            map_BF_S(k).titre = "Pattern Sector Integration Map - " & (k + 1).ToString
                            listmap.Add(map_BF_S(k))
                            EBSD_Interface.redraw(map_BF_S(k))

                        ' The PATX branch has the same steps on listmap_patx.
                        Case "PATX"


                            titre_study2 = DirName_TORVATRO & "\SECTOR " & (k + 1).ToString & "  " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                            ReDim Preserve map_BF_S(0 To k)
                            map_BF_S(k) = New MAP

                            map_BF_S(k).faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study2, True)
                            affectemap(map_BF_S(k))
                            listmap_patx.Remove(map_BF_S(k))
                            map_BF_S(k).titre = "Pattern Sector Integration Map - " & (k + 1).ToString
                            listmap_patx.Add(map_BF_S(k))
                            EBSD_Interface.redraw(map_BF_S(k))
                    End Select

                End If
            Next

            ' Unassigned elements keep the default Color, with all ARGB components zero. Pixels
            ' skipped by the scaling loop are therefore transparent in the mixing map.
            Dim Col_Mix(pat_nbpixX - 1, pat_nbpixY - 1) As Color

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1

                    ' The mixing loop again reads ListView1.Items(k), so only ticked sectors
                    ' contribute.
                    For k = 0 To number_sector - 1

                        If ListView1.Items(k).Checked = True Then

                            ' Each ticked sector adds its palette color scaled by its intensity.
                            ' With sector 0 (red, 255,0,0) at intensity 2 and sector 1 (green,
                            ' 0,255,0) at intensity 1, the raw sums are R = 510, G = 255, B = 0
                            ' before scaling.
                            ImageRMask(i, j) = ImageRMask(i, j) + Color_Tab(k).R * Intens_Integree_Secteur(i, j, k)
                            ImageGMask(i, j) = ImageGMask(i, j) + Color_Tab(k).G * Intens_Integree_Secteur(i, j, k)
                            ImageBMask(i, j) = ImageBMask(i, j) + Color_Tab(k).B * Intens_Integree_Secteur(i, j, k)
                        End If

                    Next


                Next
            Next

            'Intensity Treatment
            Dim Mean_intens_R As Double = 0
            Dim Mean_intens_G As Double = 0
            Dim Mean_intens_B As Double = 0
            Dim s_intens_R As Double = 0
            Dim s_intens_G As Double = 0
            Dim s_intens_B As Double = 0

            Dim lection As Double

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1

                    ' Statistics are taken on the summed planes divided by nbmask. The planes are
                    ' divided the same way before scaling, so the values and the window are in the
                    ' same units.
                    lection = ImageRMask(i, j) / nbmask
                    Mean_intens_R = Mean_intens_R + lection
                    s_intens_R = s_intens_R + lection * lection

                    lection = ImageGMask(i, j) / nbmask
                    Mean_intens_G = Mean_intens_G + lection
                    s_intens_G = s_intens_G + lection * lection

                    lection = ImageBMask(i, j) / nbmask
                    Mean_intens_B = Mean_intens_B + lection
                    s_intens_B = s_intens_B + lection * lection

                Next
            Next

            ' Each channel's mean uses nbmask as N.
            Mean_intens_R = (Mean_intens_R) / (nbmask)
            Mean_intens_G = (Mean_intens_G) / (nbmask)
            Mean_intens_B = (Mean_intens_B) / (nbmask)

            ' There is one σ per channel, so each color channel is stretched on its own.
            Dim sig_intens_R As Single = Sqrt((s_intens_R - nbmask * Mean_intens_R * Mean_intens_R) / (nbmask - 1))
            Dim sig_intens_G As Single = Sqrt((s_intens_G - nbmask * Mean_intens_G * Mean_intens_G) / (nbmask - 1))
            Dim sig_intens_B As Single = Sqrt((s_intens_B - nbmask * Mean_intens_B * Mean_intens_B) / (nbmask - 1))

            For i = 0 To pat_nbpixX - 1


                For j = 0 To pat_nbpixY - 1

                    ' The planes are divided in place, matching the values used for the
                    ' statistics.
                    ImageRMask(i, j) = ImageRMask(i, j) / nbmask
                    ImageGMask(i, j) = ImageGMask(i, j) / nbmask
                    ImageBMask(i, j) = ImageBMask(i, j) / nbmask
                    ' Pixels whose three sums are all zero are skipped, and they keep the
                    ' transparent default in Col_Mix.
                    If ImageBMask(i, j) <> 0 OrElse ImageGMask(i, j) <> 0 OrElse ImageRMask(i, j) <> 0 Then
                        ' The mixing window is ±2σ, narrower than FSD's ±3σ. For mean 100 and σ 10
                        ' the window is 80 to 120, so 110 becomes 191.25.
                        Dim sat As Single = Mean_intens_R + 2 * sig_intens_R
                        Dim val As Single = Mean_intens_R - 2 * sig_intens_R
                        If sat - val > 0 Then ImageRMask(i, j) = Min(Max((ImageRMask(i, j) - val) / (sat - val) * 255, 0), 255)


                        sat = Mean_intens_G + 2 * sig_intens_G
                        val = Mean_intens_G - 2 * sig_intens_G
                        If sat - val > 0 Then ImageGMask(i, j) = Min(Max((ImageGMask(i, j) - val) / (sat - val) * 255, 0), 255)

                        sat = Mean_intens_B + 2 * sig_intens_B
                        val = Mean_intens_B - 2 * sig_intens_B
                        If sat - val > 0 Then ImageBMask(i, j) = Min(Max((ImageBMask(i, j) - val) / (sat - val) * 255, 0), 255)

                        ' Here the planes go into the red, green and blue arguments in order,
                        ' converted from Single to Integer.
                        Col_Mix(i, j) = Color.FromArgb(255, ImageRMask(i, j), ImageGMask(i, j), ImageBMask(i, j))
                    End If
                Next

            Next


            Select Case TORVATRO_TYPE
                Case "EBSD"
                    ' One mixing map per run, with a fixed name and no index.
                    titre_study2 = DirName_TORVATRO & "\SECTOR_MIX" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"


                    ' The previous mixing map is removed while map_SECT_MIX still refers to it.
                    listmap.Remove(map_SECT_MIX)


                    map_SECT_MIX = New MAP
                    map_SECT_MIX.faitunemapcolor(Col_Mix, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MIX)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_SECT_MIX)

                    map_SECT_MIX.titre = "Sector Intergration Mixing Map"
                    listmap.Add(map_SECT_MIX)
                    EBSD_Interface.redraw(map_SECT_MIX)
                Case "PATX"
                    titre_study2 = DirName_TORVATRO & "\SECTOR_MIX" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The PATX branch has the same order on listmap_patx.
                    listmap_patx.Remove(map_SECT_MIX)


                    map_SECT_MIX = New MAP
                    map_SECT_MIX.faitunemapcolor(Col_Mix, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MIX)
                    listmap_patx.Remove(map_SECT_MIX)
                    map_SECT_MIX.titre = "Sector Intergration Mixing Map"
                    listmap_patx.Add(map_SECT_MIX)
                    EBSD_Interface.redraw(map_SECT_MIX)
            End Select


            ' Each pixel is colored by the ticked sector with the highest intensity. The strict >
            ' gives ties to the lower index, and the start at 0 counts only positive intensities.
            ' Col_Mix is reused without clearing, so a pixel with no positive intensity keeps its
            ' mixing-pass color. The R, G and B planes are overwritten as well.
            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1
                    Dim max_int As Single = 0
                    For k = 0 To number_sector - 1

                        If ListView1.Items(k).Checked = True Then

                            If Intens_Integree_Secteur(i, j, k) > max_int Then
                                max_int = Intens_Integree_Secteur(i, j, k)
                                ImageRMask(i, j) = Color_Tab(k).R
                                ImageGMask(i, j) = Color_Tab(k).G
                                ImageBMask(i, j) = Color_Tab(k).B
                                Col_Mix(i, j) = Color.FromArgb(255, ImageRMask(i, j), ImageGMask(i, j), ImageBMask(i, j))

                            End If

                        End If

                    Next


                Next
            Next

            Select Case TORVATRO_TYPE
                Case "EBSD"
                    ' The maximum map has its own fixed file name, separate from the mixing map.
                    titre_study2 = DirName_TORVATRO & "\SECTOR_MAX" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                    ' The previous maximum map is removed while map_SECT_MAX still refers to it.
                    listmap.Remove(map_SECT_MAX)


                    map_SECT_MAX = New MAP
                    map_SECT_MAX.faitunemapcolor(Col_Mix, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MAX)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_SECT_MAX)

                    map_SECT_MAX.titre = "Sector Intergration Maximum Map"
                    listmap.Add(map_SECT_MAX)
                    EBSD_Interface.redraw(map_SECT_MAX)
                Case "PATX"
                    titre_study2 = DirName_TORVATRO & "\SECTOR_MAX" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The PATX branch has the same steps on listmap_patx.
                    listmap_patx.Remove(map_SECT_MAX)

                    map_SECT_MAX = New MAP
                    map_SECT_MAX.faitunemapcolor(Col_Mix, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MAX)
                    listmap_patx.Remove(map_SECT_MAX)
                    map_SECT_MAX.titre = "Sector Intergration Maximum Map"
                    listmap_patx.Add(map_SECT_MAX)
                    EBSD_Interface.redraw(map_SECT_MAX)
            End Select



        End If

        'Custom Sector Mask
        If Chk_Mask_Secteur_custom.Checked Then

            ' Same 12-color palette as the sector option. The custom sectors loop to Nb_Secteur_C,
            ' which must therefore not exceed 12. No ListView tick is consulted, so every custom
            ' sector is used.
            Dim Color_Tab(11) As Color
            Color_Tab(0) = Color.FromArgb(255, 255, 0, 0)
            Color_Tab(1) = Color.FromArgb(255, 0, 255, 0)
            Color_Tab(2) = Color.FromArgb(255, 0, 0, 255)
            Color_Tab(3) = Color.FromArgb(255, 128, 0, 128)
            Color_Tab(4) = Color.FromArgb(255, 128, 128, 0)
            Color_Tab(5) = Color.FromArgb(255, 0, 128, 128)
            Color_Tab(6) = Color.FromArgb(255, 85, 0, 170)
            Color_Tab(7) = Color.FromArgb(255, 170, 85, 0)
            Color_Tab(8) = Color.FromArgb(255, 0, 170, 85)
            Color_Tab(9) = Color.FromArgb(255, 51, 102, 102)
            Color_Tab(10) = Color.FromArgb(255, 102, 102, 51)
            Color_Tab(11) = Color.FromArgb(255, 102, 51, 102)


            Dim ImageRMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageGMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageBMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim titre_study2 As String

            'get rid of the previous ones already in the listmap
            Try
                ' Previous custom sector maps are removed from both lists. An unallocated array is
                ' covered by the Catch.
                For i = 0 To map_BF_S_C.Length - 1
                    listmap.Remove(map_BF_S_C(i))
                    listmap_patx.Remove(map_BF_S_C(i))

                Next
            Catch ex As Exception

            End Try

            ReDim map_BF_S_C(0 To 0)

            ' When TORVATRO_TYPE is EBSD or PATX, every custom sector gets a map, so map_BF_S_C
            ' ends with Nb_Secteur_C entries and no Nothing gaps.
            For k = 0 To Nb_Secteur_C - 1

                ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)
                Mean_intens = 0
                s_intens = 0

                For i = 0 To pat_nbpixX - 1

                    For j = 0 To pat_nbpixY - 1

                        ' As with the standard sectors, values are used without division by
                        ' nbmask, while their sum is divided by nbmask for the mean.
                        ImageBase(i, j) = Intens_Integree_Secteur_custom(i, j, k)

                        Mean_intens = Mean_intens + ImageBase(i, j)
                        s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)
                    Next
                Next

                Mean_intens = (Mean_intens) / (nbmask)

                Dim sig_intens As Single = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

                ' The path is built before the Select, since both branches use it. The index keeps
                ' the files of different custom sectors apart.
                titre_study1 = DirName_TORVATRO & "\SECTOR_" & (k + 1).ToString & "_Cust" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                Select Case TORVATRO_TYPE
                    Case "EBSD"

                        ReDim Preserve map_BF_S_C(0 To k)
                        map_BF_S_C(k) = New MAP

                        ' The window is mean ± 2σ of this custom sector's own values.
                        map_BF_S_C(k).faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                        affectemap(map_BF_S_C(k))
                        ' A second Remove before Add keeps the map listed once.
                        listmap.Remove(map_BF_S_C(k))
                        map_BF_S_C(k).titre = "Pattern Custom Sector Integration Map - " & (k + 1).ToString
                        listmap.Add(map_BF_S_C(k))
                        EBSD_Interface.redraw(map_BF_S_C(k))

                    Case "PATX"

                        ReDim Preserve map_BF_S_C(0 To k)
                        map_BF_S_C(k) = New MAP

                        map_BF_S_C(k).faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_study1, True)
                        affectemap(map_BF_S_C(k))
                        ' Same as the EBSD branch, on listmap_patx.
                        listmap_patx.Remove(map_BF_S_C(k))
                        map_BF_S_C(k).titre = "Pattern Custom Sector Integration Map - " & (k + 1).ToString
                        listmap_patx.Add(map_BF_S_C(k))
                        EBSD_Interface.redraw(map_BF_S_C(k))

                End Select
            Next

            ' Elements left unassigned keep the all-zero default Color.
            Dim MixColor_Sect(pat_nbpixX - 1, pat_nbpixY - 1) As Color

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1

                    For k = 0 To Nb_Secteur_C - 1

                        ' Same weighted color sum as the sector mixing map, but over every custom
                        ' sector and without any mean or σ stretching.
                        ImageRMask(i, j) = ImageRMask(i, j) + Color_Tab(k).R * Intens_Integree_Secteur_custom(i, j, k)
                        ImageGMask(i, j) = ImageGMask(i, j) + Color_Tab(k).G * Intens_Integree_Secteur_custom(i, j, k)
                        ImageBMask(i, j) = ImageBMask(i, j) + Color_Tab(k).B * Intens_Integree_Secteur_custom(i, j, k)

                    Next
                    ' The largest channel is scaled to 255 and the others in proportion. R 50, G
                    ' 25, B 0 becomes 255, 127.5, 0. This keeps the hue but discards absolute
                    ' brightness.
                    Dim maxi As Single
                    maxi = Math.Max(ImageRMask(i, j), ImageGMask(i, j))
                    maxi = Math.Max(ImageBMask(i, j), maxi)
                    ' A maximum below 0.0001 gives a transparent black pixel, so a near-zero
                    ' divisor is never used.
                    If maxi < 0.0001 Then
                        MixColor_Sect(i, j) = Color.FromArgb(0, 0, 0, 0)
                    Else
                        ImageRMask(i, j) = ImageRMask(i, j) / (maxi) * 255
                        ImageGMask(i, j) = ImageGMask(i, j) / (maxi) * 255
                        ImageBMask(i, j) = ImageBMask(i, j) / (maxi) * 255
                        MixColor_Sect(i, j) = Color.FromArgb(255, ImageRMask(i, j), ImageGMask(i, j), ImageBMask(i, j))
                    End If

                Next
            Next

            Select Case TORVATRO_TYPE
                Case "EBSD"
                    titre_study2 = DirName_TORVATRO & "\SECT_MIX_C" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The previous custom mixing map is removed while map_SECT_MIX_C still refers
                    ' to it.
                    listmap.Remove(map_SECT_MIX_C)


                    map_SECT_MIX_C = New MAP
                    map_SECT_MIX_C.faitunemapcolor(MixColor_Sect, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MIX_C)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_SECT_MIX_C)

                    map_SECT_MIX_C.titre = "Custom Sector Intergration Mixing Map"
                    listmap.Add(map_SECT_MIX_C)
                    EBSD_Interface.redraw(map_SECT_MIX_C)
                Case "PATX"
                    titre_study2 = DirName_TORVATRO & "\SECT_MIX_C" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The PATX branch has the same steps on listmap_patx.
                    listmap_patx.Remove(map_SECT_MIX_C)

                    map_SECT_MIX_C = New MAP
                    map_SECT_MIX_C.faitunemapcolor(MixColor_Sect, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MIX_C)
                    listmap_patx.Remove(map_SECT_MIX_C)


                    map_SECT_MIX_C.titre = "Custom Sector Intergration Mixing Map"
                    listmap_patx.Add(map_SECT_MIX_C)
                    EBSD_Interface.redraw(map_SECT_MIX_C)
            End Select


            'Smax Map Custom Seg

            For i = 0 To pat_nbpixX - 1

                ' Each pixel takes the color of the custom sector with the highest positive
                ' intensity, with ties going to the lower index. MixColor_Sect is not cleared, so
                ' pixels with no positive intensity keep their mixing-map color.
                For j = 0 To pat_nbpixY - 1
                    Dim max_int As Single = 0
                    For k = 0 To Nb_Secteur_C - 1

                        If Intens_Integree_Secteur_custom(i, j, k) > max_int Then
                            max_int = Intens_Integree_Secteur_custom(i, j, k)
                            ImageRMask(i, j) = Color_Tab(k).R
                            ImageGMask(i, j) = Color_Tab(k).G
                            ImageBMask(i, j) = Color_Tab(k).B
                            MixColor_Sect(i, j) = Color.FromArgb(255, ImageRMask(i, j), ImageGMask(i, j), ImageBMask(i, j))

                        End If


                    Next


                Next
            Next

            Select Case TORVATRO_TYPE
                Case "EBSD"
                    titre_study2 = DirName_TORVATRO & "\SECT_MAX_C" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                    ' The previous custom maximum map is removed while map_SECT_MAX_C still refers
                    ' to it.
                    listmap.Remove(map_SECT_MAX_C)


                    map_SECT_MAX_C = New MAP
                    map_SECT_MAX_C.faitunemapcolor(MixColor_Sect, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MAX_C)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_SECT_MAX_C)

                    map_SECT_MAX_C.titre = "Custom Sector Intergration Maximum Map"
                    listmap.Add(map_SECT_MAX_C)
                    EBSD_Interface.redraw(map_SECT_MAX_C)
                Case "PATX"
                    titre_study2 = DirName_TORVATRO & "\SECT_MAX_C" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The PATX branch has the same steps on listmap_patx.
                    listmap_patx.Remove(map_SECT_MAX_C)

                    map_SECT_MAX_C = New MAP
                    map_SECT_MAX_C.faitunemapcolor(MixColor_Sect, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_MAX_C)
                    listmap_patx.Remove(map_SECT_MAX_C)
                    map_SECT_MAX_C.titre = "Custom Sector Intergration Maximum Map"
                    listmap_patx.Add(map_SECT_MAX_C)
                    EBSD_Interface.redraw(map_SECT_MAX_C)
            End Select


        End If
        'CDF Mask
        If Chk_Mask_CDF.Checked Then

            ' Conical dark field colors are sampled from the user's colorbar rather than a fixed
            ' palette, so the sector count is not limited to 12.
            Dim Color_Tab_Temp As Color()
            Dim Color_Int As Single()
            Dim Color_Tab() As Color

            ' Get_Colorbars_Structure is called twice with identical arguments. The first call
            ' supplies the color stops (couleurs) and the second the matching intervals.
            Color_Tab_Temp = Get_Colorbars_Structure(300, 100, colorbar_patternanal.name, colorbar_patternanal.Reverse, colorbar_patternanal.custom_color1, colorbar_patternanal.custom_color2, colorbar_patternanal.mono_color, colorbar_patternanal.progression_type).couleurs
            Color_Int = Get_Colorbars_Structure(300, 100, colorbar_patternanal.name, colorbar_patternanal.Reverse, colorbar_patternanal.custom_color1, colorbar_patternanal.custom_color2, colorbar_patternanal.mono_color, colorbar_patternanal.progression_type).intervals

            ' Convert.ToInt32 rounds 360/step to the nearest integer, with ties to even. A step of
            ' 30 gives 12 sectors, and a step of 7 gives 51.43, rounded to 51. Intens_Integree_CDF
            ' must hold at least this many layers.
            Dim number_sector = Convert.ToInt32(360 / NUD_CDF_Step.Value)

            Dim Col_Max_CDF(pat_nbpixX - 1, pat_nbpixY - 1) As Color
            ' Color_Tab is sized to the sector count, so every k below has a color.
            ReDim Color_Tab(0 To number_sector - 1)


            For i = 0 To number_sector - 1
                ' Sector i is placed within the range 0 to number_sector − 1, spreading the
                ' sectors across the whole colorbar from one end to the other.
                Color_Tab(i) = Map_colorbar(0, number_sector - 1, i, Color_Tab_Temp, Color_Int, colorbar_patternanal.progression_type)
            Next

            Dim ImageRMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageGMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim ImageBMask(pat_nbpixX - 1, pat_nbpixY - 1) As Single
            Dim titre_study2 As String

            ' Only a maximum map is produced for this option. There are no per-sector maps and no
            ' statistics.
            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1
                    ' max_int starts at 0 and the test is strict, so only positive intensities win
                    ' and ties go to the lower sector. Pixels with no positive value keep the
                    ' all-zero default in Col_Max_CDF.
                    Dim max_int As Single = 0
                    For k = 0 To number_sector - 1

                        If Intens_Integree_CDF(i, j, k) > max_int Then
                            max_int = Intens_Integree_CDF(i, j, k)
                            ImageRMask(i, j) = Color_Tab(k).R
                            ImageGMask(i, j) = Color_Tab(k).G
                            ImageBMask(i, j) = Color_Tab(k).B
                            Col_Max_CDF(i, j) = Color.FromArgb(255, ImageRMask(i, j), ImageGMask(i, j), ImageBMask(i, j))

                        End If


                    Next


                Next
            Next


            Select Case TORVATRO_TYPE
                Case "EBSD"
                    ' Fixed name, so each run overwrites the previous conical map PNG of the same
                    ' base name.
                    titre_study2 = DirName_TORVATRO & "\CONICAL_MAX" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

                    ' The previous conical map is removed while map_SECT_CDF still refers to it.
                    listmap.Remove(map_SECT_CDF)


                    map_SECT_CDF = New MAP
                    map_SECT_CDF.faitunemapcolor(Col_Max_CDF, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_CDF)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_SECT_CDF)

                    map_SECT_CDF.titre = "Conical Dark Field Maximum Map"
                    listmap.Add(map_SECT_CDF)
                    EBSD_Interface.redraw(map_SECT_CDF)
                Case "PATX"
                    titre_study2 = DirName_TORVATRO & "\CONICAL_MAX" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
                    ' The PATX branch has the same steps on listmap_patx.
                    listmap_patx.Remove(map_SECT_CDF)


                    map_SECT_CDF = New MAP
                    map_SECT_CDF.faitunemapcolor(Col_Max_CDF, pat_ifois, titre_study2, 0, Color.FromArgb(255, 0, 0, 0), 1, 0, 0)
                    affectemap(map_SECT_CDF)
                    listmap_patx.Remove(map_SECT_CDF)

                    map_SECT_CDF.titre = "Conical Dark Field Maximum Map"
                    listmap_patx.Add(map_SECT_CDF)
                    EBSD_Interface.redraw(map_SECT_CDF)
            End Select
        End If


        'Ray Integration Mask
        If CB_mask_ray.Checked Then
            Dim titre_band As String
            ' Path of the band map, built before the loops because both branches use it.
            titre_band = DirName_TORVATRO & "\BAND______" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
            ' Cleared so values from earlier blocks are not carried into the band map.
            ReDim ImageBase(pat_nbpixX - 1, pat_nbpixY - 1)
            Mean_intens = 0
            s_intens = 0

            For i = 0 To pat_nbpixX - 1

                For j = 0 To pat_nbpixY - 1


                    ' Each band value is averaged over nbmask, as in the circular block.
                    ImageBase(i, j) = intens_integre_RAY(i, j) / nbmask

                    Mean_intens = Mean_intens + ImageBase(i, j)
                    s_intens = s_intens + ImageBase(i, j) * ImageBase(i, j)

                Next
            Next

            Mean_intens = (Mean_intens) / (nbmask)
            ' Same sample standard deviation formula, with nbmask as N.
            Dim sig_intens As Single = Sqrt((s_intens - nbmask * Mean_intens * Mean_intens) / (nbmask - 1))

            Select Case TORVATRO_TYPE
                Case "EBSD"

                    ' The previous band map is removed while map_RAY still refers to it.
                    listmap.Remove(map_RAY)

                    map_RAY = New MAP
                    map_RAY.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_band, True)
                    affectemap(map_RAY)
                    ' A second Remove before Add keeps the map listed once.
                    listmap.Remove(map_RAY)


                    map_RAY.titre = "Band Integration"
                    listmap.Add(map_RAY)
                    EBSD_Interface.redraw(map_RAY)
                Case "PATX"

                    ' The PATX branch removes the old band map from listmap_patx first.
                    listmap_patx.Remove(map_RAY)

                    map_RAY = New MAP
                    map_RAY.faitunemap_anal(ImageBase, "Jetnonindex", Color.White, Mean_intens - key_r * sig_intens, Mean_intens + key_r * sig_intens, pat_ifois, titre_band, True)
                    affectemap(map_RAY)

                    ' A second Remove before Add keeps the map listed once.
                    listmap_patx.Remove(map_RAY)
                    map_RAY.titre = "Band Integration"
                    listmap_patx.Add(map_RAY)
                    EBSD_Interface.redraw(map_RAY)
            End Select
        End If

        ' The list view is rebuilt once, after every ticked option has changed listmap or
        ' listmap_patx. It runs even when no option is ticked.
        EBSD_Interface.CreateMyListView()
    End Sub


End Class

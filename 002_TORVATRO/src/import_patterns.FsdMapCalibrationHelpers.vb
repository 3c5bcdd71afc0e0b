' Collects helpers for the pattern import form: it builds a virtual forward-scatter image from
' patterns, composes and splits pattern file paths, checks disk space, reads a small binary
' header, writes calibration values, pulls values out of tagged calibration text, and moves or
' closes the borderless window. For the image, FSD_integre_kiku_sng1D fills the three channels of
' one cell of a shared Single(,,) array from one pattern. make_FSD_map then normalises that array
' in place through FSD_normalize_and_cmp_color_values, turns it into colours and swaps a new
' map_FSD into listmap. The path helpers work as a pair: generate_prefix_of_the_pattern_fullpath
' strips the numeric suffix from one known file name, and generate_pattern_fullpath rebuilds any
' point's name from that prefix.
Imports System.Runtime.InteropServices

Partial Public Class import_patterns
    Inherits Form

#Region "general"

#End Region

#Region "FSD"
    ''' <summary>
    ''' Reads the pattern as a row-major 1D image (index y*kiku_W + x) and averages three equal
    ''' blocks side by side across its bottom third, storing them as channels 0, 1 and 2 of cell
    ''' (map_posX, map_posY). For a 60x60 pattern, delx = dely = 20, the rows run from 59 down to
    ''' 40, the columns are 0-19, 20-39 and 40-59, and each mean covers 400 pixels.
    ''' </summary>
    Private Sub FSD_integre_kiku_sng1D(kiku_sng1D() As Single, kiku_W As Integer, kiku_H As Integer, ByRef fsd_intens_rgb As Single(,,), map_posX As Integer, map_posY As Integer)
        'apply a SPARK FSD map (returning rgb float values)
        Dim delx As Integer = Int(kiku_W / 3.0)
        ' Int floors the quotient, so when a width or height is not a multiple of 3 the leftover
        ' right-hand columns and upper rows are never sampled. Below 3 pixels, a loop is empty and
        ' the average becomes 0/0 in floating point.
        Dim dely As Integer = Int(kiku_H / 3.0)
        Dim compteur As Integer
        Dim somme As Double
        For x1 As Integer = 1 To 3
            somme = 0
            compteur = 0
            ' The loop runs from the last row down to row kiku_H - dely, which is exactly dely
            ' rows.
            For y1 As Integer = kiku_H - 1 To kiku_H - (dely - 1) - 1 Step -1
                For x2 As Integer = (x1 - 1) * delx To (x1 * delx) - 1
                    compteur += 1
                    somme += kiku_sng1D(y1 * kiku_W + x2)
                Next
            Next
            fsd_intens_rgb(map_posX, map_posY, x1 - 1) = CSng(somme) / compteur
        Next
    End Sub

    ''' <summary>
    ''' Normalises all three channels in place, in three passes over the cells whose coormap entry
    ''' is positive. The first pass takes sums and sums of squares, the second converts each value
    ''' to a z-score clipped to ±norm_thr and tracks the minimum and maximum, and the third maps
    ''' that min..max range onto 0..color_depth. Cells with coormap &lt;= 0 keep their raw values.
    ''' </summary>
    Private Sub FSD_normalize_and_cmp_color_values(ByRef FSD_rgb As Single(,,), W As Integer, H As Integer, coormap() As Integer, Optional norm_thr As Single = 2.0, Optional color_depth As Integer = 255)
        Dim cmp_colors(W - 1, H - 1) As Color

        ' The divisor is 1 / (largest coormap value), not a count of the included cells. The means
        ' and spreads are per cell only when that largest value equals the number of positive
        ' entries in coormap.
        Dim map_max As Single = Max_from_Int1D(coormap)
        Dim pt_inv As Single = 1.0 / map_max
        Dim cmpr As Integer
        Dim x1, x2, x3 As Single
        Dim somme_x1 As Single = 0.0
        Dim somme_x2 As Single = 0.0
        Dim somme_x3 As Single = 0.0
        Dim carre_x1 As Single = 0.0
        Dim carre_x2 As Single = 0.0
        Dim carre_x3 As Single = 0.0

        cmpr = -1
        ' cmpr walks y in the outer loop and x in the inner loop, so coormap must be laid out as
        ' coormap(y*W + x), with at least W*H entries.
        For y1 As Integer = 0 To H - 1
            For ix As Integer = 0 To W - 1
                cmpr += 1
                If coormap(cmpr) > 0 Then
                    x1 = FSD_rgb(ix, y1, 0)
                    x2 = FSD_rgb(ix, y1, 1)
                    x3 = FSD_rgb(ix, y1, 2)

                    somme_x1 += x1
                    somme_x2 += x2
                    somme_x3 += x3

                    carre_x1 += x1 ^ 2
                    carre_x2 += x2 ^ 2
                    carre_x3 += x3 ^ 2
                End If
            Next
        Next
        Dim avrg_x1 As Single = somme_x1 * pt_inv
        Dim avrg_x2 As Single = somme_x2 * pt_inv
        Dim avrg_x3 As Single = somme_x3 * pt_inv
        ' Spread is computed as sqrt(mean of squares − square of mean), in single precision.
        Dim sgm_x1 As Single = Math.Sqrt(pt_inv * carre_x1 - avrg_x1 ^ 2)
        Dim sgm_x2 As Single = Math.Sqrt(pt_inv * carre_x2 - avrg_x2 ^ 2)
        Dim sgm_x3 As Single = Math.Sqrt(pt_inv * carre_x3 - avrg_x3 ^ 2)

        Dim inv_sgm_x1 As Single = 0.0
        ' A channel with zero spread keeps an inverse of 0, so every one of its z-scores becomes 0
        ' rather than a division by zero.
        If sgm_x1 <> 0.0 Then
            inv_sgm_x1 = 1.0 / sgm_x1
        End If
        Dim inv_sgm_x2 As Single = 0.0
        If sgm_x2 <> 0.0 Then
            inv_sgm_x2 = 1.0 / sgm_x2
        End If
        Dim inv_sgm_x3 As Single = 0.0
        If sgm_x3 <> 0.0 Then
            inv_sgm_x3 = 1.0 / sgm_x3
        End If

        Dim xmin_x1 As Single = Single.MaxValue
        Dim xmax_x1 As Single = Single.MinValue
        Dim xmin_x2 As Single = Single.MaxValue
        Dim xmax_x2 As Single = Single.MinValue
        Dim xmin_x3 As Single = Single.MaxValue
        Dim xmax_x3 As Single = Single.MinValue

        cmpr = -1
        For y1 As Integer = 0 To H - 1
            For ix As Integer = 0 To W - 1
                cmpr += 1
                If coormap(cmpr) > 0 Then
                    x1 = (FSD_rgb(ix, y1, 0) - avrg_x1) * inv_sgm_x1
                    x2 = (FSD_rgb(ix, y1, 1) - avrg_x2) * inv_sgm_x2
                    x3 = (FSD_rgb(ix, y1, 2) - avrg_x3) * inv_sgm_x3

                    ' Clipping to ±norm_thr keeps a few extreme cells from squeezing the colour
                    ' range of all the others.
                    x1 = Math.Max(-norm_thr, Math.Min(x1, norm_thr))
                    x2 = Math.Max(-norm_thr, Math.Min(x2, norm_thr))
                    x3 = Math.Max(-norm_thr, Math.Min(x3, norm_thr))

                    If x1 < xmin_x1 Then
                        xmin_x1 = x1
                    End If
                    If x2 < xmin_x2 Then
                        xmin_x2 = x2
                    End If
                    If x3 < xmin_x3 Then
                        xmin_x3 = x3
                    End If

                    If x1 > xmax_x1 Then
                        xmax_x1 = x1
                    End If
                    If x2 > xmax_x2 Then
                        xmax_x2 = x2
                    End If
                    If x3 > xmax_x3 Then
                        xmax_x3 = x3
                    End If

                    FSD_rgb(ix, y1, 0) = x1
                    FSD_rgb(ix, y1, 1) = x2
                    FSD_rgb(ix, y1, 2) = x3
                End If
            Next
        Next

        Dim inv_range_x1 As Single = xmax_x1 - xmin_x1
        ' If every included cell ended with the same value, the range stays 0 and that channel
        ' rescales to 0. Otherwise it holds the scale factor: with clipped values spanning -2..2
        ' and color_depth 255, it is 255/4 = 63.75, so -2 maps to 0, 0 to 127.5 and 2 to 255.
        If inv_range_x1 <> 0.0 Then
            inv_range_x1 = color_depth / inv_range_x1
        End If
        Dim inv_range_x2 As Single = xmax_x2 - xmin_x2
        If inv_range_x2 <> 0.0 Then
            inv_range_x2 = color_depth / inv_range_x2
        End If
        Dim inv_range_x3 As Single = xmax_x3 - xmin_x3
        If inv_range_x3 <> 0.0 Then
            inv_range_x3 = color_depth / inv_range_x3
        End If

        cmpr = -1
        For y1 As Integer = 0 To H - 1
            For ix As Integer = 0 To W - 1
                cmpr += 1
                If coormap(cmpr) > 0 Then
                    FSD_rgb(ix, y1, 0) = (FSD_rgb(ix, y1, 0) - xmin_x1) * inv_range_x1
                    FSD_rgb(ix, y1, 1) = (FSD_rgb(ix, y1, 1) - xmin_x2) * inv_range_x2
                    FSD_rgb(ix, y1, 2) = (FSD_rgb(ix, y1, 2) - xmin_x3) * inv_range_x3
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the displayed image from the filled intensity array, using a clip at 2 standard
    ''' deviations and 8-bit channels, then replaces the form's FSD map and refreshes the map list
    ''' view.
    ''' </summary>
    Private Sub make_FSD_map(ByRef fsd_intens_rgb As Single(,,), map_nx As Integer, map_ny As Integer, coormap() As Integer)
        Dim norm_thr As Single = 2
        Dim color_depth As Integer = 255
        FSD_normalize_and_cmp_color_values(fsd_intens_rgb, map_nx, map_ny, coormap, norm_thr, color_depth)

        Dim cmp_colors(map_nx - 1, map_ny - 1) As Color
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        For x1 As Integer = 0 To map_nx - 1
            For y1 As Integer = 0 To map_ny - 1
                ' Int truncates, so 127.5 becomes 127. Color.FromArgb throws for any component
                ' outside 0..255, so every cell, including those the normaliser skipped, must
                ' already hold values in that range.
                r = Int(fsd_intens_rgb(x1, y1, 0))
                g = Int(fsd_intens_rgb(x1, y1, 1))
                b = Int(fsd_intens_rgb(x1, y1, 2))
                cmp_colors(x1, y1) = Color.FromArgb(255, r, g, b)
            Next
        Next
        ' Int(a/n + 1) equals floor(a/n) + 1, the smallest whole factor with m*map_nx above the
        ' minimum set in NUD_min_reso_map. With a minimum of 500 and map_nx = 120, m is Int(5.17)
        ' = 5, which gives 600.
        Dim m As Integer = Int(CSng(EBSD_Interface.NUD_min_reso_map.Value) / map_nx + 1)
        ' Only the first 8 characters of FileSansExt are used, or the whole name if it is shorter.
        Dim titre_map As String = DirName_TORVATRO & "\VirtualFSD" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        ' The old map must be removed while map_FSD still refers to it, since the next line
        ' replaces that reference. Otherwise listmap would keep a stale FSD map next to the new
        ' one.
        listmap.Remove(map_FSD)
        map_FSD = New MAP
        map_FSD.faitunemapcolor(cmp_colors, m, titre_map, False, Color.FromArgb(255, 0, 0, 0), True, 0, 0)
        affectemap(map_FSD)
        map_FSD.titre = "Virtual Forward Scatter Detector image"

        listmap.Add(map_FSD)
        EBSD_Interface.CreateMyListView()
    End Sub

#End Region

#Region "path_calibration"
    ''' <summary>
    ''' Builds the file name for pattern (i, j) as path_prefixe + suffix + "." + extension. "X_Y"
    ''' and "Y_X" join the two indices with an underscore. "N_X" numbers the points row by row (i +
    ''' j*Map_NbPixX). "N_Y" numbers them column by column (j + i*Map_NbPixY). An unrecognised
    ''' format gives an empty suffix.
    ''' </summary>
    Private Function generate_pattern_fullpath(i As Integer, j As Integer, filename_fmt As String, extension_sans_pt As String, path_prefixe As String, Optional nbpix As Integer = 0, Optional addzero As Boolean = True) As String
        'extensions_sans_pt = "bmp", "jpg", "png"
        Dim suffixe As String = ""
        Select Case filename_fmt
            Case "Y_X"
                suffixe = j.ToString & "_" & i.ToString
            Case "N_X"
                ' The number is zero-padded to the digit count of nbpix. With nbpix = 10000,
                ' Map_NbPixX = 100, i = 3 and j = 2, idx is 203 and the suffix is "00203". With
                ' the default nbpix of 0 the width is 1, so no padding is added, and an index
                ' longer than the width is kept whole because the loop does not run.
                Dim nb0 As Integer = nbpix.ToString.Length
                Dim idx As Integer = i + j * Map_NbPixX
                suffixe = idx.ToString
                Dim nb1 As Integer = nb0 - suffixe.Length
                Dim add As String
                add = ""
                If addzero = True Then
                    For cpt As Integer = 0 To nb1 - 1
                        add = add & "0"
                    Next
                End If
                suffixe = add & suffixe
            Case "N_Y"
                Dim nb0 As Integer = nbpix.ToString.Length
                Dim idx As Integer = j + i * Map_NbPixY
                suffixe = idx.ToString
                Dim nb1 As Integer = nb0 - suffixe.Length
                Dim add As String
                add = ""
                If addzero = True Then
                    For cpt As Integer = 0 To nb1 - 1
                        add = add & "0"
                    Next
                End If
                suffixe = add & suffixe
            Case "X_Y"
                suffixe = i.ToString & "_" & j.ToString
        End Select
        Return path_prefixe & suffixe & "." & extension_sans_pt
    End Function
    ''' <summary>
    ''' Works backwards over the trailing digits of the name so the result can be passed as
    ''' path_prefixe to generate_pattern_fullpath. For "N_X" and "N_Y" it strips one group of digits
    ''' ("...img00203" gives "...img"). For "X_Y" and "Y_X" it also skips the separator and a second
    ''' group ("...scan_12_34" gives "...scan_").
    ''' </summary>
    Private Function generate_prefix_of_the_pattern_fullpath(selected_pattern_fullpath As String, type_suffix As String) As String
        Dim prefixe As String = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(selected_pattern_fullpath, ".", "AVANT_CHR", "SANS_CHR", "DEPUIS_FIN")
        Dim stop_loop As Boolean = False
        Dim cpt As Integer
        cpt = prefixe.Length
        ' cpt stops on the first non-digit from the end. A name made only of digits drives cpt to
        ' -1, and indexing prefixe(-1) throws.
        Do Until stop_loop
            cpt -= 1
            If IsNumeric(prefixe(cpt)) = False Then
                stop_loop = True
            End If

        Loop
        If type_suffix = "X_Y" Or type_suffix = "Y_X" Then
            stop_loop = False
            ' cpt already points at the separator, so decrementing before testing steps past it
            ' into the first number.
            Do Until stop_loop
                cpt -= 1
                If IsNumeric(prefixe(cpt)) = False Then
                    stop_loop = True
                End If

            Loop
        End If
        ' cpt + 1 keeps the character that stopped the scan, such as the underscore or letter
        ' before the number.
        prefixe = prefixe.Substring(0, cpt + 1)
        Return prefixe
    End Function
#End Region

#Region "read_entete_kikounet"
    ''' <summary>
    ''' Returns True in every case. When the estimated output size of nbpix*(7 + 2*nbpix)*1.25 bytes
    ''' exceeds the free space, it only shows a message. For nbpix = 1000 the estimate is 2,508,750
    ''' bytes.
    ''' </summary>
    Private Function check_space_on_harddisk() As Boolean
        Dim available_space As String
        ' A path on no listed drive (a share without a drive letter) is not checked.
        Dim drive As IO.DriveInfo = Directory___Drive_of(TORVATRO_File_Info.fullpath)
        ' A path whose drive cannot be found is treated as having enough room.
        If drive Is Nothing Then Return True
        available_space = drive.AvailableFreeSpace.ToString
        Dim type_kikou As Integer = 2
        If lo_EBSD.nbpix * (7 + lo_EBSD.nbpix * type_kikou) * 1.25 > CDbl(available_space) Then
            MsgBox___Fail_OK("There is not enough place on your hard disk to save the *.kiku.torvatro file.")
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns free space in GiB (bytes / 2^30). It returns Decimal.MaxValue when no drive is
    ''' found, so any size comparison passes.
    ''' </summary>
    Private Function free_space_on_harddisk() As Decimal
        Dim drive As IO.DriveInfo = Directory___Drive_of(TORVATRO_File_Info.fullpath)
        If drive Is Nothing Then Return Decimal.MaxValue
        Dim dec_bin As Decimal = drive.AvailableFreeSpace
        Dim dec_gb As Double = dec_bin / (1024 * 1024 * 1024)
        Return dec_gb
    End Function
    ''' <summary>
    ''' Reads the first four 32-bit integers of the file. The first value is read into U1 and then
    ''' overwritten by the second, so the header keeps values 2, 3 and 4 (byte offsets 4, 8 and 12)
    ''' as width, height and premier_machin.
    ''' </summary>
    Private Function read_entete_UPx(lefichier As String) As Declaration_indexation.entete_UPx
        Dim Entetes As New Declaration_indexation.entete_UPx
        Dim fichiertest As Integer = FreeFile()
        FileOpen(fichiertest, lefichier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        Dim U1 As Integer
        FileGet(fichiertest, U1)  'version
        FileGet(fichiertest, U1)  'nbpixX
        Dim U2 As Integer
        FileGet(fichiertest, U2)  'nbpixY
        Dim U3 As Integer
        FileGet(fichiertest, U3)
        Entetes.nbpixX_kiku = U1
        Entetes.nbpixY_kiku = U2
        Entetes.premier_machin = U3
        FileClose(fichiertest)
        Return Entetes
    End Function
#End Region

#Region "write calibration"
    ''' <summary>
    ''' Fills the derived fields of the calibration and writes it to CALI_fullpath. Each
    ''' pattern-centre and distance average is multiplied by (Map_NbPixX*Map_NbPixY)/nb_of_patterns.
    ''' On a 100x100 grid with 2500 patterns the factor is 4, which turns an average over all 10000
    ''' cells into one over the 2500 that hold values when the rest are zero. With nb_of_patterns =
    ''' 0 the factor stays 1.
    ''' </summary>
    Private Sub Calibration___Write_File(la_calibration As Indexation_Module.structure_calibration, Optional ByVal nb_of_patterns As Integer = 0)


        Dim pt_to_sqr_ratio As Single = 1.0
        If nb_of_patterns > 0 Then
            pt_to_sqr_ratio = (Map_NbPixX * Map_NbPixY) / nb_of_patterns
        End If
        la_calibration.PCX_avrg = Stat___Avrg_sng2D(la_calibration.PCX_pix) * pt_to_sqr_ratio
        la_calibration.PCY_avrg = Stat___Avrg_sng2D(la_calibration.PCY_pix) * pt_to_sqr_ratio
        la_calibration.DD_avrg = Stat___Avrg_sng2D(la_calibration.DD_pix) * pt_to_sqr_ratio
        la_calibration.CurrentVersion = CInt(CurrentVersion)
        la_calibration.lecodefichier = lo_EBSD.lecodefichier

        la_calibration.Map_NbPixX = Map_NbPixX
        la_calibration.Map_NbPixY = Map_NbPixY

        write_calibration(CALI_fullpath, la_calibration)
    End Sub

#End Region

#Region "Read_XTEKTM_v1"

    ''' <summary>
    ''' With explicit offsets and no padding, each field sits at a fixed byte position of a packed
    ''' binary record, so doubles may fall on offsets that are not multiples of 8, such as HV at 12.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit, Pack:=1, Size:=116)>
    Public Class MapInfo
        <FieldOffset(0)> Public Magnification As Double '// nominal magnification, so does not take into account
        '// The aspect ratio difference between the map and the EBSP ! //
        <FieldOffset(8)> Public Device As Integer

        ' probe properties
        <FieldOffset(12)> Public HV As Double
        <FieldOffset(20)> Public WD As Double

        ' tilt correction
        ' tilt correction make scan area to circle / ellipse
        <FieldOffset(28)> Public TiltAngle As Double ' 'tilt correction angle (angle of map towards beam)
        <FieldOffset(36)> Public TiltAxis As Integer ' '0 = horizontal / 1 = vertical
        <FieldOffset(40)> Public detectortilt As Double ' 'tilt of the sensor surface towards the beam

        ' coverage (angle over which diffracted info is gathered)
        <FieldOffset(48)> Public Coverage As Integer ' 'Coverage of the diffracted information as well as the geometry of the target

        ' stage position at the moment that the map was created
        <FieldOffset(52)> Public StageX As Double
        <FieldOffset(60)> Public StageY As Double
        <FieldOffset(68)> Public StageZ As Double
        <FieldOffset(76)> Public StageRotation As Double
        <FieldOffset(84)> Public StageTilt As Double
        ' map properties
        <FieldOffset(92)> Public MapWidth As Integer
        '// in scanunits
        <FieldOffset(96)> Public MapHeight As Integer
        '// in scanunits
        <FieldOffset(100)> Public StepSizeX As Double
        <FieldOffset(108)> Public StepSizeY As Double
        ' EBSP properties
        <FieldOffset(116)> Public EBSPWidth As Integer
        <FieldOffset(120)> Public EBSPHeight As Integer

    End Class

#End Region

#Region "calibration oxford"
    ''' <summary>
    ''' Holds the values pulled from tagged calibration text. The unit in each name (pu, kv, mm,
    ''' deg, um) matches the suffix of the tag it comes from. tilt_axis keeps its text rather than a
    ''' number.
    ''' </summary>
    Public Structure calibration_oxford
        Public PC_X_pu As Single
        Public PC_Y_pu As Single
        Public PC_DD_pu As Single
        Public WD_mm As Single
        Public PC_HT_kv As Single
        Public tilt_deg As Single
        Public tilt_axis As String
        Public detector_Euler_1_deg As Single
        Public detector_Euler_2_deg As Single
        Public detector_Euler_3_deg As Single
        Public lens_distor As Single
        Public lens_field_of_view_mm As Single
        Public detector_insertion_distance_mm As Single
        Public beam_position_offset_x_um As Single
        Public beam_position_offset_y_um As Single
    End Structure

    ''' <summary>
    ''' Each tag is read in its own Try, so a missing tag or text that will not convert sets only
    ''' that field to 0 and leaves the others as read. For the String field tilt_axis, the fallback
    ''' becomes the text "0".
    ''' </summary>
    Private Function Calibration_Oxford___Extract_from_Tiff(legrostext As String) As calibration_oxford
        Dim ret As New calibration_oxford

        Try
            ret.PC_X_pu = Calibration_Oxford___DTC(legrostext, "pattern-center-x-pu")
        Catch ex As Exception
            ret.PC_X_pu = 0
        End Try
        Try
            ret.PC_Y_pu = Calibration_Oxford___DTC(legrostext, "pattern-center-y-pu")
        Catch ex As Exception
            ret.PC_Y_pu = 0
        End Try
        Try
            ret.PC_DD_pu = Calibration_Oxford___DTC(legrostext, "detector-distance-pu")
        Catch ex As Exception
            ret.PC_DD_pu = 0
        End Try
        Try
            ret.PC_HT_kv = Calibration_Oxford___DTC(legrostext, "sem-acc-voltage-kv")
        Catch ex As Exception
            ret.PC_HT_kv = 0
        End Try
        Try
            ret.WD_mm = Calibration_Oxford___DTC(legrostext, "sem-working-distance-mm")
        Catch ex As Exception
            ret.WD_mm = 0
        End Try
        Try
            ret.tilt_deg = Calibration_Oxford___DTC(legrostext, "specimen-tilt-deg")
        Catch ex As Exception
            ret.tilt_deg = 0
        End Try
        Try
            ret.tilt_axis = Calibration_Oxford___DTC(legrostext, "specimen-tilt-axis")
        Catch ex As Exception
            ret.tilt_axis = 0
        End Try
        Try
            ret.detector_Euler_1_deg = Calibration_Oxford___DTC(legrostext, "detector-orientation-euler1-deg")
        Catch ex As Exception
            ret.detector_Euler_1_deg = 0
        End Try
        Try
            ret.detector_Euler_2_deg = Calibration_Oxford___DTC(legrostext, "detector-orientation-euler2-deg")
        Catch ex As Exception
            ret.detector_Euler_2_deg = 0
        End Try
        Try
            ret.detector_Euler_3_deg = Calibration_Oxford___DTC(legrostext, "detector-orientation-euler3-deg")
        Catch ex As Exception
            ret.detector_Euler_3_deg = 0
        End Try
        Try
            ret.lens_distor = Calibration_Oxford___DTC(legrostext, "lens-distortion")
        Catch ex As Exception
            ret.lens_distor = 0
        End Try
        Try
            ret.lens_field_of_view_mm = Calibration_Oxford___DTC(legrostext, "lens-field-of-view-mm")
        Catch ex As Exception
            ret.lens_field_of_view_mm = 0
        End Try
        Try
            ret.detector_insertion_distance_mm = Calibration_Oxford___DTC(legrostext, "detector-insertion-distance-mm")
        Catch ex As Exception
            ret.detector_insertion_distance_mm = 0
        End Try
        Try
            ret.beam_position_offset_x_um = Calibration_Oxford___DTC(legrostext, "beam-position-offset-x-um")
        Catch ex As Exception
            ret.beam_position_offset_x_um = 0
        End Try
        Try
            ret.beam_position_offset_y_um = Calibration_Oxford___DTC(legrostext, "beam-position-offset-y-um")
        Catch ex As Exception
            ret.beam_position_offset_y_um = 0
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Returns the text between the first "&lt;balise&gt;" and the next "&lt;/balise&gt;" after it.
    ''' The length adds 2 for "&lt;" and "&gt;". For
    ''' "&lt;lens-distortion&gt;0.1&lt;/lens-distortion&gt;", the tag length is 17, i1 = 0 and i2 =
    ''' 20, so Substring(17, 3) gives "0.1".
    ''' </summary>
    Private Function Calibration_Oxford___DTC(gros_text As String, balise As String) As String
        Dim longueur_balise As Integer = balise.Length + 2
        Dim i1, i2 As Integer
        ' i2 is still 0 here, so the search starts at the beginning of the text. A missing opening
        ' tag leaves i1 at -1, and a missing closing tag makes the length negative. Both make
        ' IndexOf or Substring throw, which the caller catches.
        i1 = gros_text.IndexOf("<" + balise + ">", i2)
        i2 = gros_text.IndexOf("</" + balise + ">", i1)
        Calibration_Oxford___DTC = gros_text.Substring(i1 + longueur_balise, i2 - i1 - longueur_balise)

    End Function
#End Region

#Region "graphic"
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's offset from the form's top-left corner in screen coordinates.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' Subtracting the stored offset keeps the point that was grabbed under the cursor
            ' while the form follows a left-button drag.
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
#End Region

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' Dispose after Close releases the form's resources at once, so the instance cannot be
        ' shown again.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Groups one pattern's size, its pattern-centre values and its raw bytes in a single record.
    ''' </summary>
    Public Structure bcf_pattern

        Public largeur_pat As Integer
        Public hauteur_pat As Integer
        Public nb_octet As Integer

        Public PCX As Single
        Public PCY As Single
        Public PCL As Single

        Public bbytes As Byte()


    End Structure

End Class

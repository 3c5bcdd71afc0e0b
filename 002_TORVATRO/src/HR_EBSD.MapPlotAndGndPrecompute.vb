' Renders a result map as a colour bitmap, rescales stored map values between units in place, and
' precomputes dislocation-density maps from rotation and strain maps. Every routine works on the
' shared map grid of Map_NbpixX by Map_NbpixY pixels and reads Pix_GrainID and Pix_Exclu, so those
' must already match the loaded data. Plotting first fills a BGRA byte buffer from the colour bar,
' then lets a boundary overlay overwrite part of that buffer before it is written back into the
' bitmap. The precompute routines first bring the rotation maps to the "" unit. They then build
' the curvature and curl parts, and only after that the totals that are read from those parts.
Imports System.Runtime.InteropServices
Imports Accord.Math.Optimization.Losses
Imports Accord.MachineLearning
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Statistics.Distributions.Univariate
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports HDF5DotNet
Imports Lumenera
Imports Lumenera.api
Imports Microsoft.Win32
Imports PureHDF
Imports PureHDF.Filters
Imports PureHDF.VOL.Native
Partial Public Class HR_EBSD
    Inherits Form

    ''' <summary>
    ''' Builds lamap.limage at lo_EBSD.ifois times the grid size, one ifois by ifois block per grid
    ''' pixel. It also records the colour of each grid pixel in lescouleurdelamap, then hands the
    ''' map to the interface for redrawing.
    ''' </summary>
    Sub TAB_Res___Plot_a_Map(ByRef lamap As MAP)

        ' Taking the map out here, and again before the final Add, leaves exactly one entry for it
        ' at the end of listmap, even if it was absent or present before.
        listmap.Remove(lamap)

        ' The colour array is kept between calls and is allocated only the first time a map is
        ' plotted.
        If lamap.lescouleurdelamap Is Nothing Then
            ReDim lamap.lescouleurdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
        End If

        ' Flattens the data row by row, so grid pixel (x, y) lands at index y * Map_NbpixX + x.
        ' The pixel index computed in the colouring loop uses the same layout.
        Dim valeurdeladonnee(Map_NbpixX * Map_NbpixY - 1) As Single
        Dim indice As Integer = -1

        For y = 0 To Map_NbpixY - 1
            For j = 0 To Map_NbpixX - 1
                indice = indice + 1
                valeurdeladonnee(indice) = lamap.lesdonneesdelamap(j, y)
            Next
        Next

        Dim nx As Integer = Map_NbpixX
        Dim ny As Integer = Map_NbpixY
        Dim An_Array(nx, ny) As Single

        ' Each grid pixel is drawn as an ifois by ifois block. With a 10 by 8 grid and ifois 3,
        ' the bitmap is 30 by 24.
        Dim rsz_nx As Integer = nx * lo_EBSD.ifois
        Dim rsz_ny As Integer = ny * lo_EBSD.ifois

        Dim indiY, pixY, pixX, pixel As Integer
        Dim imageResizeInit As Bitmap

        Dim rec As Rectangle
        Dim dataBmp As Imaging.BitmapData
        Dim ptr As IntPtr
        Dim Bytes() As Byte
        Dim color_Pixel As Color

        rec = New Rectangle(0, 0, rsz_nx, rsz_ny)
        imageResizeInit = New Bitmap(rsz_nx, rsz_ny, Imaging.PixelFormat.Format32bppArgb)
        dataBmp = imageResizeInit.LockBits(rec, Imaging.ImageLockMode.ReadWrite, imageResizeInit.PixelFormat)
        ptr = dataBmp.Scan0
        ' A 32 bpp row holds exactly 4 * rsz_nx bytes, so the buffer is tightly packed and output
        ' pixel i starts at byte 4 * i. Both this loop and the boundary overlay rely on that.
        ReDim Bytes(dataBmp.Stride * imageResizeInit.Height - 1)

        Marshal.Copy(ptr, Bytes, 0, Bytes.Length)

        ' Colours and interval bounds are taken from the same colour-bar settings. For any other
        ' colorbartype, the scale already stored on the map is reused.
        Select Case lamap.colorbartype
            Case "pos"
                lamap.scale_couleurs = Get_Colorbars_Structure(300, 100, TAB_Res_PlotOpt_Colorbar_Pos.name, TAB_Res_PlotOpt_Colorbar_Pos.Reverse, TAB_Res_PlotOpt_Colorbar_Pos.custom_color1, TAB_Res_PlotOpt_Colorbar_Pos.custom_color2, TAB_Res_PlotOpt_Colorbar_Pos.mono_color, TAB_Res_PlotOpt_Colorbar_Pos.progression_type).couleurs
                lamap.scale_intervals = Get_Colorbars_Structure(300, 100, TAB_Res_PlotOpt_Colorbar_Pos.name, TAB_Res_PlotOpt_Colorbar_Pos.Reverse, TAB_Res_PlotOpt_Colorbar_Pos.custom_color1, TAB_Res_PlotOpt_Colorbar_Pos.custom_color2, TAB_Res_PlotOpt_Colorbar_Pos.mono_color, TAB_Res_PlotOpt_Colorbar_Pos.progression_type).intervals

            Case "posneg"
                lamap.scale_couleurs = Get_Colorbars_Structure(300, 100, TAB_Res_PlotOpt_Colorbar_PosNeg.name, TAB_Res_PlotOpt_Colorbar_PosNeg.Reverse, TAB_Res_PlotOpt_Colorbar_PosNeg.custom_color1, TAB_Res_PlotOpt_Colorbar_PosNeg.custom_color2, TAB_Res_PlotOpt_Colorbar_PosNeg.mono_color, TAB_Res_PlotOpt_Colorbar_PosNeg.progression_type).couleurs
                lamap.scale_intervals = Get_Colorbars_Structure(300, 100, TAB_Res_PlotOpt_Colorbar_PosNeg.name, TAB_Res_PlotOpt_Colorbar_PosNeg.Reverse, TAB_Res_PlotOpt_Colorbar_PosNeg.custom_color1, TAB_Res_PlotOpt_Colorbar_PosNeg.custom_color2, TAB_Res_PlotOpt_Colorbar_PosNeg.mono_color, TAB_Res_PlotOpt_Colorbar_PosNeg.progression_type).intervals

        End Select

        ' Starting at -4 and adding 4 before each use makes this offset equal to 4 * i.
        Dim coterecoupe_coef_de4 As Integer = -4
        For i = 0 To rsz_nx * rsz_ny - 1
            ' Maps output pixel i back to its grid pixel. With rsz_nx 30 and ifois 3, i = 65 gives
            ' output row 2 and column 5, so grid pixel (1, 0), flat index 1 and byte offset 260.
            indiY = Int(i / rsz_nx)
            Dim indiX As Integer = Int(i Mod rsz_nx)
            pixY = Int(indiY / lo_EBSD.ifois)
            pixX = Int(indiX / lo_EBSD.ifois)
            pixel = pixY * nx + pixX

            coterecoupe_coef_de4 = coterecoupe_coef_de4 + 4

            ' Excluded pixels get the fixed exclusion colour and skip the colour-bar lookup
            ' against leMin and leMax.
            If Pix_Exclu(pixX, pixY) = True Then
                color_Pixel = TAB_Res_PlotOpt_Exclu_Color
            Else
                color_Pixel = Map_colorbar(lamap.leMin, lamap.leMax, valeurdeladonnee(pixel), lamap.scale_couleurs, lamap.scale_intervals, lamap.legendetype)
            End If

            ' Every output pixel in a block writes the same colour to this grid cell, so it is set
            ' ifois squared times with one value.
            lamap.lescouleurdelamap(pixX, pixY) = color_Pixel

            ' The bytes go in blue, green, red, alpha order, which is the memory layout of
            ' Format32bppArgb. Alpha is forced opaque.
            Bytes(coterecoupe_coef_de4) = color_Pixel.B
            Bytes(coterecoupe_coef_de4 + 1) = color_Pixel.G
            Bytes(coterecoupe_coef_de4 + 2) = color_Pixel.R
            Bytes(coterecoupe_coef_de4 + 3) = 255

        Next

        ' Boundaries are drawn after the colours so that they paint over them. The "all maps"
        ' checkbox takes precedence over the per-plot boundary option.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            plotlesTALLAZA_allmap(Bytes, rsz_nx, rsz_ny, lo_EBSD.ifois)
        Else
            If TAB_Res_PlotOpt_TALLAZA Then
                TAB_Res___Plot_TALLAZA_HREBSD(Bytes, rsz_nx, rsz_ny, lo_EBSD.ifois, TAB_Res_PlotOpt_TALLAZA_Color, TAB_Res_PlotOpt_TALLAZA_Thick)
            End If
        End If

        ' The edited buffer is copied back into the bitmap before unlocking. Without this step the
        ' bitmap keeps the bytes read at lock time.
        Marshal.Copy(Bytes, 0, ptr, Bytes.Length)
        imageResizeInit.UnlockBits(dataBmp)
        dataBmp = Nothing
        Bytes = Nothing
        ptr = Nothing
        lamap.limage = imageResizeInit

        EBSD_Interface.redraw(lamap)

        listmap.Remove(lamap)
        listmap.Add(lamap)

    End Sub

    ''' <summary>
    ''' Paints grain boundaries into the tightly packed BGRA buffer built by the map plot. Wherever
    ''' two neighbouring grid pixels have different Pix_GrainID values, a band of color_TALLAZA is
    ''' drawn along their shared edge.
    ''' </summary>
    Private Sub TAB_Res___Plot_TALLAZA_HREBSD(ByRef Bytes() As Byte, ByVal rsz_nx As Integer, ByVal rsz_ny As Integer, ByVal rsz_factor As Integer, ByVal color_TALLAZA As Color, ByVal thickness_TALLAZA As Integer)
        Dim indice As Integer

        ' tl1 is half the band width in output pixels, and is never below 1. Thickness 1 at factor
        ' 4 gives 2, and thickness 1 at factor 1 gives Int(0.5) = 0, which is raised to 1.
        Dim tl1 As Integer = Int(thickness_TALLAZA * rsz_factor / 2.0)
        tl1 = Math.Max(1, tl1)
        Dim b_TALLAZA As Byte = color_TALLAZA.B
        Dim g_TALLAZA As Byte = color_TALLAZA.G
        Dim r_TALLAZA As Byte = color_TALLAZA.R
        Dim alpha_TALLAZA As Byte = 255

        ' Both loops stop one short of the grid edge so that x1 + 1 and y1 + 1 remain valid
        ' indices into Pix_GrainID.
        For x1 As Integer = 0 To Map_NbpixX - 2
            For y1 As Integer = 0 To Map_NbpixY - 2

                If Pix_GrainID(x1 + 1, y1) <> Pix_GrainID(x1, y1) Then
                    ' The band is centred on the edge shared by source columns x1 and x1+1, at
                    ' output column (x1+1)*rsz_factor, and covers tl1 columns on each side. With
                    ' factor 4 and tl1 2, x1 = 0 paints columns 2 to 5. For the first and last
                    ' column boundaries the band is clipped to the columns of the buffer.
                    For x2 As Integer = Math.Max(0, x1 * rsz_factor + rsz_factor - tl1) To Math.Min(rsz_nx - 1, x1 * rsz_factor + rsz_factor - 1 + tl1)
                        ' The band spans only the rows of source row y1, so each vertical edge
                        ' segment is one block tall.
                        For y2 As Integer = y1 * rsz_factor To y1 * rsz_factor + rsz_factor - 1

                            ' The byte offset assumes a stride of exactly 4 * rsz_nx, which holds
                            ' for the 32 bpp buffer passed in by the plot routine.
                            indice = (x2 + y2 * rsz_nx) * 4
                            Bytes(indice) = b_TALLAZA
                            Bytes(indice + 1) = g_TALLAZA
                            Bytes(indice + 2) = r_TALLAZA
                            Bytes(indice + 3) = alpha_TALLAZA

                        Next
                    Next
                End If

                ' This is the same band for the edge between rows y1 and y1 + 1. It is centred on
                ' output row (y1 + 1) * rsz_factor, clipped to the buffer rows, and spans only the
                ' columns of source column x1.
                If Pix_GrainID(x1, y1 + 1) <> Pix_GrainID(x1, y1) Then
                    For x2 As Integer = x1 * rsz_factor To x1 * rsz_factor + rsz_factor - 1
                        For y2 As Integer = Math.Max(0, y1 * rsz_factor + rsz_factor - tl1) To Math.Min(rsz_ny - 1, y1 * rsz_factor + rsz_factor - 1 + tl1)

                            indice = (x2 + y2 * rsz_nx) * 4
                            Bytes(indice) = b_TALLAZA
                            Bytes(indice + 1) = g_TALLAZA
                            Bytes(indice + 2) = r_TALLAZA
                            Bytes(indice + 3) = alpha_TALLAZA

                        Next
                    Next
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Converts between "" and "°" by scaling every value of the map. Only the target unit is
    ''' tested, so the map is assumed to hold the other unit of the pair.
    ''' </summary>
    Private Sub Mappings___convert_angles(ByRef lamap As MAP, ByVal unite_voulue As String)

        Dim coeff_conv As Single
        Dim unit_old As String = lamap.unite

        ' Returning early on a matching unit makes repeated calls harmless. The precompute
        ' routines depend on this, since they call it every time.
        If unit_old = unite_voulue Then Exit Sub

        ' A target of "" multiplies by pi / 180, so 90 becomes about 1.5708. A target of "°"
        ' multiplies by 180 / pi.
        If unite_voulue = "" Then
            coeff_conv = (Math.PI / 180.0)
        ElseIf unite_voulue = "°" Then
            coeff_conv = (180 / Math.PI)
        End If

        For i = 0 To Map_NbpixX - 1
            For j = 0 To Map_NbpixY - 1
                lamap.lesdonneesdelamap(i, j) = lamap.lesdonneesdelamap(i, j) * coeff_conv
            Next
        Next

        lamap.unite = unite_voulue

    End Sub

    ''' <summary>
    ''' Switches a strain map between "" and "µstrain". The value 0.0012 becomes 1200 one way and
    ''' returns to 0.0012 the other way.
    ''' </summary>
    Private Sub Mappings___convert_strains(ByRef lamap As MAP, ByVal unite_voulue As String)

        Dim coeff_conv As Single
        Dim unit_old As String = lamap.unite

        If unit_old = unite_voulue Then Exit Sub

        ' coeff_conv keeps its default only when the target is neither unit, so only these two
        ' targets are expected.
        If unite_voulue = "µstrain" Then
            coeff_conv = (1.0E+6)
        ElseIf unite_voulue = "" Then
            coeff_conv = (1.0E-6)
        End If

        For i = 0 To Map_NbpixX - 1
            For j = 0 To Map_NbpixY - 1
                lamap.lesdonneesdelamap(i, j) = lamap.lesdonneesdelamap(i, j) * coeff_conv
            Next
        Next

        lamap.unite = unite_voulue

    End Sub

    ''' <summary>
    ''' Switches a stress map between GPa and MPa. In Visual Basic, 1 / 1000 is a floating division,
    ''' so 1.5 MPa-side values become 0.0015 and 2.5 GPa becomes 2500.
    ''' </summary>
    Private Sub Mappings___convert_stresses(ByRef lamap As MAP, ByVal unite_voulue As String)

        Dim coeff_conv As Single
        Dim unit_old As String = lamap.unite

        If unit_old = unite_voulue Then Exit Sub

        If unite_voulue = "MPa" Then
            coeff_conv = 1000.0
        ElseIf unite_voulue = "GPa" Then
            coeff_conv = 1 / 1000
        End If

        For i = 0 To Map_NbpixX - 1
            For j = 0 To Map_NbpixY - 1
                lamap.lesdonneesdelamap(i, j) = lamap.lesdonneesdelamap(i, j) * coeff_conv
            Next
        Next

        lamap.unite = unite_voulue

    End Sub

    ''' <summary>
    ''' Rescales a GND map between the two unit strings TAB_Res_Unit_GND_Str_um and
    ''' TAB_Res_Unit_GND_Str_m2, using the length TAB_Res_Unit_GND_bnorm.
    ''' </summary>
    Private Sub Mappings___convert_GND(ByRef lamap As MAP, ByVal unite_voulue As String)

        Dim coeff_conv As Single
        Dim unit_old As String = lamap.unite

        If unit_old = unite_voulue Then Exit Sub

        ' The factor to the m2 unit is 1e16 / bnorm and its reverse is bnorm * 1e-16. With bnorm
        ' 2.5, the values are multiplied by 4e15 or by 2.5e-16.
        If unite_voulue = TAB_Res_Unit_GND_Str_m2 Then
            coeff_conv = 1.0 / ((TAB_Res_Unit_GND_bnorm * (10 ^ -10)) / (10 ^ 6))
        ElseIf unite_voulue = TAB_Res_Unit_GND_Str_um Then
            coeff_conv = (TAB_Res_Unit_GND_bnorm * (10 ^ -10)) / (10 ^ 6)
        End If

        For i = 0 To Map_NbpixX - 1
            For j = 0 To Map_NbpixY - 1
                lamap.lesdonneesdelamap(i, j) = lamap.lesdonneesdelamap(i, j) * coeff_conv
            Next
        Next

        lamap.unite = unite_voulue

    End Sub

    ''' <summary>
    ''' Computes the curvature-only GND maps for the indexing rotation maps. The three rotation maps
    ''' are first brought to the "" unit, so gradients come from values in that unit and not in
    ''' degrees.
    ''' </summary>
    Private Sub Mappings___precmp_GND_Indexation()

        ' curvatures for the cs1
        Mappings___convert_angles(Map___W32_Index_CS1, "")
        Mappings___convert_angles(Map___W13_Index_CS1, "")
        Mappings___convert_angles(Map___W21_Index_CS1, "")

        ' Only the first array is tested, because all six are always allocated together here.
        If Map__a12_Index__CS1.lesdonneesdelamap Is Nothing Then
            ReDim Map__a12_Index__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a21_Index__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a13_Index__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a23_Index__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a33_Index__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__anorm_Indexing.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)

        End If

        ' The values are recomputed below in the um unit, so the unit is reset even if an earlier
        ' conversion had switched these maps to the m2 unit.
        Map__a12_Index__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a21_Index__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a13_Index__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a23_Index__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a33_Index__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__anorm_Indexing.unite = TAB_Res_Unit_GND_Str_um

        ' No exclusion mask is passed, so only Pix_GrainID_for_Mappings limits which pixels get
        ' values.
        Mappings___cmp_GND_curvatures_only(Map___W32_Index_CS1.lesdonneesdelamap,
                                           Map___W13_Index_CS1.lesdonneesdelamap,
                                           Map___W21_Index_CS1.lesdonneesdelamap,
                                           Map__a12_Index__CS1.lesdonneesdelamap,
                                           Map__a21_Index__CS1.lesdonneesdelamap,
                                           Map__a13_Index__CS1.lesdonneesdelamap,
                                           Map__a23_Index__CS1.lesdonneesdelamap,
                                           Map__a33_Index__CS1.lesdonneesdelamap,
                                           Map__anorm_Indexing.lesdonneesdelamap,
                                           Pix_GrainID_for_Mappings)

    End Sub

    ''' <summary>
    ''' Builds the curvature, strain-curl and total GND maps for the HR-EBSD rotation and strain
    ''' maps in CS1, and also in CSc when the output frame is "CSC". The rotation maps of both
    ''' frames are converted to "" whatever the frame setting.
    ''' </summary>
    Private Sub Mappings___precmp_GND_HREBSD()

        ' curvatures for the cs1
        Mappings___convert_angles(Map___W32_______CS1, "")
        Mappings___convert_angles(Map___W13_______CS1, "")
        Mappings___convert_angles(Map___W21_______CS1, "")

        ' curvatures for the csc
        Mappings___convert_angles(Map___W32_______CSc, "")
        Mappings___convert_angles(Map___W13_______CSc, "")
        Mappings___convert_angles(Map___W21_______CSc, "")

        ' This is a scratch array for the CSc curvature norm, which is filled but not kept in any
        ' map. It is sized even when the CSc branch does not run.
        Dim anorm_CSc(Map_NbpixX - 1, Map_NbpixY - 1) As Single

        ' The arrays are allocated together on first use, and the unit strings below match what
        ' the computation produces.
        If Map__a12_Kappa__CS1.lesdonneesdelamap Is Nothing Then
            ReDim Map__a12_Kappa__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a21_Kappa__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a13_Kappa__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a23_Kappa__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a33_Kappa__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__anorm_Kappa___.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)

        End If

        Map__a12_Kappa__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a21_Kappa__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a13_Kappa__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a23_Kappa__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a33_Kappa__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__anorm_Kappa___.unite = TAB_Res_Unit_GND_Str_um

        Mappings___cmp_GND_curvatures_only(Map___W32_______CS1.lesdonneesdelamap,
                                           Map___W13_______CS1.lesdonneesdelamap,
                                           Map___W21_______CS1.lesdonneesdelamap,
                                           Map__a12_Kappa__CS1.lesdonneesdelamap,
                                           Map__a21_Kappa__CS1.lesdonneesdelamap,
                                           Map__a13_Kappa__CS1.lesdonneesdelamap,
                                           Map__a23_Kappa__CS1.lesdonneesdelamap,
                                           Map__a33_Kappa__CS1.lesdonneesdelamap,
                                           Map__anorm_Kappa___.lesdonneesdelamap,
                                           Pix_GrainID_for_Mappings,
                                           Pix_Exclu)

        ' The CSc outputs are computed only for the "CSC" frame. Otherwise their arrays stay as
        ' they were, possibly unallocated.
        If TAB_Config_Output_Frame = "CSC" Then
            If Map__a12_Kappa__CSc.lesdonneesdelamap Is Nothing Then
                ReDim Map__a12_Kappa__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a21_Kappa__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a13_Kappa__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a23_Kappa__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a33_Kappa__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            End If
            Map__a12_Kappa__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a21_Kappa__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a13_Kappa__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a23_Kappa__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a33_Kappa__CSc.unite = TAB_Res_Unit_GND_Str_um

            Mappings___cmp_GND_curvatures_only(Map___W32_______CSc.lesdonneesdelamap,
                                           Map___W13_______CSc.lesdonneesdelamap,
                                           Map___W21_______CSc.lesdonneesdelamap,
                                           Map__a12_Kappa__CSc.lesdonneesdelamap,
                                           Map__a21_Kappa__CSc.lesdonneesdelamap,
                                           Map__a13_Kappa__CSc.lesdonneesdelamap,
                                           Map__a23_Kappa__CSc.lesdonneesdelamap,
                                           Map__a33_Kappa__CSc.lesdonneesdelamap,
                                           anorm_CSc,
                                           Pix_GrainID_for_Mappings,
                                           Pix_Exclu)
        End If

        ' Curle
        If Map__a13_CurlE__CS1.lesdonneesdelamap Is Nothing Then

            ReDim Map__a13_CurlE__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a23_CurlE__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a33_CurlE__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)

        End If

        Map__a13_CurlE__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a23_CurlE__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a33_CurlE__CS1.unite = TAB_Res_Unit_GND_Str_um

        ' This reads the rotation maps, already in the "" unit, and the six strain maps of the
        ' same frame. It writes the three curl components into the CurlE arrays.
        Mappings___cmp_GND_curlE(Map___W32_______CS1.lesdonneesdelamap,
                                 Map___W13_______CS1.lesdonneesdelamap,
                                 Map___W21_______CS1.lesdonneesdelamap,
                                 Map___E11_______CS1.lesdonneesdelamap,
                                 Map___E12_______CS1.lesdonneesdelamap,
                                 Map___E13_______CS1.lesdonneesdelamap,
                                 Map___E22_______CS1.lesdonneesdelamap,
                                 Map___E23_______CS1.lesdonneesdelamap,
                                 Map___E33_______CS1.lesdonneesdelamap,
                                 Map__a13_CurlE__CS1.lesdonneesdelamap,
                                 Map__a23_CurlE__CS1.lesdonneesdelamap,
                                 Map__a33_CurlE__CS1.lesdonneesdelamap,
                                 Pix_GrainID_for_Mappings,
                                 Pix_Exclu)

        ' This mirrors the CS1 curl for the CSc frame, with the same frame test as the CSc
        ' curvatures just above.
        If TAB_Config_Output_Frame = "CSC" Then
            If Map__a13_CurlE__CSc.lesdonneesdelamap Is Nothing Then
                ReDim Map__a13_CurlE__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a23_CurlE__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a33_CurlE__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            End If
            Map__a13_CurlE__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a23_CurlE__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a33_CurlE__CSc.unite = TAB_Res_Unit_GND_Str_um

            Mappings___cmp_GND_curlE(Map___W32_______CSc.lesdonneesdelamap,
                                 Map___W13_______CSc.lesdonneesdelamap,
                                 Map___W21_______CSc.lesdonneesdelamap,
                                 Map___E11_______CSc.lesdonneesdelamap,
                                 Map___E12_______CSc.lesdonneesdelamap,
                                 Map___E13_______CSc.lesdonneesdelamap,
                                 Map___E22_______CSc.lesdonneesdelamap,
                                 Map___E23_______CSc.lesdonneesdelamap,
                                 Map___E33_______CSc.lesdonneesdelamap,
                                 Map__a13_CurlE__CSc.lesdonneesdelamap,
                                 Map__a23_CurlE__CSc.lesdonneesdelamap,
                                 Map__a33_CurlE__CSc.lesdonneesdelamap,
                                 Pix_GrainID_for_Mappings,
                                 Pix_Exclu)
        End If

        'the total GND
        If Map__a12_Total__CS1.lesdonneesdelamap Is Nothing Then
            ReDim Map__a12_Total__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a21_Total__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a13_Total__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a23_Total__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__a33_Total__CS1.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            ReDim Map__anorm_Total___.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
        End If

        Map__a12_Total__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a21_Total__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a13_Total__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a23_Total__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__a33_Total__CS1.unite = TAB_Res_Unit_GND_Str_um
        Map__anorm_Total___.unite = TAB_Res_Unit_GND_Str_um

        ' This must run after the Kappa and CurlE steps above, because it reads the arrays they
        ' filled. Curl supplies only the 13, 23 and 33 components.
        Mappings___cmp_GND_from_Kappa_and_CurlE(Map__a12_Total__CS1.lesdonneesdelamap,
                                                Map__a21_Total__CS1.lesdonneesdelamap,
                                                Map__a13_Total__CS1.lesdonneesdelamap,
                                                Map__a23_Total__CS1.lesdonneesdelamap,
                                                Map__a33_Total__CS1.lesdonneesdelamap,
                                                Map__a12_Kappa__CS1.lesdonneesdelamap,
                                                Map__a21_Kappa__CS1.lesdonneesdelamap,
                                                Map__a13_Kappa__CS1.lesdonneesdelamap,
                                                Map__a23_Kappa__CS1.lesdonneesdelamap,
                                                Map__a33_Kappa__CS1.lesdonneesdelamap,
                                                Map__a13_CurlE__CS1.lesdonneesdelamap,
                                                Map__a23_CurlE__CS1.lesdonneesdelamap,
                                                Map__a33_CurlE__CS1.lesdonneesdelamap,
                                                Map__anorm_Total___.lesdonneesdelamap)

        ' The CSc total reads the CSc Kappa and CurlE arrays, which are filled only under the same
        ' "CSC" test. Its norm goes into the scratch array again.
        If TAB_Config_Output_Frame = "CSC" Then
            If Map__a12_Total__CSc.lesdonneesdelamap Is Nothing Then
                ReDim Map__a12_Total__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a21_Total__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a13_Total__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a23_Total__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
                ReDim Map__a33_Total__CSc.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
            End If

            Map__a12_Total__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a21_Total__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a13_Total__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a23_Total__CSc.unite = TAB_Res_Unit_GND_Str_um
            Map__a33_Total__CSc.unite = TAB_Res_Unit_GND_Str_um

            ' The anorm_CSc values from the curvature step are passed here as the norm output,
            ' where they are overwritten.
            Mappings___cmp_GND_from_Kappa_and_CurlE(Map__a12_Total__CSc.lesdonneesdelamap,
                                                Map__a21_Total__CSc.lesdonneesdelamap,
                                                Map__a13_Total__CSc.lesdonneesdelamap,
                                                Map__a23_Total__CSc.lesdonneesdelamap,
                                                Map__a33_Total__CSc.lesdonneesdelamap,
                                                Map__a12_Kappa__CSc.lesdonneesdelamap,
                                                Map__a21_Kappa__CSc.lesdonneesdelamap,
                                                Map__a13_Kappa__CSc.lesdonneesdelamap,
                                                Map__a23_Kappa__CSc.lesdonneesdelamap,
                                                Map__a33_Kappa__CSc.lesdonneesdelamap,
                                                Map__a13_CurlE__CSc.lesdonneesdelamap,
                                                Map__a23_CurlE__CSc.lesdonneesdelamap,
                                                Map__a33_CurlE__CSc.lesdonneesdelamap,
                                                anorm_CSc)
        End If

    End Sub

    ''' <summary>
    ''' Fills the five curvature components and their norm for each pixel from forward differences
    ''' of the three rotation maps. The output arrays must already be sized to the grid, since they
    ''' are written in place.
    ''' </summary>
    Private Sub Mappings___cmp_GND_curvatures_only(ByVal W32 As Single(,),
                                                   ByVal W13 As Single(,),
                                                   ByVal W21 As Single(,),
                                                   ByRef GND12_kappa As Single(,),
                                                   ByRef GND21_kappa As Single(,),
                                                   ByRef GND13_kappa As Single(,),
                                                   ByRef GND23_kappa As Single(,),
                                                   ByRef GND33_kappa As Single(,),
                                                   ByRef GNDno_kappa As Single(,),
                                                   ByVal grainID As Integer(,),
                                                   Optional ByVal exclu As Boolean(,) = Nothing)

        ' Without a mask, a new all-False array is used, so no pixel is skipped for exclusion.
        If exclu Is Nothing Then
            ReDim exclu(Map_NbpixX - 1, Map_NbpixY - 1)
        End If

        Dim gx13, gx21, gx12, gy13, gy21, gy23 As Single

        For x1 = 0 To Map_NbpixX - 1
            For y1 = 0 To Map_NbpixY - 1

                ' The gradients are reset for each pixel, so a value from the previous pixel
                ' cannot reach GND33 when a neighbour is missing.
                gx13 = 0
                gx21 = 0
                gx12 = 0
                gy13 = 0
                gy21 = 0
                gy23 = 0

                ' Outputs are zeroed before the skip tests. Excluded pixels, pixels with grain ID
                ' below 1, and components without a same-grain neighbour therefore read 0.
                GND12_kappa(x1, y1) = 0
                GND21_kappa(x1, y1) = 0
                GND13_kappa(x1, y1) = 0
                GND23_kappa(x1, y1) = 0
                GND33_kappa(x1, y1) = 0
                GNDno_kappa(x1, y1) = 0

                If exclu(x1, y1) = True Then Continue For
                If grainID(x1, y1) < 1 Then Continue For

                ' The x gradient uses the right-hand neighbour and is taken only inside the grid
                ' and within one grain. In the last column, and next to a grain boundary, the x
                ' components stay 0.
                If (x1 + 1 <= Map_NbpixX - 1) Then
                    If (grainID(x1, y1) = grainID(x1 + 1, y1)) Then
                        ' For example, W13 going from 0.001 to 0.003 with Map_StepX 0.5 gives gx13
                        ' = 0.004, so GND12 = -0.004.
                        gx21 = (W21(x1 + 1, y1) - W21(x1, y1)) / Map_StepX
                        gx13 = (W13(x1 + 1, y1) - W13(x1, y1)) / Map_StepX
                        gx12 = (W32(x1 + 1, y1) - W32(x1, y1)) / Map_StepX
                        GND12_kappa(x1, y1) = -gx13
                        GND13_kappa(x1, y1) = -gx21
                    End If
                End If


                ' The y gradient uses the neighbour in the next row under the same grid and grain
                ' tests. It is divided by Map_StepX as well, so one step length serves both
                ' directions.
                If y1 + 1 <= Map_NbpixY - 1 Then
                    If grainID(x1, y1) = grainID(x1, y1 + 1) Then
                        gy21 = (W21(x1, y1 + 1) - W21(x1, y1)) / Map_StepX
                        gy13 = (W13(x1, y1 + 1) - W13(x1, y1)) / Map_StepX
                        gy23 = (W32(x1, y1 + 1) - W32(x1, y1)) / Map_StepX
                        GND21_kappa(x1, y1) = -gy23
                        GND23_kappa(x1, y1) = -gy21
                    End If
                End If

                ' GND33 adds the x gradient of W32 and the y gradient of W13. A missing neighbour
                ' adds 0 to this sum rather than skipping the component.
                GND33_kappa(x1, y1) = gx12 + gy13
                ' The norm is the Euclidean length of the five components. For example, GND12 = 3,
                ' GND23 = 4 and the rest 0 gives 5.
                GNDno_kappa(x1, y1) = Math.Sqrt(GND12_kappa(x1, y1) ^ 2 + GND21_kappa(x1, y1) ^ 2 + GND13_kappa(x1, y1) ^ 2 + GND23_kappa(x1, y1) ^ 2 + GND33_kappa(x1, y1) ^ 2)

            Next
        Next

    End Sub

End Class

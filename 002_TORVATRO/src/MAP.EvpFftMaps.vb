' Renders one scalar field, given per map point, as a colour bitmap of the EBSD map, optionally
' smoothing the field first. The values are copied into a 2-D data grid and a working array. That
' array is smoothed for a set number of passes with a weighted 3×3 kernel whose neighbour weights
' can be dropped according to the angle grids tthetaB and tthetaD. Each image pixel is then
' coloured from its map point's value through the chosen colour bar, or given a band-contrast
' grey, the non-indexed colour or a fixed phase colour. Results are left in shared class state:
' the bitmap in limage, per-point colours in lescouleurdelamap, raw values in lesdonneesdelamap,
' and the range and colour-bar settings for the legend.
Imports System.Runtime.InteropServices
Imports Accord.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class MAP


    ''' <summary>
    ''' Plot the map of the EVP FFT associated to the parameter 'array'
    ''' </summary>
    Public Sub plot_les_maps_evpfft(ByVal array() As Single, suffix As String, evol As String, typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, Optional PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        ' The path takes at most the first 8 characters of FileSansExt. It is built here but not
        ' written.
        pathmap = DirName_TORVATRO & "\" & suffix & " " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        ' nommap is the first ten characters after the directory separator, so it starts with
        ' suffix; for example suffix "Eps" and FileSansExt "sample01x" give "Eps sample".
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = typecolorbar
        legendetype = evol
        ' leMin and leMax come from the caller's range and are the bounds later given to
        ' Map_colorbar, while leMinABS and leMaxABS record the actual extremes of the unsmoothed
        ' input.
        leMin = ValMin
        leMax = ValMax
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)

        ' Both grids are reallocated on every call with one entry per map point, not per image
        ' pixel, indexed (column, row).
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' The GND angle limits are converted from degrees to radians so they compare directly with
        ' the tthetaB and tthetaD values in the smoothing filter.
        Dim Maxi_angle_rad As Single = CType(EBSD_Interface.NUD_MaxAngleGND.Value, Double) * Math.PI / 180
        Dim Mini_angle_rad As Single = CType(EBSD_Interface.NUD_MinAngleGND.Value, Double) * Math.PI / 180
        Dim m As Color
        Dim Recompute As Boolean
        Dim ij As Integer
        Dim i, j As Integer
        Dim nijON As Integer
        Dim LignesSelectionnees() As Boolean

        Dim largeur As Integer = lo_EBSD.NbpixX
        Dim hauteur As Integer = lo_EBSD.NbpixY

        Dim Lesvaleurs(largeur, hauteur) As Single
        ' ifois is the number of image pixels per map point along each axis, so every map point
        ' becomes an ifois by ifois block of the bitmap.
        Dim Largeurimage As Integer = largeur * lo_EBSD.ifois
        Dim Hauteurimage As Integer = hauteur * lo_EBSD.ifois
        Dim leRectangle As New Rectangle(0, 0, Largeurimage, Hauteurimage)
        Dim ImageTempo As New Bitmap(Largeurimage, Hauteurimage, Imaging.PixelFormat.Format32bppArgb)
        ' The bitmap is locked and its bytes copied into a managed array, so pixels can be written
        ' by index and copied back in a single call before UnlockBits.
        Dim ImageData As System.Drawing.Imaging.BitmapData = ImageTempo.LockBits(leRectangle, Imaging.ImageLockMode.ReadWrite, ImageTempo.PixelFormat)
        Dim ScanPtr As System.IntPtr = ImageData.Scan0
        Dim ImageIntensities(0 To (ImageData.Stride * ImageTempo.Height) - 1) As Byte
        Dim ii, jj As Integer

        Marshal.Copy(ScanPtr, ImageIntensities, 0, ImageIntensities.Length)
        ' index starts at -4 because each pixel loop adds 4 before writing, so image pixel n uses
        ' bytes 4n to 4n+3.
        Dim index As Integer = -4

        Dim orientN, orientP As Integer
        Dim orientGrid(2, 2) As Single
        Dim largmedian As Integer = 2
        ' largmedian is the number of smoothing passes, not a window width; zero leaves the data
        ' unsmoothed.
        largmedian = EVP_FFT.NUD_Smooth.Value

        Dim i_minus_largmedian, i_plus_largmedian, j_minus_largmedian, j_plus_largmedian, i_minus_largmedian_jplus_largmedian_moins, i_plus_largmedian_jplus_largmedian_moins, i_plus_largmedian_jplus_largmedian, i_minus_largmedian_jplus_largmedian As Integer
        Dim array2(lo_EBSD.nbpix - 1) As Single

        Dim p1, p2, p3, p4, p5, p6, p7, p8, p9, sommepoids As Single
        Dim laprogression As String
        Dim nijA As Integer
        Dim nij As Integer
        Dim ijj, jjj As Integer

        ' Map points are stored row by row with x varying fastest: with NbpixX = 100, nij = 205 is
        ' column 5 of row 2. array2 starts as a copy of the input, so it already holds the final
        ' values when no smoothing runs.
        For nij = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1

            nijON = Int(nij / lo_EBSD.NbpixX)
            nijA = Int(nij Mod (lo_EBSD.NbpixX))
            array2(nij) = 0

            lesdonneesdelamap(nijA, nijON) = array(nij)
            array2(nij) = array(nij)
        Next


        If PGB Then
            ' The progress bar is opened here and advanced per image pixel in the colouring loop.
            debut_PGB("Plotting map " & suffix, i_step, n_step)
        End If

        ' Kernel weights for the 3×3 neighbourhood: p1, p2 and p3 are the row above (nij - NbpixX
        ' - 1, nij - NbpixX, nij - NbpixX + 1), p4 to p6 the same row, and p7 to p9 the row below.
        ' The centre weighs 4, side neighbours 1 and diagonals 0.5, for a full sum of 10.
        p1 = 0.5
        p2 = 1
        p3 = 0.5
        p4 = 1
        p5 = 4
        p6 = 1
        p7 = 0.5
        p8 = 1
        p9 = 0.5

        ' Requiring largmedian to be below both dimensions means smoothing only runs on maps at
        ' least two points wide and tall, so every neighbour read by the border branches exists.
        If largmedian > 0 And largmedian < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            For nijL = 1 To largmedian

                ' The loop walks image pixels, not map points: with NbpixX = 100 and ifois = 3,
                ' image pixel 905 has i = 5 and j = 3, hence map column 1, row 1, and nij = 101.
                For nijImage = 0 To hauteurimage * largeurimage - 1

                    j = Int(nijImage / largeurimage)
                    i = Int(nijImage Mod (largeurimage))

                    ijj = Int(j / (lo_EBSD.ifois))
                    jjj = Int(i / (lo_EBSD.ifois))
                    nij = ijj * (lo_EBSD.NbpixX) + jjj
                    i_minus_largmedian = nij - lo_EBSD.NbpixX
                    i_plus_largmedian = nij + lo_EBSD.NbpixX
                    j_minus_largmedian = nij - 1
                    j_plus_largmedian = nij + 1
                    ' By offset, nij - NbpixX + 1 is the upper-right neighbour (p3), nij - NbpixX
                    ' - 1 the upper-left (p1), nij + NbpixX + 1 the lower-right (p9) and nij +
                    ' NbpixX - 1 the lower-left (p7).
                    i_minus_largmedian_jplus_largmedian_moins = nij - lo_EBSD.NbpixX + 1
                    i_plus_largmedian_jplus_largmedian_moins = nij - lo_EBSD.NbpixX - 1
                    i_plus_largmedian_jplus_largmedian = nij + lo_EBSD.NbpixX + 1
                    i_minus_largmedian_jplus_largmedian = nij + lo_EBSD.NbpixX - 1

                    ' The first pass reads only the unsmoothed input, so a point's result does not
                    ' depend on scan order; it is recomputed for every image pixel of its block
                    ' and gives the same value each time.
                    If nijL = 1 Then


                        ' Corner and edge points use only the neighbours that exist and are never
                        ' angle-filtered: a corner sums 6.5 (4 + 1 + 1 + 0.5) and an edge sums 8.
                        If jjj = 0 And ijj = 0 Then

                            array2(nij) = array(nij) * p5 + array(j_plus_largmedian) * p6 + array(i_plus_largmedian) * p8 + array(i_plus_largmedian_jplus_largmedian) * p9
                            sommepoids = p5 + p6 + p8 + p9
                        ElseIf jjj = lo_EBSD.NbpixX - 1 And ijj = 0 Then

                            array2(nij) = array(j_minus_largmedian) * p4 + array(nij) * p5 + array(i_minus_largmedian_jplus_largmedian) * p7 + array(i_plus_largmedian) * p8
                            sommepoids = p4 + p5 + p7 + p8
                        ElseIf jjj = 0 And ijj = lo_EBSD.NbpixY - 1 Then

                            array2(nij) = array(i_minus_largmedian) * p2 + array(i_minus_largmedian_jplus_largmedian_moins) * p3 + array(nij) * p5 + array(j_plus_largmedian) * p6
                            sommepoids = p2 + p3 + p5 + p6
                        ElseIf jjj = lo_EBSD.NbpixX - 1 And ijj = lo_EBSD.NbpixY - 1 Then

                            array2(nij) = array(i_plus_largmedian_jplus_largmedian_moins) * p1 + array(i_minus_largmedian) * p2 + array(j_minus_largmedian) * p4 + array(nij) * p5
                            sommepoids = p1 + p2 + p4 + p5


                        ElseIf ijj = 0 Then

                            array2(nij) = array(j_minus_largmedian) * p4 + array(nij) * p5 + array(j_plus_largmedian) * p6 + array(i_minus_largmedian_jplus_largmedian) * p7 + array(i_plus_largmedian) * p8 + array(i_plus_largmedian_jplus_largmedian) * p9
                            sommepoids = p4 + p5 + p6 + p7 + p8 + p9
                        ElseIf ijj = lo_EBSD.NbpixY - 1 Then

                            array2(nij) = array(i_plus_largmedian_jplus_largmedian_moins) * p1 + array(i_minus_largmedian) * p2 + array(i_minus_largmedian_jplus_largmedian_moins) * p3 + array(j_minus_largmedian) * p4 + array(nij) * p5 + array(j_plus_largmedian) * p6
                            sommepoids = p1 + p2 + p3 + p4 + p5 + p6

                        ElseIf jjj = lo_EBSD.NbpixX - 1 Then

                            array2(nij) = array(i_plus_largmedian_jplus_largmedian_moins) * p1 + array(i_minus_largmedian) * p2 + array(j_minus_largmedian) * p4 + array(nij) * p5 + array(i_minus_largmedian_jplus_largmedian) * p7 + array(i_plus_largmedian) * p8
                            sommepoids = p1 + p2 + p4 + p5 + p7 + p8

                        ElseIf jjj = 0 Then


                            array2(nij) = array(i_minus_largmedian) * p2 + array(i_minus_largmedian_jplus_largmedian_moins) * p3 + array(nij) * p5 + array(j_plus_largmedian) * p6 + array(i_plus_largmedian) * p8 + array(i_plus_largmedian_jplus_largmedian) * p9
                            sommepoids = p2 + p3 + p5 + p6 + p8 + p9
                        Else

                            ' Only interior points are angle-filtered, and a neighbour is kept
                            ' only while its tested value lies strictly between the two limits. p2
                            ' tests tthetaB of the point above and p8 tthetaB of the centre; p4
                            ' tests tthetaD of the left point and p6 tthetaD of the centre. A
                            ' diagonal weight is dropped only when both of its two tested values
                            ' are out of range.
                            If tthetaB IsNot Nothing Then

                                If (tthetaB(jjj - 1, ijj - 1) <= Mini_angle_rad Or tthetaB(jjj - 1, ijj - 1) >= Maxi_angle_rad) And (tthetaD(jjj - 1, ijj - 1) <= Mini_angle_rad Or tthetaD(jjj - 1, ijj - 1) >= Maxi_angle_rad) Then
                                    p1 = 0
                                End If
                                If tthetaB(jjj, ijj - 1) <= Mini_angle_rad Or tthetaB(jjj, ijj - 1) >= Maxi_angle_rad Then
                                    p2 = 0
                                End If
                                If (tthetaD(jjj, ijj - 1) <= Mini_angle_rad Or tthetaD(jjj, ijj - 1) >= Maxi_angle_rad) And (tthetaB(jjj + 1, ijj - 1) <= Mini_angle_rad Or tthetaB(jjj + 1, ijj - 1) >= Maxi_angle_rad) Then
                                    p3 = 0
                                End If
                                If tthetaD(jjj - 1, ijj) <= Mini_angle_rad Or tthetaD(jjj - 1, ijj) >= Maxi_angle_rad Then
                                    p4 = 0
                                End If
                                If tthetaD(jjj, ijj) <= Mini_angle_rad Or tthetaD(jjj, ijj) >= Maxi_angle_rad Then
                                    p6 = 0
                                End If
                                If (tthetaB(jjj - 1, ijj) <= Mini_angle_rad Or tthetaB(jjj - 1, ijj) >= Maxi_angle_rad) And (tthetaD(jjj - 1, ijj + 1) <= Mini_angle_rad Or tthetaD(jjj - 1, ijj + 1) >= Maxi_angle_rad) Then
                                    p7 = 0
                                End If
                                If tthetaB(jjj, ijj) <= Mini_angle_rad Or tthetaB(jjj, ijj) >= Maxi_angle_rad Then
                                    p8 = 0
                                End If
                                If (tthetaB(jjj + 1, ijj) <= Mini_angle_rad Or tthetaB(jjj + 1, ijj) >= Maxi_angle_rad) And (tthetaD(jjj, ijj + 1) <= Mini_angle_rad Or tthetaD(jjj, ijj + 1) >= Maxi_angle_rad) Then
                                    p9 = 0
                                End If
                            End If

                            ' The centre weight is never dropped, so sommepoids is at least 4 and
                            ' the division cannot be by zero. A point whose neighbours are all
                            ' dropped keeps its own value; dropping only p2 and p8 leaves a sum of
                            ' 8.
                            array2(nij) = array(i_plus_largmedian_jplus_largmedian_moins) * p1 + array(i_minus_largmedian) * p2 + array(i_minus_largmedian_jplus_largmedian_moins) * p3 + array(j_minus_largmedian) * p4 + array(nij) * p5 + array(j_plus_largmedian) * p6 + array(i_minus_largmedian_jplus_largmedian) * p7 + array(i_plus_largmedian) * p8 + array(i_plus_largmedian_jplus_largmedian) * p9
                            sommepoids = p1 + p2 + p3 + p4 + p5 + p6 + p7 + p8 + p9

                        End If

                        array2(nij) = array2(nij) / sommepoids

                        ' The weights must be restored after each point, because the angle filter
                        ' zeroes them and a dropped weight would otherwise carry over to the next
                        ' points.
                        p1 = 0.5 : p2 = 1 : p3 = 0.5 : p4 = 1 : p5 = 4 : p6 = 1 : p7 = 0.5 : p8 = 1 : p9 = 0.5

                        ' Skips the later-pass code, so the first pass never mixes its reads from
                        ' array with in-place reads from array2.
                        Continue For

                    End If

                    'nijL = 2 ou plus

                    ' Later passes read array2 itself, so each map point is smoothed once per pass,
                    ' from the first image pixel of its block only.
                    If (i Mod lo_EBSD.ifois) <> 0 Or (j Mod lo_EBSD.ifois) <> 0 Then Continue For

                    ' Passes after the first work in place: when a point is computed, its
                    ' neighbours above and to the left already hold this pass's values, while
                    ' those below and to the right still hold the previous pass's.
                    If jjj = 0 And ijj = 0 Then

                        array2(nij) = array2(nij) * p5 + array2(j_plus_largmedian) * p6 + array2(i_plus_largmedian) * p8 + array2(i_plus_largmedian_jplus_largmedian) * p9
                        sommepoids = p5 + p6 + p8 + p9
                    ElseIf jjj = lo_EBSD.NbpixX - 1 And ijj = 0 Then

                        array2(nij) = array2(j_minus_largmedian) * p4 + array2(nij) * p5 + array2(i_minus_largmedian_jplus_largmedian) * p7 + array2(i_plus_largmedian) * p8
                        sommepoids = p4 + p5 + p7 + p8

                    ElseIf jjj = 0 And ijj = lo_EBSD.NbpixY - 1 Then

                        array2(nij) = array2(i_minus_largmedian) * p2 + array2(i_minus_largmedian_jplus_largmedian_moins) * p3 + array2(nij) * p5 + array2(j_plus_largmedian) * p6
                        sommepoids = p2 + p3 + p5 + p6
                    ElseIf jjj = lo_EBSD.NbpixX - 1 And ijj = lo_EBSD.NbpixY - 1 Then

                        array2(nij) = array2(i_plus_largmedian_jplus_largmedian_moins) * p1 + array2(i_minus_largmedian) * p2 + array2(j_minus_largmedian) * p4 + array2(nij) * p5
                        sommepoids = p1 + p2 + p4 + p5

                    ElseIf ijj = 0 Then

                        array2(nij) = array2(j_minus_largmedian) * p4 + array2(nij) * p5 + array2(j_plus_largmedian) * p6 + array2(i_minus_largmedian_jplus_largmedian) * p7 + array2(i_plus_largmedian) * p8 + array2(i_plus_largmedian_jplus_largmedian) * p9
                        sommepoids = p4 + p5 + p6 + p7 + p8 + p9
                    ElseIf ijj = lo_EBSD.NbpixY - 1 Then

                        array2(nij) = array2(i_plus_largmedian_jplus_largmedian_moins) * p1 + array2(i_minus_largmedian) * p2 + array2(i_minus_largmedian_jplus_largmedian_moins) * p3 + array2(j_minus_largmedian) * p4 + array2(nij) * p5 + array2(j_plus_largmedian) * p6
                        sommepoids = p1 + p2 + p3 + p4 + p5 + p6

                    ElseIf jjj = lo_EBSD.NbpixX - 1 Then

                        array2(nij) = array2(i_plus_largmedian_jplus_largmedian_moins) * p1 + array2(i_minus_largmedian) * p2 + array2(j_minus_largmedian) * p4 + array2(nij) * p5 + array2(i_minus_largmedian_jplus_largmedian) * p7 + array2(i_plus_largmedian) * p8
                        sommepoids = p1 + p2 + p4 + p5 + p7 + p8

                    ElseIf jjj = 0 Then

                        array2(nij) = array2(i_minus_largmedian) * p2 + array2(i_minus_largmedian_jplus_largmedian_moins) * p3 + array2(nij) * p5 + array2(j_plus_largmedian) * p6 + array2(i_plus_largmedian) * p8 + array2(i_plus_largmedian_jplus_largmedian) * p9
                        sommepoids = p2 + p3 + p5 + p6 + p8 + p9
                    Else

                        ' Same angle filter as the first pass, applied to interior points only.
                        If tthetaB IsNot Nothing Then

                            If (tthetaB(jjj - 1, ijj - 1) <= Mini_angle_rad Or tthetaB(jjj - 1, ijj - 1) >= Maxi_angle_rad) And (tthetaD(jjj - 1, ijj - 1) <= Mini_angle_rad Or tthetaD(jjj - 1, ijj - 1) >= Maxi_angle_rad) Then
                                p1 = 0
                            End If
                            If tthetaB(jjj, ijj - 1) <= Mini_angle_rad Or tthetaB(jjj, ijj - 1) >= Maxi_angle_rad Then
                                p2 = 0
                            End If
                            If (tthetaD(jjj, ijj - 1) <= Mini_angle_rad Or tthetaD(jjj, ijj - 1) >= Maxi_angle_rad) And (tthetaB(jjj + 1, ijj - 1) <= Mini_angle_rad Or tthetaB(jjj + 1, ijj - 1) >= Maxi_angle_rad) Then
                                p3 = 0
                            End If
                            If tthetaD(jjj - 1, ijj) <= Mini_angle_rad Or tthetaD(jjj - 1, ijj) >= Maxi_angle_rad Then
                                p4 = 0
                            End If
                            If tthetaD(jjj, ijj) <= Mini_angle_rad Or tthetaD(jjj, ijj) >= Maxi_angle_rad Then
                                p6 = 0
                            End If
                            If (tthetaB(jjj - 1, ijj) <= Mini_angle_rad Or tthetaB(jjj - 1, ijj) >= Maxi_angle_rad) And (tthetaD(jjj - 1, ijj + 1) <= Mini_angle_rad Or tthetaD(jjj - 1, ijj + 1) >= Maxi_angle_rad) Then
                                p7 = 0
                            End If
                            If tthetaB(jjj, ijj) <= Mini_angle_rad Or tthetaB(jjj, ijj) >= Maxi_angle_rad Then
                                p8 = 0
                            End If
                            If (tthetaB(jjj + 1, ijj) <= Mini_angle_rad Or tthetaB(jjj + 1, ijj) >= Maxi_angle_rad) And (tthetaD(jjj, ijj + 1) <= Mini_angle_rad Or tthetaD(jjj, ijj + 1) >= Maxi_angle_rad) Then
                                p9 = 0
                            End If
                        End If

                        array2(nij) = array2(i_plus_largmedian_jplus_largmedian_moins) * p1 + array2(i_minus_largmedian) * p2 + array2(i_minus_largmedian_jplus_largmedian_moins) * p3 + array2(j_minus_largmedian) * p4 + array2(nij) * p5 + array2(j_plus_largmedian) * p6 + array2(i_minus_largmedian_jplus_largmedian) * p7 + array2(i_plus_largmedian) * p8 + array2(i_plus_largmedian_jplus_largmedian) * p9
                        sommepoids = p1 + p2 + p3 + p4 + p5 + p6 + p7 + p8 + p9
                    End If

                    ' Dividing by the sum of the weights actually used keeps the result a weighted
                    ' mean, whichever neighbours were dropped.
                    array2(nij) = array2(nij) / sommepoids

                    ' Reset for the next point, as in the first pass.
                    p1 = 0.5 : p2 = 1 : p3 = 0.5 : p4 = 1 : p5 = 4 : p6 = 1 : p7 = 0.5 : p8 = 1 : p9 = 0.5

                Next

            Next
        End If

        Minifromarray1D(array2)

        laprogression = ""
        ' Colours and intervals come from two calls to Get_Colorbars_Structure with identical
        ' settings. Any typecolorbar other than "pos" or "posneg" leaves scale_couleurs and
        ' scale_intervals at their previous contents and laprogression empty.
        Select Case typecolorbar
            Case "pos"
                scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_evpftt_pos.name, colorbar_evpftt_pos.Reverse, colorbar_evpftt_pos.custom_color1, colorbar_evpftt_pos.custom_color2, colorbar_evpftt_pos.mono_color, colorbar_evpftt_pos.progression_type).couleurs
                scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_evpftt_pos.name, colorbar_evpftt_pos.Reverse, colorbar_evpftt_pos.custom_color1, colorbar_evpftt_pos.custom_color2, colorbar_evpftt_pos.mono_color, colorbar_evpftt_pos.progression_type).intervals
                laprogression = colorbar_evpftt_pos.progression_type
                progression_type = colorbar_evpftt_pos.progression_type
            Case "posneg"
                scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_evpftt_posneg.name, colorbar_evpftt_posneg.Reverse, colorbar_evpftt_posneg.custom_color1, colorbar_evpftt_posneg.custom_color2, colorbar_evpftt_posneg.mono_color, colorbar_evpftt_posneg.progression_type).couleurs
                scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_evpftt_posneg.name, colorbar_evpftt_posneg.Reverse, colorbar_evpftt_posneg.custom_color1, colorbar_evpftt_posneg.custom_color2, colorbar_evpftt_posneg.mono_color, colorbar_evpftt_posneg.progression_type).intervals
                laprogression = colorbar_evpftt_posneg.progression_type
                progression_type = colorbar_evpftt_posneg.progression_type
        End Select

        ' An empty evol falls back to the colour bar's progression type for the Map_colorbar calls
        ' below; legendetype already holds the caller's original value.
        If evol = "" Then evol = laprogression

        index = -4

        ' Second walk over the image pixels, in the same order as the byte array, so index always
        ' equals 4 × nij.
        For nij = 0 To hauteurimage * largeurimage - 1

            If PGB Then active_PGB(nij, hauteurimage * largeurimage, i_step, n_step)

            j = Int(nij / largeurimage)
            i = Int(nij Mod (largeurimage))
            ' ij is the map point that owns this image pixel and indexes the smoothed array2.
            ij = (Int(j / (lo_EBSD.ifois))) * lo_EBSD.NbpixX + (Int(i / lo_EBSD.ifois))
            index = index + 4

            ' Phase 0 marks a non-indexed point, which never takes a colour from the data.
            If lo_EBSD.Phase(Int(i / lo_EBSD.ifois), (Int(j / (lo_EBSD.ifois)))) = 0 Then

                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ' Band contrast is clamped to 0 to 255 so it fits a byte and serves directly
                    ' as a grey level.
                    Dim aBC As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(Int(i / lo_EBSD.ifois), (Int(j / (lo_EBSD.ifois))))))

                    ImageIntensities(index) = aBC
                    ImageIntensities(index + 1) = aBC
                    ImageIntensities(index + 2) = aBC
                    ImageIntensities(index + 3) = 255

                    lescouleurdelamap(Int(i / lo_EBSD.ifois), (Int(j / (lo_EBSD.ifois)))) = Color.FromArgb(255, aBC, aBC, aBC)
                Else
                    ' Bytes are written in B, G, R, A order because that is the in-memory layout
                    ' of Format32bppArgb pixels.
                    ImageIntensities(index) = Couleur_non_indexed.B 'Code pour les pixels non indexés
                    ImageIntensities(index + 1) = Couleur_non_indexed.G
                    ImageIntensities(index + 2) = Couleur_non_indexed.R
                    ImageIntensities(index + 3) = Couleur_non_indexed.A 'alpha
                    lescouleurdelamap(Int(i / lo_EBSD.ifois), (Int(j / (lo_EBSD.ifois)))) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If

            Else

                ' When the phase-colour option is on, points of the selected phase take the
                ' button's colour instead of a colour-bar colour.
                If EBSD_Interface.CB_phase_color.Checked = True Then

                    'on commence par vérifier si la phase du pixel testé est celle pour laquelle on impose la couleur

                    Dim laCouleur As Color = EBSD_Interface.btn_phase_color.BackColor

                    If lo_EBSD.Phase(Int(i / lo_EBSD.ifois), (Int(j / (lo_EBSD.ifois)))) = EBSD_Interface.NUD_phase_color.Value Then

                        ImageIntensities(index) = laCouleur.B
                        ImageIntensities(index + 1) = laCouleur.G
                        ImageIntensities(index + 2) = laCouleur.R
                        ImageIntensities(index + 3) = 255 'alpha
                        m = laCouleur
                        ' The jump skips the colour-bar lookup; m carries the fixed colour into
                        ' lescouleurdelamap with the button colour's own alpha, while the bitmap
                        ' gets alpha 255.
                        GoTo la_couleur_est_definie

                    End If

                End If

                ' The colour comes from the smoothed value, scaled against the caller's range
                ' leMin to leMax rather than the data's own extremes.
                m = Map_colorbar(leMin, leMax, array2(ij), scale_couleurs, scale_intervals, evol)

                ImageIntensities(index) = m.B
                ImageIntensities(index + 1) = m.G
                ImageIntensities(index + 2) = m.R
                ImageIntensities(index + 3) = 255

la_couleur_est_definie:

                ' Written once for each image pixel of the block; all of those writes store the
                ' same colour.
                lescouleurdelamap(Int(i / lo_EBSD.ifois), (Int(j / (lo_EBSD.ifois)))) = m

            End If

        Next


        ' When FULLVERSION is False an overlay is applied over the finished pixels, walked in the
        ' same order so index lines up again.
        If FULLVERSION = False Then

            index = -4

            For jj = 0 To hauteurimage - 1
                For ii = 0 To largeurimage - 1

                    index = index + 4
                    ' Pixels where lemask_mapEBSD (indexed in image pixels) is 0, in columns that
                    ' are multiples of lemod, are lightened by newcoul. Otherwise a 15-pixel
                    ' square at the start of every 50 by 50 tile gets fixed amounts added to B, G
                    ' and R, each capped at 255.
                    If lemask_mapEBSD(ii, jj) = 0 And (ii Mod lemod) = 0 Then

                        ImageIntensities(index) = Math.Min(ImageIntensities(index) + newcoul, 255)
                        ImageIntensities(index + 1) = Math.Min(ImageIntensities(index + 1) + newcoul, 255)
                        ImageIntensities(index + 2) = Math.Min(ImageIntensities(index + 2) + newcoul, 255)

                    ElseIf (jj Mod 50 < 15) And (ii Mod 50 < 15) Then

                        ImageIntensities(index) = Math.Min(ImageIntensities(index) + 255, 255)
                        ImageIntensities(index + 1) = Math.Min(ImageIntensities(index + 1) + 144, 255)
                        ImageIntensities(index + 2) = Math.Min(ImageIntensities(index + 2) + 30, 255)

                    End If

                Next
            Next

        End If

        ' The edited bytes must be copied back before UnlockBits, or the bitmap keeps its original
        ' contents.
        Marshal.Copy(ImageIntensities, 0, ScanPtr, ImageIntensities.Length)

        ImageTempo.UnlockBits(ImageData)

        ImageData = Nothing
        ImageIntensities = Nothing
        ScanPtr = Nothing
        ' The finished bitmap is handed over through limage; the method itself saves nothing to
        ' pathmap.
        limage = ImageTempo

        ' With n_step = 0 the progress bar is closed even when PGB is False; in a multi-step run
        ' only the last step closes it.
        If (PGB = True And i_step = n_step) Or n_step = 0 Then fin_PGB()

    End Sub

End Class

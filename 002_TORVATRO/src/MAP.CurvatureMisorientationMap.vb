' Renders a per-pixel angle map, held in radians, as a 32-bit bitmap that is ifois times larger
' than the scan. The input is first clamped and copied. It can then be smoothed with a weighted
' 3×3 kernel, in which interior neighbours drop out when their lo_EBSD.ttheta values fall outside
' a range. Six characters of nomcarto choose the colour range, the colour bar and whether the
' boundary routines run. Each output pixel is painted from its scan pixel, with special colours
' for non-indexed points, a highlighted phase, grain 0 and values under the percentage threshold.
' The bytes go back into the bitmap, which becomes limage, while MAP fields such as leMin, leMax,
' scale_couleurs and lescouleurdelamap keep the scale and per-pixel results for other members.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Security


Partial Public Class MAP
    ''' <summary>
    ''' Paints the angle map held in array2 (radians, one value per scan pixel) into limage,
    ''' enlarged lo_EBSD.ifois times, and fills lescouleurdelamap and lesdonneesdelamap per scan
    ''' pixel. array2 is changed in place: values below -98 degrees become 0 in the caller's array
    ''' too. nomcarto must hold at least 10 characters after DirName_TORVATRO and its separator, or
    ''' Substring throws.
    ''' </summary>
    Public Sub faitunemapgrav(ByVal array2() As Single, ByVal scaletype As String, ByVal flagtypemap As Integer, ByRef nomcarto As String, ByVal tallaza As Boolean, ByVal colorTALLAZA As System.Drawing.Color, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        ' Colour-scale bounds in radians, set by the prefix Select below; for a prefix not listed
        ' there both keep the Single default 0.
        Dim le_bord_superieur As Single
        Dim le_bord_inferieur As Single

        ' UI values in degrees are turned into radians, e.g. 5 gives about 0.08727.
        Dim anglemax As Single = CSng(CDbl(EBSD_Interface.NUD_MaxAngle_Int.Value) * Math.PI / 180)
        Dim anglemin As Single = CSng(CDbl(EBSD_Interface.NUD_MinAngle_Int.Value) * Math.PI / 180)

        pathmap = nomcarto
        ' nommap is the 10 characters after DirName_TORVATRO and one separator character; the
        ' first six of that span pick the bounds, colour bar and boundary drawing further down.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        ' Degree versions of the UI limits; the prefix Select overwrites them for every listed
        ' prefix.
        leMin = anglemin * 180 / Math.PI
        leMax = anglemax * 180 / Math.PI

        colorbartype = scaletype

        ' ReDim without Preserve drops the previous map's contents; both arrays are indexed
        ' (column, row) per scan pixel.
        ReDim lescouleurdelamap(CInt(lo_EBSD.NbpixX - 1), CInt(lo_EBSD.NbpixY - 1))
        ReDim lesdonneesdelamap(CInt(lo_EBSD.NbpixX - 1), CInt(lo_EBSD.NbpixY - 1))


        ' Upper limit in radians: an interior neighbour loses its smoothing weight when the ttheta
        ' value tested for it reaches this.
        Dim grainmax As Single = CSng(EBSD_Interface.NUD_minAngleGrain.Value) * Math.PI / 180

        ' Not assigned in this method, so it holds 0 and ttheta values at or below 0 also drop a
        ' weight.
        Dim ttreg As Single
        ' array3 keeps the clamped raw values for thresholds, array4 the smoothed values used for
        ' colour; the painting loop reads array2 and array3 at every id up to NbpixX*NbpixY-1, so
        ' nbpix must be at least that many.
        Dim array3(lo_EBSD.nbpix - 1) As Single
        Dim array4(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single
        Dim PourcentMin As Single

        Dim i, j, k As Integer
        Dim longa, jj, kkx As Integer
        Dim idx, idy, id As Integer
        Dim idd As Single

        For i = 0 To lo_EBSD.nbpix - 1
            ' -98 degrees is about -1.7104 radians; anything lower is set to 0 in the caller's
            ' array before being copied.
            If array2(i) < -98 * Math.PI / 180 Then
                array2(i) = 0
            End If
            array3(i) = array2(i)
        Next i

        ' Extremes are taken after clamping, in degrees.
        leMinABS = Minifromarray1D(array2) * 180 / Math.PI
        leMaxABS = Maxifromarray1D(array2) * 180 / Math.PI

        'Reduce array considering selection Int 
        PourcentMin = EBSD_Interface.TBMinPlot.Text

        Dim ptotx As Integer = lo_EBSD.NbpixX
        Dim ptoty As Integer = lo_EBSD.NbpixY
        Dim tab_EBSD_Micron(,) As Single = New Single(ptotx, ptoty) {}

        'Interpolate the map by lo_EBSD.ifois
        k = ptotx * lo_EBSD.ifois
        jj = ptoty * lo_EBSD.ifois

        Dim rectD As New Rectangle(0, 0, k, jj)
        Dim bbD As New Bitmap(k, jj, PixelFormat.Format32bppArgb)
        ' The whole bitmap is locked, copied to a managed buffer, edited there and copied back
        ' before unlocking; with Format32bppArgb each pixel is 4 bytes in B, G, R, A order and the
        ' stride is 4*k.
        Dim bmpDataD As BitmapData = bbD.LockBits(rectD, ImageLockMode.ReadWrite, bbD.PixelFormat)
        Dim scan0D As IntPtr = bmpDataD.Scan0 ' création du pointeur 
        Dim dataD((bmpDataD.Stride * bbD.Height) - 1) As Byte
        Marshal.Copy(scan0D, dataD, 0, dataD.Length) ' recopy de limage

        'smooth the picture
        Dim longb As Integer = -1 * 4

        ' Number of smoothing passes; 0 means the raw values are copied unchanged.
        Dim islevel As Integer = CInt(EBSD_Interface.NUD_CBSmoothLevel_Gint.Value)

        'coeff for pixels used to smooth
        Dim wb As Single = 1 / 2 ' row -1
        Dim wc As Single = 1 ' row -1
        Dim wd As Single = 1 / 2 ' row -1
        Dim wf As Single = 1 ' same row  (x-1)
        Dim wg As Single = 4
        Dim wh As Single = 1
        Dim wi As Single = 1 / 2
        Dim wj As Single = 1
        Dim wk As Single = 1 / 2 ' row +1

        ' Requiring islevel below the smaller dimension also means there are at least 2 rows and 2
        ' columns, so the four corner tests below refer to four different pixels.
        If islevel > 0 And islevel < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            For lav0 As Integer = 1 To islevel

                ' kkx walks the output bitmap row by row; idx is the output row and idy the output
                ' column.
                For kkx = 0 To jj * k - 1

                    idx = CInt(Int(kkx / k))
                    idy = CInt(Int(kkx Mod k))
                    If idx Mod lo_EBSD.ifois <> 0 Or idy Mod lo_EBSD.ifois <> 0 Then Continue For

                    ' Example: k 300, ifois 3, kkx 903 gives idx 3 and idy 3, so scan row 1,
                    ' column 1, and id = NbpixX + 1.
                    Dim j_seuil As Integer = CInt(Int(idx / lo_EBSD.ifois))
                    Dim i_seuil As Integer = CInt(Int(idy / lo_EBSD.ifois))

                    ' Row-major scan index, the same layout as array2, array3 and array4.
                    id = j_seuil * lo_EBSD.NbpixX + i_seuil

                    ' On border pixels some of these fall outside the row or the array, which is
                    ' why the border cases below only read the neighbours that exist.
                    Dim idx1 As Integer = id - lo_EBSD.NbpixX 'row -1
                    Dim idx2 As Integer = id + lo_EBSD.NbpixX 'row + 1
                    Dim idx3 As Integer = id - 1
                    Dim idx4 As Integer = id + 1
                    Dim idx5 As Integer = id - lo_EBSD.NbpixX + 1
                    Dim idx6 As Integer = id - lo_EBSD.NbpixX - 1
                    Dim idx7 As Integer = id + lo_EBSD.NbpixX + 1
                    Dim idx8 As Integer = id + lo_EBSD.NbpixX - 1

                    ' The first pass reads the raw values from array3. Later passes read and write
                    ' array4 in place, so neighbours earlier in scan order already carry this
                    ' pass's value. Only the first output pixel of each scan pixel is used, so
                    ' each scan pixel is computed once per pass.
                    If lav0 = 1 Then

                        ' Corners and edges use fixed weights over the neighbours present, with no
                        ' ttheta test; the top-left sum is 4 + 1 + 1 + 0.5 = 6.5.
                        If i_seuil = 0 And j_seuil = 0 Then 'top left corner
                            array4(id) = array3(id) * wg + array3(idx4) * wh + array3(idx2) * wj + array3(idx7) * wk
                            idd = (wg + wh + wj + wk)
                            ' Jumps to the nextt1 label in the later-pass branch, which divides by
                            ' idd and restores the weights in the same way.
                            GoTo nextt1

                        End If

                        If i_seuil = (lo_EBSD.NbpixX - 1) And j_seuil = 0 Then 'top right corner
                            array4(id) = array3(idx3) * wf + array3(id) * wg + array3(idx8) * wi + array3(idx2) * wj
                            idd = (wf + wg + wi + wj)
                            GoTo nextt1

                        End If

                        If i_seuil = 0 And j_seuil = (lo_EBSD.NbpixY - 1) Then 'bottom left corner
                            array4(id) = array3(idx1) * wc + array3(idx5) * wd + array3(id) * wg + array3(idx4) * wh
                            idd = (wc + wd + wg + wh)
                            GoTo nextt1

                        End If

                        If i_seuil = (lo_EBSD.NbpixX - 1) And j_seuil = (lo_EBSD.NbpixY - 1) Then 'bottom right corner
                            array4(id) = array3(idx6) * wb + array3(idx1) * wc + array3(idx3) * wf + array3(id) * wg

                            idd = (wb + wc + wf + wg)


                            GoTo nextt1

                        End If

                        ' With corners already handled, each edge uses six weights that sum to 8,
                        ' e.g. top: 1 + 4 + 1 + 0.5 + 1 + 0.5.
                        If j_seuil = 0 Then 'top 
                            array4(id) = array3(idx3) * wf + array3(id) * wg + array3(idx4) * wh + array3(idx8) * wi + array3(idx2) * wj + array3(idx7) * wk

                            idd = (wf + wg + wh + wi + wj + wk)
                        ElseIf j_seuil = (lo_EBSD.NbpixY - 1) Then 'bottom
                            array4(id) = array3(idx6) * wb + array3(idx1) * wc + array3(idx5) * wd + array3(idx3) * wf + array3(id) * wg + array3(idx4) * wh

                            idd = (wb + wc + wd + wf + wg + wh)
                        ElseIf i_seuil = (lo_EBSD.NbpixX - 1) Then 'right	 
                            array4(id) = array3(idx6) * wb + array3(idx1) * wc + array3(idx3) * wf + array3(id) * wg + array3(idx8) * wi + array3(idx2) * wj


                            idd = (wb + wc + wf + wg + wi + wj)
                        ElseIf i_seuil = 0 Then 'left 
                            array4(id) = array3(idx1) * wc + array3(idx5) * wd + array3(id) * wg + array3(idx4) * wh + array3(idx2) * wj + array3(idx7) * wk

                            idd = (wc + wd + wg + wh + wj + wk)
                        Else
                            idx1 = id - lo_EBSD.NbpixX 'row -1
                            idx2 = id + lo_EBSD.NbpixX 'row + 1
                            idx3 = id - 1
                            idx4 = id + 1
                            idx5 = id - lo_EBSD.NbpixX + 1
                            idx6 = id - lo_EBSD.NbpixX - 1
                            idx7 = id + lo_EBSD.NbpixX + 1
                            idx8 = id + lo_EBSD.NbpixX - 1

                            ' A neighbour keeps its weight only while its tested ttheta value lies
                            ' strictly between ttreg and grainmax. Left and right test column 0 of
                            ' the left pixel and of id, above and below test column 1 of the upper
                            ' pixel and of id. A diagonal is dropped only when both of its two
                            ' tested values fail.
                            If (lo_EBSD.ttheta(idx6, 1) <= ttreg Or lo_EBSD.ttheta(idx6, 1) >= grainmax) And (lo_EBSD.ttheta(idx6, 0) <= ttreg Or lo_EBSD.ttheta(idx6, 0) >= grainmax) Then
                                wb = 0
                            End If
                            If lo_EBSD.ttheta(idx1, 1) <= ttreg Or lo_EBSD.ttheta(idx1, 1) >= grainmax Then
                                wc = 0
                            End If
                            If (lo_EBSD.ttheta(idx1, 0) <= ttreg Or lo_EBSD.ttheta(idx1, 0) >= grainmax) And (lo_EBSD.ttheta(idx5, 1) <= ttreg Or lo_EBSD.ttheta(idx5, 1) >= grainmax) Then
                                wd = 0
                            End If

                            If lo_EBSD.ttheta(idx3, 0) <= ttreg Or lo_EBSD.ttheta(idx3, 0) >= grainmax Then
                                wf = 0
                            End If

                            If lo_EBSD.ttheta(id, 0) <= ttreg Or lo_EBSD.ttheta(id, 0) >= grainmax Then
                                wh = 0
                            End If

                            If (lo_EBSD.ttheta(idx3, 1) <= ttreg Or lo_EBSD.ttheta(idx3, 1) >= grainmax) And (lo_EBSD.ttheta(idx8, 0) <= ttreg Or lo_EBSD.ttheta(idx8, 0) >= grainmax) Then
                                wi = 0
                            End If

                            If lo_EBSD.ttheta(id, 1) <= ttreg Or lo_EBSD.ttheta(id, 1) >= grainmax Then
                                wj = 0
                            End If

                            If (lo_EBSD.ttheta(idx4, 1) <= ttreg Or lo_EBSD.ttheta(idx4, 1) >= grainmax) And (lo_EBSD.ttheta(idx2, 0) <= ttreg Or lo_EBSD.ttheta(idx2, 0) >= grainmax) Then
                                wk = 0
                            End If

                            ' Example: centre 0.02, all eight neighbours 0 and all weights kept
                            ' gives 0.08 / 10 = 0.008; with the right neighbour dropped the
                            ' divisor becomes 9.
                            array4(id) = array3(idx6) * wb + array3(idx1) * wc + array3(idx5) * wd + array3(idx3) * wf + array3(id) * wg + array3(idx4) * wh + array3(idx8) * wi + array3(idx2) * wj + array3(idx7) * wk

                            idd = (wb + wc + wd + wf + wg + wh + wi + wj + wk)


                        End If

                        ' idd is at least 4 because the centre weight is never zeroed; the weights
                        ' are restored so zeros set for this pixel do not carry over to the next
                        ' one.
                        array4(id) = array4(id) / idd
                        wb = 1 / 2 ' row -1
                        wc = 1 ' row -1
                        wd = 1 / 2 ' row -1
                        wf = 1 ' same row  (x-1)
                        wg = 4
                        wh = 1
                        wi = 1 / 2
                        wj = 1
                        wk = 1 / 2 ' row +1

                    Else

                        ' Later passes use the same cases and weights, reading array4 instead of
                        ' the raw array3.
                        If i_seuil = 0 And j_seuil = 0 Then 'top left corner
                            array4(id) = (array4(id) * wg + array4(idx4) * wh + array4(idx2) * wj + array4(idx7) * wk)
                            idd = (wg + wh + wj + wk)
                            GoTo nextt1
                        End If

                        If i_seuil = (lo_EBSD.NbpixX - 1) And j_seuil = 0 Then 'top right corner
                            array4(id) = array4(idx3) * wf + array4(id) * wg + array4(idx8) * wi + array4(idx2) * wj
                            idd = (wf + wg + wi + wj)
                            GoTo nextt1
                        End If

                        If i_seuil = 0 And j_seuil = (lo_EBSD.NbpixY - 1) Then 'bottom left corner
                            array4(id) = array4(idx1) * wc + array4(idx5) * wd + array4(id) * wg + array4(idx4) * wh
                            idd = (wc + wd + wg + wh)
                            GoTo nextt1
                        End If

                        If i_seuil = (lo_EBSD.NbpixX - 1) And j_seuil = (lo_EBSD.NbpixY - 1) Then 'bottom right corner
                            array4(id) = array4(idx6) * wb + array4(idx1) * wc + array4(idx3) * wf + array4(id) * wg

                            idd = (wb + wc + wf + wg)


                            GoTo nextt1

                        End If

                        If j_seuil = 0 Then 'top 
                            array4(id) = array4(idx3) * wf + array4(id) * wg + array4(idx4) * wh + array4(idx8) * wi + array4(idx2) * wj + array4(idx7) * wk
                            idd = (wf + wg + wh + wi + wj + wk)

                        ElseIf j_seuil = (lo_EBSD.NbpixY - 1) Then 'bottom
                            array4(id) = array4(idx6) * wb + array4(idx1) * wc + array4(idx5) * wd + array4(idx3) * wf + array4(id) * wg + array4(idx4) * wh

                            idd = (wb + wc + wd + wf + wg + wh)

                        ElseIf i_seuil = (lo_EBSD.NbpixX - 1) Then 'right	 
                            array4(id) = array4(idx6) * wb + array4(idx1) * wc + array4(idx3) * wf + array4(id) * wg + array4(idx8) * wi + array4(idx2) * wj

                            idd = (wb + wc + wf + wg + wi + wj)

                        ElseIf i_seuil = 0 Then 'left 
                            array4(id) = (array4(idx1) * wc + array4(idx5) * wd + array4(id) * wg + array4(idx4) * wh + array4(idx2) * wj + array4(idx7) * wk)

                            idd = (wc + wd + wg + wh + wj + wk)

                        Else

                            If (lo_EBSD.ttheta(idx6, 1) <= ttreg Or lo_EBSD.ttheta(idx6, 1) >= grainmax) And (lo_EBSD.ttheta(idx6, 0) <= ttreg Or lo_EBSD.ttheta(idx6, 0) >= grainmax) Then
                                wb = 0
                            End If
                            If lo_EBSD.ttheta(idx1, 1) <= ttreg Or lo_EBSD.ttheta(idx1, 1) >= grainmax Then
                                wc = 0
                            End If
                            If (lo_EBSD.ttheta(idx1, 0) <= ttreg Or lo_EBSD.ttheta(idx1, 0) >= grainmax) And (lo_EBSD.ttheta(idx5, 1) <= ttreg Or lo_EBSD.ttheta(idx5, 1) >= grainmax) Then
                                wd = 0
                            End If

                            If lo_EBSD.ttheta(idx3, 0) <= ttreg Or lo_EBSD.ttheta(idx3, 0) >= grainmax Then
                                wf = 0
                            End If

                            If lo_EBSD.ttheta(id, 0) <= ttreg Or lo_EBSD.ttheta(id, 0) >= grainmax Then
                                wh = 0
                            End If

                            If (lo_EBSD.ttheta(idx3, 1) <= ttreg Or lo_EBSD.ttheta(idx3, 1) >= grainmax) And (lo_EBSD.ttheta(idx8, 0) <= ttreg Or lo_EBSD.ttheta(idx8, 0) >= grainmax) Then
                                wi = 0
                            End If

                            If lo_EBSD.ttheta(id, 1) <= ttreg Or lo_EBSD.ttheta(id, 1) >= grainmax Then
                                wj = 0
                            End If

                            If (lo_EBSD.ttheta(idx4, 1) <= ttreg Or lo_EBSD.ttheta(idx4, 1) >= grainmax) And (lo_EBSD.ttheta(idx2, 0) <= ttreg Or lo_EBSD.ttheta(idx2, 0) >= grainmax) Then
                                wk = 0
                            End If


                            array4(id) = array4(idx6) * wb + array4(idx1) * wc + array4(idx5) * wd + array4(idx3) * wf + array4(id) * wg + array4(idx4) * wh + array4(idx8) * wi + array4(idx2) * wj + array4(idx7) * wk

                            idd = (wb + wc + wd + wf + wg + wh + wi + wj + wk)


                        End If
' Shared by the corner cases of both branches.
nextt1:
                        array4(id) = array4(id) / idd
                        wb = 1 / 2 ' row -1
                        wc = 1 ' row -1
                        wd = 1 / 2 ' row -1
                        wf = 1 ' same row  (x-1)
                        wg = 4
                        wh = 1
                        wi = 1 / 2
                        wj = 1
                        wk = 1 / 2 ' row +1

                    End If

                Next

            Next

        End If

        ' With no smoothing, colour comes straight from the clamped raw values.
        If islevel = 0 Then
            For id = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
                array4(id) = array3(id)
            Next

        End If

        ' Listed W prefixes get a range symmetric about zero, e.g. max 5 gives -5 to 5 degrees;
        ' the other listed prefixes use min to max; an unlisted prefix leaves both bounds at 0 and
        ' leMin and leMax at the values set at the start.
        Select Case nomcarto.Substring(DirName_TORVATRO.Length + 1, 6)
            Case "W1_GRA",
                 "W2_GRA",
                 "W3_GRA",
                 "W1_AVE",
                 "W2_AVE",
                 "W3_AVE",
                 "W1_CUS",
                 "W2_CUS",
                 "W3_CUS",
                 "W1_REF",
                 "W2_REF",
                 "W3_REF"
                le_bord_superieur = anglemax
                le_bord_inferieur = -anglemax

                leMin = le_bord_inferieur * 180 / Math.PI
                leMax = le_bord_superieur * 180 / Math.PI

            Case "DIS_GR",
                 "DISOR_"

                le_bord_superieur = anglemax
                le_bord_inferieur = anglemin

                leMin = le_bord_inferieur * 180 / Math.PI
                leMax = le_bord_superieur * 180 / Math.PI

            Case "Custom"

                le_bord_superieur = anglemax
                le_bord_inferieur = anglemin

                leMin = le_bord_inferieur * 180 / Math.PI
                leMax = le_bord_superieur * 180 / Math.PI
            Case "DIS_AV"
                le_bord_superieur = anglemax
                le_bord_inferieur = anglemin
                leMin = le_bord_inferieur * 180 / Math.PI
                leMax = le_bord_superieur * 180 / Math.PI
            Case "GRAV_C"

                le_bord_superieur = anglemax
                le_bord_inferieur = anglemin

                leMin = le_bord_inferieur * 180 / Math.PI
                leMax = le_bord_superieur * 180 / Math.PI


        End Select

        ' Carries the colour bar's progression type into Map_colorbar.
        Dim speceb As String = ""

        Select Case nomcarto.Substring(DirName_TORVATRO.Length + 1, 6)
            Case "W1_GRA",
                 "W2_GRA",
                 "W3_GRA",
                 "W1_AVE",
                 "W2_AVE",
                 "W3_AVE",
                 "W1_CUS",
                 "W2_CUS",
                 "W3_CUS",
                 "W1_REF",
                 "W2_REF",
                 "W3_REF"

                ' W prefixes use colorbar_desointcompo and every other prefix uses
                ' colorbar_desoint; each structure is built twice with the same arguments, once
                ' for the colours and once for the intervals.
                scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_desointcompo.name, colorbar_desointcompo.Reverse, colorbar_desointcompo.custom_color1, colorbar_desointcompo.custom_color2, colorbar_desointcompo.mono_color, colorbar_desointcompo.progression_type).couleurs
                scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_desointcompo.name, colorbar_desointcompo.Reverse, colorbar_desointcompo.custom_color1, colorbar_desointcompo.custom_color2, colorbar_desointcompo.mono_color, colorbar_desointcompo.progression_type).intervals
                speceb = colorbar_desointcompo.progression_type
                progression_type = colorbar_desointcompo.progression_type

            Case Else


                scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).couleurs
                scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_desoint.name, colorbar_desoint.Reverse, colorbar_desoint.custom_color1, colorbar_desoint.custom_color2, colorbar_desoint.mono_color, colorbar_desoint.progression_type).intervals
                speceb = colorbar_desoint.progression_type

                progression_type = colorbar_desoint.progression_type


        End Select

        ' Progress is titled with nommap; i_step and n_step place this map within a multi-step
        ' run.
        If PGB Then
            debut_PGB("Plotting Map " + nommap, i_step, n_step)
        End If

        ' Each ifois×ifois block of output pixels maps to the same scan pixel, so the whole block
        ' gets the same colour.
        For kkx = 0 To jj * k - 1

            If PGB Then
                active_PGB(kkx, jj * k, i_step, n_step)
            End If

            idx = CInt(Int(kkx / k)) ' pixel code
            idy = CInt(Int(kkx Mod k)) ' pixel code

            Dim j_seuil As Integer = CInt(Int(idx / lo_EBSD.ifois))
            Dim i_seuil As Integer = CInt(Int(idy / lo_EBSD.ifois))

            id = j_seuil * lo_EBSD.NbpixX + i_seuil

            ' Moving 4 bytes per output pixel follows kkx exactly because the stride is 4*k.
            longb += 4


            ' Stores the clamped, unsmoothed angle in degrees, rewritten with the same value for
            ' every output pixel of the block.
            lesdonneesdelamap(i_seuil, j_seuil) = array2(id) * 180 / Math.PI

            ' Phase 0 points skip the grain and threshold tests: band contrast clamped to 0–255 as
            ' grey, or Couleur_non_indexed.
            If lo_EBSD.Phase(i_seuil, j_seuil) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    Dim c As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(i_seuil, j_seuil))))
                    dataD(longb) = CByte(c)
                    dataD(longb + 1) = CByte(c)
                    dataD(longb + 2) = CByte(c)
                    dataD(longb + 3) = 255
                    lescouleurdelamap(i_seuil, j_seuil) = Color.FromArgb(255, c, c, c)
                Else
                    dataD(longb) = Couleur_non_indexed.B
                    dataD(longb + 1) = Couleur_non_indexed.G
                    dataD(longb + 2) = Couleur_non_indexed.R
                    dataD(longb + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(i_seuil, j_seuil) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            Else

                ' When the box is checked, pixels whose phase equals the chosen number are painted
                ' with the button colour and skip the angle colouring.
                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim colPh As Color = EBSD_Interface.btn_show_phase_grain.BackColor
                    ' The phase highlight and the grain-0 black both leave through Continue For
                    ' before the line that sets lescouleurdelamap. The highlight sets its entry
                    ' first; the grain-0 entries are not set.
                    If lo_EBSD.Phase(i_seuil, j_seuil) = CSng(EBSD_Interface.NUD_show_phase_grain.Value) Then
                        dataD(longb) = colPh.B
                        dataD(longb + 1) = colPh.G
                        dataD(longb + 2) = colPh.R
                        dataD(longb + 3) = 255
                        lescouleurdelamap(i_seuil, j_seuil) = Color.FromArgb(255, colPh.R, colPh.G, colPh.B)
                        Continue For
                    End If
                End If

                If igrain(i_seuil, j_seuil) = 0 Then
                    dataD(longb) = 0
                    dataD(longb + 1) = 0
                    dataD(longb + 2) = 0
                    dataD(longb + 3) = 255
                    Continue For
                End If

                If array3(id) >= -98 Then

                    Dim acolor As Color

                    longa = 3 * 3 * 3 * 3 * 3 * 3

                    ' The colour comes from the smoothed array4, while the threshold tests below
                    ' use the raw array3.
                    acolor = Map_colorbar(le_bord_inferieur, le_bord_superieur, array4(id), scale_couleurs, scale_intervals, speceb)


                    ' One-sided test: with PourcentMin 20 and an upper bound of 5 degrees, only
                    ' raw values of at least 1 degree (0.01745 rad) are coloured; the rest get the
                    ' background chosen in the combo box.
                    If flagtypemap = 1 Then ' colormap field angle with interval superior to % dmax
                        If array3(id) >= PourcentMin / 100 * le_bord_superieur Then
                            dataD(longb) = acolor.B
                            dataD(longb + 1) = acolor.G
                            dataD(longb + 2) = acolor.R
                            dataD(longb + 3) = 255
                        Else
                            Select Case EBSD_Interface.ComboBoxColoringBGInt.SelectedItem
                                Case "Band Contrast"
                                    ' CByte raises OverflowException for values outside 0–255 and
                                    ' rounds fractional values.
                                    dataD(longb) = CByte(lo_EBSD.BC(i_seuil, j_seuil))
                                    dataD(longb + 1) = CByte(lo_EBSD.BC(i_seuil, j_seuil))
                                    dataD(longb + 2) = CByte(lo_EBSD.BC(i_seuil, j_seuil))
                                    dataD(longb + 3) = 255
                                Case "Band Slope"
                                    dataD(longb) = CByte(lo_EBSD.BS(i_seuil, j_seuil))
                                    dataD(longb + 1) = CByte(lo_EBSD.BS(i_seuil, j_seuil))
                                    dataD(longb + 2) = CByte(lo_EBSD.BS(i_seuil, j_seuil))
                                    dataD(longb + 3) = 255
                                Case "M. A. D."

                                    ' MAD is rescaled to a grey level over its range, e.g. MAD
                                    ' 1.0 with MADMin 0.2 and MADMax 2.0 gives about 113.
                                    dataD(longb) = CByte((lo_EBSD.MAD(i_seuil, j_seuil) - lo_EBSD.MADMin) * (255 - 0.00001) / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                    dataD(longb + 1) = CByte((lo_EBSD.MAD(i_seuil, j_seuil) - lo_EBSD.MADMin) * (255 - 0.00001) / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                    dataD(longb + 2) = CByte((lo_EBSD.MAD(i_seuil, j_seuil) - lo_EBSD.MADMin) * (255 - 0.00001) / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                    dataD(longb + 3) = 255
                                Case "Custom Color..."
                                    dataD(longb) = lacouleurduBGint.B
                                    dataD(longb + 1) = lacouleurduBGint.G
                                    dataD(longb + 2) = lacouleurduBGint.R
                                    dataD(longb + 3) = 255

                            End Select

                        End If
                    End If
                    ' Two-sided test: with bounds ±5 degrees and 20 percent, values of at least 1
                    ' degree or at most -1 degree are coloured, and those in between get the
                    ' background.
                    If flagtypemap = 0 Then ' colormap field angle with interval superior to % dmax
                        If array3(id) >= PourcentMin / 100 * le_bord_superieur Or array3(id) <= PourcentMin / 100 * le_bord_inferieur Then
                            dataD(longb) = acolor.B
                            dataD(longb + 1) = acolor.G
                            dataD(longb + 2) = acolor.R
                            dataD(longb + 3) = 255
                        Else
                            Select Case EBSD_Interface.ComboBoxColoringBGInt.SelectedItem
                                Case "Band Contrast"
                                    dataD(longb) = CByte(lo_EBSD.BC(i_seuil, j_seuil))
                                    dataD(longb + 1) = CByte(lo_EBSD.BC(i_seuil, j_seuil))
                                    dataD(longb + 2) = CByte(lo_EBSD.BC(i_seuil, j_seuil))
                                    dataD(longb + 3) = 255
                                Case "Band Slope"
                                    dataD(longb) = CByte(lo_EBSD.BS(i_seuil, j_seuil))
                                    dataD(longb + 1) = CByte(lo_EBSD.BS(i_seuil, j_seuil))
                                    dataD(longb + 2) = CByte(lo_EBSD.BS(i_seuil, j_seuil))
                                    dataD(longb + 3) = 255
                                Case "M. A. D."
                                    dataD(longb) = CByte((lo_EBSD.MAD(i_seuil, j_seuil) - lo_EBSD.MADMin) * (255 - 0.00001) / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                    dataD(longb + 1) = CByte((lo_EBSD.MAD(i_seuil, j_seuil) - lo_EBSD.MADMin) * (255 - 0.00001) / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                    dataD(longb + 2) = CByte((lo_EBSD.MAD(i_seuil, j_seuil) - lo_EBSD.MADMin) * (255 - 0.00001) / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                    dataD(longb + 3) = 255
                                Case "Custom Color..."
                                    dataD(longb) = lacouleurduBGint.B
                                    dataD(longb + 1) = lacouleurduBGint.G
                                    dataD(longb + 2) = lacouleurduBGint.R
                                    dataD(longb + 3) = 255
                            End Select
                        End If

                    End If
                Else

                    dataD(longb) = 0
                    dataD(longb + 1) = 0
                    dataD(longb + 2) = 0
                    dataD(longb + 3) = 255
                End If

                ' The stored colour is rebuilt from the bytes just written (A, R, G, B at offsets
                ' 3, 2, 1, 0), so it matches what the bitmap shows for this scan pixel.
                lescouleurdelamap(i_seuil, j_seuil) = Color.FromArgb(CInt(dataD(longb + 3)), CInt(dataD(longb + 2)), CInt(dataD(longb + 1)), CInt(dataD(longb + 0)))

            End If

        Next kkx

        ' For the listed prefixes, when tallaza is set, dataD goes to one of two routines before
        ' being copied back, so their changes appear in limage; GRAV_C and unlisted prefixes skip
        ' this.
        Select Case nomcarto.Substring(DirName_TORVATRO.Length + 1, 6)
            Case "W1_GRA",
                 "W2_GRA",
                 "W3_GRA",
                 "W1_AVE",
                 "W2_AVE",
                 "W3_AVE",
                 "W1_CUS",
                 "W2_CUS",
                 "W3_CUS",
                 "W1_REF",
                 "W2_REF",
                 "W3_REF"
                If tallaza Then
                    If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then

                        plotlesTALLAZA_allmap(dataD, k, jj, lo_EBSD.ifois)

                    Else
                        ' The bound angles are passed as the UI values, without conversion to
                        ' radians here, with the boundary colour and size.
                        plotlesTALLAZA3_NEW(dataD, k, jj, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), lo_EBSD.ifois, colorTALLAZA, CInt(EBSD_Interface.NUD_sizebound.Value))

                    End If
                End If

            Case "DIS_GR",
                 "DISOR_",
                 "Custom",
                 "DIS_AV"

                If tallaza Then
                    If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then

                        plotlesTALLAZA_allmap(dataD, k, jj, lo_EBSD.ifois)

                    Else
                        plotlesTALLAZA3_NEW(dataD, k, jj, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), lo_EBSD.ifois, colorTALLAZA, CInt(EBSD_Interface.NUD_sizebound.Value))

                    End If
                End If
        End Select

        ' Separate byte offset walking the output rows, j for row and i for column; lemask_mapEBSD
        ' is indexed by output coordinates and must cover k×jj.
        Dim ooll1 As Integer = -4
        If Not FULLVERSION Then
            For j = 0 To jj - 1
                For i = 0 To k - 1
                    ooll1 += 4
                    ' Masked pixels in every lemod-th column are brightened by newcoul. Otherwise
                    ' a 15×15 square at the start of each 50-pixel cell is tinted. Math.Min caps
                    ' each channel, e.g. green 150 + 144 gives 255.
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        dataD(ooll1) = Math.Min(dataD(ooll1) + newcoul, 255)
                        dataD(ooll1 + 1) = Math.Min(dataD(ooll1 + 1) + newcoul, 255)
                        dataD(ooll1 + 2) = Math.Min(dataD(ooll1 + 2) + newcoul, 255)
                    ElseIf j Mod 50 < 15 And i Mod 50 < 15 Then
                        dataD(ooll1) = Math.Min(dataD(ooll1) + 255, 255)
                        dataD(ooll1 + 1) = Math.Min(dataD(ooll1 + 1) + 144, 255)
                        dataD(ooll1 + 2) = Math.Min(dataD(ooll1 + 2) + 30, 255)
                    End If
                Next i
            Next j
        End If


        ' The buffer must be copied back before UnlockBits or the edits are lost; any exception is
        ' swallowed and limage then keeps its previous bitmap.
        Try
            Marshal.Copy(dataD, 0, scan0D, dataD.Length) ' Ici la variable data qui contient l'image est copiée vers la variable scan0 via la variable bmpData de type BitmapData
            'Déverouiller la Bitmap
            bbD.UnlockBits(bmpDataD)
            bmpDataD = Nothing

            Erase dataD

            scan0D = Nothing

            limage = bbD

        Catch ex As Exception

        End Try


        ' And binds before Or, so fin_PGB runs when PGB is set on the last step, or whenever
        ' n_step is 0 even with PGB False.
        If PGB And i_step = n_step Or n_step = 0 Then
            fin_PGB()

        End If


    End Sub

End Class

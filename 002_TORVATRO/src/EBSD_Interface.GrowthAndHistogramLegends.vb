' Grows indexed regions of a working map into neighbouring unindexed pixels, renders three angle
' arrays plus a phase array into an ARGB bitmap, and builds normalised histograms for legends. The
' two growth routines read and rewrite the class-level arrays phi1_new, phi0_new, phi2_new and
' phas_new, sized by nbpixX_new and nbpixY_new, and dilate every region by one pixel per call.
' fait_new_map takes its arrays as arguments but scales colours with the angle bounds held in
' lo_EBSD. The histogram functions bin data between a caller-given minimum and maximum, using
' lo_EBSD.Phase to skip unindexed pixels and to split counts by phase.
Imports System.Runtime.InteropServices

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills each pixel whose phase is 0 from a 4-neighbour whose phase is above 0, with the grid
    ''' wrapped at all four edges. Repeated calls grow regions one pixel at a time until no zero
    ''' pixels remain.
    ''' </summary>
    Private Sub growth_periodic()
        ' Candidates go into fresh buffers rather than straight into the _new arrays, so a pixel
        ' filled in this pass cannot act as a source in the same pass. Growth therefore spreads
        ' exactly one pixel per call.
        Dim phi1_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim phi0_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim phi2_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim phas_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim i, j As Integer
        ' Only pixels with a phase above 0 act as sources. When several sources border the same
        ' empty pixel, the one visited last in this i-outer, j-inner scan wins, because its write
        ' overwrites the earlier ones.
        For i = 0 To nbpixX_new - 1 'grain growth
            For j = 0 To nbpixY_new - 1
                If phas_new(i, j) > 0 Then
                    If i + 1 <= nbpixX_new - 1 Then
                        If phas_new(i + 1, j) = 0 Then
                            phi1_temp(i + 1, j) = phi1_new(i, j)
                            phi0_temp(i + 1, j) = phi0_new(i, j)
                            phi2_temp(i + 1, j) = phi2_new(i, j)
                            phas_temp(i + 1, j) = phas_new(i, j)
                        End If
                    Else
                        ' Right neighbour of the last column wraps to column 0. For example, with
                        ' nbpixX_new = 100 and i = 99, the target is 99 - 99 = 0.
                        If phas_new(i - (nbpixX_new - 1), j) = 0 Then
                            phi1_temp(i - (nbpixX_new - 1), j) = phi1_new(i, j)
                            phi0_temp(i - (nbpixX_new - 1), j) = phi0_new(i, j)
                            phi2_temp(i - (nbpixX_new - 1), j) = phi2_new(i, j)
                            phas_temp(i - (nbpixX_new - 1), j) = phas_new(i, j)
                        End If
                    End If
                    If i - 1 >= 0 Then
                        If phas_new(i - 1, j) = 0 Then
                            phi1_temp(i - 1, j) = phi1_new(i, j)
                            phi0_temp(i - 1, j) = phi0_new(i, j)
                            phi2_temp(i - 1, j) = phi2_new(i, j)
                            phas_temp(i - 1, j) = phas_new(i, j)
                        End If
                    Else
                        ' Left neighbour of column 0 wraps to the last column: 0 + (100 - 1) = 99
                        ' for a 100-wide map.
                        If phas_new(i + (nbpixX_new - 1), j) = 0 Then
                            phi1_temp(i + (nbpixX_new - 1), j) = phi1_new(i, j)
                            phi0_temp(i + (nbpixX_new - 1), j) = phi0_new(i, j)
                            phi2_temp(i + (nbpixX_new - 1), j) = phi2_new(i, j)
                            phas_temp(i + (nbpixX_new - 1), j) = phas_new(i, j)
                        End If
                    End If
                    If j + 1 <= nbpixY_new - 1 Then
                        If phas_new(i, j + 1) = 0 Then
                            phi1_temp(i, j + 1) = phi1_new(i, j)
                            phi0_temp(i, j + 1) = phi0_new(i, j)
                            phi2_temp(i, j + 1) = phi2_new(i, j)
                            phas_temp(i, j + 1) = phas_new(i, j)
                        End If
                    Else
                        ' The same wrap applies in Y: the row after the last is row 0.
                        If phas_new(i, j - (nbpixY_new - 1)) = 0 Then
                            phi1_temp(i, j - (nbpixY_new - 1)) = phi1_new(i, j)
                            phi0_temp(i, j - (nbpixY_new - 1)) = phi0_new(i, j)
                            phi2_temp(i, j - (nbpixY_new - 1)) = phi2_new(i, j)
                            phas_temp(i, j - (nbpixY_new - 1)) = phas_new(i, j)
                        End If
                    End If
                    If j - 1 >= 0 Then
                        If phas_new(i, j - 1) = 0 Then
                            phi1_temp(i, j - 1) = phi1_new(i, j)
                            phi0_temp(i, j - 1) = phi0_new(i, j)
                            phi2_temp(i, j - 1) = phi2_new(i, j)
                            phas_temp(i, j - 1) = phas_new(i, j)
                        End If
                    Else
                        ' Row 0's upper neighbour is the last row.
                        If phas_new(i, j + (nbpixY_new - 1)) = 0 Then
                            phi1_temp(i, j + (nbpixY_new - 1)) = phi1_new(i, j)
                            phi0_temp(i, j + (nbpixY_new - 1)) = phi0_new(i, j)
                            phi2_temp(i, j + (nbpixY_new - 1)) = phi2_new(i, j)
                            phas_temp(i, j + (nbpixY_new - 1)) = phas_new(i, j)
                        End If
                    End If
                End If
            Next
        Next
        ' Commits only into pixels that were 0 before this pass. Pixels with no qualifying
        ' neighbour get the buffer's default of 0 and so stay unindexed, while existing nonzero or
        ' negative phases are never touched.
        For i = 0 To nbpixX_new - 1 'grain growth
            For j = 0 To nbpixY_new - 1
                If phas_new(i, j) = 0 Then
                    phi1_new(i, j) = phi1_temp(i, j)
                    phi0_new(i, j) = phi0_temp(i, j)
                    phi2_new(i, j) = phi2_temp(i, j)
                    phas_new(i, j) = phas_temp(i, j)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Performs the same steps as growth_periodic on the same shared arrays: one periodic
    ''' 4-neighbour dilation pass into phase-0 pixels.
    ''' </summary>
    Private Sub growth_periodic_full()
        Dim phi1_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim phi0_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim phi2_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim phas_temp(nbpixX_new - 1, nbpixY_new - 1) As Single
        Dim i, j As Integer
        For i = 0 To nbpixX_new - 1 'grain growth
            For j = 0 To nbpixY_new - 1
                If phas_new(i, j) > 0 Then
                    If i + 1 <= nbpixX_new - 1 Then
                        If phas_new(i + 1, j) = 0 Then
                            phi1_temp(i + 1, j) = phi1_new(i, j)
                            phi0_temp(i + 1, j) = phi0_new(i, j)
                            phi2_temp(i + 1, j) = phi2_new(i, j)
                            phas_temp(i + 1, j) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i - (nbpixX_new - 1), j) = 0 Then
                            phi1_temp(i - (nbpixX_new - 1), j) = phi1_new(i, j)
                            phi0_temp(i - (nbpixX_new - 1), j) = phi0_new(i, j)
                            phi2_temp(i - (nbpixX_new - 1), j) = phi2_new(i, j)
                            phas_temp(i - (nbpixX_new - 1), j) = phas_new(i, j)
                        End If
                    End If
                    If i - 1 >= 0 Then
                        If phas_new(i - 1, j) = 0 Then
                            phi1_temp(i - 1, j) = phi1_new(i, j)
                            phi0_temp(i - 1, j) = phi0_new(i, j)
                            phi2_temp(i - 1, j) = phi2_new(i, j)
                            phas_temp(i - 1, j) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i + (nbpixX_new - 1), j) = 0 Then
                            phi1_temp(i + (nbpixX_new - 1), j) = phi1_new(i, j)
                            phi0_temp(i + (nbpixX_new - 1), j) = phi0_new(i, j)
                            phi2_temp(i + (nbpixX_new - 1), j) = phi2_new(i, j)
                            phas_temp(i + (nbpixX_new - 1), j) = phas_new(i, j)
                        End If
                    End If
                    If j + 1 <= nbpixY_new - 1 Then
                        If phas_new(i, j + 1) = 0 Then
                            phi1_temp(i, j + 1) = phi1_new(i, j)
                            phi0_temp(i, j + 1) = phi0_new(i, j)
                            phi2_temp(i, j + 1) = phi2_new(i, j)
                            phas_temp(i, j + 1) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i, j - (nbpixY_new - 1)) = 0 Then
                            phi1_temp(i, j - (nbpixY_new - 1)) = phi1_new(i, j)
                            phi0_temp(i, j - (nbpixY_new - 1)) = phi0_new(i, j)
                            phi2_temp(i, j - (nbpixY_new - 1)) = phi2_new(i, j)
                            phas_temp(i, j - (nbpixY_new - 1)) = phas_new(i, j)
                        End If
                    End If
                    If j - 1 >= 0 Then
                        If phas_new(i, j - 1) = 0 Then
                            phi1_temp(i, j - 1) = phi1_new(i, j)
                            phi0_temp(i, j - 1) = phi0_new(i, j)
                            phi2_temp(i, j - 1) = phi2_new(i, j)
                            phas_temp(i, j - 1) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i, j + (nbpixY_new - 1)) = 0 Then
                            phi1_temp(i, j + (nbpixY_new - 1)) = phi1_new(i, j)
                            phi0_temp(i, j + (nbpixY_new - 1)) = phi0_new(i, j)
                            phi2_temp(i, j + (nbpixY_new - 1)) = phi2_new(i, j)
                            phas_temp(i, j + (nbpixY_new - 1)) = phas_new(i, j)
                        End If
                    End If
                End If
            Next
        Next
        ' Only pixels that were empty take buffered values, so pixels that already had a phase
        ' keep their original angles.
        For i = 0 To nbpixX_new - 1 'grain growth
            For j = 0 To nbpixY_new - 1
                If phas_new(i, j) = 0 Then
                    phi1_new(i, j) = phi1_temp(i, j)
                    phi0_new(i, j) = phi0_temp(i, j)
                    phi2_new(i, j) = phi2_temp(i, j)
                    phas_new(i, j) = phas_temp(i, j)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns a new bitmap in which each source cell becomes a multi-by-multi block. Colour
    ''' channels come from the three angles scaled to 0–255, unindexed cells get a fixed colour, and
    ''' an overlay is added when FULLVERSION is false. The caller owns the returned Bitmap and is
    ''' responsible for disposing it.
    ''' </summary>
    Public Function fait_new_map(ByVal nx As Integer, ByVal ny As Integer, ByVal arrayphi1(,) As Single, ByVal arrayphi0(,) As Single, ByVal arrayphi2(,) As Single, ByVal arrayphas(,) As Single, ByVal multi As Integer) As System.Drawing.Image

        Dim icol, jcol, k As Integer
        Dim phase0 As Single
        Dim phase1 As Single
        Dim phase2 As Single

        Dim lenewimage(nx, ny) As Single

        ' For example, nx = 200, ny = 150 and multi = 3 give a 600 × 450 image.
        Dim nbpixX As Integer = nx * multi
        Dim nbpixY As Integer = ny * multi

        Dim rect As New Rectangle(0, 0, nbpixX, nbpixY)
        Dim newimage As New Bitmap(nbpixX, nbpixY, Imaging.PixelFormat.Format32bppArgb)

        ' The pixels are locked and copied into a managed array, edited there, and copied back
        ' once before UnlockBits.
        Dim bmpdata As System.Drawing.Imaging.BitmapData = newimage.LockBits(rect, Imaging.ImageLockMode.ReadWrite, newimage.PixelFormat)
        Dim ptr As IntPtr = bmpdata.Scan0
        Dim bytes As Byte() = New Byte(bmpdata.Stride * newimage.Height - 1) {}
        Marshal.Copy(ptr, bytes, 0, bytes.Length)

        'correction automatique des figures de poles et printpoles

        For i = 0 To nx - 1
            For j = 0 To ny - 1
                ' Wraps the angles into [0, 2π] for phi1 and phi2 and into [0, π] for phi0.
                ' Because arrays are references, this changes the caller's arrays in place.
                Do While arrayphi1(i, j) > 2.0 * Math.PI
                    arrayphi1(i, j) = CSng(arrayphi1(i, j) - 2.0 * Math.PI)
                Loop
                Do While arrayphi0(i, j) > Math.PI
                    arrayphi0(i, j) = CSng(arrayphi0(i, j) - Math.PI)
                Loop
                Do While arrayphi2(i, j) > 2.0 * Math.PI
                    arrayphi2(i, j) = CSng(arrayphi2(i, j) - 2.0 * Math.PI)
                Loop

                Do While arrayphi1(i, j) < 0
                    arrayphi1(i, j) = CSng(arrayphi1(i, j) + 2.0 * Math.PI)
                Loop
                Do While arrayphi0(i, j) < 0
                    arrayphi0(i, j) = CSng(arrayphi0(i, j) + Math.PI)
                Loop
                Do While arrayphi2(i, j) < 0
                    arrayphi2(i, j) = CSng(arrayphi2(i, j) + 2.0 * Math.PI)
                Loop
            Next
        Next

        'remplissage de la table RGB a partir des tables ZMap et Phase deja pleines

        Dim ii As Integer = -4
        ' ii is the byte offset of the current pixel and advances 4 per pixel across rows with no
        ' per-row correction. This works because a 32bpp row always occupies exactly width × 4
        ' bytes.
        icol = 0
        jcol = 0
        For j = 0 To nbpixY - 1
            ' Integer division maps each output pixel back to its source cell. With multi = 3,
            ' output columns 0–2 read cell 0 and columns 3–5 read cell 1.
            jcol = CInt(Int(j / multi))
            For i = 0 To nbpixX - 1
                icol = CInt(Int(i / multi))
                ii = ii + 4
                phase0 = 0
                phase1 = 0
                phase2 = 0


                ' Linear scaling onto 0–255. For example, min 0, max 6.2832 and value 3.1416 give
                ' 127.5, which CByte rounds to 128. If a range is zero, the channel stays 0. The
                ' min and max must bracket the wrapped angles, because CByte raises
                ' OverflowException outside 0–255.
                If lo_EBSD.phi1Max - lo_EBSD.phi1Min > 0.0F Then phase1 = CSng((arrayphi1(icol, jcol) - lo_EBSD.phi1Min) / (lo_EBSD.phi1Max - lo_EBSD.phi1Min) * 255.0F)
                If lo_EBSD.phi0Max - lo_EBSD.phi0Min > 0.0F Then phase0 = CSng((arrayphi0(icol, jcol) - lo_EBSD.phi0Min) / (lo_EBSD.phi0Max - lo_EBSD.phi0Min) * 255.0F)
                If lo_EBSD.phi2Max - lo_EBSD.phi2Min > 0.0F Then phase2 = CSng((arrayphi2(icol, jcol) - lo_EBSD.phi2Min) / (lo_EBSD.phi2Max - lo_EBSD.phi2Min) * 255.0F)

                If arrayphas(icol, jcol) > 0.0F Then
                    ' Format32bppArgb stores bytes as blue, green, red, alpha, so phi2 drives
                    ' blue, phi0 drives green and phi1 drives red, all at full opacity.
                    bytes(ii) = CByte(phase2)

                    bytes(ii + 1) = CByte(phase0)
                    bytes(ii + 2) = CByte(phase1)

                    bytes(ii + 3) = 255
                Else
                    ' Cells with phase 0 or below get the fixed bytes 54, 46, 38 (blue, green,
                    ' red).
                    bytes(ii) = 54
                    bytes(ii + 1) = 46
                    bytes(ii + 2) = 38
                    bytes(ii + 3) = 255
                End If

                ' Phase value 1000 is drawn with the same fixed colour even though it is positive.
                ' Because this check runs after the branch above, it overrides the angle colour.
                If arrayphas(icol, jcol) = 1000.0F Then
                    bytes(ii) = 54
                    bytes(ii + 1) = 46
                    bytes(ii + 2) = 38
                    bytes(ii + 3) = 255
                End If
            Next
        Next

        ' The overlay pass indexes lemask_mapEBSD by output pixel coordinates, after scaling by
        ' multi, so the mask must cover nbpixX × nbpixY.
        If Not FULLVERSION Then
            'remplissage de la table RGB avec le masque
            ii = -4
            For j = 0 To nbpixY - 1
                For i = 0 To nbpixX - 1
                    ii = ii + 4
                    ' Where the mask is 0, every lemod-th column is brightened by newcoul, with
                    ' each channel capped at 255.
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        bytes(ii) = CByte(Math.Min(bytes(ii) + newcoul, 255))
                        bytes(ii + 1) = CByte(Math.Min(bytes(ii + 1) + newcoul, 255))
                        bytes(ii + 2) = CByte(Math.Min(bytes(ii + 2) + newcoul, 255))
                    ElseIf j Mod 50 < 15 And i Mod 50 < 15 Then
                        ' Elsewhere, a 15 × 15 patch in the corner of every 50 × 50 tile gets blue
                        ' +255, green +144 and red +30, each capped at 255. This branch is only
                        ' reached when the mask condition above fails.
                        bytes(ii) = CByte(Math.Min(bytes(ii) + 255, 255))
                        bytes(ii + 1) = CByte(Math.Min(bytes(ii + 1) + 144, 255))
                        bytes(ii + 2) = CByte(Math.Min(bytes(ii + 2) + 30, 255))
                    End If
                Next
            Next

        End If

        ' The edited bytes must be copied back before UnlockBits, otherwise the bitmap keeps its
        ' original blank contents.
        Marshal.Copy(bytes, 0, ptr, bytes.Length)
        newimage.UnlockBits(bmpdata)
        bmpdata = Nothing
        bytes = Nothing
        ptr = Nothing

        ' The bitmap is returned unlocked and ready to draw.
        fait_new_map = newimage
    End Function

    Private Sub AddMapToPresentationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a per-phase density histogram of the map's values. The result is sized (bins + 2) ×
    ''' Nbphase, and each phase column is normalised to unit area. If lo_EBSD.nbpix is 0, Nothing is
    ''' returned.
    ''' </summary>
    Private Function histo_legende(ByVal lemin As Single, ByVal lemax As Single, ByVal lamap As MAP) As Array

        Dim lemapactuelle(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single

        ' The values come from lamap, but the phase of each pixel is read from lo_EBSD.Phase, so
        ' both must share the lo_EBSD pixel grid.
        lemapactuelle = lamap.lesdonneesdelamap
        Dim nbvalues, indice As Integer
        Dim minvalue, maxvalue, nbbin, nincrement As Single
        Dim histoX(,) As Single
        Dim m1 As Single = 0.0F
        Dim m2 As Single = 0.0F
        Dim nbptparphase(lo_EBSD.Nbphase - 1) As Object

        nbvalues = lo_EBSD.nbpix

        ' A nonzero Integer tests True here. When it is 0, histoX is never allocated.
        If nbvalues Then

            minvalue = lemin
            maxvalue = lemax
            ' The bin count grows with the natural log of the pixel count. For 10000 pixels, 1 +
            ' 10 × 9.2103 / 3 = 31.70.
            nbbin = CSng(1 + 10 * Math.Log(nbvalues) / 3)
            nincrement = (maxvalue - minvalue) / nbbin
            Dim numberribbons As Integer = lo_EBSD.Nbphase

            ' If min equals max, a width of 1 avoids division by zero. No value can then pass the
            ' strict bounds, so every bin stays 0.
            If nincrement = 0 Then
                nincrement = 1.0F
            End If

            ' The Single bound is rounded on conversion: 31.70 + 1 = 32.70 becomes 33, giving bins
            ' 0–33.
            ReDim histoX(nbbin + 1, numberribbons - 1)

            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    m1 += CSng(lemapactuelle(i, j))
                    m2 += CSng(lemapactuelle(i, j) * lemapactuelle(i, j))


                    ' Both bounds are exclusive, so values equal to the minimum or maximum are
                    ' dropped, as are phase-0 pixels. A phase outside 1..Nbphase would index out
                    ' of range.
                    If lemapactuelle(i, j) < maxvalue And lemapactuelle(i, j) > minvalue And lo_EBSD.Phase(i, j) <> 0 Then

                        ' Bins start at 1, so bin 0 stays empty. With min 0, width 0.5 and value
                        ' 1.2, Int(2.4) + 1 = 3. Because values are below the maximum, the index
                        ' stays at most Int(31.70) + 1 = 32, inside the array.
                        indice = CInt((Int((lemapactuelle(i, j) - minvalue) / nincrement) + 1))
                        histoX(indice, lo_EBSD.Phase(i, j) - 1) = histoX(indice, lo_EBSD.Phase(i, j) - 1) + 1
                        nbptparphase(lo_EBSD.Phase(i, j) - 1) = nbptparphase(lo_EBSD.Phase(i, j) - 1) + 1

                    End If

                Next
            Next


            For k = 0 To numberribbons - 1
                For i = 0 To nbbin + 1
                    If nbptparphase(k) > 0 Then
                        ' Dividing by the phase's point count and the bin width gives a density,
                        ' so height × width summed over bins equals 1. For example, 50 of 200
                        ' points in a bin 0.5 wide gives 0.5.
                        histoX(i, k) = (histoX(i, k) / nbptparphase(k)) / nincrement

                    Else
                        histoX(i, k) = 0.0F
                    End If
                Next
            Next

            ' ce n'est pas le min et le max que l'on veut, c'est au niveau de l'chelle
            m1 = m1 / lo_EBSD.nbpix
            m2 = m2 / lo_EBSD.nbpix

        End If

        ' The result is returned as a general Array, so callers must cast it back to a
        ' two-dimensional Single array.
        histo_legende = histoX


    End Function

    ''' <summary>
    ''' Same binning as histo_legende, but all indexed phases are merged into one one-dimensional
    ''' histogram normalised by the total number of counted points.
    ''' </summary>
    Private Function histo_legende_allphases(ByVal lemin As Single, ByVal lemax As Single, ByVal lamap As MAP) As Array

        Dim lemapactuelle(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single

        lemapactuelle = lamap.lesdonneesdelamap
        Dim nbvalues, indice, nbptparphase As Integer
        Dim minvalue, maxvalue, nbbin, nincrement As Single
        Dim histoX() As Single
        Dim m1 As Single = 0.0F
        Dim m2 As Single = 0.0F

        nbvalues = lo_EBSD.nbpix

        If nbvalues Then

            minvalue = lemin
            maxvalue = lemax
            ' Uses 1.5 times as many bins. For 10000 pixels, 31.70 × 1.5 = 47.56 bins, so ReDim
            ' 48.56 rounds to 49 and the largest index filled is Int(47.56) + 1 = 48.
            nbbin = CSng((1 + 10 * Math.Log(nbvalues) / 3) * 1.5)
            nincrement = (maxvalue - minvalue) / nbbin
            Dim numberribbons As Integer = lo_EBSD.Nbphase

            If nincrement = 0 Then
                nincrement = 1.0F
            End If

            ReDim histoX(nbbin + 1)

            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    m1 += CSng(lemapactuelle(i, j))
                    m2 += CSng(lemapactuelle(i, j) * lemapactuelle(i, j))


                    If lemapactuelle(i, j) < maxvalue And lemapactuelle(i, j) > minvalue And lo_EBSD.Phase(i, j) <> 0 Then

                        indice = CInt((Int((lemapactuelle(i, j) - minvalue) / nincrement) + 1))
                        histoX(indice) = histoX(indice) + 1
                        ' A single running total replaces the per-phase counts.
                        nbptparphase += 1

                    End If

                Next
            Next


            For i = 0 To nbbin + 1
                If nbptparphase > 0 Then
                    ' The whole histogram integrates to 1 over the bin width, and is all zeros
                    ' when no pixel fell inside the bounds.
                    histoX(i) = (histoX(i) / nbptparphase) / nincrement

                Else
                    histoX(i) = 0.0F
                End If
            Next

            ' ce n'est pas le min et le max que l'on veut, c'est au niveau de l'chelle
            m1 = m1 / lo_EBSD.nbpix
            m2 = m2 / lo_EBSD.nbpix

        End If

        histo_legende_allphases = histoX


    End Function

    ''' <summary>
    ''' Pools layers 0 and 1 of lesdata into one histogram, using the same bin rule as
    ''' histo_legende_allphases. A pixel can therefore contribute two counts. lesdata must span at
    ''' least NbpixX × NbpixY × 2.
    ''' </summary>
    Private Function histo_legende_allphases_TALLAZA(ByVal lemin As Single, ByVal lemax As Single, ByVal lesdata(,,) As Single) As Array

        Dim nbvalues, indice, nbptparphase As Integer
        Dim minvalue, maxvalue, nbbin, nincrement As Single
        Dim histoX() As Single
        Dim m1 As Single = 0.0F
        Dim m2 As Single = 0.0F

        nbvalues = lo_EBSD.nbpix

        If nbvalues Then

            minvalue = lemin
            maxvalue = lemax
            nbbin = CSng((1 + 10 * Math.Log(nbvalues) / 3) * 1.5)
            nincrement = (maxvalue - minvalue) / nbbin
            Dim numberribbons As Integer = lo_EBSD.Nbphase

            If nincrement = 0 Then
                nincrement = 1.0F
            End If

            ReDim histoX(nbbin + 1)

            ' First pass: layer 0, skipping pixels whose lo_EBSD phase is 0.
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    m1 += CSng(lesdata(i, j, 0))
                    m2 += CSng(lesdata(i, j, 0) * lesdata(i, j, 0))


                    If lesdata(i, j, 0) < maxvalue And lesdata(i, j, 0) > minvalue And lo_EBSD.Phase(i, j) <> 0 Then

                        indice = CInt((Int((lesdata(i, j, 0) - minvalue) / nincrement) + 1))
                        histoX(indice) = histoX(indice) + 1
                        nbptparphase += 1

                    End If

                Next
            Next

            ' Second pass: layer 1 adds to the same bins and the same total, using the same phase
            ' filter.
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    m1 += CSng(lesdata(i, j, 1))
                    m2 += CSng(lesdata(i, j, 1) * lesdata(i, j, 1))


                    If lesdata(i, j, 1) < maxvalue And lesdata(i, j, 1) > minvalue And lo_EBSD.Phase(i, j) <> 0 Then

                        indice = CInt((Int((lesdata(i, j, 1) - minvalue) / nincrement) + 1))
                        histoX(indice) = histoX(indice) + 1
                        nbptparphase += 1

                    End If

                Next
            Next


            For i = 0 To nbbin + 1
                If nbptparphase > 0 Then
                    ' Normalised by the combined count of both layers, so the pooled histogram has
                    ' unit area.
                    histoX(i) = (histoX(i) / nbptparphase) / nincrement

                Else
                    histoX(i) = 0.0F
                End If
            Next

            ' ce n'est pas le min et le max que l'on veut, c'est au niveau de l'chelle
            m1 = m1 / lo_EBSD.nbpix
            m2 = m2 / lo_EBSD.nbpix

        End If

        ' Returns Nothing when lo_EBSD.nbpix is 0, otherwise a one-dimensional Single array.
        histo_legende_allphases_TALLAZA = histoX


    End Function

End Class

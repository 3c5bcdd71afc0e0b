' Renders an EBSD map as a 32-bit bitmap in which each source pixel becomes an ifois by ifois
' block, with grain boundaries drawn over a chosen background. faitunemapbound first fills every
' block from the selected background (band contrast, band slope, MAD, IPF colour or one custom
' colour). It then overrides non-indexed pixels and one chosen phase. A second pass draws each
' pixel's right and lower boundary from lo_EBSD.ttheta, either black or coloured from the colour
' scale. Pixels are edited in a managed byte copy of the locked bitmap that is written back at the
' end, and the results are left in class fields, with the image in limage.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP

    Public Sub faitunemapbound(ByVal minbound As Single, ByVal maxbound As Single, ByVal colortype As String,
         ByVal backgroungmap As String, ByVal thickness As Integer, ByVal nonindex As Boolean, ByVal phascol As Boolean,
         ByVal quelphase As Integer, ByVal phlacol As System.Drawing.Color, ByVal ifois As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True)

        Dim n As Integer
        Dim l, m, maxl, maxm As Integer


        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO plus one separator character and have at least
        ' 10 more characters, or Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)


        ' leMin and leMax keep the bounds in degrees, while the parameters are turned into radians
        ' below to match ttheta.
        leMin = minbound
        leMax = maxbound
        leMinABS = minbound
        leMaxABS = maxbound
        colorbartype = colortype
        minbound = minbound * Math.PI / 180
        maxbound = maxbound * Math.PI / 180
        ' Both arrays are sized to the source grid, not the enlarged image, so every block of
        ' ifois by ifois output pixels writes the same entry.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim valcartoXtemp(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single
        maxl = lo_EBSD.NbpixX
        maxm = lo_EBSD.NbpixY

        ' Output size is the source size times ifois, for example 200 by 150 pixels with ifois 3
        ' gives a 600 by 450 bitmap.
        Dim u As Integer = (maxl * ifois)
        Dim v As Integer = (maxm * ifois)

        Dim rect As Rectangle = New Rectangle(0, 0, u, v)

        Dim bmp As Bitmap = New Bitmap(u, v, PixelFormat.Format32bppArgb)
        Dim bmpData As BitmapData = bmp.LockBits(rect, ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        ' The buffer spans Stride times Height bytes; with 32 bits per pixel the stride is 4 * u,
        ' which the vertical line offsets below rely on.
        Dim rgbValues As Byte() = New Byte(bmpData.Stride * bmp.Height - 1) {}
        Runtime.InteropServices.Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

        Dim c, no, nh, nw As Integer

        ' Starting at -4 lets the first increment of 4 point at byte 0; each pixel occupies bytes
        ' B, G, R, A in that order.
        no = -4
        If backgroungmap = "I. P. F." Then
            ' Called only for the I. P. F. background and before the loop, since that case reads
            ' couleurIPF for every pixel.
            lo_EBSD.IPF_EBSD(
                EBSD_Interface.NUD_IPF_1.Value,
                EBSD_Interface.NUD_IPF_2.Value,
                EBSD_Interface.NUD_IPF_3.Value,
                CSng(EBSD_Interface.IPF_NUDPhase.Value),
                True)
        End If

        If PGB Then debut_PGB("Plotting Map " & nommap, 0, 0)

        For n = 0 To v * u - 1
            If PGB Then active_PGB(n, v * u, 0, 0)

            ' Maps output index n to output row l and column m, then to source cell (nw, nh) by
            ' dividing by ifois. For example, with ifois 2 and n = 5*u + 3, l is 5, m is 3, nh is
            ' 2 and nw is 1.
            l = Int(n / u)
            m = Int(n Mod u)
            nh = Int(l / ifois)
            nw = Int(m / ifois)
            c = nh * lo_EBSD.NbpixX + nw
            no = no + 4

            Select Case backgroungmap

                Case "Band Contrast"

                    rgbValues(no) = lo_EBSD.BC(nw, nh)
                    rgbValues(no + 1) = lo_EBSD.BC(nw, nh)
                    rgbValues(no + 2) = lo_EBSD.BC(nw, nh)
                    rgbValues(no + 3) = 255

                    lescouleurdelamap(nw, nh) = Color.FromArgb(255, lo_EBSD.BC(nw, nh), lo_EBSD.BC(nw, nh), lo_EBSD.BC(nw, nh))

                Case "Band Slope"

                    rgbValues(no) = lo_EBSD.BS(nw, nh)
                    rgbValues(no + 1) = lo_EBSD.BS(nw, nh)
                    rgbValues(no + 2) = lo_EBSD.BS(nw, nh)
                    rgbValues(no + 3) = 255

                    lescouleurdelamap(nw, nh) = Color.FromArgb(255, lo_EBSD.BS(nw, nh), lo_EBSD.BS(nw, nh), lo_EBSD.BS(nw, nh))

                Case "M. A. D."

                    ' MAD is scaled linearly between MADMin and MADMax onto a grey level: MADMin
                    ' gives 0, MADMax about 255, and the midpoint about 127.5 before conversion to
                    ' Byte.
                    rgbValues(no) = (lo_EBSD.MAD(nw, nh) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    rgbValues(no + 1) = (lo_EBSD.MAD(nw, nh) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    rgbValues(no + 2) = (lo_EBSD.MAD(nw, nh) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    rgbValues(no + 3) = 255

                    lescouleurdelamap(nw, nh) = Color.FromArgb(255, rgbValues(no + 2), rgbValues(no + 1), rgbValues(no))

                Case "I. P. F."
                    rgbValues(no) = couleurIPF(nw, nh).B
                    rgbValues(no + 1) = couleurIPF(nw, nh).G
                    rgbValues(no + 2) = couleurIPF(nw, nh).R
                    rgbValues(no + 3) = 255

                    lescouleurdelamap(nw, nh) = couleurIPF(nw, nh)
                Case "Custom Color..."
                    rgbValues(no) = lacouleurduBG.B
                    rgbValues(no + 1) = lacouleurduBG.G
                    rgbValues(no + 2) = lacouleurduBG.R
                    rgbValues(no + 3) = 255
                    lescouleurdelamap(nw, nh) = lacouleurduBG
            End Select
            ' Applied after the background, so it replaces it for phase 0. It uses either a
            ' clamped band-contrast grey or Couleur_non_indexed, including that colour's alpha.
            If nonindex = True AndAlso lo_EBSD.Phase(nw, nh) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim BC As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(nw, nh))))
                    rgbValues(no) = BC
                    rgbValues(no + 1) = BC
                    rgbValues(no + 2) = BC
                    rgbValues(no + 3) = 255
                    lescouleurdelamap(nw, nh) = Color.FromArgb(255, BC, BC, BC)
                Else
                    rgbValues(no) = Couleur_non_indexed.B
                    rgbValues(no + 1) = Couleur_non_indexed.G
                    rgbValues(no + 2) = Couleur_non_indexed.R
                    rgbValues(no + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(nw, nh) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If

            End If
            ' Checked last, so when quelphase is 0 this colour overrides the non-indexed colour.
            If phascol = True AndAlso lo_EBSD.Phase(nw, nh) = quelphase Then
                rgbValues(no) = phlacol.B
                rgbValues(no + 1) = phlacol.G
                rgbValues(no + 2) = phlacol.R
                rgbValues(no + 3) = 255
                lescouleurdelamap(nw, nh) = phlacol

            End If

        Next n

        no = -4
        ' Both calls use identical arguments: one keeps the colours and the other the intervals.
        ' Map_colorbar uses them later to colour boundaries.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).intervals
        progression_type = colorbar_TALLAZA.progression_type

        For n = 0 To v * u - 1
            l = Int(n / u)
            m = Int(n Mod u)
            nh = Int(l / ifois)
            nw = Int(m / ifois)
            c = nh * lo_EBSD.NbpixX + nw
            no = no + 4

            ' The stored value is the mean of the right and lower boundary angles in degrees. A
            ' side at or above 998 is left out, and the value is 0 when both sides are.
            If lo_EBSD.ttheta(c, 0) < 998 And lo_EBSD.ttheta(c, 1) < 998 Then lesdonneesdelamap(nw, nh) = (lo_EBSD.ttheta(c, 0) + lo_EBSD.ttheta(c, 1)) / 2 * 180 / Math.PI
            If lo_EBSD.ttheta(c, 0) < 998 And lo_EBSD.ttheta(c, 1) > 997 Then lesdonneesdelamap(nw, nh) = (lo_EBSD.ttheta(c, 0)) * 180 / Math.PI
            If lo_EBSD.ttheta(c, 0) > 997 And lo_EBSD.ttheta(c, 1) < 998 Then lesdonneesdelamap(nw, nh) = (lo_EBSD.ttheta(c, 1)) * 180 / Math.PI
            If lo_EBSD.ttheta(c, 0) > 997 And lo_EBSD.ttheta(c, 1) > 997 Then lesdonneesdelamap(nw, nh) = 0

            ' ttheta(c, 0) belongs to the boundary with the right neighbour, so it is drawn only
            ' at the last output column of the cell, where (m + 1) Mod ifois is 0. It starts there
            ' and runs thickness pixels rightward. With ifois 3 and thickness 2, cell nw draws
            ' columns 3*nw+2 and 3*nw+3.
            If lo_EBSD.ttheta(c, 0) > 998 And Int((m + 1) Mod ifois) = 0 Then
                ' The neighbour must exist and at least one of the two pixels must be indexed
                ' (phase not 0).
                If nw + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(nw + 1, nh) <> 0 Or lo_EBSD.Phase(nw, nh) <> 0) Then

                    For n2 As Integer = 0 To thickness - 1
                        ' Writes beyond the buffer throw and are ignored, which clips lines at the
                        ' image edge.
                        Try
                            rgbValues(no + n2 * 4) = 0
                            rgbValues(no + n2 * 4 + 1) = 0
                            rgbValues(no + n2 * 4 + 2) = 0
                            rgbValues(no + n2 * 4 + 3) = 255
                        Catch ex As Exception


                        End Try
                    Next
                End If
            End If
            ' ttheta(c, 1) belongs to the lower neighbour, so it is drawn on the last output row
            ' of the cell, stepping down a whole row (4 * u bytes) per thickness pixel.
            If lo_EBSD.ttheta(c, 1) > 998 And Int((l + 1) Mod ifois) = 0 Then
                If nh + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(nw, nh + 1) <> 0 Or lo_EBSD.Phase(nw, nh) <> 0) Then

                    For n2 As Integer = 0 To thickness - 1
                        Try
                            rgbValues(no + n2 * 4 * u) = 0
                            rgbValues(no + n2 * 4 * u + 1) = 0
                            rgbValues(no + n2 * 4 * u + 2) = 0
                            rgbValues(no + n2 * 4 * u + 3) = 255
                        Catch ex As Exception

                        End Try
                    Next
                End If
            End If


            ' The lower limit is never above 5 degrees: a minbound of 10 degrees still colours
            ' angles above 5. Both comparisons are strict. Values at or above 998 are excluded, so
            ' this never overlaps the black case above.
            If lo_EBSD.ttheta(c, 0) > Math.Min(minbound, 5 / 180 * Math.PI) And lo_EBSD.ttheta(c, 0) < maxbound And Int((m + 1) Mod ifois) = 0 And lo_EBSD.ttheta(c, 0) < 998 Then
                If nw + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(nw + 1, nh) <> 0 Or lo_EBSD.Phase(nw, nh) <> 0) Then
                    ' The colour comes from where the angle falls between minbound and maxbound on
                    ' the scale just built. Boundary colours go only into rgbValues, not into
                    ' lescouleurdelamap.
                    Dim cou As Color = Map_colorbar(minbound, maxbound, lo_EBSD.ttheta(c, 0), scale_couleurs, scale_intervals, colorbar_TALLAZA.progression_type)
                    For n2 As Integer = 0 To thickness - 1
                        Try
                            rgbValues(no + n2 * 4) = cou.B
                            rgbValues(no + n2 * 4 + 1) = cou.G
                            rgbValues(no + n2 * 4 + 2) = cou.R
                            rgbValues(no + n2 * 4 + 3) = 255
                        Catch ex As Exception

                        End Try
                    Next
                End If
            End If
            If lo_EBSD.ttheta(c, 1) > Math.Min(minbound, 5 / 180 * Math.PI) And lo_EBSD.ttheta(c, 1) < maxbound And Int((l + 1) Mod ifois) = 0 And lo_EBSD.ttheta(c, 1) < 998 Then
                If nh + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(nw, nh + 1) <> 0 Or lo_EBSD.Phase(nw, nh) <> 0) Then

                    Dim cou As Color = Map_colorbar(minbound, maxbound, lo_EBSD.ttheta(c, 1), scale_couleurs, scale_intervals, colorbar_TALLAZA.progression_type)
                    For n2 As Integer = 0 To thickness - 1
                        Try
                            rgbValues(no + n2 * 4 * u) = cou.B
                            rgbValues(no + n2 * 4 * u + 1) = cou.G
                            rgbValues(no + n2 * 4 * u + 2) = cou.R
                            rgbValues(no + n2 * 4 * u + 3) = 255
                        Catch ex As Exception

                        End Try
                    Next
                End If
            End If

        Next n

        ' This pass works at output resolution, indexing lemask_mapEBSD by output column and row.
        ' Where the mask is 0, every lemod-th column is lightened by newcoul. Elsewhere, a 15 by
        ' 15 pixel square at the corner of each 50 pixel tile is brightened. Each channel is
        ' capped at 255.
        If FULLVERSION = False Then
            no = -4
            For l = 0 To v - 1
                For m = 0 To u - 1
                    no = no + 4
                    If lemask_mapEBSD(m, l) = 0 And m Mod lemod = 0 Then
                        'coefmanquant
                        rgbValues(no) = Math.Min(rgbValues(no) + newcoul, 255)
                        rgbValues(no + 1) = Math.Min(rgbValues(no + 1) + newcoul, 255)
                        rgbValues(no + 2) = Math.Min(rgbValues(no + 2) + newcoul, 255)
                    Else
                        If l Mod 50 < 15 And m Mod 50 < 15 Then 'coefmanquant
                            rgbValues(no) = Math.Min(rgbValues(no) + 255, 255)
                            rgbValues(no + 1) = Math.Min(rgbValues(no + 1) + 144, 255)
                            rgbValues(no + 2) = Math.Min(rgbValues(no + 2) + 30, 255)
                        End If
                    End If
                Next
            Next

        End If

        If PGB Then fin_PGB()


        ' The edited bytes must be copied back before UnlockBits, or the bitmap keeps its original
        ' contents.
        System.Runtime.InteropServices.Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)
        bmp.UnlockBits(bmpData)
        bmpData = Nothing
        rgbValues = Nothing
        ptr = Nothing


        ' The finished bitmap is handed to the limage field for display.
        limage = bmp


    End Sub


End Class

' Renders a per-pixel slip-system map of the EBSD scan into a 32-bit ARGB bitmap enlarged by an
' integer factor. It also fills class-level arrays with each source pixel's value, slip-system
' label and final colour. The routine locks the bitmap and copies its bytes into a managed buffer.
' It writes every zoomed pixel from the source cell it falls in, then applies the non-indexed and
' other-phase overrides, optional boundary drawing and an extra pattern pass, before copying the
' buffer back and storing the image in limage. Pixels outside the bounds or without a slip system
' show a greyscale background from band contrast, band slope or MAD, or a dialog colour.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP


    'Map 1.0
    Public Sub faitunemapSlipSystem(lideal As Array, PRM_comp_misor As Array, ladesominideal As Array, PRM_comp_color As Array, flagjdg As Boolean, backgroungmap As String, colorbartypex As String, ByVal minbound As Single, ByVal maxbound As Single, ByVal ifois As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True)
        'declaration de variables
        Dim itoustypes As Integer
        ' Row-major index into the flat input arrays: source row times NbpixX plus source column.
        Dim adresse1d As Integer
        Dim couleurajoutee As Color

        pathmap = nomcarto
        ' Takes the 10 characters after the directory and its separator, so nomcarto must be at
        ' least DirName_TORVATRO.Length + 11 characters long or Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        'initialisation des variables
        leMin = (minbound)
        leMax = (maxbound)
        ' The absolute limits take the same bounds as the relative ones just set.
        leMinABS = (minbound)
        leMaxABS = (maxbound)
        colorbartype = ""

        ' Sized to the unzoomed scan and indexed (column, row), so each zoomed pixel writes back
        ' into the source cell it comes from.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' Any string other than the four listed leaves itoustypes at 0, so an unknown mode renders
        ' like From Black.
        Select Case colorbartypex
            Case Is = "From Black"
                itoustypes = 0
            Case Is = "From White"
                itoustypes = 1
            Case Is = "Transparent"
                itoustypes = 2
            Case Is = "No Variation"
                itoustypes = 3
        End Select

        Dim nx As Integer = lo_EBSD.NbpixX
        Dim ny As Integer = lo_EBSD.NbpixY
        Dim cartoscale(nx, ny) As Single
        ' ifois is the integer zoom; with 0 the Bitmap constructor gets a zero size and throws, so
        ' it must be at least 1. With a 100 x 80 scan and ifois 3 the bitmap is 300 x 240.
        Dim nxzoom As Integer = nx * ifois
        Dim nyzoom As Integer = ny * ifois

        Dim rect As New Rectangle(0, 0, nxzoom, nyzoom)
        ' Format32bppArgb stores each pixel as four bytes in blue, green, red, alpha order, which
        ' is why every write below puts B at offset 0 and A at offset 3.
        Dim bmp As Bitmap = New Bitmap(nxzoom, nyzoom, Imaging.PixelFormat.Format32bppArgb)
        ' The lock is held until UnlockBits, after the buffer has been copied back.
        Dim bmpData As BitmapData = bmp.LockBits(rect, ImageLockMode.ReadWrite, bmp.PixelFormat)

        Dim ptr As IntPtr = bmpData.Scan0
        ' For 32 bpp each row is exactly four bytes per column, so the buffer is 4 * nxzoom *
        ' nyzoom bytes with no padding and a counter stepping by 4 walks it in row order.
        Dim byteSize As Integer = bmpData.Stride * bmp.Height
        Dim pixelvalues(byteSize - 1) As Byte
        ' The current bitmap bytes are copied in, so branches that write nothing leave a pixel as
        ' it was.
        Marshal.Copy(ptr, pixelvalues, 0, pixelvalues.Length)

        'boucle sur les pixels
        Dim ix As Integer
        Dim iy As Integer
        ' Starts at -4 so the first increment of 4 lands on byte 0.
        Dim icompteur As Integer = -4
        If PGB = True Then debut_PGB("Plotting Map", I_Step_G, N_Step_G)
        icompteur = -4

        ' One pass over every zoomed pixel in row-major order; j is row * nxzoom + column.
        For j = 0 To nyzoom * nxzoom - 1
            If PGB = True Then active_PGB(j, nyzoom * nxzoom, I_Step_G, N_Step_G)

            ' ix is the zoomed row and iy the zoomed column; VB's / gives a floating quotient that
            ' Int floors. With nxzoom 4 and j 7, ix is 1 and iy is 3, and with ifois 2 these map
            ' to source row 0, column 1.
            ix = Int(j / nxzoom)
            iy = Int(j Mod nxzoom)
            Dim ix2 As Integer = Int(ix / ifois)
            Dim iy2 As Integer = Int(iy / ifois)

            ' Continuing the example with NbpixX 2, adresse1d is 0 * 2 + 1 = 1.
            adresse1d = ix2 * lo_EBSD.NbpixX + iy2
            icompteur = icompteur + 4

            ' Each source cell is written ifois * ifois times with the same values, once per
            ' zoomed pixel it covers.
            lesdonneesdelamap(iy2, ix2) = ladesominideal(adresse1d) 'ajout de données reliees a la petite map
            lesdonneesdelamap2(iy2, ix2) = Crystal_Plasticity_EBSD.tab_slip_system_string(lideal(adresse1d)) 'ajout de données reliees a la petite map

            ' A slip-system index of 999 marks a pixel without one; it is drawn black here and the
            ' blending branches below test < 999 to skip it.
            If lideal(adresse1d) = 999 Then
                couleurajoutee = Color.Black
            Else
                ' The colour comes from degradecolorbarideal, given the lower bound, this system's
                ' own upper limit from PRM_comp_misor, the pixel value, the system's base colour
                ' and the mode.
                couleurajoutee = degradecolorbarideal(minbound, PRM_comp_misor(lideal(adresse1d)), ladesominideal(adresse1d), PRM_comp_color(lideal(adresse1d)), itoustypes)
            End If
            ' Provisional; the stored colour is rebuilt from the written bytes at the end of the
            ' iteration.
            lescouleurdelamap(iy2, ix2) = couleurajoutee
            ' Transparent mode blends the colour over the chosen background by its alpha, and
            ' tests the value against the system's own limit in PRM_comp_misor rather than
            ' maxbound.
            If itoustypes = 2 Then
                ' Only these four background names write bytes; any other leaves this pixel as
                ' copied from the bitmap.
                Select Case backgroungmap
                    Case Is = "Band Contrast"
                        If lideal(adresse1d) < 999 Then
                            If ladesominideal(adresse1d) >= minbound And ladesominideal(adresse1d) <= PRM_comp_misor(lideal(adresse1d)) Then
                                ' Saturation is alpha / 255 and each channel is colour *
                                ' Saturation + luminosity * (1 - Saturation). With alpha 128, a
                                ' blue of 200 and BC 99, luminosity is 100 and the channel is
                                ' about 200 * 0.502 + 100 * 0.498 = 150.
                                Dim luminosity As Single = lo_EBSD.BC(iy2, ix2) + 1
                                Dim Saturation As Single = CInt(couleurajoutee.A) / 255.0F
                                ' NewR holds the blended blue channel and NewB the blended red;
                                ' they go to offsets 0 and 2 to match the BGRA layout.
                                Dim NewR As Integer = CInt(couleurajoutee.B * Saturation + luminosity * (1 - Saturation))
                                Dim NewG As Integer = CInt(couleurajoutee.G * Saturation + luminosity * (1 - Saturation))
                                Dim NewB As Integer = CInt(couleurajoutee.R * Saturation + luminosity * (1 - Saturation))

                                ' A result above 255, for example BC 255 giving luminosity 256
                                ' with alpha 0, falls back to the unblended colour channel instead
                                ' of overflowing the byte.
                                If NewR > 255 Then pixelvalues(icompteur) = couleurajoutee.B Else pixelvalues(icompteur) = NewR
                                If NewG > 255 Then pixelvalues(icompteur + 1) = couleurajoutee.G Else pixelvalues(icompteur + 1) = NewG
                                If NewB > 255 Then pixelvalues(icompteur + 2) = couleurajoutee.R Else pixelvalues(icompteur + 2) = NewB
                                ' Alpha is forced opaque, so the written pixel carries no
                                ' transparency in this mode.
                                pixelvalues(icompteur + 3) = 255
                            Else
                                ' Values outside minbound and the system limit show the raw BC as
                                ' grey.
                                pixelvalues(icompteur) = lo_EBSD.BC(iy2, ix2)
                                pixelvalues(icompteur + 1) = lo_EBSD.BC(iy2, ix2)
                                pixelvalues(icompteur + 2) = lo_EBSD.BC(iy2, ix2)
                                pixelvalues(icompteur + 3) = 255
                            End If
                        Else
                            pixelvalues(icompteur) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 1) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 2) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 3) = 255
                        End If

                    Case Is = "Band Slope"
                        If lideal(adresse1d) < 999 Then
                            If ladesominideal(adresse1d) >= minbound And ladesominideal(adresse1d) <= PRM_comp_misor(lideal(adresse1d)) Then
                                ' Same blend as band contrast, with band slope plus one as the
                                ' luminosity.
                                Dim luminosity As Single = lo_EBSD.BS(iy2, ix2) + 1
                                Dim Saturation As Single = CInt(couleurajoutee.A) / 255.0F
                                Dim NewR As Integer = CInt(couleurajoutee.B * Saturation + luminosity * (1 - Saturation))
                                Dim NewG As Integer = CInt(couleurajoutee.G * Saturation + luminosity * (1 - Saturation))
                                Dim NewB As Integer = CInt(couleurajoutee.R * Saturation + luminosity * (1 - Saturation))

                                If NewR > 255 Then pixelvalues(icompteur) = couleurajoutee.B Else pixelvalues(icompteur) = NewR
                                If NewG > 255 Then pixelvalues(icompteur + 1) = couleurajoutee.G Else pixelvalues(icompteur + 1) = NewG
                                If NewB > 255 Then pixelvalues(icompteur + 2) = couleurajoutee.R Else pixelvalues(icompteur + 2) = NewB
                                pixelvalues(icompteur + 3) = 255
                            Else
                                pixelvalues(icompteur) = lo_EBSD.BS(iy2, ix2)
                                pixelvalues(icompteur + 1) = lo_EBSD.BS(iy2, ix2)
                                pixelvalues(icompteur + 2) = lo_EBSD.BS(iy2, ix2)
                                pixelvalues(icompteur + 3) = 255
                            End If
                        Else
                            pixelvalues(icompteur) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 1) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 2) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 3) = 255
                        End If

                    Case Is = "M. A. D."
                        If lideal(adresse1d) < 999 Then
                            If ladesominideal(adresse1d) >= minbound And ladesominideal(adresse1d) <= PRM_comp_misor(lideal(adresse1d)) Then
                                ' Luminosity here is MAD rescaled over MADMin to MADMax onto 0 to
                                ' 255, without the +1 used for BC and BS.
                                Dim luminosity As Single = (lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                Dim Saturation As Single = CInt(couleurajoutee.A) / 255.0F
                                Dim NewR As Integer = CInt(couleurajoutee.B * Saturation + luminosity * (1 - Saturation))
                                Dim NewG As Integer = CInt(couleurajoutee.G * Saturation + luminosity * (1 - Saturation))
                                Dim NewB As Integer = CInt(couleurajoutee.R * Saturation + luminosity * (1 - Saturation))

                                If NewR > 255 Then pixelvalues(icompteur) = couleurajoutee.B Else pixelvalues(icompteur) = NewR
                                If NewG > 255 Then pixelvalues(icompteur + 1) = couleurajoutee.G Else pixelvalues(icompteur + 1) = NewG
                                If NewB > 255 Then pixelvalues(icompteur + 2) = couleurajoutee.R Else pixelvalues(icompteur + 2) = NewB
                                pixelvalues(icompteur + 3) = 255
                            Else
                                ' Background MAD is shifted by MADMin and divided by the MAD range.
                                ' With MADMin 0 and MADMax 2, a MAD of 1 gives 127.
                                pixelvalues(icompteur) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                pixelvalues(icompteur + 1) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                pixelvalues(icompteur + 2) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                                pixelvalues(icompteur + 3) = 255
                            End If
                        Else
                            ' Pixels with no slip system get the same scaled MAD value.
                            pixelvalues(icompteur) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 1) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 2) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 3) = 255
                        End If

                    Case Is = "Custom Color..."
                        If lideal(adresse1d) < 999 Then
                            If ladesominideal(adresse1d) >= minbound And ladesominideal(adresse1d) <= PRM_comp_misor(lideal(adresse1d)) Then
                                ' With luminosity 0 each channel is the dialog colour scaled by
                                ' Saturation: alpha 255 keeps it and alpha 0 gives black, so the
                                ' 255 fallbacks below cannot trigger.
                                Dim luminosity As Single = 0
                                Dim Saturation As Single = CInt(couleurajoutee.A) / 255.0F
                                Dim NewR As Integer = CInt(Components_EBSD.ColorDialog1.Color.B * Saturation + luminosity * (1 - Saturation))
                                Dim NewG As Integer = CInt(Components_EBSD.ColorDialog1.Color.G * Saturation + luminosity * (1 - Saturation))
                                Dim NewB As Integer = CInt(Components_EBSD.ColorDialog1.Color.R * Saturation + luminosity * (1 - Saturation))

                                If NewR > 255 Then pixelvalues(icompteur) = couleurajoutee.B Else pixelvalues(icompteur) = NewR
                                If NewG > 255 Then pixelvalues(icompteur + 1) = couleurajoutee.G Else pixelvalues(icompteur + 1) = NewG
                                If NewB > 255 Then pixelvalues(icompteur + 2) = couleurajoutee.R Else pixelvalues(icompteur + 2) = NewB
                                pixelvalues(icompteur + 3) = 255
                            Else
                                ' The background for this option is the solid dialog colour, read
                                ' again on every pixel.
                                pixelvalues(icompteur) = Components_EBSD.ColorDialog1.Color.B
                                pixelvalues(icompteur + 1) = Components_EBSD.ColorDialog1.Color.G
                                pixelvalues(icompteur + 2) = Components_EBSD.ColorDialog1.Color.R
                                pixelvalues(icompteur + 3) = 255
                            End If
                        Else
                            pixelvalues(icompteur) = Components_EBSD.ColorDialog1.Color.B
                            pixelvalues(icompteur + 1) = Components_EBSD.ColorDialog1.Color.G
                            pixelvalues(icompteur + 2) = Components_EBSD.ColorDialog1.Color.R
                            pixelvalues(icompteur + 3) = 255
                        End If
                End Select
            ElseIf itoustypes = 0 Or itoustypes = 1 Then
                If ladesominideal(adresse1d) >= minbound And ladesominideal(adresse1d) <= maxbound Then
                    pixelvalues(icompteur) = couleurajoutee.B
                    pixelvalues(icompteur + 1) = couleurajoutee.G
                    pixelvalues(icompteur + 2) = couleurajoutee.R
                    pixelvalues(icompteur + 3) = couleurajoutee.A
                Else
                    Select Case backgroungmap
                        Case Is = "Band Contrast"
                            pixelvalues(icompteur) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 1) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 2) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 3) = 255
                        Case Is = "Band Slope"
                            pixelvalues(icompteur) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 1) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 2) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 3) = 255
                        Case Is = "M. A. D."
                            ' CByte rounds and throws OverflowException when the scaled value
                            ' leaves 0 to 255, as for a MAD below MADMin or a zero MAD range.
                            pixelvalues(icompteur) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 1) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 2) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 3) = 255
                    End Select
                End If
            Else
                ' Mode 3 needs the value within the global bounds and a real slip system, and
                ' paints the system's base colour from PRM_comp_color unchanged, ignoring the
                ' gradient result.
                If ladesominideal(adresse1d) >= minbound And ladesominideal(adresse1d) <= maxbound And lideal(adresse1d) < 999 Then
                    couleurajoutee = PRM_comp_color(lideal(adresse1d))
                    pixelvalues(icompteur) = couleurajoutee.B
                    pixelvalues(icompteur + 1) = couleurajoutee.G
                    pixelvalues(icompteur + 2) = couleurajoutee.R
                    pixelvalues(icompteur + 3) = couleurajoutee.A
                Else
                    Select Case backgroungmap
                        Case Is = "Band Contrast"
                            pixelvalues(icompteur) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 1) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 2) = lo_EBSD.BC(iy2, ix2)
                            pixelvalues(icompteur + 3) = 255
                        Case Is = "Band Slope"
                            pixelvalues(icompteur) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 1) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 2) = lo_EBSD.BS(iy2, ix2)
                            pixelvalues(icompteur + 3) = 255
                        Case Is = "M. A. D."
                            pixelvalues(icompteur) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 1) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 2) = CByte((lo_EBSD.MAD(iy2, ix2) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                            pixelvalues(icompteur + 3) = 255
                    End Select
                End If
            End If

            ' Phase 0 pixels are overwritten whatever the branches above wrote.
            If lo_EBSD.Phase(iy2, ix2) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    ' BC is clamped to 0 to 255 before CInt so the grey fits in a byte.
                    Dim Valeur As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(iy2, ix2))))
                    pixelvalues(icompteur) = Valeur
                    pixelvalues(icompteur + 1) = Valeur
                    pixelvalues(icompteur + 2) = Valeur
                    pixelvalues(icompteur + 3) = 255

                    lescouleurdelamap(iy2, ix2) = Color.FromArgb(255, Valeur, Valeur, Valeur)
                Else
                    pixelvalues(icompteur) = Couleur_non_indexed.B
                    pixelvalues(icompteur + 1) = Couleur_non_indexed.G
                    pixelvalues(icompteur + 2) = Couleur_non_indexed.R
                    pixelvalues(icompteur + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(iy2, ix2) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If

            ' Runs after the phase 0 step, so for any pixel whose phase differs from the selected
            ' one, this grey wins, fully opaque. With BCMin 20, BCMax 220 and BC 120, the level is
            ' 128.
            If Not lo_EBSD.Phase(iy2, ix2) = Crystal_Plasticity_EBSD.NUD_cryst_plast_phase.Value Then
                ' Clamping after CInt keeps the grey in range when BC lies outside BCMin to BCMax.
                Dim PRM_Neutral As Integer = Math.Min(Math.Max(CInt((lo_EBSD.BC(iy2, ix2) - lo_EBSD.BCMin) / (lo_EBSD.BCMax - lo_EBSD.BCMin) * 255), 0), 255)
                pixelvalues(icompteur) = PRM_Neutral
                pixelvalues(icompteur + 1) = PRM_Neutral
                pixelvalues(icompteur + 2) = PRM_Neutral
                pixelvalues(icompteur + 3) = 255
            End If

            ' Rebuilds the stored colour from the bytes just written, alpha from offset 3 down to
            ' blue at 0, so it reflects every override above but not the boundary or pattern
            ' passes after the loop.
            lescouleurdelamap(iy2, ix2) = Color.FromArgb(pixelvalues(icompteur + 3), pixelvalues(icompteur + 2), pixelvalues(icompteur + 1), pixelvalues(icompteur))
        Next j


        ' Boundaries are drawn into the same byte buffer using the zoomed size, so this must run
        ' before the buffer is copied back to the bitmap.
        If flagjdg = True Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked = True Then
                plotlesTALLAZA_allmap(pixelvalues, nxzoom, nyzoom, ifois)
            Else
                ' Passes the interface's angle range and line size, with opaque white as the line
                ' colour.
                plotlesTALLAZA3_NEW(pixelvalues, nxzoom, nyzoom, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, Color.FromArgb(255, 255, 255, 255), EBSD_Interface.NUD_sizebound.Value)
            End If
        End If

        icompteur = -4
        ' When FULLVERSION is False an extra pattern is added; looping rows then columns keeps the
        ' counter aligned with the row-major layout.
        If FULLVERSION = False Then
            For iy3 = 0 To nyzoom - 1
                For ix3 = 0 To nxzoom - 1
                    icompteur += 4
                    ' Where the mask is 0, every lemod-th column is brightened by newcoul on each
                    ' colour channel, capped at 255.
                    If lemask_mapEBSD(ix3, iy3) = 0 And ix3 Mod lemod = 0 Then
                        pixelvalues(icompteur) = Math.Min(pixelvalues(icompteur) + newcoul, 255)
                        pixelvalues(icompteur + 1) = Math.Min(pixelvalues(icompteur + 1) + newcoul, 255)
                        pixelvalues(icompteur + 2) = Math.Min(pixelvalues(icompteur + 2) + newcoul, 255)
                    ElseIf iy3 Mod 50 < 15 And ix3 Mod 50 < 15 Then
                        pixelvalues(icompteur) = Math.Min(pixelvalues(icompteur) + 255, 255)
                        pixelvalues(icompteur + 1) = Math.Min(pixelvalues(icompteur + 1) + 144, 255)
                        pixelvalues(icompteur + 2) = Math.Min(pixelvalues(icompteur + 2) + 30, 255)
                    End If
                Next
            Next
        End If

        ' The buffer must be copied back before UnlockBits, since Scan0 is only valid while the
        ' bits are locked.
        Marshal.Copy(pixelvalues, 0, ptr, pixelvalues.Length)
        bmp.UnlockBits(bmpData)
        bmpData = Nothing
        pixelvalues = Nothing
        ptr = IntPtr.Zero
        ' The finished bitmap is kept in limage and is not disposed here.
        limage = bmp

        ' The progress bar is closed when PGB is set, or when the shared step counters show the
        ' last step or no steps, even with PGB False.
        If PGB = True Or I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()
    End Sub

End Class

' Renders a texture-component map of the EBSD scan into a 32-bit ARGB bitmap, with each scan pixel
' enlarged to an ifois-by-ifois block. The sub locks the new bitmap and copies its pixels into a
' byte array. It fills every output pixel from the scan pixel it maps back to. Boundary plotting
' and an optional overlay pass then edit the same array before it is copied back and the bitmap is
' handed to limage. Along the way it fills the class arrays lesdonneesdelamap (misorientation in
' degrees) and lescouleurdelamap (final colour) per scan pixel. Progress reporting is bracketed by
' debut_PGB, active_PGB and fin_PGB.
Imports System.Runtime.InteropServices

Partial Public Class MAP



    ''''' Pour lire le colorbartype pendant l'affichage de la MAP

    Sub faitunemapcomponents(ByVal lideal As Array, ByVal PRM_comp_misor As Array, ByVal ladesominideal As Array, ByVal PRM_comp_color As Array, ByVal flagjdg As Boolean, ByVal backgroungmap As String, ByVal colorbartypex As String, ByVal minbound As Single, ByVal maxbound As Single, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = 1, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)


        ' Any colorbartypex outside the four known strings leaves this at 0, so the map is drawn
        ' as From Black.
        Dim lenumtype As Integer 'Numéro du colorbartype
        Dim lesdonnees As Single(,)
        Dim outputbitmap As Drawing.Bitmap
        Dim linex As Integer
        Dim liney As Integer
        Dim hauteur As Integer
        Dim largeur As Integer

        Dim offsetliney As Integer
        Dim offsetlinex As Integer
        Dim indexlo_EBSD_Init As Integer
        Dim newpixelcolor As System.Drawing.Color
        Dim intpointer As IntPtr
        Dim bytearray() As Byte
        Dim position As Integer = -4

        ' nomcarto must start with DirName_TORVATRO plus one separator character and have at least
        ' ten characters after it, or Substring throws; nommap keeps those ten characters.
        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        ' minbound and maxbound arrive in radians; the stored limits are in degrees, e.g. 0.2618
        ' rad gives 15.
        leMin = minbound * 180 / Math.PI
        leMax = maxbound * 180 / Math.PI
        leMinABS = minbound * 180 / Math.PI
        leMaxABS = maxbound * 180 / Math.PI

        colorbartype = ""

        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Select Case colorbartypex
            Case "From Black"
                lenumtype = 0
            Case "From White"
                lenumtype = 1
            Case "Transparent"
                lenumtype = 2
            Case "No Variation"
                lenumtype = 3
        End Select

        ' Both map arrays are indexed (column, row) on the scan grid, not on the enlarged bitmap.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim newlargeur As Integer = lo_EBSD.NbpixX
        Dim newhauteur As Integer = lo_EBSD.NbpixY
        ReDim lesdonnees(newlargeur, newhauteur)
        ' The output is ifois times larger in each direction; e.g. a 100 x 80 scan with ifois 3
        ' gives a 300 x 240 bitmap.
        largeur = newlargeur * ifois
        hauteur = newhauteur * ifois

        Dim rect As New Rectangle(0, 0, largeur, hauteur)
        outputbitmap = New Bitmap(largeur, hauteur, Drawing.Imaging.PixelFormat.Format32bppArgb)

        ' The bitmap stays locked until UnlockBits near the end; all drawing happens in bytearray,
        ' which is copied in and back out through Scan0.
        Dim bmpData As System.Drawing.Imaging.BitmapData = outputbitmap.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, outputbitmap.PixelFormat)


        ' Get the address of the first line scan.
        intpointer = bmpData.Scan0

        ' Declare an array to hold the bytes of the bitmap.
        ReDim bytearray(bmpData.Stride * outputbitmap.Height - 1)
        ' Copy the RGB values into the array.
        System.Runtime.InteropServices.Marshal.Copy(intpointer, bytearray, 0, bytearray.Length)


        ' Créer une carte
        position = -4

        If PGB Then debut_PGB("Plotting Map", i_step, n_step)

        position = -4
        ' Walks the output pixels in row-major order, so position (starting at -4 and stepping by
        ' 4) lands on each pixel's B, G, R, A bytes; this relies on a 32bpp row being exactly
        ' largeur*4 bytes.
        For indexlo_EBSD = 0 To largeur * hauteur - 1

            ' Progress is reported per output pixel against the total largeur*hauteur.
            If PGB Then active_PGB(indexlo_EBSD, largeur * hauteur, i_step, n_step)

            ' Despite the names, linex is the output row and liney the output column.
            linex = Int(indexlo_EBSD / largeur)
            liney = Int(indexlo_EBSD Mod largeur)

            ' Dividing by ifois maps the output pixel back to its scan pixel; offsetliney is the
            ' scan row and offsetlinex the scan column.
            offsetliney = Int(linex / ifois)
            offsetlinex = Int(liney / ifois)


            ' Row-major index into the per-scan-pixel arrays. Example: NbpixX 100 and ifois 2 give
            ' largeur 200; output index 450 is row 2, column 50, which maps to scan row 1, column
            ' 25 and index 1*100+25 = 125.
            indexlo_EBSD_Init = offsetliney * lo_EBSD.NbpixX + offsetlinex


            position += 4
            ' Each scan pixel is written ifois*ifois times with the same value; ladesominideal is
            ' in radians and is stored here in degrees.
            lesdonneesdelamap(offsetlinex, offsetliney) = ladesominideal(indexlo_EBSD_Init) * 180 / Math.PI


            ' 999 marks a scan pixel with no component; it gets black, and the later checks use <
            ' 999 so the component arrays are never indexed with 999.
            If lideal(indexlo_EBSD_Init) = 999 Then
                newpixelcolor = Color.Black
            Else
                ' The component's limit in PRM_comp_misor is in degrees and is converted to
                ' radians to match minbound and the pixel value.
                newpixelcolor = degradecolorbarideal(minbound, PRM_comp_misor(lideal(indexlo_EBSD_Init)) * Math.PI / 180, ladesominideal(indexlo_EBSD_Init), PRM_comp_color(lideal(indexlo_EBSD_Init)), lenumtype)

            End If


            ' Provisional value; the entry is overwritten at the end of the loop body with the
            ' bytes actually written.
            lescouleurdelamap(offsetlinex, offsetliney) = newpixelcolor

            Select Case lenumtype

                ' Transparent blends the component colour over the chosen background. It does so
                ' only where the pixel's misorientation lies between minbound and that component's
                ' own limit, rather than maxbound. Any other pixel shows the plain background.
                Case 2 '''Transparent
                    Select Case backgroungmap
                        Case "Band Contrast"
                            If lideal(indexlo_EBSD_Init) < 999 Then
                                If (ladesominideal(indexlo_EBSD_Init) >= minbound) And (ladesominideal(indexlo_EBSD_Init) <= PRM_comp_misor(lideal(indexlo_EBSD_Init)) * Math.PI / 180) Then
                                    ' The background level is BC+1, so a BC of 255 gives 256.
                                    Dim bandcontrast As Single = lo_EBSD.BC(offsetlinex, offsetliney) + 1

                                    Dim Gg As Single = newpixelcolor.G
                                    Dim Rr As Single = newpixelcolor.R
                                    Dim Bb As Single = newpixelcolor.B


                                    Dim Aa As Single = newpixelcolor.A / 255

                                    ' Blend = colour*alpha + background*(1-alpha). Example: colour
                                    ' B 200 with alpha 128 (Aa about 0.502) over BC 99 gives
                                    ' 200*0.502 + 100*0.498, about 150. newR is built from the
                                    ' blue channel and goes to the blue byte, matching the B, G,
                                    ' R, A order.
                                    Dim newR As Integer = (Bb * Aa) + (bandcontrast * (1 - Aa))
                                    Dim newG As Integer = (Gg * Aa) + (bandcontrast * (1 - Aa))
                                    Dim newB As Integer = (Rr * Aa) + (bandcontrast * (1 - Aa))

                                    ' A blend above 255 would not fit a Byte, so the raw colour
                                    ' channel is written instead.
                                    If newR > 255 Then bytearray(position) = newpixelcolor.B Else bytearray(position) = newR
                                    If newG > 255 Then bytearray(position + 1) = newpixelcolor.G Else bytearray(position + 1) = newG
                                    If newB > 255 Then bytearray(position + 2) = newpixelcolor.R Else bytearray(position + 2) = newB
                                    bytearray(position + 3) = 255

                                Else
                                    ' Pixels outside the range get the raw band contrast as grey;
                                    ' storing it in a Byte needs BC within 0..255, or the
                                    ' conversion throws.
                                    bytearray(position) = lo_EBSD.BC(offsetlinex, offsetliney)
                                    bytearray(position + 1) = lo_EBSD.BC(offsetlinex, offsetliney)
                                    bytearray(position + 2) = lo_EBSD.BC(offsetlinex, offsetliney)
                                    bytearray(position + 3) = 255
                                End If
                            Else
                                bytearray(position) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 1) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 2) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 3) = 255
                            End If

                        ' Same scheme as Band Contrast, using band slope BS+1 as the background.
                        Case "Band Slope"
                            If lideal(indexlo_EBSD_Init) < 999 Then
                                If (ladesominideal(indexlo_EBSD_Init) >= minbound) And (ladesominideal(indexlo_EBSD_Init) <= PRM_comp_misor(lideal(indexlo_EBSD_Init)) * Math.PI / 180) Then
                                    Dim bandsloop As Single = lo_EBSD.BS(offsetlinex, offsetliney) + 1

                                    Dim Gg As Single = newpixelcolor.G
                                    Dim Rr As Single = newpixelcolor.R
                                    Dim Bb As Single = newpixelcolor.B


                                    Dim Aa As Single = newpixelcolor.A / 255

                                    Dim newR As Integer = (Bb * Aa) + (bandsloop * (1 - Aa))
                                    Dim newG As Integer = (Gg * Aa) + (bandsloop * (1 - Aa))
                                    Dim newB As Integer = (Rr * Aa) + (bandsloop * (1 - Aa))

                                    If newR > 255 Then bytearray(position) = newpixelcolor.B Else bytearray(position) = newR
                                    If newG > 255 Then bytearray(position + 1) = newpixelcolor.G Else bytearray(position + 1) = newG
                                    If newB > 255 Then bytearray(position + 2) = newpixelcolor.R Else bytearray(position + 2) = newB
                                    bytearray(position + 3) = 255

                                Else
                                    bytearray(position) = lo_EBSD.BS(offsetlinex, offsetliney)
                                    bytearray(position + 1) = lo_EBSD.BS(offsetlinex, offsetliney)
                                    bytearray(position + 2) = lo_EBSD.BS(offsetlinex, offsetliney)
                                    bytearray(position + 3) = 255
                                End If
                            Else
                                bytearray(position) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 1) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 2) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 3) = 255
                            End If

                        Case "M. A. D."
                            If lideal(indexlo_EBSD_Init) < 999 Then
                                If (ladesominideal(indexlo_EBSD_Init) >= minbound) And (ladesominideal(indexlo_EBSD_Init) <= PRM_comp_misor(lideal(indexlo_EBSD_Init)) * Math.PI / 180) Then
                                    ' MAD is rescaled to 0..255 by the same formula as the
                                    ' background before blending; this needs MADMax to differ from
                                    ' MADMin.
                                    Dim maderror As Single = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)

                                    Dim Gg As Single = newpixelcolor.G
                                    Dim Rr As Single = newpixelcolor.R
                                    Dim Bb As Single = newpixelcolor.B


                                    Dim Aa As Single = newpixelcolor.A / 255

                                    Dim newR As Integer = (Bb * Aa) + (maderror * (1 - Aa))
                                    Dim newG As Integer = (Gg * Aa) + (maderror * (1 - Aa))
                                    Dim newB As Integer = (Rr * Aa) + (maderror * (1 - Aa))

                                    If newR > 255 Then bytearray(position) = newpixelcolor.B Else bytearray(position) = newR
                                    If newG > 255 Then bytearray(position + 1) = newpixelcolor.G Else bytearray(position + 1) = newG
                                    If newB > 255 Then bytearray(position + 2) = newpixelcolor.R Else bytearray(position + 2) = newB
                                    bytearray(position + 3) = 255
                                Else
                                    ' The MAD background is scaled as (MAD - MADMin) * 255 /
                                    ' (MADMax - MADMin). Example: MADMin 0.2, MADMax 2, MAD 1.1 gives
                                    ' about 127.
                                    bytearray(position) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                    bytearray(position + 1) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                    bytearray(position + 2) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                    bytearray(position + 3) = 255
                                End If
                            Else
                                bytearray(position) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 1) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 2) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 3) = 255
                            End If

                        ' Custom Color takes its colour from Components_EBSD.ColorDialog1, not
                        ' from the component. Only the component's alpha is used, and it is
                        ' blended against black (bandcontrast 0), so a semi-transparent component
                        ' darkens the picked colour.
                        Case "Custom Color..."

                            If lideal(indexlo_EBSD_Init) < 999 Then
                                If (ladesominideal(indexlo_EBSD_Init) >= minbound) And (ladesominideal(indexlo_EBSD_Init) <= PRM_comp_misor(lideal(indexlo_EBSD_Init)) * Math.PI / 180) Then
                                    Dim bandcontrast As Single = 0
                                    Dim Gg As Single = Components_EBSD.ColorDialog1.Color.G
                                    Dim Rr As Single = Components_EBSD.ColorDialog1.Color.R
                                    Dim Bb As Single = Components_EBSD.ColorDialog1.Color.B

                                    Dim Aa As Single = newpixelcolor.A / 255

                                    Dim newR As Integer = (Bb * Aa) + (bandcontrast * (1 - Aa))
                                    Dim newG As Integer = (Gg * Aa) + (bandcontrast * (1 - Aa))
                                    Dim newB As Integer = (Rr * Aa) + (bandcontrast * (1 - Aa))

                                    If newR > 255 Then bytearray(position) = newpixelcolor.B Else bytearray(position) = newR
                                    If newG > 255 Then bytearray(position + 1) = newpixelcolor.G Else bytearray(position + 1) = newG
                                    If newB > 255 Then bytearray(position + 2) = newpixelcolor.R Else bytearray(position + 2) = newB
                                    bytearray(position + 3) = 255

                                Else

                                    ' Outside the range, or with no component, the picked colour
                                    ' is drawn fully opaque.
                                    bytearray(position) = Components_EBSD.ColorDialog1.Color.B
                                    bytearray(position + 1) = Components_EBSD.ColorDialog1.Color.G
                                    bytearray(position + 2) = Components_EBSD.ColorDialog1.Color.R
                                    bytearray(position + 3) = 255

                                End If

                            Else

                                bytearray(position) = Components_EBSD.ColorDialog1.Color.B
                                bytearray(position + 1) = Components_EBSD.ColorDialog1.Color.G
                                bytearray(position + 2) = Components_EBSD.ColorDialog1.Color.R
                                bytearray(position + 3) = 255

                            End If


                    End Select


                ' From Black and From White test against the global range minbound..maxbound
                ' rather than the component limit, and keep the colour's own alpha. A 999 pixel
                ' inside that range is drawn with the black chosen above.
                Case 0, 1 'Case "From Black", "From White"
                    If (ladesominideal(indexlo_EBSD_Init) >= minbound) And (ladesominideal(indexlo_EBSD_Init) <= maxbound) Then

                        bytearray(position) = newpixelcolor.B
                        bytearray(position + 1) = newpixelcolor.G
                        bytearray(position + 2) = newpixelcolor.R
                        bytearray(position + 3) = newpixelcolor.A

                    Else

                        ' Any other backgroungmap value leaves the four bytes as they were copied
                        ' from the newly created bitmap.
                        Select Case backgroungmap
                            Case "Band Contrast"
                                bytearray(position) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 1) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 2) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 3) = 255

                            Case "Band Slope"
                                bytearray(position) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 1) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 2) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 3) = 255

                            Case "M. A. D."
                                bytearray(position) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 1) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 2) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 3) = 255

                        End Select

                    End If

                ' No Variation: a pixel that is in range and has a component gets the flat
                ' component colour, ignoring the degradecolorbarideal result.
                Case Else

                    If (ladesominideal(indexlo_EBSD_Init) >= minbound) And (ladesominideal(indexlo_EBSD_Init) <= maxbound) And lideal(indexlo_EBSD_Init) < 999 Then

                        newpixelcolor = PRM_comp_color(lideal(indexlo_EBSD_Init))

                        bytearray(position) = newpixelcolor.B
                        bytearray(position + 1) = newpixelcolor.G
                        bytearray(position + 2) = newpixelcolor.R
                        bytearray(position + 3) = newpixelcolor.A

                    Else

                        Select Case backgroungmap
                            Case "Band Contrast"
                                bytearray(position) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 1) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 2) = lo_EBSD.BC(offsetlinex, offsetliney)
                                bytearray(position + 3) = 255

                            Case "Band Slope"
                                bytearray(position) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 1) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 2) = lo_EBSD.BS(offsetlinex, offsetliney)
                                bytearray(position + 3) = 255

                            Case "M. A. D."
                                bytearray(position) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 1) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 2) = (lo_EBSD.MAD(offsetlinex, offsetliney) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                                bytearray(position + 3) = 255

                        End Select

                    End If

            End Select

            ' Unindexed scan pixels (Phase 0) override everything written above, whatever the
            ' colour bar type.
            If lo_EBSD.Phase(offsetlinex, offsetliney) = 0 Then


                If EBSD_Interface.RB_non_index_BC.Checked = True Then

                    ' The band contrast is clamped to 0..255 here, unlike in the background writes
                    ' above.
                    Dim mnb As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(offsetlinex, offsetliney)))
                    bytearray(position) = mnb
                    bytearray(position + 1) = mnb
                    bytearray(position + 2) = mnb
                    bytearray(position + 3) = 255

                    lescouleurdelamap(offsetlinex, offsetliney) = Color.FromArgb(255, mnb, mnb, mnb)
                Else
                    ' Otherwise the configured non-indexed colour is used, with its own alpha.
                    bytearray(position) = Couleur_non_indexed.B
                    bytearray(position + 1) = Couleur_non_indexed.G
                    bytearray(position + 2) = Couleur_non_indexed.R
                    bytearray(position + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(offsetlinex, offsetliney) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If
            ' Reads the final colour back from the bytes (A, R, G, B from offsets 3, 2, 1, 0) so
            ' lescouleurdelamap matches the bitmap, including the Phase 0 override. Boundaries and
            ' the overlay drawn after the loop are not included.
            lescouleurdelamap(offsetlinex, offsetliney) = Color.FromArgb(bytearray(position + 3), bytearray(position + 2), bytearray(position + 1), bytearray(position))

        Next

        ' Boundary lines are drawn straight into bytearray after all pixels are filled, so they
        ' sit on top of the component colours; both routines get the enlarged size and ifois.
        If flagjdg = True Then
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                plotlesTALLAZA_allmap(bytearray, largeur, hauteur, ifois)
            Else
                ' The angle limits and line size come from the interface controls, and the lines
                ' are drawn in opaque white.
                plotlesTALLAZA3_NEW(bytearray, largeur, hauteur, Convert.ToSingle(EBSD_Interface.NUD_MinBoundAngle.Value), Convert.ToSingle(EBSD_Interface.NUD_MaxBoundAngle.Value), ifois, Color.FromArgb(255, 255, 255, 255), Convert.ToInt32(EBSD_Interface.NUD_sizebound.Value))
            End If
        End If

        ' Copy the RGB values back to the bitmap
        position = -4

        ' When FULLVERSION is False, an overlay pattern is added to the enlarged image before
        ' copy-back; position is reset so the row-major y/x loops follow the same byte layout.
        If Not FULLVERSION Then
            For y = 0 To hauteur - 1 Step 1
                For x = 0 To largeur - 1 Step 1
                    position = position + 4
                    ' Where lemask_mapEBSD is 0, every lemod-th column is brightened by newcoul;
                    ' elsewhere the top-left 15 x 15 corner of each 50 x 50 block is tinted.
                    ' lemask_mapEBSD is indexed over the full largeur by hauteur grid.
                    If lemask_mapEBSD(x, y) = 0 And x Mod lemod = 0 Then
                        ' CInt widens before the addition, so the sum can be capped at 255 instead
                        ' of overflowing the Byte.
                        bytearray(position) = Math.Min(CInt(bytearray(position)) + newcoul, 255)
                        bytearray(position + 1) = Math.Min(CInt(bytearray(position + 1)) + newcoul, 255)
                        bytearray(position + 2) = Math.Min(CInt(bytearray(position + 2)) + newcoul, 255)
                    ElseIf y Mod 50 < 15 And x Mod 50 < 15 Then
                        bytearray(position) = Math.Min(CInt(bytearray(position)) + 255, 255)
                        bytearray(position + 1) = Math.Min(CInt(bytearray(position + 1)) + 144, 255)
                        bytearray(position + 2) = Math.Min(CInt(bytearray(position + 2)) + 30, 255)
                    End If
                Next
            Next


        End If

        ' Copies the finished bytes back into the locked bitmap memory, which must happen before
        ' UnlockBits.
        Marshal.Copy(bytearray, 0, intpointer, bytearray.Length)


        outputbitmap.UnlockBits(bmpData)
        bmpData = Nothing
        bytearray = Nothing
        intpointer = Nothing
        ' limage receives a reference to the bitmap itself; it is not copied or disposed here.
        limage = outputbitmap


        ' Closes the progress bar on the last step of a multi-step run, or whenever n_step is 0,
        ' even if PGB is False.
        If (PGB And n_step = i_step) Or n_step = 0 Then fin_PGB()


    End Sub


End Class

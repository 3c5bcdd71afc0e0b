' Turns 2-D slices of 3-D voxel data into coloured bitmaps, and provides the colour scales, WPF
' 3-D primitives and crystal-orientation maths that other code calls as module members.
' faitunecarto3D fills a locked 32-bit pixel buffer from a slice array and enlarges each cell into
' a multi × multi block. In its trans modes it hides voxels whose phase in lo_E_3D.phas is not
' positive. When the boundary checkbox is ticked, it passes the same buffer to plotlesTALLAZA2D
' before copying it back into the bitmap, and both read the shared volume state in lo_E_3D and
' colour through jetcolorbar_3D. Symmetry tables with nine columns per operator, as SymMatLoad_3d
' builds them, feed jetIPF and DesoFromMatandAXes3D, while EULER1D_3D and MatToEul_3D convert
' between Euler angles and 3×3 matrices.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Accord.Math.Random
Imports System.Windows.Media.Media3D
Imports System.Text.RegularExpressions

''' <summary>
''' Module members are shared and reachable across the project without qualification; the only
''' shared state this module writes is lo_E_3D.material, in CreateTriangleModel_3d.
''' </summary>
Module Modulepublicfunction
    ''' <summary>
    ''' Degrees-to-radians factor stored as a Single, so it keeps only about seven significant
    ''' digits; cylindre_3d multiplies its loop angles by it, e.g. 90 * rad ≈ 1.5708.
    ''' </summary>
    Public rad As Single = Math.PI / 180
    ''' <summary>
    ''' Builds a bitmap from a 2-D slice, enlarged by multi in both directions; scaletype picks the
    ''' colouring, and an unknown scaletype leaves the buffer as it was read from the new bitmap.
    ''' typePlan and lacoupe tell the trans modes and the boundary overlay which plane of the volume
    ''' the slice was cut from and at which index, so they must match how array was taken from that
    ''' volume.
    ''' </summary>
    Public Function faitunecarto3D(ByVal array(,) As Single, ByVal scaletype As String, ByVal lacouleur As System.Drawing.Color, ByVal minscale As Single, ByVal maxscale As Single, ByVal multi As Integer, ByRef nomcarto As String, ByRef typePlan As String, ByRef lacoupe As Integer) As Bitmap
        Dim n As Int64

        ' Dimension 0 of array is the image width and dimension 1 its height, so array(i, j) is
        ' column i, row j of the picture.
        Dim NbpixX As Integer = array.GetLength(0)
        Dim Nbpixy As Integer = array.GetLength(1)

        Dim array2(NbpixX, Nbpixy) As Single
        ' Each source cell becomes a multi × multi block: a 100 × 80 slice with multi = 3 gives a
        ' 300 × 240 bitmap. multi must be at least 1; zero gives an empty size that the Bitmap
        ' constructor rejects, and it is also the divisor of every pixel coordinate below.
        Dim NbpixX_multi As Integer = NbpixX * multi
        Dim Nbpixy_multi As Integer = Nbpixy * multi
        Dim array_multi(Nbpixy_multi, NbpixX_multi) As Single
        Dim rect As New Rectangle(0, 0, NbpixX_multi, Nbpixy_multi)

        ' Format32bppArgb stores each pixel as four bytes in the order blue, green, red, alpha,
        ' which is why every branch below writes B, G, R and then alpha at octet to octet + 3.
        Dim Lbmp As New Bitmap(NbpixX_multi, Nbpixy_multi, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' LockBits exposes the pixels in unmanaged memory; they are copied into a managed array,
        ' edited there and copied back before UnlockBits, so the bitmap stays locked for the whole
        ' method.
        Dim Bmpdata As System.Drawing.Imaging.BitmapData = Lbmp.LockBits(rect, ImageLockMode.ReadWrite, Lbmp.PixelFormat)
        Dim pNative As IntPtr = Bmpdata.Scan0
        ' Stride × height bytes. With four bytes per pixel the stride equals width × 4, so rows
        ' carry no padding and one running offset that grows by 4 per pixel walks the buffer row
        ' after row.
        Dim Bytes((Bmpdata.Stride * Lbmp.Height) - 1) As Byte
        ' For a new bitmap this copy is the starting content of any pixel the branches below do
        ' not write.
        Marshal.Copy(pNative, Bytes, 0, Bytes.Length)

        Dim couleur As Color
        Dim vv As Integer

        '================ direct ou echelle de gris ou jet
        If scaletype = "DirectPlotGray" Then
            'rien a faire, c'est bon


            Dim octet As Integer = -4
            ' octet starts at -4 so that the first += 4 lands on byte 0; the outer loop runs over
            ' bitmap rows and the inner over columns, matching the row-major order of the buffer.
            Dim i As Integer = 0
            Dim j As Integer = 0
            For l = 0 To Nbpixy_multi - 1
                ' Maps the bitmap row back to a source row: with multi = 3, rows 0, 1 and 2 all
                ' read source row 0 and row 3 reads row 1, which replicates each value into a
                ' block. Int floors the Double quotient, so this holds for any positive multi.
                j = Int(l / multi)
                For c = 0 To NbpixX_multi - 1
                    i = Int(c / multi)
                    octet += 4
                    couleur = jetcolorbar_3D(minscale, maxscale, array(i, j), 1)
                    Bytes(octet) = couleur.B
                    Bytes(octet + 1) = couleur.G
                    Bytes(octet + 2) = couleur.R
                    Bytes(octet + 3) = 255
                    ' The raw slice value is written into blue, green and red, replacing the jet
                    ' colour set just above, so this mode shows the data as gray levels unchanged.
                    ' CByte rounds to the nearest integer and raises an OverflowException outside
                    ' 0 to 255, so the slice must already lie in byte range.
                    Bytes(octet) = CByte(array(i, j))
                    Bytes(octet + 1) = CByte(array(i, j))
                    Bytes(octet + 2) = CByte(array(i, j))
                    Bytes(octet + 3) = 255
                Next c
            Next l

        ElseIf scaletype = "Jet" Then
            'c'est une carto couleur familiere
            Dim octet As Integer = -4
            Dim i As Integer = 0
            Dim j As Integer = 0
            For l = 0 To Nbpixy_multi - 1
                j = Int(l / multi)
                For c = 0 To NbpixX_multi - 1
                    i = Int(c / multi)
                    octet += 4
                    ' Colour comes from jetcolorbar_3D with flagtype 1, which turns the value into
                    ' a fraction between minscale and maxscale; see that function for the colour
                    ' at each fraction.
                    couleur = jetcolorbar_3D(minscale, maxscale, array(i, j), 1)
                    Bytes(octet) = couleur.B
                    Bytes(octet + 1) = couleur.G
                    Bytes(octet + 2) = couleur.R
                    Bytes(octet + 3) = 255
                Next c
            Next l
        ElseIf scaletype = "Gray" Then
            'c'est une carto couleur intensite
            Dim octet As Integer = -4
            Dim i As Integer = 0
            Dim j As Integer = 0
            For l = 0 To Nbpixy_multi - 1
                j = Int(l / multi)
                For c = 0 To NbpixX_multi - 1
                    i = Int(c / multi)
                    octet += 4
                    ' Intensity is (value − minscale) × 254.99999 / maxscale, weighted by the blue
                    ' component of lacouleur. Example: value 50, minscale 0, maxscale 100 and
                    ' lacouleur.B = 255 give 127.499995, which the assignment to the Integer vv
                    ' rounds to 127.
                    vv = ((array(i, j) - minscale) * 254.99999 / maxscale) * lacouleur.B / 255
                    ' Clamping keeps vv in byte range so that the CByte calls below cannot
                    ' overflow when a value lies outside the requested scale.
                    If vv > 255 Then vv = 255
                    If vv < 0 Then vv = 0

                    Bytes(octet) = CByte(vv)
                    Bytes(octet + 1) = CByte(vv)
                    Bytes(octet + 2) = CByte(vv)
                    Bytes(octet + 3) = 255
                Next c
            Next l

        ElseIf scaletype = "Jettrans" Then
            'c'est une carto couleur familiere
            Dim octet As Integer = -4
            Dim i As Integer = 0
            Dim j As Integer = 0
            For l = 0 To Nbpixy_multi - 1
                j = Int(l / multi)
                For c = 0 To NbpixX_multi - 1
                    i = Int(c / multi)
                    octet += 4
                    couleur = jetcolorbar_3D(minscale, maxscale, array(i, j), 1)
                    ' n is the flat index of the same voxel in lo_E_3D.phas, laid out as x +
                    ' y·NbpixX + z·NbpixX·NbpixY. In an X cut i runs along y and j along z; in a Y
                    ' cut i is x and j is z; in a Z cut i is x and j is y. Example: NbpixX = 10,
                    ' NbpixY = 20, a Z cut at lacoupe = 5 and pixel i = 3, j = 4 give n = 3 + 40 +
                    ' 1000 = 1043. Any other typePlan leaves n at its previous value, starting
                    ' from 0.
                    If typePlan = "X" Then
                        n = lacoupe + i * lo_E_3D.NbpixX + j * lo_E_3D.NbpixX * lo_E_3D.NbpixY
                    End If
                    If typePlan = "Y" Then
                        n = i + lacoupe * lo_E_3D.NbpixX + j * lo_E_3D.NbpixX * lo_E_3D.NbpixY
                    End If
                    If typePlan = "Z" Then
                        n = i + j * lo_E_3D.NbpixX + lacoupe * lo_E_3D.NbpixX * lo_E_3D.NbpixY
                    End If
                    ' Voxels whose phase value is positive keep the jet colour; all others get
                    ' alpha 0, so those areas show whatever lies behind the image.
                    If lo_E_3D.phas(n) > 0 Then
                        Bytes(octet) = couleur.B
                        Bytes(octet + 1) = couleur.G
                        Bytes(octet + 2) = couleur.R
                        Bytes(octet + 3) = 255
                    Else
                        Bytes(octet) = 0
                        Bytes(octet + 1) = 0
                        Bytes(octet + 2) = 0
                        Bytes(octet + 3) = 0
                    End If

                Next c
            Next l
        ElseIf scaletype = "Graytrans" Then
            'c'est une carto couleur intensite
            Dim octet As Integer = -4
            Dim i As Integer = 0
            Dim j As Integer = 0
            For l = 0 To Nbpixy_multi - 1
                j = Int(l / multi)
                For c = 0 To NbpixX_multi - 1
                    i = Int(c / multi)
                    octet += 4
                    ' Same gray scaling and clamping as the Gray mode: value 50 on a 0 to 100
                    ' scale with lacouleur.B = 255 again gives 127.
                    vv = ((array(i, j) - minscale) * 254.99999 / maxscale) * lacouleur.B / 255
                    If vv > 255 Then vv = 255
                    If vv < 0 Then vv = 0
                    ' The phase index follows typePlan, as in Jettrans above.
                    If typePlan = "X" Then
                        n = lacoupe + i * lo_E_3D.NbpixX + j * lo_E_3D.NbpixX * lo_E_3D.NbpixY
                    End If
                    If typePlan = "Y" Then
                        n = i + lacoupe * lo_E_3D.NbpixX + j * lo_E_3D.NbpixX * lo_E_3D.NbpixY
                    End If
                    If typePlan = "Z" Then
                        n = i + j * lo_E_3D.NbpixX + lacoupe * lo_E_3D.NbpixX * lo_E_3D.NbpixY
                    End If
                    ' Pixels of voxels whose phase is not positive get alpha 0, which makes them
                    ' transparent rather than black.
                    If lo_E_3D.phas(n) > 0 Then
                        Bytes(octet) = CByte(vv)
                        Bytes(octet + 1) = CByte(vv)
                        Bytes(octet + 2) = CByte(vv)
                        Bytes(octet + 3) = 255
                    Else
                        Bytes(octet) = 0
                        Bytes(octet + 1) = 0
                        Bytes(octet + 2) = 0
                        Bytes(octet + 3) = 0
                    End If


                Next c
            Next l
        End If

        '================ Ajout des joiints de grains
        If EBSD3D.CB_AddBound.Checked = True Then
            ' The overlay paints boundary pixels into the same Bytes buffer. It must therefore run
            ' after the colouring loops, which would otherwise cover it, and before the buffer is
            ' copied back to the bitmap. The boundary colour is fixed to black here.
            plotlesTALLAZA2D(Bytes, NbpixX_multi, Nbpixy_multi, multi, "Black", typePlan, lacoupe)
        End If
        '======================================================================================


        Marshal.Copy(Bytes, 0, pNative, Bytes.Length)
        ' The edited buffer was copied back to Scan0 on the line above; unlocking only after that
        ' copy is what makes the changes reach the bitmap. The Bitmap is returned to the caller,
        ' who is responsible for disposing it.
        Lbmp.UnlockBits(Bmpdata)
        Bmpdata = Nothing
        Bytes = Nothing
        Return Lbmp
    End Function


    ''' <summary>
    ''' Paints grain-boundary lines into a BGRA buffer laid out like the one faitunecarto3D builds.
    ''' A line is drawn on the last pixel of an enlarged cell wherever the stored angle for that
    ''' voxel along an in-plane direction lies strictly between 5° and 360° in radians. Rows and
    ''' columns come from lo_E_3D's dimensions times ifois, not from taille2X and taille2Y, so the
    ''' buffer's row width must equal NbpixX × ifois for Y and Z cuts or NbpixY × ifois for X cuts.
    ''' </summary>
    Public Sub plotlesTALLAZA2D(ByRef Bytes() As Byte, ByVal taille2X As Integer, ByVal taille2Y As Integer, ByVal ifois As Integer, ByVal lacoul As String, ByVal leplan As String, ByVal lacoupe As Integer)
        'Sub pour plotter les joints de grains
        Dim tmin As Single
        Dim tmax As Single
        Dim c As Color
        Dim octet As Integer
        Dim lix As Integer
        Dim liy As Integer
        ' Angles are compared in radians: 5° ≈ 0.0873 and 360° ≈ 6.2832, so neighbours whose angle
        ' is 5° or less get no line.
        tmin = 5 * Math.PI / 180
        tmax = 360 * Math.PI / 180
        octet = -4
        ' Z cut: buffer rows follow y and columns follow x. The loops are 1-based, so (j − 1) and
        ' (i − 1) recover 0-based pixel positions before the division by ifois.
        If leplan = "Z" Then
            octet = -4
            For j = 1 To lo_E_3D.NbpixY * ifois
                ' liy is the voxel row of this pixel: with ifois = 4, j = 1 to 4 map to liy = 0
                ' and j = 5 to liy = 1.
                liy = CInt(Int((j - 1) / ifois))
                For i = 1 To lo_E_3D.NbpixX * ifois
                    lix = CInt(Int((i - 1) / ifois))
                    octet += 4

                    ' The x-direction angle of this voxel is tested first and, paired with the
                    ' column test below, produces the vertical segments on the right-hand column
                    ' of each cell.
                    If (lo_E_3D.ttheta3DX(lix, liy, lacoupe) > tmin And lo_E_3D.ttheta3DX(lix, liy, lacoupe) < tmax) Then
                        ' Only the last pixel column of each enlarged cell is painted: with ifois
                        ' = 3, i = 3, 6, 9 and so on satisfy i Mod 3 = 0, which gives a line one
                        ' pixel wide on the right edge of each cell. With ifois = 1 every pixel
                        ' passes, so whole boundary voxels are coloured. The last voxel column is
                        ' skipped because it has no neighbour further along x.
                        If (Int(i Mod ifois) = 0 And lix < lo_E_3D.NbpixX - 1) Then

                            ' Rainbow colours the pixel by its angle over the 5° to 360° range
                            ' through jetcolorbar_3D. Black and White paint opaque pixels. Any
                            ' other string leaves the pixel unchanged.
                            Select Case lacoul
                                Case "Rainbow"
                                    c = jetcolorbar_3D(tmin, tmax, lo_E_3D.ttheta3DX(lix, liy, lacoupe), 1)
                                    Bytes(octet) = c.B
                                    Bytes(octet + 1) = c.G
                                    Bytes(octet + 2) = c.R
                                    Bytes(octet + 3) = 255
                                Case "Black"
                                    Bytes(octet) = 0
                                    Bytes(octet + 1) = 0
                                    Bytes(octet + 2) = 0
                                    Bytes(octet + 3) = 255
                                Case "White"
                                    Bytes(octet) = 255
                                    Bytes(octet + 1) = 255
                                    Bytes(octet + 2) = 255
                                    Bytes(octet + 3) = 255
                            End Select
                        End If
                    End If
                    ' Same rule for the y-direction angle, tested on the last pixel row of each
                    ' cell and skipped on the last voxel row. A corner pixel can pass both tests;
                    ' the second write then wins, which matters only in Rainbow mode, where the
                    ' two angles can give different colours.
                    If (lo_E_3D.ttheta3DY(lix, liy, lacoupe) > tmin And lo_E_3D.ttheta3DY(lix, liy, lacoupe) < tmax) Then
                        If (Int(j Mod ifois) = 0 And liy < lo_E_3D.NbpixY - 1) Then

                            Select Case lacoul
                                Case "Rainbow"
                                    c = jetcolorbar_3D(tmin, tmax, lo_E_3D.ttheta3DY(lix, liy, lacoupe), 1)
                                    Bytes(octet) = c.B
                                    Bytes(octet + 1) = c.G
                                    Bytes(octet + 2) = c.R
                                    Bytes(octet + 3) = 255
                                Case "Black"
                                    Bytes(octet) = 0
                                    Bytes(octet + 1) = 0
                                    Bytes(octet + 2) = 0
                                    Bytes(octet + 3) = 255
                                Case "White"
                                    Bytes(octet) = 255
                                    Bytes(octet + 1) = 255
                                    Bytes(octet + 2) = 255
                                    Bytes(octet + 3) = 255
                            End Select
                        End If
                    End If
                Next i
            Next j
        End If
        '===========
        If leplan = "Y" Then
            ' Y cut: the fixed index lacoupe goes in the second position of the angle arrays,
            ' buffer rows follow z (k) and columns follow x (i), so the in-plane directions tested
            ' are x and z.
            octet = -4
            For k = 1 To lo_E_3D.NbpixZ * ifois
                liy = CInt(Int((k - 1) / ifois))
                For i = 1 To lo_E_3D.NbpixX * ifois
                    lix = CInt(Int((i - 1) / ifois))
                    octet += 4

                    ' x-direction angle at voxel (lix, lacoupe, liy), drawn on the right-hand
                    ' column of each cell except in the last voxel column.
                    If (lo_E_3D.ttheta3DX(lix, lacoupe, liy) > tmin And lo_E_3D.ttheta3DX(lix, lacoupe, liy) < tmax) Then
                        If (Int(i Mod ifois) = 0 And lix < lo_E_3D.NbpixX - 1) Then

                            Select Case lacoul
                                Case "Rainbow"
                                    c = jetcolorbar_3D(tmin, tmax, lo_E_3D.ttheta3DX(lix, lacoupe, liy), 1)
                                    Bytes(octet) = c.B
                                    Bytes(octet + 1) = c.G
                                    Bytes(octet + 2) = c.R
                                    Bytes(octet + 3) = 255
                                Case "Black"
                                    Bytes(octet) = 0
                                    Bytes(octet + 1) = 0
                                    Bytes(octet + 2) = 0
                                    Bytes(octet + 3) = 255
                                Case "White"
                                    Bytes(octet) = 255
                                    Bytes(octet + 1) = 255
                                    Bytes(octet + 2) = 255
                                    Bytes(octet + 3) = 255
                            End Select
                        End If
                    End If
                    ' z-direction angle, drawn on the bottom row of each cell (k Mod ifois = 0)
                    ' except in the last voxel row along z.
                    If (lo_E_3D.ttheta3DZ(lix, lacoupe, liy) > tmin And lo_E_3D.ttheta3DZ(lix, lacoupe, liy) < tmax) Then
                        If (Int(k Mod ifois) = 0 And liy < lo_E_3D.NbpixZ - 1) Then

                            Select Case lacoul
                                Case "Rainbow"
                                    c = jetcolorbar_3D(tmin, tmax, lo_E_3D.ttheta3DZ(lix, lacoupe, liy), 1)
                                    Bytes(octet) = c.B
                                    Bytes(octet + 1) = c.G
                                    Bytes(octet + 2) = c.R
                                    Bytes(octet + 3) = 255
                                Case "Black"
                                    Bytes(octet) = 0
                                    Bytes(octet + 1) = 0
                                    Bytes(octet + 2) = 0
                                    Bytes(octet + 3) = 255
                                Case "White"
                                    Bytes(octet) = 255
                                    Bytes(octet + 1) = 255
                                    Bytes(octet + 2) = 255
                                    Bytes(octet + 3) = 255
                            End Select
                        End If
                    End If
                Next i
            Next k
        End If
        '================
        If leplan = "X" Then
            ' X cut: lacoupe fixes the first index, columns follow y (j, stored in lix) and rows
            ' follow z (k, stored in liy), so the y and z angles are the ones tested.
            octet = -4
            For k = 1 To lo_E_3D.NbpixZ * ifois
                liy = CInt(Int((k - 1) / ifois))
                For j = 1 To lo_E_3D.NbpixY * ifois
                    lix = CInt(Int((j - 1) / ifois))
                    octet += 4

                    ' y-direction angle drawn on the right-hand column of each cell, skipping the
                    ' last voxel column along y.
                    If (lo_E_3D.ttheta3DY(lacoupe, lix, liy) > tmin And lo_E_3D.ttheta3DY(lacoupe, lix, liy) < tmax) Then
                        If (Int(j Mod ifois) = 0 And lix < lo_E_3D.NbpixY - 1) Then
                            Select Case lacoul
                                Case "Rainbow"
                                    c = jetcolorbar_3D(tmin, tmax, lo_E_3D.ttheta3DY(lacoupe, lix, liy), 1)
                                    Bytes(octet) = c.B
                                    Bytes(octet + 1) = c.G
                                    Bytes(octet + 2) = c.R
                                    Bytes(octet + 3) = 255
                                Case "Black"
                                    Bytes(octet) = 0
                                    Bytes(octet + 1) = 0
                                    Bytes(octet + 2) = 0
                                    Bytes(octet + 3) = 255
                                Case "White"
                                    Bytes(octet) = 255
                                    Bytes(octet + 1) = 255
                                    Bytes(octet + 2) = 255
                                    Bytes(octet + 3) = 255
                            End Select
                        End If
                    End If
                    ' z-direction angle drawn on the bottom row of each cell, skipping the last
                    ' voxel row along z.
                    If (lo_E_3D.ttheta3DZ(lacoupe, lix, liy) > tmin And lo_E_3D.ttheta3DZ(lacoupe, lix, liy) < tmax) Then
                        If (Int(k Mod ifois) = 0 And liy < lo_E_3D.NbpixZ - 1) Then
                            Select Case lacoul
                                Case "Rainbow"
                                    c = jetcolorbar_3D(tmin, tmax, lo_E_3D.ttheta3DZ(lacoupe, lix, liy), 1)
                                    Bytes(octet) = c.B
                                    Bytes(octet + 1) = c.G
                                    Bytes(octet + 2) = c.R
                                    Bytes(octet + 3) = 255
                                Case "Black"
                                    Bytes(octet) = 0
                                    Bytes(octet + 1) = 0
                                    Bytes(octet + 2) = 0
                                    Bytes(octet + 3) = 255
                                Case "White"
                                    Bytes(octet) = 255
                                    Bytes(octet + 1) = 255
                                    Bytes(octet + 2) = 255
                                    Bytes(octet + 3) = 255
                            End Select

                        End If
                    End If
                Next j
            Next k

        End If
    End Sub

    ''' <summary>
    ''' Maps a value to an opaque colour on a scale from aminvalue to amaxvalue. The value first
    ''' becomes a fraction of the range. For flagtype 1 to 4, flagtype then sets the colour of the
    ''' lowest eighth, and a shared ramp runs blue, cyan, yellow, red and dark red above it. For
    ''' flagtype 5 or 6, the result is replaced by one of twenty fixed colours, one per 0.05 of the
    ''' range.
    ''' </summary>
    Public Function jetcolorbar_3D(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single, ByVal flagtype As Integer) As Color
        Dim vvaleur, varrondie, bb As Single
        Dim vi, vu, va As Integer

        'plage de flagtype coulleur possible
        '1: va du bleu au blanc
        '2: va du bleu au rouge
        '3: va du noir au blanc
        '4: va du noir au rouge
        '5 va du bleu a l'orange via le vert (couleur d'interference)
        '6 va du bleu au orange fonce (noir blanc rouge --> blanc noir)
        If lavaleur < 0 Then
            ' Negative inputs are treated as 0 before normalising, so with a negative aminvalue
            ' all negative values share one colour.
            lavaleur = 0
        End If
        ' Fraction of the range: value 30 on a 10 to 50 scale gives (30 − 10) / 40 = 0.5. Equal
        ' aminvalue and amaxvalue divide by zero, which in Single arithmetic yields infinity or
        ' NaN rather than an exception.
        varrondie = (lavaleur - aminvalue) / (amaxvalue - aminvalue)
        ' After these three steps the fraction lies in 0 to 1: magnitudes above 1 become 1,
        ' magnitudes below 1e-7 become 0, and any other negative becomes 0.
        If Math.Abs(varrondie) > 1 Then varrondie = 1
        If Math.Abs(varrondie) < 0.0000001 Then varrondie = 0
        If varrondie < 0 Then varrondie = 0
        ' Only the lowest eighth, 0 to 0.125, differs between flagtypes 1 to 4. Each sets its
        ' start colour at exactly 0 and fades linearly into pure blue (0, 0, 255) at 0.125, where
        ' the shared ramp takes over. Any other flagtype leaves red, green and blue at 0 here.
        Select Case flagtype
            Case 1
                vi = 0
                va = 0
                vu = 143

                ' Example: a fraction of 0.0625 gives bb = 0.5 and blue Int(143 + 56) = 199, so
                ' the colour is (0, 0, 199).
                If varrondie <= 0.125 And varrondie > 0 Then
                    bb = varrondie / 0.125
                    vi = 0
                    va = 0
                    vu = Int(143 + 112 * bb)
                End If

            Case 2
                ' Starts from (93, 112, 130) at exactly 0; a fraction of 0.0625 gives (46, 56,
                ' 192), since Int truncates 46.5 and 192.5.
                vi = 93
                va = 112
                vu = 130
                If varrondie <= 0.125 And varrondie > 0 Then
                    bb = varrondie / 0.125
                    vi = Int(93 * (1 - bb))
                    va = Int(112 * (1 - bb))
                    vu = Int(130 + 125 * bb)
                End If
            Case 3
                ' Starts from white at exactly 0 and loses red and green on the way to blue.
                vi = 255
                va = 255
                vu = 255
                If varrondie <= 0.125 And varrondie > 0 Then
                    bb = varrondie / 0.125
                    vi = Int(255 * (1 - bb))
                    va = Int(255 * (1 - bb))
                    vu = 255
                End If
            Case 4
                ' Starts from (239, 236, 202) at exactly 0 and fades to blue in the same way.
                vi = 239
                va = 236
                vu = 202
                If varrondie <= 0.125 And varrondie > 0 Then
                    bb = varrondie / 0.125
                    vi = Int(239 * (1 - bb))
                    va = Int(236 * (1 - bb))
                    vu = Int(202 + 53 * bb)
                End If
        End Select
        ' 0.125 to 0.375: green rises from 0 to 255 at full blue, blue to cyan; at 0.25, bb = 0.5
        ' gives (0, 127, 255).
        If varrondie > 0.125 And varrondie <= 0.375 Then
            bb = (varrondie - 0.125) / 0.25
            vi = 0
            va = Int(255 * bb)
            vu = 255
        End If
        ' 0.375 to 0.625: red rises and blue falls while green stays 255, cyan to yellow; at 0.5,
        ' bb = 0.5 gives (127, 255, 127).
        If varrondie > 0.375 And varrondie <= 0.625 Then
            bb = (varrondie - 0.375) / 0.25
            vi = Int(255 * bb)
            va = 255
            vu = Int(255 * (1 - bb))
        End If
        ' 0.625 to 0.875: green falls from 255 to 0 at full red, yellow to red; at 0.75 the colour
        ' is (255, 127, 0).
        If varrondie > 0.625 And varrondie <= 0.875 Then
            bb = (varrondie - 0.625) / 0.25
            vi = 255
            va = Int(255 * (1 - bb))
            vu = 0
        End If

        ' Above 0.875, red drops from 255 towards 128 with green and blue at 0: a fraction of 1
        ' gives bb = 1 and (128, 0, 0).
        If varrondie > 0.875 And varrondie <= 1 Then
            bb = (varrondie - 0.875) / 0.125
            vi = Int(128 + 127 * (1 - bb))
            va = 0
            vu = 0
        End If
        '================================================================================
        ' Ici on definit la 5eme couleur de type cristallographique
        '================================================================================

        If flagtype = 5 Then
            ' flagtype 5 overwrites whatever the ramp produced with a step palette: the range is
            ' cut into twenty bands 0.05 wide, tested in order from 0 upward, each with one fixed
            ' colour. amin and amax both advance by dv before each band, so each band starts where
            ' the previous one ended.
            Dim amin, amax As Single
            Dim dv As Single = 0.05
            Dim cvi As Integer = 167
            Dim cva As Integer = 223
            Dim cvu As Integer = 210
            amin = 0
            amax = amin + dv
            ' The first band includes 0 itself, which matters because the normalisation sends tiny
            ' and negative fractions to exactly 0.
            If varrondie >= amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                vi = cvi
                va = cva
                vu = cvu
            End If

            ' wi, wa and wu hold the previous band's colour, and each band blends from it towards
            ' its own colour by (1 − bb). Because bb is then forced to 0, the blend always lands
            ' fully on the band's own colour, so the palette is flat inside each band.
            Dim wi, wa, wu As Integer
            wi = cvi
            wa = cva
            wu = cvu

            cvi = 172
            cva = 208
            cvu = 165
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                ' Example: a fraction of 0.07 falls in the second band, above 0.05 up to 0.1, and
                ' gives exactly (172, 208, 165).
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If

            wi = cvi
            wa = cva
            wu = cvu
            cvi = 148
            cva = 191
            cvu = 139
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 168
            cva = 198
            cvu = 143
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 189
            cva = 204
            cvu = 150
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 209
            cva = 215
            cvu = 171
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If

            wi = cvi
            wa = cva
            wu = cvu
            cvi = 225
            cva = 228
            cvu = 181
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 239
            cva = 235
            cvu = 192
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 232
            cva = 225
            cvu = 182
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 222
            cva = 214
            cvu = 163
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 211
            cva = 202
            cvu = 157
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 202
            cva = 185
            cvu = 130
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 195
            cva = 167
            cvu = 107
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 185
            cva = 152
            cvu = 90
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 170
            cva = 135
            cvu = 83
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 172
            cva = 154
            cvu = 124
            amin += dv
            amax += dv
            ' This band's bounds are written as the literals 0.75 and 0.8 instead of amin and
            ' amax. amin and amax still advance, so the following bands keep their positions.
            If varrondie > 0.75 And varrondie <= 0.8 Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 186
            cva = 174
            cvu = 154
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 202
            cva = 195
            cvu = 184
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 224
            cva = 222
            cvu = 216
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 245
            cva = 244
            cvu = 242
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If

        End If
        '================================================================================


        '================================================================================
        ' Ici on definit la 6eme couleur que je nomme contrast
        '================================================================================

        If flagtype = 6 Then
            ' flagtype 6 uses the same twenty flat bands of width 0.05 with its own colour table;
            ' bb is again forced to 0, so each band returns its listed colour exactly.
            Dim amin, amax As Single
            Dim dv As Single = 0.05
            Dim cvi As Integer = 1
            Dim cva As Integer = 95
            Dim cvu As Integer = 79
            amin = 0
            amax = amin + dv
            If varrondie >= amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                vi = cvi
                va = cva
                vu = cvu
            End If

            Dim wi, wa, wu As Integer
            wi = cvi
            wa = cva
            wu = cvu

            cvi = 8
            cva = 107
            cvu = 60
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If

            wi = cvi
            wa = cva
            wu = cvu
            ' Example: a fraction of 0.12 falls in the third band, above 0.1 up to 0.15, and
            ' yields (12, 115, 53).
            cvi = 12
            cva = 115
            cvu = 53
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 39
            cva = 133
            cvu = 55
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 116
            cva = 164
            cvu = 83
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 195
            cva = 199
            cvu = 113
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 218
            cva = 188
            cvu = 102
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If

            wi = cvi
            wa = cva
            wu = cvu
            cvi = 192
            cva = 133
            cvu = 57
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 169
            cva = 82
            cvu = 13
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 153
            cva = 57
            cvu = 7
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 142
            cva = 44
            cvu = 16
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 143
            cva = 28
            cvu = 35
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 121
            cva = 55
            cvu = 56
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 115
            cva = 85
            cvu = 85
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 117
            cva = 117
            cvu = 117
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 168
            cva = 168
            cvu = 168
            amin += dv
            amax += dv
            ' Literal bounds again: this band covers above 0.75 up to 0.8 and gives (168, 168,
            ' 168).
            If varrondie > 0.75 And varrondie <= 0.8 Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 218
            cva = 218
            cvu = 218
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 255
            cva = 255
            cvu = 255
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            ' The last three bands all hold (255, 255, 255), so the top part of the range from
            ' about 0.85 shares one colour.
            cvi = 255
            cva = 255
            cvu = 255
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
            wi = cvi
            wa = cva
            wu = cvu
            cvi = 255
            cva = 255
            cvu = 255
            amin += dv
            amax += dv
            If varrondie > amin And varrondie <= amax Then
                bb = (varrondie - amin) / (amax - amin)
                bb = 0
                vi = Int(wi + (cvi - wi) * (1 - bb))
                va = Int(wa + (cva - wa) * (1 - bb))
                vu = Int(wu + (cvu - wu) * (1 - bb))
            End If
        End If
        '================================================================================

        If vi > 255 Then
            ' Each channel is clamped to 0 to 255 because Color.FromArgb throws an
            ' ArgumentException for components outside that range.
            vi = 255
        End If
        If va > 255 Then
            va = 255
        End If
        If vu > 255 Then
            vu = 255
        End If
        If vi < 0 Then
            vi = 0
        End If
        If va < 0 Then
            va = 0
        End If
        If vu < 0 Then
            vu = 0
        End If
        ' FromArgb takes alpha, red, green and blue in that order, so vi is red, va green and vu
        ' blue, always fully opaque.
        jetcolorbar_3D = Color.FromArgb(255, vi, va, vu)

    End Function

    ''' <summary>
    ''' Builds one flat-shaded WPF triangle with vertices p0, p1, p2 in that order and the given
    ''' colour on both faces.
    ''' </summary>
    Public Function CreateTriangleModel_3d(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal couleur As System.Windows.Media.Color) As GeometryModel3D
        ' Create the triangle mesh.
        Dim mesh As New MeshGeometry3D()
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)

        ' 0, 1, 2).
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)

        ' Create a surface normal.
        Dim u As Vector3D
        ' Cross product of (p1 − p0) and (p2 − p1), left unnormalised; for p0 = (0,0,0), p1 =
        ' (1,0,0), p2 = (1,1,0) it is (0, 0, 1). Its direction follows the vertex order, so
        ' swapping two points flips it.
        u.X = (p1.Y - p0.Y) * (p2.Z - p1.Z) - (p1.Z - p0.Z) * (p2.Y - p1.Y)
        u.Y = (p1.Z - p0.Z) * (p2.X - p1.X) - (p2.Z - p1.Z) * (p1.X - p0.X)
        u.Z = (p1.X - p0.X) * (p2.Y - p1.Y) - (p1.Y - p0.Y) * (p2.X - p1.X)
        ' The same normal goes to all three vertices, so the lighting is uniform across the face;
        ' collinear points give a zero vector.
        mesh.Normals.Add(u)
        mesh.Normals.Add(u)
        mesh.Normals.Add(u)

        ' The material is stored in the shared lo_E_3D.material field and replaced on every call,
        ' so that field ends up holding the last colour used. Each model keeps the material object
        ' it was built with.
        lo_E_3D.material = New DiffuseMaterial(New System.Windows.Media.SolidColorBrush(couleur))
        ' Create a model for the triangle.
        Dim model As New GeometryModel3D(mesh, lo_E_3D.material)
        ' Setting BackMaterial makes the triangle visible from both sides, so the winding order
        ' does not decide whether it is drawn.
        model.BackMaterial = lo_E_3D.material
        Return model
    End Function

    ''' <summary>
    ''' Unit normal of the triangle p0, p1, p2, using the same cross product as
    ''' CreateTriangleModel_3d but divided by its length; (1, 0, 0), (1, 1, 0), (0, 1, 0) gives (0,
    ''' 0, 1).
    ''' </summary>
    Public Function CalculateNormal(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D) As Vector3D
        ' Create two vectors.
        Dim v0 As New Vector3D(p1.X - p0.X, p1.Y - p0.Y, p1.Z - p0.Z)
        Dim v1 As New Vector3D(p2.X - p1.X, p2.Y - p1.Y, p2.Z - p1.Z)

        ' Return the cross product.
        Dim cross As Vector3D = Vector3D.CrossProduct(v0, v1)

        ' Convert the cross product into a unit vector.
        Dim length As Single = CSng(Math.Sqrt(cross.X * cross.X + cross.Y * cross.Y + cross.Z * cross.Z))
        ' Collinear or repeated points make length 0, and these divisions then give NaN components
        ' rather than an exception.
        cross.X /= length
        cross.Y /= length
        cross.Z /= length

        Return cross

    End Function
    ''' <summary>
    ''' Builds a tube or truncated cone along axis ORIENT, starting at (x0, y0, z0) and extending L
    ''' along that axis, with radius Rb at the start and Rp at the far end. The side is cut into
    ''' slices of touslesXdeg degrees, each made of two triangles in the colour given by alpha,
    ''' rouge, vert and bleu; no end caps are added.
    ''' </summary>
    Public Function cylindre_3d(ByVal ORIENT As String, ByVal x0 As Single, ByVal y0 As Single, ByVal z0 As Single, ByVal L As Single, ByVal Rb As Single, ByVal Rp As Single, ByVal touslesXdeg As Single, ByVal alpha As Integer, ByVal rouge As Integer, ByVal vert As Integer, ByVal bleu As Integer) As Model3DGroup
        Dim theta1, theta2 As Single
        Dim cercle1_p1, cercle1_p2, cercle2_p1, cercle2_p2 As Point3D
        Dim col1 As New System.Windows.Media.Color()
        Dim lecylindre_3d As New Model3DGroup()
        ' CByte raises an OverflowException if alpha, rouge, vert or bleu lies outside 0 to 255.
        col1 = System.Windows.Media.Color.FromArgb(CByte(alpha), CByte(rouge), CByte(vert), CByte(bleu))
        ' The range includes 360: with touslesXdeg = 30 the loop runs for 0, 30, … 360, thirteen
        ' passes adding 26 triangles. touslesXdeg must be positive, since a step of 0 never
        ' reaches the end of the loop.
        For angle = 0 To 360 Step touslesXdeg
            theta1 = angle * rad
            theta2 = (angle + touslesXdeg) * rad
            Select Case ORIENT
                Case "X"
                    ' X axis: the ring at x0 has radius Rb and the ring at x0 + L radius Rp, with
                    ' points placed in the y–z plane; the Y and Z cases do the same in the x–z and
                    ' x–y planes.
                    cercle1_p1 = New Point3D(x0, y0 + Rb * Math.Cos(theta1), z0 + Rb * Math.Sin(theta1))
                    cercle1_p2 = New Point3D(x0, y0 + Rb * Math.Cos(theta2), z0 + Rb * Math.Sin(theta2))
                    cercle2_p1 = New Point3D(x0 + L, y0 + Rp * Math.Cos(theta2), z0 + Rp * Math.Sin(theta2))
                    cercle2_p2 = New Point3D(x0 + L, y0 + Rp * Math.Cos(theta1), z0 + Rp * Math.Sin(theta1))
                Case "Y"
                    cercle1_p1 = New Point3D(x0 + Rb * Math.Cos(theta1), y0, z0 + Rb * Math.Sin(theta1))
                    cercle1_p2 = New Point3D(x0 + Rb * Math.Cos(theta2), y0, z0 + Rb * Math.Sin(theta2))
                    cercle2_p1 = New Point3D(x0 + Rp * Math.Cos(theta2), y0 + L, z0 + Rp * Math.Sin(theta2))
                    cercle2_p2 = New Point3D(x0 + Rp * Math.Cos(theta1), y0 + L, z0 + Rp * Math.Sin(theta1))
                Case "Z"
                    cercle1_p1 = New Point3D(x0 + Rb * Math.Cos(theta1), y0 + Rb * Math.Sin(theta1), z0)
                    cercle1_p2 = New Point3D(x0 + Rb * Math.Cos(theta2), y0 + Rb * Math.Sin(theta2), z0)
                    cercle2_p1 = New Point3D(x0 + Rp * Math.Cos(theta2), y0 + Rp * Math.Sin(theta2), z0 + L)
                    cercle2_p2 = New Point3D(x0 + Rp * Math.Cos(theta1), y0 + Rp * Math.Sin(theta1), z0 + L)
            End Select

            ' The two triangles share the diagonal from cercle1_p1 to cercle2_p1 and together
            ' cover the quad between theta1 and theta2 on both rings. An ORIENT other than X, Y or
            ' Z leaves all four points at (0, 0, 0), which gives degenerate triangles.
            lecylindre_3d.Children.Add(CreateTriangleModel_3d(cercle1_p1, cercle1_p2, cercle2_p1, col1))   ' Add two triangles for each face of the pyramid.   
            lecylindre_3d.Children.Add(CreateTriangleModel_3d(cercle2_p1, cercle2_p2, cercle1_p1, col1))
        Next angle

        cylindre_3d = lecylindre_3d
    End Function

    ''' <summary>
    ''' Smallest element, found in one pass over every element of the 3-D array. An empty array
    ''' returns Single.MaxValue, and a NaN element makes the result NaN because Math.Min returns NaN
    ''' when either argument is NaN.
    ''' </summary>
    Public Function Minifromarray3D(ByVal array(,,) As Single) As Single
        Dim valmini As Single
        valmini = Single.MaxValue
        For Each item As Single In array
            valmini = Math.Min(valmini, item)
        Next
        Return valmini
    End Function
    ''' <summary>
    ''' Largest element in the same way; an empty array returns Single.MinValue, the most negative
    ''' finite Single.
    ''' </summary>
    Public Function Maxifromarray3D(ByVal array(,,) As Single) As Single
        Dim valmaxi As Single
        valmaxi = Single.MinValue
        For Each item As Single In array
            valmaxi = Math.Max(valmaxi, item)
        Next
        Return valmaxi
    End Function
    ''' <summary>
    ''' Deletes lefile only when it exists and was created at least 30 seconds ago; younger files
    ''' stay in place. Any exception, such as the file still being in use, is caught and discarded,
    ''' so the caller gets no sign of failure.
    ''' </summary>
    Public Sub deletefichier(ByVal lefile As String)
        Try
            If System.IO.File.Exists(lefile) = True Then
                Dim f As New IO.FileInfo(lefile)
                Dim dateCreat As DateTime = f.CreationTime
                ' The cutoff is now minus 30 seconds: a file created 35 seconds ago is deleted,
                ' one created 20 seconds ago is kept.
                Dim Date30sec As DateTime = DateTime.Now.AddSeconds(-30)
                'efface l'image avec doute si elle a plus de 30 sec
                If dateCreat <= Date30sec Then
                    f.Delete()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub progbar(ByVal val As Single, ByVal lemax As Single, ByVal letext As String)
        'procedure conservee pour appel dans "structure de Sub progbar(ByVal val As Single, ByVal lemax As Single, ByVal letext As String)
    End Sub
    ''' <summary>
    ''' Returns an inverse-pole-figure colour for one voxel: black for phase 0, white when laphase
    ''' is not the chosen phase, and otherwise a colour derived from where the sample direction
    ''' (proj1, proj2, proj3) lands after it is rotated by the matrix EULER gives for fi1, fi0, fi2
    ''' and folded by that phase's symmetry operators.
    ''' </summary>
    Public Function jetIPF(ByVal laphase As Single, ByVal laphasechoisie As Single, fi1 As Single, fi0 As Single, fi2 As Single, proj1 As Single, proj2 As Single, proj3 As Single, lasym As String) As Color
        ' Nothing sets the result to the default Color, with every component 0; it is returned
        ' unchanged when the rotated direction has zero length.
        jetIPF = Nothing
        Dim r, v, b As Integer
        Dim DX, DY, DZ, norm, Rhorz, omeg, phi, Rpole As Single
        Dim mm(2, 2) As Single
        Dim phiprim, Rhorzp, Rpolep As Single
        Dim sume, dx3, dy3, dz3, Rct, ddr As Single
        Dim imi, jmi, dzmin As Single
        Dim mmz0, mmx0, mmy0 As Single
        Dim dr, dmax As Single
        '=========================================================================
        ' On charge les donnees necessaires pour le calcul
        ' la table des symétries qui est en cours d'utilisation
        ' le nombre de point dans cette table
        '========================================================================
        If laphase = 0 Then
            ' Phase 0 is drawn opaque black.
            jetIPF = Color.FromArgb(255, 0, 0, 0)
        Else
            If laphasechoisie <> laphase Then
                ' Voxels of any phase other than laphasechoisie are drawn opaque white, so only
                ' one phase gets orientation colours.
                jetIPF = Color.FromArgb(255, 255, 255, 255)
            Else
                ' Phase numbers are 1-based: phase 1 uses entry 0 of lo_E_3D.LesMatSyms, and each
                ' row of that table holds one 3×3 operator in nine columns.
                Dim TabSym As DataTable = lo_E_3D.LesMatSyms(laphase - 1)
                Dim nbsym As Integer = TabSym.Rows.Count
                '=============================================================================
                ' Calcul de la figure inverse ici
                ' on défini la position de la figure inverse en effectuant une rotations 
                ' des axes du systeme de reference (laboratoir) sur les angles d'euler 
                ' normalises dans le systeme cristallin.
                ' mm() étant la matrice d'orientation .
                ' proj1,proj1,proj1 -le vecteur propre repere dans le syst de l'echan
                ' DX,dy,dz -le même vecteur repere dans le syst de la maille
                '=============================================================================
                mm = EULER(fi1, fi0, fi2)
                ' The sample direction is multiplied by mm row by row: DX is row 0 of mm dotted
                ' with (proj1, proj2, proj3), and so on.
                DX = mm(0, 0) * proj1 + mm(0, 1) * proj2 + mm(0, 2) * proj3
                DY = mm(1, 0) * proj1 + mm(1, 1) * proj2 + mm(1, 2) * proj3
                DZ = mm(2, 0) * proj1 + mm(2, 1) * proj2 + mm(2, 2) * proj3
                '=================
                ' On norme DX,dy et dz
                '===================
                norm = Math.Sqrt(DX * DX + DY * DY + DZ * DZ)
                ' A zero vector, e.g. proj1 = proj2 = proj3 = 0, cannot be normalised; the whole
                ' colour computation is then skipped.
                If norm = 0 Then
                    DX = 0
                    DY = 0
                    DZ = 0
                Else
                    DX = DX / norm
                    DY = DY / norm
                    DZ = DZ / norm


                    '=========================================================================================================
                    '   On genere toutes les positions possibles de la figure inverse en utilisant la table des symetries du 
                    'cristal
                    '  Cette superposition des figures inverses dans la zone de surface minimale 
                    ' est forcement multiple du fait des elements de sym du groupe d'espace 
                    ' on va donc chercher la combinaison unique  du triangle de la projection stereo (cad DZ minimal)
                    '==========================================================================================================
                    For i = 1 To nbsym - 1
                        ' Operators are tried from row 1, skipping row 0, which is the identity in
                        ' every table SymMatLoad_3d builds. With the nine entries stored row by
                        ' row, combining columns 0, 3, 6 and so on applies the transpose of each
                        ' operator to the direction.
                        Dim row As DataRow = TabSym.Rows(i)
                        'avec mz0 pointant sur le nord (savoir pourquoi c'est l'enfer). mz>mx mz>my--> zone IPF
                        mmz0 = (row.Item(0) * DX + row.Item(3) * DY + row.Item(6) * DZ)
                        mmx0 = (row.Item(1) * DX + row.Item(4) * DY + row.Item(7) * DZ)
                        mmy0 = (row.Item(2) * DX + row.Item(5) * DY + row.Item(8) * DZ)
                        row = Nothing
                        ' Absolute values fold the direction into the positive octant, so a
                        ' direction and its opposite get the same colour.
                        If mmz0 < 0 Then mmz0 = -mmz0
                        If mmx0 < 0 Then mmx0 = -mmx0
                        If mmy0 < 0 Then mmy0 = -mmy0

                        ' The loop stops at the first operator that puts the folded direction in
                        ' the region mmy0 ≥ mmz0 ≥ mmx0; if none qualifies, the values from the
                        ' last row tried remain. With a single-row table, as for Triclinic, the
                        ' loop does not run and all three stay 0.
                        If (mmy0 >= mmz0 And mmz0 >= mmx0) Then
                            Exit For
                        End If
                    Next i
                    'On calcule la longueur de  du vecteur propre dans le plan defini par l'axe x et y.
                    imi = Math.Sqrt(mmz0 * mmz0 + mmx0 * mmx0)
                    ' imi is the length of the projection onto the mmz0–mmx0 plane. When it is
                    ' zero, the direction lies along mmy0, so phi is set to 90° and both in-plane
                    ' angles to 0. Otherwise phi is the elevation above that plane, omeg = tan(45°
                    ' − phi/2) is its stereographic distance from the pole, and phiprim is the
                    ' angle of the projection from the mmz0 axis.
                    If imi = 0 Then
                        phi = Math.PI / 2
                        omeg = 0
                        phiprim = 0
                    Else
                        'mmy0=sin(phi) je vais chercher l'angle du vect propre par rapport au plan repere par la longueur trouvé grace a Pythagore
                        phi = Math.Atan(mmy0 / imi)
                        'omeg=angle dans le plan perpendiculaire monter par le plan defini par les vecteur repere par imi et mmy0/ on aurait choisie un axe perpendicuarie quel aurait ct
                        'l'angle de omeg
                        omeg = Math.Tan((Math.PI / 4) - phi / 2)
                        'angel dans le plan defini par x et z
                        phiprim = Math.Acos(mmz0 / imi)
                    End If
                    '=========================================================================================================
                    ' DZ minimal correspond a la distance minimal qu'il y aura entre le vecteur propre et le regard 
                    ' voir allegres sur la coordonées sphériques on veut que DZ soit minimal
                    'source https://desciences.ac-nantes.fr/physique/astro/supports/diapos/pdf/cooastro.pdf
                    ' cos(delta)= sin(d1)*sin(d2)+cos(d1)*cos(d2)*cos(a1-a2)
                    ' l'angle delta est le plus petit possible que si sin(d1)*sin(d2) est le plus grand possible
                    ' donc que sin(d1) le plus grand possible, d'où mmy0 maximale
                    ' les deux autre angle d1 et d2 servent corriger DZ maximale /le choix par coridination sphérique est donc justifié
                    ' ces antiosité planaire et sq restent une interprétatoin mathématique pour expliquer le choix de DZ et de mmy0 maximale
                    ' phiprim = angle entre mz0 et imi (mz0 axe des x de contour BCC FCC idem mmx0)
                    '=========================================================================================================

                    '#################################################
                    '#################################################
                    phi = Math.Atan(1 / Math.Sqrt(1 + mmx0 * mmx0))
                    ' phi is recomputed here from mmx0 alone and replaces the value set above;
                    ' only omeg and phiprim are kept from the branch. Rpolep is the stereographic
                    ' distance tan(45° − phi/2) for this new phi.
                    Rpolep = Math.Tan((Math.PI / 4) - phi / 2)
                    ' ddr = 1 − omeg / Rpolep and sume = omeg / Rpolep, so the two add up to 1; dr
                    ' then scales sume by phiprim as a fraction of 45°, i.e. phiprim · 4 / π.
                    ddr = 1 - omeg / Rpolep
                    sume = 1 - ddr
                    '#################################################
                    '#################################################
                    dr = (phiprim / Math.PI * 4) * sume
                    '##################################################################
                    ' dr, dg et ddr sont les 3 composantes de l inntensité dans le triangle équilateraux
                    'on va maintenant calculer le mélange de couleur:
                    Dim distancestereo As Single = 1 - dr - ddr
                    ' The three weights dr, ddr and the remainder 1 − dr − ddr are divided by the
                    ' largest, so the strongest channel reaches 255. Example with a single-row
                    ' table: everything folded is 0, so phi becomes 45° and Rpolep = tan(22.5°) ≈
                    ' 0.414. With omeg = 0, this gives ddr = 1, sume = 0, dr = 0 and a remainder
                    ' of 0, hence red 255, green 0, blue 0.
                    dmax = distancestereo
                    If dr > dmax Then
                        dmax = dr
                    End If
                    If ddr > dmax Then
                        dmax = ddr
                    End If
                    dr = dr / dmax
                    ddr = ddr / dmax
                    Dim dg As Single = distancestereo / dmax
                    ' ddr drives red, the remainder drives green (held in b) and dr drives blue
                    ' (held in v), as the argument order of FromArgb below shows; CInt rounds each
                    ' product to the nearest integer.
                    r = CInt(ddr * 255)
                    b = CInt(dg * 255)
                    v = CInt(dr * 255)
                    ' The clamps keep every channel in 0 to 255 before FromArgb, which rejects
                    ' other values.
                    If r > 255 Then r = 255
                    If b > 255 Then b = 255
                    If v > 255 Then v = 255
                    If r < 0 Then r = 0
                    If b < 0 Then b = 0
                    If v < 0 Then v = 0
                    jetIPF = Color.FromArgb(255, r, b, v)

                End If
            End If
        End If
    End Function

    '================================================================================
    ' Formalisme d angle d Euler 313
    '================================================================================


    Public Function EULER1D_3D(ByRef FI1 As Single, ByRef FI As Single, ByRef FI2 As Single) As Array
        ' Builds the 3×3 matrix for Euler angles in radians (FI1, FI, FI2) in the Z–X–Z sequence
        ' and returns it flattened row by row, mat(r·3 + c). All-zero angles give the identity,
        ' with mat(0) = mat(4) = mat(8) = 1 and the rest 0. The ByRef arguments are only read.
        Dim CFI, SFI, CFI1, SFI1, CFI2, SFI2 As Double
        Dim mat(8) As Double
        CFI = Math.Cos(FI)
        SFI = Math.Sin(FI)
        CFI1 = Math.Cos(FI1)
        SFI1 = Math.Sin(FI1)
        CFI2 = Math.Cos(FI2)
        SFI2 = Math.Sin(FI2)
        ' The third row depends only on FI1 and FI, and the third column only on FI2 and FI;
        ' MatToEul_3D recovers φ1 and φ2 from exactly those entries.
        mat(0) = CFI1 * CFI2 - SFI1 * SFI2 * CFI
        mat(1) = SFI1 * CFI2 + CFI1 * SFI2 * CFI
        mat(2) = SFI2 * SFI
        mat(3) = -CFI1 * SFI2 - SFI1 * CFI2 * CFI
        mat(4) = -SFI1 * SFI2 + CFI1 * CFI2 * CFI
        mat(5) = CFI2 * SFI
        mat(6) = SFI1 * SFI
        mat(7) = -CFI1 * SFI
        mat(8) = CFI
        EULER1D_3D = mat
    End Function

    ''' <summary>
    ''' Misorientation between two orientations given as flattened 3×3 matrices SC1 and SC2, reduced
    ''' over the symmetry operators in MAT. It keeps the operator giving the largest trace of the
    ''' combined rotation, which means the smallest rotation angle, and returns that angle in
    ''' radians in deso, with the rotation axis in x, y, z.
    ''' </summary>
    Public Function DesoFromMatandAXes3D(ByRef SC1() As Single, ByRef SC2() As Single, ByRef MAT As DataTable) As quadruplet
        Dim MAC(2, 2) As Single
        Dim DES, DES1 As Single
        Dim SUM1 As Single = 4000
        Dim SUMA As Single
        Dim RD As Single = 0.9999999
        Dim VECT(3) As Single
        Dim rrss As Single
        Dim qt As quadruplet
        Dim SIM As Single
        Dim MAT1(2, 2) As Single
        ' The operator count comes from the table's rows; an empty table leaves the trace at its
        ' starting value, so the angle comes out as π and the axis as zero.
        Dim nbsim As Single = MAT.Rows.Count
        '  LOOP OVER SYMMETRY OPERATORS
        Dim MATN(nbsim, 2, 2) As Single
        For SIM = 0 To nbsim - 1
            'rotate crystal axes to sample reference frame with symmetry operators
            MATN(SIM, 0, 0) = MAT.Rows(SIM).Item(0) * SC1(0) + MAT.Rows(SIM).Item(3) * SC1(3) + MAT.Rows(SIM).Item(6) * SC1(6)
            MATN(SIM, 0, 1) = MAT.Rows(SIM).Item(0) * SC1(1) + MAT.Rows(SIM).Item(3) * SC1(4) + MAT.Rows(SIM).Item(6) * SC1(7)
            MATN(SIM, 0, 2) = MAT.Rows(SIM).Item(0) * SC1(2) + MAT.Rows(SIM).Item(3) * SC1(5) + MAT.Rows(SIM).Item(6) * SC1(8)
            MATN(SIM, 1, 0) = MAT.Rows(SIM).Item(1) * SC1(0) + MAT.Rows(SIM).Item(4) * SC1(3) + MAT.Rows(SIM).Item(7) * SC1(6)
            MATN(SIM, 1, 1) = MAT.Rows(SIM).Item(1) * SC1(1) + MAT.Rows(SIM).Item(4) * SC1(4) + MAT.Rows(SIM).Item(7) * SC1(7)
            MATN(SIM, 1, 2) = MAT.Rows(SIM).Item(1) * SC1(2) + MAT.Rows(SIM).Item(4) * SC1(5) + MAT.Rows(SIM).Item(7) * SC1(8)
            MATN(SIM, 2, 0) = MAT.Rows(SIM).Item(2) * SC1(0) + MAT.Rows(SIM).Item(5) * SC1(3) + MAT.Rows(SIM).Item(8) * SC1(6)
            MATN(SIM, 2, 1) = MAT.Rows(SIM).Item(2) * SC1(1) + MAT.Rows(SIM).Item(5) * SC1(4) + MAT.Rows(SIM).Item(8) * SC1(7)
            MATN(SIM, 2, 2) = MAT.Rows(SIM).Item(2) * SC1(2) + MAT.Rows(SIM).Item(5) * SC1(5) + MAT.Rows(SIM).Item(8) * SC1(8)
        Next SIM
        'FIND MIS-ORIENTATION FOR BOTH MIN AND MAX POSITIVE ROTATIONS
        SUMA = -4
        ' SUMA starts at −4, below the smallest trace a rotation matrix can have (−1), so the
        ' first operator is always accepted.
        For SIM = 0 To nbsim - 1
            ' SUM1 is the sum of the element-wise products of MATN(SIM) and SC2, which equals the
            ' trace of MATN(SIM) times SC2 transposed; identical orientations with the identity
            ' operator give 3.
            SUM1 = MATN(SIM, 0, 0) * SC2(0) + MATN(SIM, 0, 1) * SC2(1) + MATN(SIM, 0, 2) * SC2(2) +
                   MATN(SIM, 1, 0) * SC2(3) + MATN(SIM, 1, 1) * SC2(4) + MATN(SIM, 1, 2) * SC2(5) +
                   MATN(SIM, 2, 0) * SC2(6) + MATN(SIM, 2, 1) * SC2(7) + MATN(SIM, 2, 2) * SC2(8)
            ' An operator that does not raise the trace skips the product but still falls through
            ' to C85, where the axis is rebuilt from the MAC of the best operator so far, so the
            ' final axis always belongs to the winning operator.
            If SUM1 <= SUMA Then GoTo C85
            SUMA = SUM1
            'CALCULATE THE MIS-ORIENTATION FOR THIS SYMMETRY OPERATOR AND CRYSTAL POINT-GROUP
            For ik = 0 To 2
                ' MAC is MATN(SIM) times SC2 transposed, the misorientation matrix for this
                ' operator: row ik of MATN is dotted with each row of SC2.
                MAC(ik, 0) = MATN(SIM, ik, 0) * SC2(0) + MATN(SIM, ik, 1) * SC2(1) + MATN(SIM, ik, 2) * SC2(2)
                MAC(ik, 1) = MATN(SIM, ik, 0) * SC2(3) + MATN(SIM, ik, 1) * SC2(4) + MATN(SIM, ik, 2) * SC2(5)
                MAC(ik, 2) = MATN(SIM, ik, 0) * SC2(6) + MATN(SIM, ik, 1) * SC2(7) + MATN(SIM, ik, 2) * SC2(8)
            Next ik
' The rotation axis comes from the antisymmetric part of MAC, (MAC(1,2) − MAC(2,1), MAC(2,0) −
' MAC(0,2), MAC(0,1) − MAC(1,0)), held in VECT(1) to VECT(3) as x, y and z.
C85:
            'CALCULATE THE MIS-ORIENTATION IN ANGLE-AXIS FORMAT
            VECT(1) = MAC(1, 2) - MAC(2, 1)
            VECT(2) = MAC(2, 0) - MAC(0, 2)
            VECT(3) = MAC(0, 1) - MAC(1, 0)
            ' The axis is normalised only when its length is nonzero; for a zero rotation or a
            ' half-turn the antisymmetric part vanishes and the axis stays at zero length.
            rrss = Math.Sqrt(VECT(1) * VECT(1) + VECT(2) * VECT(2) + VECT(3) * VECT(3))
            '  THE ROTATION AXES ARE NORMALIZED
            If rrss > 0 Then
                VECT(1) = VECT(1) / rrss
                VECT(2) = VECT(2) / rrss
                VECT(3) = VECT(3) / rrss
            End If
        Next SIM
        ' The angle follows from the trace: cos θ = (trace − 1) / 2. A trace of 3 gives θ = 0, and
        ' a trace of 2 gives 0.5, so θ = π/3 ≈ 1.047 rad. Values beyond ±0.9999999 are snapped to
        ' ±1 so rounding cannot push Acos outside its domain, where it would return NaN.
        DES1 = (SUMA - 1) / 2
        If Math.Abs(DES1) > RD Then
            DES1 = DES1 / Math.Abs(DES1)
        End If
        DES = Math.Abs(Math.Acos(DES1))
        qt.deso = DES
        qt.x = VECT(1)
        qt.y = VECT(2)
        qt.z = VECT(3)
        DesoFromMatandAXes3D = qt
    End Function
    ''' <summary>
    ''' Same misorientation search as DesoFromMatandAXes3D, done in Double precision. The nbsym
    ''' operators come as nine parallel arrays, where MATk(SIM) is entry k of operator SIM, and the
    ''' returned axis is not normalised.
    ''' </summary>
    Public Function DesoFromMatandAXes2_3D(ByRef SC1() As Double, ByRef SC2() As Double, ByRef MAT0() As Double, ByRef MAT1() As Double, ByRef MAT2() As Double, ByRef MAT3() As Double, ByRef MAT4() As Double, ByRef MAT5() As Double, ByRef MAT6() As Double, ByRef MAT7() As Double, ByRef MAT8() As Double, ByRef nbsym As Integer) As quadruplet
        Dim DES, DES1 As Double
        Dim SUM1 As Double = 4000
        Dim SUMA As Double
        Dim RD As Double = 0.9999999
        Dim vx, vy, vz As Double
        Dim qt As quadruplet
        Dim SIM As Integer
        Dim MAC(8) As Double
        Dim VECT(5) As Double
        SUMA = -4
        ' For each operator, MAC is its transpose times SC1, stored row by row in nine slots with
        ' the same index rule as MATN in DesoFromMatandAXes3D; nbsym must not exceed the length of
        ' any MATk array.
        For SIM = 0 To nbsym - 1
            'rotate crystal axes to sample reference frame with symmetry operators

            MAC(0) = MAT0(SIM) * SC1(0) + MAT3(SIM) * SC1(3) + MAT6(SIM) * SC1(6)
            MAC(1) = MAT0(SIM) * SC1(1) + MAT3(SIM) * SC1(4) + MAT6(SIM) * SC1(7)
            MAC(2) = MAT0(SIM) * SC1(2) + MAT3(SIM) * SC1(5) + MAT6(SIM) * SC1(8)
            MAC(3) = MAT1(SIM) * SC1(0) + MAT4(SIM) * SC1(3) + MAT7(SIM) * SC1(6)
            MAC(4) = MAT1(SIM) * SC1(1) + MAT4(SIM) * SC1(4) + MAT7(SIM) * SC1(7)
            MAC(5) = MAT1(SIM) * SC1(2) + MAT4(SIM) * SC1(5) + MAT7(SIM) * SC1(8)
            MAC(6) = MAT2(SIM) * SC1(0) + MAT5(SIM) * SC1(3) + MAT8(SIM) * SC1(6)
            MAC(7) = MAT2(SIM) * SC1(1) + MAT5(SIM) * SC1(4) + MAT8(SIM) * SC1(7)
            MAC(8) = MAT2(SIM) * SC1(2) + MAT5(SIM) * SC1(5) + MAT8(SIM) * SC1(8)
            'FIND MIS-ORIENTATION FOR BOTH MIN AND MAX POSITIVE ROTATIONS

            SUM1 = MAC(0) * SC2(0) + MAC(1) * SC2(1) + MAC(2) * SC2(2) +
                   MAC(3) * SC2(3) + MAC(4) * SC2(4) + MAC(5) * SC2(5) +
                   MAC(6) * SC2(6) + MAC(7) * SC2(7) + MAC(8) * SC2(8)

            ' Only a larger trace replaces the stored result; a skipped operator jumps past the
            ' VECT update, so VECT keeps the winning operator's values. With nbsym = 0, VECT stays
            ' zero and the angle comes out as π.
            If SUM1 <= SUMA Then GoTo c85
            SUMA = SUM1
            'CALCULATE THE MIS-ORIENTATION FOR THIS SYMMETRY OPERATOR AND CRYSTAL POINT-GROUP


            VECT(0) = MAC(0) * SC2(3) + MAC(1) * SC2(4) + MAC(2) * SC2(5)
            ' Instead of forming the whole product MAC · SC2 transposed, only its six off-diagonal
            ' entries are kept: VECT(0) = (0,1), VECT(1) = (0,2), VECT(2) = (1,0), VECT(3) =
            ' (1,2), VECT(4) = (2,0) and VECT(5) = (2,1).
            VECT(1) = MAC(0) * SC2(6) + MAC(1) * SC2(7) + MAC(2) * SC2(8)
            VECT(2) = MAC(3) * SC2(0) + MAC(4) * SC2(1) + MAC(5) * SC2(2)
            VECT(3) = MAC(3) * SC2(6) + MAC(4) * SC2(7) + MAC(5) * SC2(8)
            VECT(4) = MAC(6) * SC2(0) + MAC(7) * SC2(1) + MAC(8) * SC2(2)
            VECT(5) = MAC(6) * SC2(3) + MAC(7) * SC2(4) + MAC(8) * SC2(5)
c85:
        Next SIM
        'CALCULATE THE MIS-ORIENTATION IN ANGLE-AXIS FORMAT
        DES1 = (SUMA - 1.0) / 2.0
        ' Values beyond ±0.9999999 are snapped to ±1 so that Acos stays inside its domain.
        If Math.Abs(DES1) > RD Then
            DES1 = DES1 / Math.Abs(DES1)
        End If
        DES = Math.Abs(Math.Acos(DES1))
        ' Axis from the antisymmetric part: vx = (1,2) − (2,1), vy = (2,0) − (0,2), vz = (0,1) −
        ' (1,0). For rotation matrices its length is 2 sin θ, e.g. about 1.732 for θ = 60°, so a
        ' caller needing a unit axis has to divide by that length.
        vx = VECT(3) - VECT(5)
        vy = VECT(4) - VECT(1)
        vz = VECT(0) - VECT(2)
        qt.deso = DES
        qt.x = vx
        qt.y = vy
        qt.z = vz
        DesoFromMatandAXes2_3D = qt
    End Function
    ''' <summary>
    ''' Recovers Z–X–Z Euler angles in radians from a 3×3 matrix laid out as the transpose of
    ''' EULER1D_3D's result, a(r, c) = mat(c·3 + r); fi1 and fi2 come back in 0 to 2π and fi in 0 to
    ''' π.
    ''' </summary>
    Public Function MatToEul_3D(ByVal a(,) As Single) As TripletEuler


        Dim st As Single
        Dim fi1, fi, fi2 As Single

        ' Clamping keeps Acos defined when rounding pushes a(2,2) just past ±1. Arrays are
        ' reference types, so this clamp also changes the caller's array even though a is passed
        ' ByVal.
        If a(2, 2) > 1 Then a(2, 2) = 1
        If a(2, 2) < -1 Then a(2, 2) = -1
        fi = CSng(Math.Acos(a(2, 2)))
        st = CSng(Math.Sin(fi))
        ' When |a(2,2)| ≥ 0.9999999, Φ is 0 or π and sin Φ is almost 0, so only a combination of
        ' φ1 and φ2 can be recovered; fi2 is set to 0 and the whole angle goes into fi1. The
        ' identity matrix, for example, returns (0, 0, 0).
        If Math.Abs(a(2, 2)) >= 0.9999999 Then
            fi2 = 0
            fi1 = CSng(Math.Atan2(-a(0, 1), a(0, 0)))
        Else
            ' Otherwise φ2 comes from the third row and φ1 from the third column. Both are divided
            ' by sin Φ, which is positive for Φ strictly between 0 and π, so the signs of the
            ' Atan2 arguments and hence the quadrants are kept.
            fi2 = CSng(Math.Atan2((a(2, 0) / st), (a(2, 1) / st)))
            fi1 = CSng(Math.Atan2((a(0, 2) / st), (-a(1, 2) / st)))
        End If
        ' Atan2 returns −π to π; adding 2π moves a negative angle into 0 to 2π, e.g. −π/2 becomes
        ' 3π/2.
        If fi1 < 0 Then fi1 = fi1 + 2 * Math.PI
        If fi < 0 Then fi = fi + 2 * Math.PI
        If fi2 < 0 Then fi2 = fi2 + 2 * Math.PI
        MatToEul_3D.fi1 = fi1
        MatToEul_3D.fi = fi
        MatToEul_3D.fi2 = fi2

    End Function


    ''' <summary>
    ''' Names the crystal system from lattice lengths a, b, c and angles in degrees using exact
    ''' equality, so an angle such as 89.999 does not count as a right angle. Rules are tried in
    ''' order and the first match wins. With no match the result is Nothing, as for a = b = c with
    ''' three equal angles other than 90. Each name it returns is one SymMatLoad_3d accepts.
    ''' </summary>
    Public Function detectsym_3d(ByRef a As Single, ByRef b As Single, ByRef c As Single, ByRef alpha As Single, ByRef beta As Single, ByRef gamma As Single) As String
        'https://fr.encyclopedia.yourdictionary.com/crystal-system#See-Also
        detectsym_3d = Nothing
        If (a = b And a = c) AndAlso ((alpha = 90) And (beta = 90) And (gamma = 90)) Then
            detectsym_3d = "Cubic"
        ElseIf (a = b And a <> c And b <> c) AndAlso ((alpha = 90) And (beta = 90) And (gamma = 120)) Then
            ' Example: a = b = 3.21, c = 5.21, α = β = 90 and γ = 120 give Hexagonal.
            detectsym_3d = "Hexagonal"
        ElseIf (a = b And a <> c) AndAlso ((alpha = 90) And (beta = 90) And (gamma = 90)) Then
            detectsym_3d = "Tetragonal"
        ElseIf (a <> b And a <> c And b <> c) AndAlso ((alpha = 90) And (beta = 90) And (gamma = 90)) Then
            detectsym_3d = "Orthorhombic"
        ElseIf (a <> b And a <> c And b <> c) AndAlso ((alpha = 90) And (Not beta = 90) And (gamma = 90)) Then
            ' Monoclinic needs three different lengths, α = γ = 90 and β ≠ 90; a cell whose odd
            ' angle is α or γ matches no rule.
            detectsym_3d = "Monoclinic"
        ElseIf (a <> b And a <> c And b <> c) AndAlso (Not alpha = beta And Not gamma = beta And Not gamma = alpha) AndAlso ((alpha <> 90) And (beta <> 90) And (gamma <> 90)) Then
            ' Triclinic needs three different lengths, three angles that differ from each other,
            ' and no angle equal to 90.
            detectsym_3d = "Triclinic"
        End If


    End Function

    ''' <summary>
    ''' Builds a DataTable of symmetry operators for the named system: nine Single columns and one
    ''' row per 3×3 operator, with the identity first in every case. Rows: Cubic 24, CUBICm3 12,
    ''' Hexagonal 12, Trigonal6m 6, Trigonal3m 6, Trigonal3 3, Tetragonal 8, Quadratique4m 4,
    ''' Orthorhombic 4, Monoclinic 2, Triclinic 1. Any other name returns the columns with no rows.
    ''' </summary>
    Public Function SymMatLoad_3d(ByRef QuelleSym As String) As DataTable
        'J utilise Direct Acyclic Graph pour definir les relations entre les elements de symetrie
        'Ici je decris ces elements sous forme de matrice
        '###################################################################################################################
        'Le type DataTable permet d'avoir la colonne et la ligne aux memes endroit 
        'il fat juste bie determnier la taille de la colonne
        'avec un tableau classique pour  ordonner Tableau(ii,jj) ii est le numero de ligne et jj le numero de colomne
        '###################################################################################################################

        Dim MatSym As New DataTable("Sym")
        ' ci = √3/2 ≈ 0.8660, the sine of 60°. The hexagonal and trigonal rows ending in 1 are
        ' rotations by multiples of 60° about the third axis, and those ending in −1 are
        ' half-turns about axes lying in the plane of the first two.
        Dim ci As Single = CSng(Math.Sqrt(3) / 2)
        For i = 0 To 8
            ' Columns.Add(String, Type) receives i converted to text, so the columns are named 0
            ' to 8; jetIPF and DesoFromMatandAXes3D read them by position.
            MatSym.Columns.Add(i, GetType(Single))
        Next
        MatSym.Clear()
        Select Case QuelleSym
            Case "Cubic"
                ' Rows.Add converts each listed number to the Single column type; this first row
                ' is the identity, which jetIPF skips.
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                MatSym.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)

                MatSym.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                MatSym.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                MatSym.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                MatSym.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)

                MatSym.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                MatSym.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                MatSym.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                MatSym.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)

                MatSym.Rows.Add(0, 0, -1, 0, -1, 0, -1, 0, 0)
                MatSym.Rows.Add(0, 0, 1, 0, -1, 0, 1, 0, 0)
                MatSym.Rows.Add(0, 0, 1, 0, 1, 0, -1, 0, 0)
                MatSym.Rows.Add(0, 0, -1, 0, 1, 0, 1, 0, 0)

                MatSym.Rows.Add(-1, 0, 0, 0, 0, -1, 0, -1, 0)
                MatSym.Rows.Add(1, 0, 0, 0, 0, -1, 0, 1, 0)
                MatSym.Rows.Add(1, 0, 0, 0, 0, 1, 0, -1, 0)
                MatSym.Rows.Add(-1, 0, 0, 0, 0, 1, 0, 1, 0)

                MatSym.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)
                MatSym.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                MatSym.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                MatSym.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                '#########################################################################################
                '#########################################################################################
            Case "CUBICm3"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)

                MatSym.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                MatSym.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                MatSym.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)

                MatSym.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                MatSym.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)

                MatSym.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                MatSym.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)

                MatSym.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)

                MatSym.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                MatSym.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
            Case "Hexagonal"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                ' Example: (0.5, ci, 0, −ci, 0.5, 0, 0, 0, 1) is a 60° rotation about the third
                ' axis.
                MatSym.Rows.Add(0.5, ci, 0, -ci, 0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, ci, 0, -ci, -0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, -ci, 0, ci, -0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(0.5, -ci, 0, ci, 0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, ci, 0, ci, 0.5, 0, 0, 0, -1)
                MatSym.Rows.Add(0.5, ci, 0, ci, -0.5, 0, 0, 0, -1)

                MatSym.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                MatSym.Rows.Add(0.5, -ci, 0, -ci, -0.5, 0, 0, 0, -1)
                MatSym.Rows.Add(-0.5, -ci, 0, -ci, 0.5, 0, 0, 0, -1)
                MatSym.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                '############################################################
                '############################################################

            Case "Trigonal6m"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, ci, 0, -ci, -0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, -ci, 0, ci, -0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(0.5, ci, 0, -ci, 0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                MatSym.Rows.Add(0.5, -ci, 0, ci, 0.5, 0, 0, 0, 1)
                '######################################################
                '######################################################
            Case "Trigonal3m"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, ci, 0, -ci, -0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, -ci, 0, ci, -0.5, 0, 0, 0, 1)

                MatSym.Rows.Add(-0.5, -ci, 0, -ci, 0.5, 0, 0, 0, -1)
                MatSym.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                MatSym.Rows.Add(-0.5, ci, 0, ci, 0.5, 0, 0, 0, -1)
            Case "Trigonal3"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, ci, 0, -ci, -0.5, 0, 0, 0, 1)
                MatSym.Rows.Add(-0.5, -ci, 0, ci, -0.5, 0, 0, 0, 1)
            Case "Tetragonal"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                MatSym.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                MatSym.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                MatSym.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                MatSym.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                MatSym.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)
            Case "Quadratique4m"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                MatSym.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                '#######################################################################
                '#######################################################################
            Case "Orthorhombic"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                MatSym.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                MatSym.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
            Case "Monoclinic"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                MatSym.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
            Case "Triclinic"
                MatSym.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
        End Select
        ' A fresh table is built on every call, so a caller can change the result without
        ' affecting later calls.
        Return MatSym
    End Function

End Module

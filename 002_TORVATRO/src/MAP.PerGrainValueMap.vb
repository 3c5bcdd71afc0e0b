' Renders a per-pixel scalar array as a colour map of the EBSD grid. The result is kept in limage,
' and the map's path, name, value bounds, per-pixel data and per-pixel colours are stored in
' shared MAP fields. The values are first copied into the data grid. When n_cycles allows it, they
' are smoothed in place with a 3x3 weighted kernel that only mixes neighbours whose stored angle
' lies inside the grain threshold. They are then painted into a locked 32-bit bitmap, where each
' grid pixel becomes an ifois by ifois block: indexed pixels get a colorbar colour, others get
' band-contrast grey or a fixed colour. Grain-boundary and FULLVERSION overlays are drawn into the
' same byte buffer before it is copied back into the bitmap.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports TORVATRO.Public_Functions
Imports System.Speech.Synthesis
Imports TensileTest

Partial Public Class MAP

    Public Sub plotlacartePERGRAIN(ByVal array2() As Single, ByVal suffix As String, ByVal ValMin As Single, ByVal ValMax As Single, ByVal flagtypemap As String, ByRef jdgcolor As Color, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)

        ' The PNG name is the suffix, a space and at most the first 8 characters of FileSansExt.
        pathmap = DirName_TORVATRO + "\" + suffix + " " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        ' Takes the 12 characters right after the directory separator, so a 3-character suffix
        ' gives the suffix, a space and 8 file-name characters. Substring throws if the suffix,
        ' the space and the prefix together are shorter than 12 characters.
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 12)
        leMin = ValMin
        leMax = ValMax
        colorbartype = flagtypemap
        ' leMinABS and leMaxABS hold the actual range of the input before any smoothing. leMin and
        ' leMax hold the range the colorbar is scaled to.
        leMinABS = Minifromarray1D(array2)
        leMaxABS = Maxifromarray1D(array2)
        ' Both grids are indexed (column, row), as the loops below fill them.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)


        Dim i_x, i_y As Integer
        Dim long2 As Integer
        Dim n_i_x As Integer, n_i_y As Integer
        Dim n_pixel As Integer
        Dim valeur As Single

        Dim temp1, temp2, temp3, temp4, temp5, temp6, temp8, temp7 As Integer

        Dim tempdata1(lo_EBSD.nbpix - 1) As Single
        For i As Integer = 0 To lo_EBSD.nbpix - 1
            ' n_i_x is the row and n_i_y the column; with NbpixX = 3, i = 7 is row 2, column 1 and
            ' is stored at (1, 2). lesdonneesdelamap therefore keeps the raw values, and tempdata1
            ' keeps the unsmoothed copy that the first smoothing pass reads.
            n_i_x = Int(i / lo_EBSD.NbpixX)
            n_i_y = Int((i) Mod lo_EBSD.NbpixX)
            tempdata1(i) = array2(i)
            lesdonneesdelamap(n_i_y, n_i_x) = tempdata1(i)
        Next i


        Dim long_y_pix As Integer = lo_EBSD.NbpixY
        Dim long_x_pix As Integer = lo_EBSD.NbpixX


        Dim temp_array2(long_x_pix, long_y_pix) As Single
        ' The image is ifois times larger in each direction; with NbpixX = 100 and ifois = 3 it is
        ' 300 pixels wide.
        long2 = long_x_pix * lo_EBSD.ifois
        Dim long_y_pix2 As Integer = long_y_pix * lo_EBSD.ifois
        Dim myRectangle As New Rectangle(0, 0, long2, long_y_pix2)
        Dim bmp As New Bitmap(long2, long_y_pix2, PixelFormat.Format32bppArgb)
        Dim bmpData As Imaging.BitmapData = bmp.LockBits(myRectangle, ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        ' Format32bppArgb stores 4 bytes per pixel in B, G, R, A order, so each row holds width*4
        ' bytes and the buffer can be walked linearly by the painting loop.
        Dim byteList(bmpData.Stride * bmp.Height - 1) As Byte
        Dim parcours As Integer = 0
        Marshal.Copy(ptr, byteList, 0, byteList.Length)
        ' Starting at -4 lets the loop add 4 before each write, so the first pixel lands at byte
        ' 0.
        parcours = -4

        Dim couleur As Color
        ' The colour steps and their interval bounds come from the same colorbar settings, and
        ' Map_colorbar uses both together with the progression type.
        scale_couleurs = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_grmap.name, colorbar_grmap.Reverse, colorbar_grmap.custom_color1, colorbar_grmap.custom_color2, colorbar_grmap.mono_color, colorbar_grmap.progression_type).couleurs
        scale_intervals = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_grmap.name, colorbar_grmap.Reverse, colorbar_grmap.custom_color1, colorbar_grmap.custom_color2, colorbar_grmap.mono_color, colorbar_grmap.progression_type).intervals
        progression_type = colorbar_grmap.progression_type
        If PGB = True Then
            debut_PGB("Plotting map " & suffix, i_step, n_step)
        End If


        Dim n_cycles As Integer = 2
        n_cycles = 0

        ' Weights are named by column offset then row offset, each plus one. cw11 is the centre
        ' with weight 4, the four direct neighbours weigh 1 and the diagonals 0.5, so a full
        ' interior sum is 10.
        Dim cw00 As Single = 0.5
        Dim cw10 As Single = 1
        Dim cw20 As Single = 0.5

        Dim cw01 As Single = 1
        Dim cw11 As Single = 4
        Dim cw21 As Single = 1


        Dim cw02 As Single = 0.5
        Dim cw12 As Single = 1
        Dim cw22 As Single = 0.5

        ' The grain threshold in radians, e.g. 10 degrees gives about 0.1745. A neighbour is left
        ' out of the average when its stored angle is at or above this value, or at or below
        ' not_index_palier.
        Dim minitta As Single = Convert.ToSingle(EBSD_Interface.NUD_minAngleGrain.Value) * Math.PI / 180
        Dim not_index_palier As Single = 0


        ' Smoothing runs only when n_cycles is at least 1 and below the smaller grid dimension;
        ' each cycle is one full pass.
        If n_cycles > 0 And n_cycles < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
            For a = 1 To n_cycles
                ' The pass walks output-image pixels, so each grid pixel is visited ifois squared
                ' times. With ifois = 2 and NbpixX = 3, output index 7 (row 1, column 1) maps to
                ' grid pixel 0.
                For n = 0 To long2 * long_y_pix2 - 1

                    i_x = Int(n / long2)
                    i_y = Int((n) Mod long2)
                    n_i_x = Int(i_x / lo_EBSD.ifois)
                    n_i_y = Int(i_y / lo_EBSD.ifois)
                    n_pixel = n_i_x * lo_EBSD.NbpixX + n_i_y

                    ' Flat-array neighbours: temp1 above, temp2 below, temp3 left, temp4 right,
                    ' temp5 above-right, temp6 above-left, temp7 below-right, temp8 below-left.
                    ' Each branch below reads only those its edge test keeps inside the grid.
                    temp1 = n_pixel - lo_EBSD.NbpixX
                    temp2 = n_pixel + lo_EBSD.NbpixX
                    temp3 = n_pixel - 1
                    temp4 = n_pixel + 1
                    temp5 = n_pixel - lo_EBSD.NbpixX + 1
                    temp6 = n_pixel - lo_EBSD.NbpixX - 1
                    temp7 = n_pixel + lo_EBSD.NbpixX + 1
                    temp8 = n_pixel + lo_EBSD.NbpixX - 1


                    ' array2 is an array, so even though it is passed ByVal, smoothing writes into
                    ' the caller's elements. The first pass reads tempdata1, so values written in
                    ' that pass do not feed their neighbours. Later passes read array2 in place,
                    ' so pixels earlier in scan order already carry that pass's value.
                    If a = 1 Then

                        If n_i_y = 0 And n_i_x = 0 Then
                            ' Corners and edges use fixed weights with no angle test. The top-left
                            ' corner sums 4 + 1 + 1 + 0.5 = 6.5, and so does every other corner.
                            array2(n_pixel) = tempdata1(n_pixel) * cw11 + tempdata1(temp4) * cw21 + tempdata1(temp2) * cw12 + tempdata1(temp7) * cw22

                            valeur = cw11 + cw21 + cw12 + cw22


                        ElseIf (n_i_y = lo_EBSD.NbpixX - 1 And n_i_x = 0) Then
                            array2(n_pixel) = tempdata1(temp3) * cw01 + tempdata1(n_pixel) * cw11 + tempdata1(temp8) * cw02 + tempdata1(temp2) * cw12

                            valeur = cw01 + cw11 + cw02 + cw12


                        ElseIf (n_i_y = 0 And n_i_x = lo_EBSD.NbpixY - 1) Then
                            array2(n_pixel) = tempdata1(temp1) * cw10 + tempdata1(temp5) * cw20 + tempdata1(n_pixel) * cw11 + tempdata1(temp4) * cw21
                            valeur = cw10 + cw20 + cw11 + cw21


                        ElseIf (n_i_y = lo_EBSD.NbpixX - 1 And n_i_x = lo_EBSD.NbpixY - 1) Then
                            array2(n_pixel) = tempdata1(temp6) * cw00 + tempdata1(temp1) * cw10 + tempdata1(temp3) * cw01 + tempdata1(n_pixel) * cw11
                            valeur = cw00 + cw10 + cw01 + cw11

                        ElseIf (n_i_x = 0) Then
                            ' The top row without corners uses six cells with weights summing to
                            ' 8; the bottom row and both side columns also sum to 8.
                            array2(n_pixel) = tempdata1(temp3) * cw01 + tempdata1(n_pixel) * cw11 + tempdata1(temp4) * cw21 + tempdata1(temp8) * cw02 + tempdata1(temp2) * cw12 + tempdata1(temp7) * cw22
                            valeur = cw01 + cw11 + cw21 + cw02 + cw12 + cw22


                        ElseIf (n_i_x = lo_EBSD.NbpixY - 1) Then
                            array2(n_pixel) = tempdata1(temp6) * cw00 + tempdata1(temp1) * cw10 + tempdata1(temp5) * cw20 + tempdata1(temp3) * cw01 + tempdata1(n_pixel) * cw11 + tempdata1(temp4) * cw21
                            valeur = cw00 + cw10 + cw20 + cw01 + cw11 + cw21

                        ElseIf (n_i_y = lo_EBSD.NbpixX - 1) Then
                            array2(n_pixel) = tempdata1(temp6) * cw00 + tempdata1(temp1) * cw10 + tempdata1(temp3) * cw01 + tempdata1(n_pixel) * cw11 + tempdata1(temp8) * cw02 + tempdata1(temp2) * cw12

                            valeur = cw00 + cw10 + cw01 + cw11 + cw02 + cw12

                        ElseIf (n_i_y = 0) Then
                            array2(n_pixel) = tempdata1(temp1) * cw10 + tempdata1(temp5) * cw20 + tempdata1(n_pixel) * cw11 + tempdata1(temp4) * cw21 + tempdata1(temp2) * cw12 + tempdata1(temp7) * cw22
                            valeur = cw10 + cw20 + cw11 + cw21 + cw12 + cw22
                        Else


                            'matcher theta haut
                            If (lo_EBSD.ttheta(temp6, 1) <= not_index_palier Or lo_EBSD.ttheta(temp6, 1) >= minitta) And (lo_EBSD.ttheta(temp6, 0) <= not_index_palier Or lo_EBSD.ttheta(temp6, 0) >= minitta) Then
                                ' A diagonal is dropped only when both of its links fail the test.
                                ' For above-left, column 0 links it to the pixel above and column
                                ' 1 to the pixel on the left, because column 0 relates a pixel to
                                ' its right neighbour and column 1 to the one below.
                                cw00 = 0
                            End If
                            ' The pixel above is judged by its own downward link to the centre.
                            If (lo_EBSD.ttheta(temp1, 1) <= not_index_palier Or lo_EBSD.ttheta(temp1, 1) >= minitta) Then
                                cw10 = 0
                            End If
                            If (lo_EBSD.ttheta(temp1, 0) <= not_index_palier Or lo_EBSD.ttheta(temp1, 0) >= minitta) And (lo_EBSD.ttheta(temp5, 1) <= not_index_palier Or lo_EBSD.ttheta(temp5, 1) >= minitta) Then
                                cw20 = 0
                            End If

                            'matcher theta gauche
                            If (lo_EBSD.ttheta(temp3, 0) <= not_index_palier Or lo_EBSD.ttheta(temp3, 0) >= minitta) Then
                                ' The pixel on the left is judged by its own rightward link to the
                                ' centre.
                                cw01 = 0
                            End If

                            ' The right and below neighbours are judged by the centre's own two
                            ' stored angles.
                            If (lo_EBSD.ttheta(n_pixel, 0) <= not_index_palier Or lo_EBSD.ttheta(n_pixel, 0) >= minitta) Then
                                cw21 = 0
                            End If

                            If (lo_EBSD.ttheta(temp3, 1) <= not_index_palier Or lo_EBSD.ttheta(temp3, 1) >= minitta) And (lo_EBSD.ttheta(temp8, 0) <= not_index_palier Or lo_EBSD.ttheta(temp8, 0) >= minitta) Then
                                cw02 = 0
                            End If

                            'matcher theta bas milieu
                            If (lo_EBSD.ttheta(n_pixel, 1) <= not_index_palier Or lo_EBSD.ttheta(n_pixel, 1) >= minitta) Then
                                cw12 = 0
                            End If
                            'matcher theta bas droit
                            If (lo_EBSD.ttheta(temp4, 1) <= not_index_palier Or lo_EBSD.ttheta(temp4, 1) >= minitta) And (lo_EBSD.ttheta(temp2, 0) <= not_index_palier Or lo_EBSD.ttheta(temp2, 0) >= minitta) Then
                                cw22 = 0
                            End If


                            ' The centre weight is never zeroed, so the centre always contributes.
                            array2(n_pixel) = tempdata1(temp6) * cw00 + tempdata1(temp1) * cw10 + tempdata1(temp5) * cw20 + tempdata1(temp3) * cw01 + tempdata1(n_pixel) * cw11 + tempdata1(temp4) * cw21 + tempdata1(temp8) * cw02 + tempdata1(temp2) * cw12 + tempdata1(temp7) * cw22
                            valeur = cw00 + cw10 + cw20 + cw01 + cw11 + cw21 + cw02 + cw12 + cw22

                        End If

                        ' valeur is at least 4 because cw11 is always kept, so the divisor is
                        ' never zero. If every neighbour is dropped, the result is 4v/4 = v, which
                        ' leaves the value unchanged.
                        array2(n_pixel) = array2(n_pixel) / valeur
                        ' The angle test zeroes weights in place, so they are restored before the
                        ' next pixel. Without this, a dropped neighbour weight would stay zero for
                        ' all later pixels.
                        cw00 = 0.5
                        cw10 = 1
                        cw20 = 0.5

                        cw01 = 1
                        cw11 = 4
                        cw21 = 1


                        cw02 = 0.5
                        cw12 = 1
                        cw22 = 0.5
                        ' Skips the later-pass block below, which repeats the same cases but reads
                        ' array2.
                        Continue For
                    End If


                    'else de a=1
                    If n_i_y = 0 And n_i_x = 0 Then
                        ' Later passes use the same corner, edge and angle rules as the first
                        ' pass, but take neighbour values from array2.
                        array2(n_pixel) = array2(n_pixel) * cw11 + array2(temp4) * cw21 + array2(temp2) * cw12 + array2(temp7) * cw22
                        valeur = cw11 + cw21 + cw12 + cw22
                    ElseIf (n_i_y = lo_EBSD.NbpixX - 1 And n_i_x = 0) Then
                        array2(n_pixel) = array2(temp3) * cw01 + array2(n_pixel) * cw11 + array2(temp8) * cw02 + array2(temp2) * cw12
                        valeur = cw01 + cw11 + cw02 + cw12
                    ElseIf (n_i_y = 0 And n_i_x = lo_EBSD.NbpixY - 1) Then
                        array2(n_pixel) = array2(temp1) * cw10 + array2(temp5) * cw20 + array2(n_pixel) * cw11 + array2(temp4) * cw21
                        valeur = cw10 + cw20 + cw11 + cw21


                    ElseIf (n_i_y = lo_EBSD.NbpixX - 1 And n_i_x = lo_EBSD.NbpixY - 1) Then
                        array2(n_pixel) = array2(temp6) * cw00 + array2(temp1) * cw10 + array2(temp3) * cw01 + array2(n_pixel) * cw11
                        valeur = cw00 + cw10 + cw01 + cw11

                    ElseIf (n_i_x = 0) Then
                        array2(n_pixel) = array2(temp3) * cw01 + array2(n_pixel) * cw11 + array2(temp4) * cw21 + array2(temp8) * cw02 + array2(temp2) * cw12 + array2(temp7) * cw22
                        valeur = cw01 + cw11 + cw21 + cw02 + cw12 + cw22


                    ElseIf (n_i_x = lo_EBSD.NbpixY - 1) Then
                        array2(n_pixel) = array2(temp6) * cw00 + array2(temp1) * cw10 + array2(temp5) * cw20 + array2(temp3) * cw01 + array2(n_pixel) * cw11 + array2(temp4) * cw21
                        valeur = cw00 + cw10 + cw20 + cw01 + cw11 + cw21

                    ElseIf (n_i_y = lo_EBSD.NbpixX - 1) Then
                        array2(n_pixel) = array2(temp6) * cw00 + array2(temp1) * cw10 + array2(temp3) * cw01 + array2(n_pixel) * cw11 + array2(temp8) * cw02 + array2(temp2) * cw12

                        valeur = cw00 + cw10 + cw01 + cw11 + cw02 + cw12

                    ElseIf (n_i_y = 0) Then
                        array2(n_pixel) = array2(temp1) * cw10 + array2(temp5) * cw20 + array2(n_pixel) * cw11 + array2(temp4) * cw21 + array2(temp2) * cw12 + array2(temp7) * cw22
                        valeur = cw10 + cw20 + cw11 + cw21 + cw12 + cw22
                    Else


                        'matcher theta haut
                        If (lo_EBSD.ttheta(temp6, 1) <= not_index_palier Or lo_EBSD.ttheta(temp6, 1) >= minitta) And (lo_EBSD.ttheta(temp6, 0) <= not_index_palier Or lo_EBSD.ttheta(temp6, 0) >= minitta) Then
                            cw00 = 0
                        End If
                        If (lo_EBSD.ttheta(temp1, 1) <= not_index_palier Or lo_EBSD.ttheta(temp1, 1) >= minitta) Then
                            cw10 = 0
                        End If
                        If (lo_EBSD.ttheta(temp1, 0) <= not_index_palier Or lo_EBSD.ttheta(temp1, 0) >= minitta) And (lo_EBSD.ttheta(temp5, 1) <= not_index_palier Or lo_EBSD.ttheta(temp5, 1) >= minitta) Then
                            cw20 = 0
                        End If

                        'matcher theta gauche
                        If (lo_EBSD.ttheta(temp3, 0) <= not_index_palier Or lo_EBSD.ttheta(temp3, 0) >= minitta) Then
                            cw01 = 0
                        End If

                        If (lo_EBSD.ttheta(n_pixel, 0) <= not_index_palier Or lo_EBSD.ttheta(n_pixel, 0) >= minitta) Then
                            cw21 = 0
                        End If

                        If (lo_EBSD.ttheta(temp3, 1) <= not_index_palier Or lo_EBSD.ttheta(temp3, 1) >= minitta) And (lo_EBSD.ttheta(temp8, 0) <= not_index_palier Or lo_EBSD.ttheta(temp8, 0) >= minitta) Then
                            cw02 = 0
                        End If

                        'matcher theta bas milieu
                        If (lo_EBSD.ttheta(n_pixel, 1) <= not_index_palier Or lo_EBSD.ttheta(n_pixel, 1) >= minitta) Then
                            cw12 = 0
                        End If
                        'matcher theta bas droit
                        If (lo_EBSD.ttheta(temp4, 1) <= not_index_palier Or lo_EBSD.ttheta(temp4, 1) >= minitta) And (lo_EBSD.ttheta(temp2, 0) <= not_index_palier Or lo_EBSD.ttheta(temp2, 0) >= minitta) Then
                            cw22 = 0
                        End If


                        array2(n_pixel) = array2(temp6) * cw00 + array2(temp1) * cw10 + array2(temp5) * cw20 + array2(temp3) * cw01 + array2(n_pixel) * cw11 + array2(temp4) * cw21 + array2(temp8) * cw02 + array2(temp2) * cw12 + array2(temp7) * cw22
                        valeur = cw00 + cw10 + cw20 + cw01 + cw11 + cw21 + cw02 + cw12 + cw22

                    End If

                    ' The same normalisation and weight reset as in the first pass.
                    array2(n_pixel) = array2(n_pixel) / valeur
                    cw00 = 0.5
                    cw10 = 1
                    cw20 = 0.5

                    cw01 = 1
                    cw11 = 4
                    cw21 = 1


                    cw02 = 0.5
                    cw12 = 1
                    cw22 = 0.5


                Next
            Next

        End If

        ' Each output pixel is painted from its grid pixel, so every ifois by ifois block gets one
        ' colour, and lescouleurdelamap is written ifois squared times with the same value.
        For i As Integer = 0 To long2 * long_y_pix2 - 1
            If PGB = True Then active_PGB(i, long2 * long_y_pix2, i_step, n_step)
            i_x = Int(i / long2)
            i_y = Int((i) Mod long2)
            n_i_x = Int(i_x / lo_EBSD.ifois)
            n_i_y = Int(i_y / lo_EBSD.ifois)
            n_pixel = n_i_x * lo_EBSD.NbpixX + n_i_y

            ' Moves to this pixel's 4 bytes; a running offset works because each row is exactly
            ' width*4 bytes.
            parcours += 4


            'Calcul de la couleur 
            couleur = Map_colorbar(ValMin, ValMax, array2(n_pixel), scale_couleurs, scale_intervals, colorbar_grmap.progression_type)

            ' A Phase above 0 marks an indexed pixel, coloured through the colorbar between ValMin
            ' and ValMax, not between the input's own range; alpha is forced to opaque.
            If lo_EBSD.Phase(n_i_y, n_i_x) > 0 Then
                byteList(parcours) = couleur.B
                byteList(parcours + 1) = couleur.G
                byteList(parcours + 2) = couleur.R
                byteList(parcours + 3) = 255
                lescouleurdelamap(n_i_y, n_i_x) = couleur
            Else

                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    ' Band contrast is clamped to 0..255, e.g. 300 becomes 255 and -5 becomes 0,
                    ' and is written to all three channels as grey.
                    Dim Moncouleurarray As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(n_i_y, n_i_x)))

                    byteList(parcours) = Moncouleurarray
                    byteList(parcours + 1) = Moncouleurarray
                    byteList(parcours + 2) = Moncouleurarray
                    byteList(parcours + 3) = 255
                    lescouleurdelamap(n_i_y, n_i_x) = Color.FromArgb(255, Moncouleurarray, Moncouleurarray, Moncouleurarray)
                Else

                    ' The fixed non-indexed colour is written with its own alpha.
                    byteList(parcours) = Couleur_non_indexed.B
                    byteList(parcours + 1) = Couleur_non_indexed.G
                    byteList(parcours + 2) = Couleur_non_indexed.R
                    byteList(parcours + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(n_i_y, n_i_x) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)

                End If
            End If

        Next i

        ' Boundary overlays draw straight into byteList, so they must run after the colour pass
        ' and before the buffer is copied back into the bitmap.
        If Map_Calculator.CB_GB_custommap.Checked = True Then
            'si on veut tracer les joints de grains sur chaque map
            If EBSD_Interface.CB_Custom_Bound_All_maps.Checked = True Then
                plotlesTALLAZA_allmap(byteList, long2, long_y_pix2, lo_EBSD.ifois)

            Else
                ' This form passes the minimum and maximum boundary angles, the line colour and
                ' the line size from the interface.
                plotlesTALLAZA3_NEW(byteList, long2, long_y_pix2, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, lo_EBSD.ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor, EBSD_Interface.NUD_sizebound.Value)

            End If

        End If

        ' When FULLVERSION is False, a pattern is added. Columns that are multiples of lemod where
        ' lemask_mapEBSD is 0 are brightened by newcoul. Otherwise, 15 by 15 squares every 50
        ' pixels get 255, 144 and 30 added to B, G and R. All channels are capped at 255, and cx
        ' follows the same 4-byte layout as parcours.
        If FULLVERSION = False Then
            Dim cx = -4
            For i As Integer = 0 To long_y_pix2 - 1
                For j As Integer = 0 To long2 - 1
                    cx += 4
                    If lemask_mapEBSD(j, i) = 0 And j Mod lemod = 0 Then

                        byteList(cx) = Math.Min(byteList(cx) + newcoul, 255)
                        byteList(cx + 1) = Math.Min(byteList(cx + 1) + newcoul, 255)
                        byteList(cx + 2) = Math.Min(byteList(cx + 2) + newcoul, 255)
                    ElseIf i Mod 50 < 15 And j Mod 50 < 15 Then
                        byteList(cx) = Math.Min(byteList(cx) + 255, 255)
                        byteList(cx + 1) = Math.Min(byteList(cx + 1) + 144, 255)
                        byteList(cx + 2) = Math.Min(byteList(cx + 2) + 30, 255)
                    End If
                Next
            Next
        End If


        ' The buffer must be copied back before UnlockBits, or the bitmap keeps its previous
        ' bytes.
        Marshal.Copy(byteList, 0, ptr, byteList.Length)
        bmp.UnlockBits(bmpData)
        bmpData = Nothing
        byteList = Nothing
        ptr = IntPtr.Zero
        limage = bmp

        ' And binds tighter than Or, so this reads (PGB And n_step = i_step) Or n_step = 0. A call
        ' with n_step = 0 always closes the progress bar, even when PGB is False, while a
        ' multi-step call closes it only on its last step.
        If PGB = True And n_step = i_step Or n_step = 0 Then
            fin_PGB()
        End If

    End Sub

End Class

' Turns one per-pixel value array, such as a GND tensor component or norm, into a coloured map
' image stored in limage, after optional weighted neighbour smoothing. plotlagnd_NEW copies the
' input into shared grids and smooths it for the number of passes set on EBSD_Interface. It then
' publishes the smoothed array into the ModulepublicDeclarations field chosen by the suffix string
' and colours every pixel of a bitmap enlarged by lo_EBSD.ifois. Colours come from
' Get_Colorbars_Structure and Map_colorbar over the leMin..leMax range, while non-indexed pixels
' and one highlighted phase are painted separately. Boundary lines and, outside FULLVERSION, an
' extra pattern are drawn into the same byte buffer before it is copied back into the bitmap. The
' method reads lo_EBSD, tthetaB, tthetaD and many form controls, so these must be set before it is
' called.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Imports System.Windows.Forms.VisualStyles

Imports Accord.Math

Imports System.Drawing.Text


Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP
    ''' <summary>
    ''' array is read as NbpixX * NbpixY values in row-major order, index = y * NbpixX + x. ValMin
    ''' and ValMax set the colour range and are only read, not reassigned. jdgcolor is passed on to
    ''' the boundary drawing. PGB switches the progress bar, and i_step and n_step are handed to the
    ''' progress calls.
    ''' </summary>
    Sub plotlagnd_NEW(array() As Single, suffix As String, evol As String, typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef jdgcolor As Color, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        ' The PNG name takes at most the first 8 characters of the file name. nommap takes the 10
        ' characters after the directory separator.
        pathmap = DirName_TORVATRO + "\" + suffix + " " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        ' With the ten-character suffixes used in this method, such as "GND a11   ", nommap equals
        ' the suffix. The text after the separator is always at least the suffix length plus five
        ' characters long, so any suffix of five or more characters keeps Substring in range.
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = typecolorbar
        legendetype = evol
        ' leMin and leMax take ValMin and ValMax in either branch. evol matters only later, for
        ' the choice of colour bar and of progression type.
        If evol = "logposneg" Then
            leMin = ValMin
            leMax = ValMax
        Else
            leMin = ValMin
            leMax = ValMax
        End If

        ' leMinABS and leMaxABS hold the extremes of the raw, unsmoothed input, not of the
        ' smoothed values that are coloured below.
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)
        ' All three grids are indexed (x, y) over the raw map. Only lesdonneesdelamap gets data in
        ' this method before rendering, and lescouleurdelamap is filled during the render loop.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' The two limits come in degrees from the form and become radians for comparison with
        ' tthetaB and tthetaD. A neighbour link counts as open only when its angle lies strictly
        ' between them.
        Dim tthetapBMAX As Single = (CDbl(EBSD_Interface.NUD_MaxAngleGND.Value) * Math.PI / 180) 'direction du bassin en x negatif
        Dim tthetapBMIN As Single = (CDbl(EBSD_Interface.NUD_MinAngleGND.Value) * Math.PI / 180)
        Dim nbpix = lo_EBSD.NbpixX
        Dim i, j As Integer, k As Integer
        Dim bms As Bitmap

        Dim nbpixy = lo_EBSD.NbpixY
        Dim ifois = lo_EBSD.ifois
        ' The output image is ifois times larger than the raw map in each direction. Each raw
        ' pixel becomes an ifois by ifois block of one colour.
        Dim nbpix_x_ifois = nbpix * ifois, nbpix_y_ifois = nbpixy * ifois
        Dim tempo(nbpix, nbpixy) As Single
        ' Define the bounds of the region to be locked (in this case, the entire image)
        Dim rec As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, 0, nbpix_x_ifois, nbpix_y_ifois)

        ' Format32bppArgb stores each pixel as four bytes in B, G, R, A order and needs no row
        ' padding, so tamp can be walked linearly four bytes at a time.
        bms = New Bitmap(nbpix_x_ifois, nbpix_y_ifois, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim bmData2 As BitmapData = bms.LockBits(rec, ImageLockMode.ReadWrite,
        bms.PixelFormat)
        Dim Scan0_bms As IntPtr = bmData2.Scan0
        ' tamp is a managed copy of the locked pixels. All drawing goes into it, and it is written
        ' back only at the end, so the bitmap stays locked until then.
        Dim tamp(bmData2.Stride * bms.Height - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(Scan0_bms, tamp, 0, tamp.Length)

        Dim m, n, k2, k3 As Integer
        ' k2 starts at -4 so that the first += 4 in the render loop lands on byte 0.
        k2 = -4

        Dim smoothlevel As Integer = 2 'nombre de fois ou on applique la tehcniqeu de smooth
        ' Take the average of neighboring pixels
        Dim kernel(2, 2) As Single, cpt_average As Single
        ' define number of time average should be done
        smoothlevel = CInt(EBSD_Interface.NUD_SmoothLevelGND.Value)
        ' arraybis is sized from lo_EBSD.nbpix, while the loops below index it up to NbpixX *
        ' NbpixY - 1, so the two counts must agree.
        Dim arraybis(lo_EBSD.nbpix - 1) As Single, indice, indice2, indice3, indice4, indice5, indice6, indice7, indice8, indice9 As Integer
        Dim lescarres_coefnorthwest, lescarres_coefnorth, lescarres_coefnortheast, lescarres_coefwest, lescarres_coefcenter, lescarres_coefeast, lescarres_coefsouthwest, lescarres_coefsouth, lescarres_coefsoutheast As Single

        ' Splits the flat index into column m and row n. For example, with NbpixX = 100, index 250
        ' gives m = 50 and n = 2. arraybis starts as an exact copy, so it is the output unchanged
        ' when no smoothing pass runs.
        For indice7 = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            n = Int(indice7 / lo_EBSD.NbpixX) ' indice en y sur la lo_EBSD non interpolée
            m = Int(indice7 Mod lo_EBSD.NbpixX) ' indice en x sur la lo_EBSD non interpolée
            arraybis(indice7) = 0
            lesdonneesdelamap(m, n) = array(indice7)
            arraybis(indice7) = array(indice7)
        Next
        If PGB = True Then
            debut_PGB("Plotting map " + suffix, i_step, n_step)
        End If
        ' The 3 by 3 weights are 4 at the centre, 1 for the four side neighbours and 0.5 for the
        ' four diagonals, summing to 12 for an interior pixel. They are plain variables because
        ' the interior case may zero some of them for one pixel, and they are reset after every
        ' pixel.
        lescarres_coefnorthwest = 0.5
        lescarres_coefnorth = 1
        lescarres_coefnortheast = 0.5
        lescarres_coefwest = 1
        lescarres_coefcenter = 4
        lescarres_coefeast = 1
        lescarres_coefsouthwest = 0.5
        lescarres_coefsouth = 1
        lescarres_coefsoutheast = 0.5

        ' Each recognised suffix gets a fresh array in its shared field, which is replaced by
        ' arraybis after smoothing. The padded suffix text must match exactly for the result to be
        ' published.
        If suffix = "GND a11   " Then ModulepublicDeclarations.gnd11_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a12   " Then ModulepublicDeclarations.gnd12_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a13   " Then ModulepublicDeclarations.gnd13_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a21   " Then ModulepublicDeclarations.gnd21_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a22   " Then ModulepublicDeclarations.gnd22_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a23   " Then ModulepublicDeclarations.gnd23_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a31   " Then ModulepublicDeclarations.gnd31_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a32   " Then ModulepublicDeclarations.gnd32_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND a33   " Then ModulepublicDeclarations.gnd33_smooth = New Single(lo_EBSD.nbpix - 1) {}
        If suffix = "GND norm  " Then ModulepublicDeclarations.normgnd_smooth = New Single(lo_EBSD.nbpix - 1) {}
        ' In 2D, a31 and a32 are never plotted, so their smoothed arrays are kept at zero.
        If Not EBSD_Interface.CB_GND_3D.Checked Then ReDim ModulepublicDeclarations.gnd31_smooth(lo_EBSD.nbpix - 1)
        If Not EBSD_Interface.CB_GND_3D.Checked Then ReDim ModulepublicDeclarations.gnd32_smooth(lo_EBSD.nbpix - 1)

        ' Smoothing runs only for one or more passes, and only when the pass count is below the
        ' smaller map dimension. Otherwise arraybis keeps the raw values.
        If smoothlevel > 0 And smoothlevel < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            For k = 1 To smoothlevel ' 1 smooth, 2 smooth , etc
                ' The loop walks the interpolated image, but each raw pixel is smoothed only once
                ' per pass, on its first visit. On pass 1 it is computed from the untouched input.
                ' On later passes arraybis is updated in place, so a pixel uses neighbours already
                ' updated earlier in the same pass.
                For k3 = 0 To ((nbpix_y_ifois) * (nbpix_x_ifois) - 1)
                    ' j and i are the row and column in the enlarged image, and dividing by ifois
                    ' gives the raw pixel. With ifois = 2, image columns 4 and 5 both map to raw
                    ' column 2.
                    j = Int(k3 / (nbpix_x_ifois)) ' indice en y sur la lo_EBSD finale
                    i = Int(k3 Mod (nbpix_x_ifois)) ' indice en x sur la lo_EBSD finale
                    n = Int(j / ifois) ' indice en y sur la lo_EBSD non interpolée
                    m = Int(i / ifois) ' indice en x sur la lo_EBSD non interpolée
                    ' Only the top-left image pixel of each ifois block passes, so every raw pixel
                    ' is smoothed exactly once per pass. With ifois = 1, every pixel passes.
                    If (i Mod ifois) <> 0 Or (j Mod ifois) <> 0 Then Continue For
                    ' indice7 is the centre. indice is north (one row up), indice2 south, indice3
                    ' west, indice4 east, indice5 north-east, indice6 north-west, indice8
                    ' south-east and indice9 south-west. On an edge some of these fall outside the
                    ' map or wrap to the opposite side, which is why the edge branches leave them
                    ' out.
                    indice7 = (n) * lo_EBSD.NbpixX + m
                    indice = indice7 - lo_EBSD.NbpixX
                    indice2 = (indice7) + lo_EBSD.NbpixX
                    indice3 = indice7 - 1
                    indice4 = (indice7) + 1
                    indice5 = indice7 - lo_EBSD.NbpixX + 1
                    indice6 = indice7 - lo_EBSD.NbpixX - 1
                    indice8 = indice7 + lo_EBSD.NbpixX + 1
                    indice9 = indice7 + lo_EBSD.NbpixX - 1
                    ' Take the average of neighboring pixels
                    If k = 1 Then
                        ' Edge and corner branches use only the neighbours that exist and divide
                        ' by the sum of their weights. For the top-left corner that sum is 4 + 1 +
                        ' 1 + 0.5 = 6.5, and for a non-corner edge pixel it is 8. Corners are
                        ' tested before edges, so a corner never reaches an edge branch.
                        If m = 0 And n = 0 Then ' top left corner
                            arraybis(indice7) = array(indice7) * lescarres_coefcenter + array(indice4) * lescarres_coefeast + array(indice2) * lescarres_coefsouth + array(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouth + lescarres_coefsoutheast
                        ElseIf m = lo_EBSD.NbpixX - 1 And n = 0 Then  'top right corner
                            arraybis(indice7) = array(indice3) * lescarres_coefwest + array(indice7) * lescarres_coefcenter + array(indice9) * lescarres_coefsouthwest + array(indice2) * lescarres_coefsouth
                            cpt_average = lescarres_coefwest + lescarres_coefcenter + lescarres_coefsouthwest + lescarres_coefsouth
                        ElseIf m = 0 And n = lo_EBSD.NbpixY - 1 Then ' Bottom left corner
                            arraybis(indice7) = array(indice) * lescarres_coefnorth + array(indice5) * lescarres_coefnortheast + array(indice7) * lescarres_coefcenter + array(indice4) * lescarres_coefeast
                            cpt_average = lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefcenter + lescarres_coefeast
                        ElseIf m = lo_EBSD.NbpixX - 1 And n = lo_EBSD.NbpixY - 1 Then 'bottom right corner
                            arraybis(indice7) = array(indice6) * lescarres_coefnorthwest + array(indice) * lescarres_coefnorth + array(indice3) * lescarres_coefwest + array(indice7) * lescarres_coefcenter
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefwest + lescarres_coefcenter
                        ElseIf n = 0 Then ' top lines
                            arraybis(indice7) = array(indice3) * lescarres_coefwest + array(indice7) * lescarres_coefcenter + array(indice4) * lescarres_coefeast + array(indice9) * lescarres_coefsouthwest + array(indice2) * lescarres_coefsouth + array(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefwest + lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouthwest + lescarres_coefsouth + lescarres_coefsoutheast
                        ElseIf n = lo_EBSD.NbpixY - 1 Then ' bottom line
                            arraybis(indice7) = array(indice6) * lescarres_coefnorthwest + array(indice) * lescarres_coefnorth + array(indice5) * lescarres_coefnortheast + array(indice3) * lescarres_coefwest + array(indice7) * lescarres_coefcenter + array(indice4) * lescarres_coefeast
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefwest + lescarres_coefcenter + lescarres_coefeast
                        ElseIf m = lo_EBSD.NbpixX - 1 Then ' right column
                            arraybis(indice7) = array(indice6) * lescarres_coefnorthwest + array(indice) * lescarres_coefnorth + array(indice3) * lescarres_coefwest + array(indice7) * lescarres_coefcenter + array(indice9) * lescarres_coefsouthwest + array(indice2) * lescarres_coefsouth
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefwest + lescarres_coefcenter + lescarres_coefsouthwest + lescarres_coefsouth
                        ElseIf m = 0 Then ' left column
                            arraybis(indice7) = array(indice) * lescarres_coefnorth + array(indice5) * lescarres_coefnortheast + array(indice7) * lescarres_coefcenter + array(indice4) * lescarres_coefeast + array(indice2) * lescarres_coefsouth + array(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouth + lescarres_coefsoutheast
                        Else ' inside data
                            ' No boundary crossing
                            If tthetaB IsNot Nothing Then
                                ' As the side checks show, tthetaB(x, y) guards the vertical link
                                ' from (x, y) to (x, y + 1), and tthetaD(x, y) guards the
                                ' horizontal link from (x, y) to (x + 1, y). A diagonal neighbour
                                ' is dropped only when both two-step paths to it are closed.
                                ' North-west is reached through west, via tthetaB(m - 1, n - 1),
                                ' or through north, via tthetaD(m - 1, n - 1).
                                If (tthetaB(m - 1, n - 1) <= tthetapBMIN Or tthetaB(m - 1, n - 1) >= tthetapBMAX) And (tthetaD(m - 1, n - 1) <= tthetapBMIN Or tthetaD(m - 1, n - 1) >= tthetapBMAX) Then
                                    lescarres_coefnorthwest = 0.0#
                                End If
                                ' The side neighbours depend on a single link each. This north
                                ' check and the south check use tthetaB, and the west and east
                                ' checks use tthetaD.
                                If tthetaB(m, n - 1) <= tthetapBMIN Or tthetaB(m, n - 1) >= tthetapBMAX Then
                                    lescarres_coefnorth = 0.0#
                                End If
                                ' North-east stays weighted if either the north-to-north-east
                                ' link, tthetaD(m, n - 1), or the north-east-to-east link,
                                ' tthetaB(m + 1, n - 1), is open.
                                If (tthetaD(m, n - 1) <= tthetapBMIN Or tthetaD(m, n - 1) >= tthetapBMAX) And (tthetaB(m + 1, n - 1) <= tthetapBMIN Or tthetaB(m + 1, n - 1) >= tthetapBMAX) Then
                                    lescarres_coefnortheast = 0.0#
                                End If
                                If tthetaD(m - 1, n) <= tthetapBMIN Or tthetaD(m - 1, n) >= tthetapBMAX Then
                                    lescarres_coefwest = 0.0#
                                End If
                                If tthetaD(m, n) <= tthetapBMIN Or tthetaD(m, n) >= tthetapBMAX Then
                                    lescarres_coefeast = 0.0#
                                End If
                                ' South-west is reached from west through tthetaB(m - 1, n) or
                                ' from south through tthetaD(m - 1, n + 1).
                                If (tthetaB(m - 1, n) <= tthetapBMIN Or tthetaB(m - 1, n) >= tthetapBMAX) And (tthetaD(m - 1, n + 1) <= tthetapBMIN Or tthetaD(m - 1, n + 1) >= tthetapBMAX) Then
                                    lescarres_coefsouthwest = 0.0#
                                End If
                                If tthetaB(m, n) <= tthetapBMIN Or tthetaB(m, n) >= tthetapBMAX Then
                                    lescarres_coefsouth = 0.0#
                                End If
                                ' South-east is reached from east through tthetaB(m + 1, n) or
                                ' from south through tthetaD(m, n + 1).
                                If (tthetaB(m + 1, n) <= tthetapBMIN Or tthetaB(m + 1, n) >= tthetapBMAX) And (tthetaD(m, n + 1) <= tthetapBMIN Or tthetaD(m, n + 1) >= tthetapBMAX) Then
                                    lescarres_coefsoutheast = 0.0#
                                End If
                            End If
                            ' Suppose only the north link is closed. The sum then covers the other
                            ' eight cells, and cpt_average becomes 12 - 1 = 11. The centre weight
                            ' is never zeroed in any branch, so cpt_average stays at least 4 and
                            ' the later division never divides by zero.
                            arraybis(indice7) = ((array(indice6) * lescarres_coefnorthwest) + (array(indice) * lescarres_coefnorth) + (array(indice5) * lescarres_coefnortheast) + (array(indice3) * lescarres_coefwest) + (array(indice7) * lescarres_coefcenter) + (array(indice4) * lescarres_coefeast) + (array(indice9) * lescarres_coefsouthwest) + (array(indice2) * lescarres_coefsouth) + (array(indice8) * lescarres_coefsoutheast))
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefwest + lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouthwest + lescarres_coefsouth + lescarres_coefsoutheast
                        End If
                    Else
                        ' From pass 2 on, the same weights are applied to arraybis itself. In
                        ' raster order, the north-west, north, north-east and west values read
                        ' here already hold this pass's result, while the east and southern values
                        ' still hold the previous pass's.
                        If m = 0 And n = 0 Then ' top left corner
                            arraybis(indice7) = arraybis(indice7) * lescarres_coefcenter + arraybis(indice4) * lescarres_coefeast + arraybis(indice2) * lescarres_coefsouth + arraybis(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouth + lescarres_coefsoutheast
                        ElseIf m = lo_EBSD.NbpixX - 1 And n = 0 Then 'top right corner
                            arraybis(indice7) = arraybis(indice3) * lescarres_coefwest + arraybis(indice7) * lescarres_coefcenter + arraybis(indice9) * lescarres_coefsouthwest + arraybis(indice2) * lescarres_coefsouth
                            cpt_average = lescarres_coefwest + lescarres_coefcenter + lescarres_coefsouthwest + lescarres_coefsouth
                        ElseIf m = 0 And n = lo_EBSD.NbpixY - 1 Then ' Bottom left corner
                            arraybis(indice7) = arraybis(indice) * lescarres_coefnorth + arraybis(indice5) * lescarres_coefnortheast + arraybis(indice7) * lescarres_coefcenter + arraybis(indice4) * lescarres_coefeast
                            cpt_average = lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefcenter + lescarres_coefeast
                        ElseIf m = lo_EBSD.NbpixX - 1 And n = lo_EBSD.NbpixY - 1 Then 'bottom right corner
                            arraybis(indice7) = arraybis(indice6) * lescarres_coefnorthwest + arraybis(indice) * lescarres_coefnorth + arraybis(indice3) * lescarres_coefwest + arraybis(indice7) * lescarres_coefcenter
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefwest + lescarres_coefcenter
                        ElseIf n = 0 Then ' top lines
                            arraybis(indice7) = arraybis(indice3) * lescarres_coefwest + arraybis(indice7) * lescarres_coefcenter + arraybis(indice4) * lescarres_coefeast + arraybis(indice9) * lescarres_coefsouthwest + arraybis(indice2) * lescarres_coefsouth + arraybis(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefwest + lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouthwest + lescarres_coefsouth + lescarres_coefsoutheast
                        ElseIf n = lo_EBSD.NbpixY - 1 Then ' bottom line
                            arraybis(indice7) = arraybis(indice6) * lescarres_coefnorthwest + arraybis(indice) * lescarres_coefnorth + arraybis(indice5) * lescarres_coefnortheast + arraybis(indice3) * lescarres_coefwest + arraybis(indice7) * lescarres_coefcenter + arraybis(indice4) * lescarres_coefeast
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefwest + lescarres_coefcenter + lescarres_coefeast
                        ElseIf m = lo_EBSD.NbpixX - 1 Then ' right column
                            arraybis(indice7) = arraybis(indice6) * lescarres_coefnorthwest + arraybis(indice) * lescarres_coefnorth + arraybis(indice3) * lescarres_coefwest + arraybis(indice7) * lescarres_coefcenter + arraybis(indice9) * lescarres_coefsouthwest + arraybis(indice2) * lescarres_coefsouth
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefwest + lescarres_coefcenter + lescarres_coefsouthwest + lescarres_coefsouth
                        ElseIf m = 0 Then ' left column
                            arraybis(indice7) = arraybis(indice) * lescarres_coefnorth + arraybis(indice5) * lescarres_coefnortheast + arraybis(indice7) * lescarres_coefcenter + arraybis(indice4) * lescarres_coefeast + arraybis(indice2) * lescarres_coefsouth + arraybis(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouth + lescarres_coefsoutheast
                        Else
                            ' Inside data
                            ' No boundary crossing
                            If tthetaB IsNot Nothing Then
                                ' These are the same link tests as in pass 1. tthetaB and tthetaD
                                ' do not change between passes, so a closed link stays closed in
                                ' every pass.
                                If (tthetaB(m - 1, n - 1) <= tthetapBMIN Or tthetaB(m - 1, n - 1) >= tthetapBMAX) And (tthetaD(m - 1, n - 1) <= tthetapBMIN Or tthetaD(m - 1, n - 1) >= tthetapBMAX) Then
                                    lescarres_coefnorthwest = 0.0#
                                End If
                                If tthetaB(m, n - 1) <= tthetapBMIN Or tthetaB(m, n - 1) >= tthetapBMAX Then
                                    lescarres_coefnorth = 0.0#
                                End If
                                If (tthetaD(m, n - 1) <= tthetapBMIN Or tthetaD(m, n - 1) >= tthetapBMAX) And (tthetaB(m + 1, n - 1) <= tthetapBMIN Or tthetaB(m + 1, n - 1) >= tthetapBMAX) Then
                                    lescarres_coefnortheast = 0.0#
                                End If
                                If tthetaD(m - 1, n) <= tthetapBMIN Or tthetaD(m - 1, n) >= tthetapBMAX Then
                                    lescarres_coefwest = 0.0#
                                End If
                                If tthetaD(m, n) <= tthetapBMIN Or tthetaD(m, n) >= tthetapBMAX Then
                                    lescarres_coefeast = 0.0#
                                End If
                                If (tthetaB(m - 1, n) <= tthetapBMIN Or tthetaB(m - 1, n) >= tthetapBMAX) And (tthetaD(m - 1, n + 1) <= tthetapBMIN Or tthetaD(m - 1, n + 1) >= tthetapBMAX) Then
                                    lescarres_coefsouthwest = 0.0#
                                End If
                                If tthetaB(m, n) <= tthetapBMIN Or tthetaB(m, n) >= tthetapBMAX Then
                                    lescarres_coefsouth = 0.0#
                                End If
                                If (tthetaB(m + 1, n) <= tthetapBMIN Or tthetaB(m + 1, n) >= tthetapBMAX) And (tthetaD(m, n + 1) <= tthetapBMIN Or tthetaD(m, n + 1) >= tthetapBMAX) Then
                                    lescarres_coefsoutheast = 0.0#
                                End If
                            End If

                            arraybis(indice7) = arraybis(indice6) * lescarres_coefnorthwest + arraybis(indice) * lescarres_coefnorth + arraybis(indice5) * lescarres_coefnortheast + arraybis(indice3) * lescarres_coefwest + arraybis(indice7) * lescarres_coefcenter + arraybis(indice4) * lescarres_coefeast + arraybis(indice9) * lescarres_coefsouthwest + arraybis(indice2) * lescarres_coefsouth + arraybis(indice8) * lescarres_coefsoutheast
                            cpt_average = lescarres_coefnorthwest + lescarres_coefnorth + lescarres_coefnortheast + lescarres_coefwest + lescarres_coefcenter + lescarres_coefeast + lescarres_coefsouthwest + lescarres_coefsouth + lescarres_coefsoutheast
                        End If
                    End If

                    ' Normalising by the weight sum keeps a uniform region unchanged: nine equal
                    ' values v give 12v / 12 = v.
                    arraybis(indice7) /= cpt_average
                    ' The interior branch may have zeroed some weights, so all nine are restored
                    ' before the next pixel. Without this reset, one pixel's closed links would
                    ' carry over to every later pixel.
                    lescarres_coefnorthwest = 0.5
                    lescarres_coefnorth = 1
                    lescarres_coefnortheast = 0.5
                    lescarres_coefwest = 1
                    lescarres_coefcenter = 4
                    lescarres_coefeast = 1
                    lescarres_coefsouthwest = 0.5
                    lescarres_coefsouth = 1
                    lescarres_coefsoutheast = 0.5
                Next
            Next

        End If
        ' The shared field now refers to arraybis itself, the smoothed values coloured below, and
        ' the array allocated earlier for the same suffix is dropped. If no pass ran, these are
        ' the raw input values.
        If suffix = "GND a11   " Then ModulepublicDeclarations.gnd11_smooth = arraybis
        If suffix = "GND a12   " Then ModulepublicDeclarations.gnd12_smooth = arraybis
        If suffix = "GND a13   " Then ModulepublicDeclarations.gnd13_smooth = arraybis
        If suffix = "GND a21   " Then ModulepublicDeclarations.gnd21_smooth = arraybis
        If suffix = "GND a22   " Then ModulepublicDeclarations.gnd22_smooth = arraybis
        If suffix = "GND a23   " Then ModulepublicDeclarations.gnd23_smooth = arraybis
        If suffix = "GND a31   " Then ModulepublicDeclarations.gnd31_smooth = arraybis
        If suffix = "GND a32   " Then ModulepublicDeclarations.gnd32_smooth = arraybis
        If suffix = "GND a33   " Then ModulepublicDeclarations.gnd33_smooth = arraybis
        If suffix = "GND norm  " Then ModulepublicDeclarations.normgnd_smooth = arraybis
        Minifromarray1D(arraybis)
        ' si on utilise bvm
        With EBSD_Interface
            ' The displayed ranges are recomputed only when the scale is neither custom nor
            ' logarithmic and a Burgers vector or step option is on. They come from the full gnd33
            ' and normgnd arrays, not from this map's values.
            If Not .CB_GND_custom_scale.Checked And Not .CB_GND_Log_Scale.Checked Then

                If .CB_Burgers_vector.Checked = True Or .CB_Use_Step.Checked Then 'calcul pour avoir l'echelle de GND
                    .val_nud_aij_min = Minifromarray1D(ModulepublicDeclarations.gnd33)
                    .val_nud_aij_max = Maxifromarray1D(ModulepublicDeclarations.gnd33)
                    ' The norm minimum skips zero entries, so zero-valued pixels do not pin the
                    ' lower end at 0. The "0.00e0" format writes values such as 1.23e14.
                    EBSD_Interface.val_nud_nor_min = Minifromarray1D_SANS_ZEROS(ModulepublicDeclarations.normgnd)

                    EBSD_Interface.val_nud_nor_max = Maxifromarray1D(ModulepublicDeclarations.normgnd)
                    EBSD_Interface.TB_gnd_aij_min.Text = .val_nud_aij_min.ToString("0.00e0")
                    EBSD_Interface.TB_gnd_aij_max.Text = .val_nud_aij_max.ToString("0.00e0")
                    EBSD_Interface.TB_gnd_nor_min.Text = .val_nud_nor_min.ToString("0.00e0")
                    EBSD_Interface.TB_gnd_nor_max.Text = .val_nud_nor_max.ToString("0.00e0")
                End If

            End If
        End With

        ' couleurs
        Dim progression_type_qd_GND_pos As String = ""
        ' A negative lower limit or the "logposneg" mode selects the signed colour bar
        ' colorbar_GNDaij; otherwise the norm colour bar is used. Each Get_Colorbars_Structure
        ' call is made twice with the same arguments, once for the colours and once for the
        ' intervals.
        If leMin < 0 Or evol = "logposneg" Then
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_GNDaij.name, colorbar_GNDaij.Reverse, colorbar_GNDaij.custom_color1, colorbar_GNDaij.custom_color2, colorbar_GNDaij.mono_color, colorbar_GNDaij.progression_type).couleurs
            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_GNDaij.name, colorbar_GNDaij.Reverse, colorbar_GNDaij.custom_color1, colorbar_GNDaij.custom_color2, colorbar_GNDaij.mono_color, colorbar_GNDaij.progression_type).intervals
            progression_type_qd_GND_pos = colorbar_GNDaij.progression_type
            progression_type = colorbar_GNDaij.progression_type
        Else
            scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_GNDnorm.name, colorbar_GNDnorm.Reverse, colorbar_GNDnorm.custom_color1, colorbar_GNDnorm.custom_color2, colorbar_GNDnorm.mono_color, colorbar_GNDnorm.progression_type).couleurs
            scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_GNDnorm.name, colorbar_GNDnorm.Reverse, colorbar_GNDnorm.custom_color1, colorbar_GNDnorm.custom_color2, colorbar_GNDnorm.mono_color, colorbar_GNDnorm.progression_type).intervals
            progression_type_qd_GND_pos = colorbar_GNDnorm.progression_type
            progression_type = colorbar_GNDnorm.progression_type
        End If

        ' The per-phase arrays are resized on every call and indexed by phase number minus one.
        ' They are filled only when per-phase colour bars are on.
        ReDim ModulepublicDeclarations.scale_couleurs_phases(lo_EBSD.Nbphase - 1)
        ReDim ModulepublicDeclarations.scale_intervals_phases(lo_EBSD.Nbphase - 1)
        ReDim ModulepublicDeclarations.progression_type_phases(lo_EBSD.Nbphase - 1)
        ' progression_type_qd_GND_pos ends with the last phase's type, but the per-phase render
        ' call reads progression_type_phases instead.
        If EBSD_Interface.CB_colorbar_phases_GND.Checked Then
            For ll = 0 To lo_EBSD.Nbphase - 1
                ModulepublicDeclarations.scale_couleurs_phases(ll) = Get_Colorbars_Structure(300, 100, colorbar_phases(ll).name, colorbar_phases(ll).Reverse, colorbar_phases(ll).custom_color1, colorbar_phases(ll).custom_color2, colorbar_phases(ll).mono_color, colorbar_phases(ll).progression_type).couleurs
                ModulepublicDeclarations.scale_intervals_phases(ll) = Get_Colorbars_Structure(300, 100, colorbar_phases(ll).name, colorbar_phases(ll).Reverse, colorbar_phases(ll).custom_color1, colorbar_phases(ll).custom_color2, colorbar_phases(ll).mono_color, colorbar_phases(ll).progression_type).intervals
                progression_type_qd_GND_pos = colorbar_phases(ll).progression_type
                ModulepublicDeclarations.progression_type_phases(ll) = colorbar_phases(ll).progression_type
            Next
        End If

        ' A non-empty evol, such as "logposneg", overrides the progression type used with the
        ' global colour bar.
        If evol <> "" Then
            progression_type_qd_GND_pos = evol
        End If
        k2 = -4
            ' This second walk covers every image pixel in row-major order. Here m is the raw row
            ' and n the raw column, the reverse of the smoothing loop, so indice7 = m * NbpixX + n
            ' still points at the same raw value.
            For k3 = 0 To ((nbpix_y_ifois) * (nbpix_x_ifois) - 1)
                If PGB = True Then
                    active_PGB(k3, nbpix_y_ifois * nbpix_x_ifois, i_step, n_step)
                End If
                j = Int(k3 / nbpix_x_ifois) ' indice en y sur la lo_EBSD finale
                i = Int(k3 Mod nbpix_x_ifois) ' indice en x sur la lo_EBSD finale
                m = Int(j / ifois) ' indice en y sur la lo_EBSD non interpolée
                n = Int(i / ifois) ' indice en x sur la lo_EBSD non interpolée
                indice7 = m * lo_EBSD.NbpixX + n
                Dim couleur As Color

                k2 += 4

                ' Phase 0 marks non-indexed pixels, which never take the data colour. They get
                ' either the band contrast, clamped to 0..255, as grey, or the fixed
                ' Couleur_non_indexed.
                If lo_EBSD.Phase(n, m) = 0 Then
                    If EBSD_Interface.RB_non_index_BC.Checked Then
                        Dim val As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(n, m)))
                        tamp(k2) = val
                        tamp(k2 + 1) = val
                        tamp(k2 + 2) = val
                        tamp(k2 + 3) = 255
                        couleur = Color.FromArgb(255, val, val, val)
                        GoTo fin
                    Else
                        ' Couleur_non_indexed keeps its own alpha. This branch reaches fin without
                        ' a jump because the data branch sits in the Else.
                        tamp(k2) = Couleur_non_indexed.B
                        tamp(k2 + 1) = Couleur_non_indexed.G
                        tamp(k2 + 2) = Couleur_non_indexed.R
                        tamp(k2 + 3) = Couleur_non_indexed.A
                        couleur = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                    End If

                Else

                    ' couleur des phases
                    If EBSD_Interface.CB_phase_color.Checked Then
                        ' When phase highlighting is on, pixels of the phase chosen in
                        ' NUD_phase_color take the button's colour and skip the colour bar
                        ' entirely.
                        Dim laphasecolor As System.Drawing.Color = EBSD_Interface.btn_phase_color.BackColor
                        If lo_EBSD.Phase(n, m) = CSng(EBSD_Interface.NUD_phase_color.Value) Then
                            tamp(k2) = laphasecolor.B
                            tamp(k2 + 1) = laphasecolor.G
                            tamp(k2 + 2) = laphasecolor.R
                            tamp(k2 + 3) = 255
                            couleur = Color.FromArgb(255, laphasecolor.R, laphasecolor.G, laphasecolor.B)
                            GoTo fin
                        End If
                    End If

                    ' Map_colorbar places the smoothed value within leMin..leMax using the chosen
                    ' intervals and progression type. With per-phase colour bars on, that result
                    ' is replaced by one from the pixel's own phase bar. Phase numbers are 1-based
                    ' here, so phase 1 uses entry 0.
                    couleur = Map_colorbar(leMin, leMax, arraybis(indice7), scale_couleurs, scale_intervals, progression_type_qd_GND_pos)
                    If EBSD_Interface.CB_colorbar_phases_GND.Checked Then
                        couleur = Map_colorbar(leMin, leMax, arraybis(indice7), ModulepublicDeclarations.scale_couleurs_phases(lo_EBSD.Phase(n, m) - 1), ModulepublicDeclarations.scale_intervals_phases(lo_EBSD.Phase(n, m) - 1), ModulepublicDeclarations.progression_type_phases(lo_EBSD.Phase(n, m) - 1))
                    End If
                    ' Alpha in the buffer is forced to 255. couleur keeps whatever alpha
                    ' Map_colorbar returned when it is stored in lescouleurdelamap.
                    tamp(k2) = couleur.B
                    tamp(k2 + 1) = couleur.G
                    tamp(k2 + 2) = couleur.R
                    tamp(k2 + 3) = 255
                End If
fin:
                ' lescouleurdelamap is indexed (x, y). With ifois > 1, the same raw cell is
                ' written ifois squared times, each time with the same colour.
                lescouleurdelamap(n, m) = couleur
            Next


            ' Boundaries are painted into tamp on top of the finished colours, so they cover the
            ' data where they pass. The all-maps option uses its own settings, and the other path
            ' takes the angle window, jdgcolor and line size from the form.
            If EBSD_Interface.CB_GB_GND.Checked Then
                If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                    plotlesTALLAZA_allmap(tamp, nbpix_x_ifois, nbpix_y_ifois, lo_EBSD.ifois)
                Else
                    plotlesTALLAZA3_NEW(tamp, nbpix_x_ifois, nbpix_y_ifois, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), lo_EBSD.ifois, jdgcolor, CInt(EBSD_Interface.NUD_sizebound.Value))
                End If

            End If
        ' version gratuite
        If Not FULLVERSION Then
            ' When FULLVERSION is off, a pattern is added onto the finished image, boundaries
            ' included. k restarts at -4 for the same four-byte walk.
            k = -4
            For p = 0 To nbpix_y_ifois - 1
                For p2 = 0 To nbpix_x_ifois - 1
                    k += 4
                    ' lemask_mapEBSD is indexed (x, y) over the enlarged image. Where it is 0, on
                    ' every lemod-th column, newcoul is added to B, G and R, capped at 255.
                    If lemask_mapEBSD(p2, p) = 0 And (p2 Mod lemod) = 0 Then
                        tamp(k) = Math.Min(tamp(k) + newcoul, 255)
                        tamp(k + 1) = Math.Min(tamp(k + 1) + newcoul, 255)
                        tamp(k + 2) = Math.Min(tamp(k + 2) + newcoul, 255)
                    ElseIf (p Mod 50) < 15 And (p2 Mod 50) < 15 Then
                        tamp(k) = Math.Min(tamp(k) + 255, 255)
                        tamp(k + 1) = Math.Min(tamp(k + 1) + 144, 255)
                        tamp(k + 2) = Math.Min(tamp(k + 2) + 30, 255)
                    End If
                Next
            Next

        End If
        ' Writing tamp back before UnlockBits is what puts all drawing into bms. After unlocking,
        ' limage takes the finished bitmap.
        System.Runtime.InteropServices.Marshal.Copy(tamp, 0, Scan0_bms, tamp.Length)
        bms.UnlockBits(bmData2)
        bmData2 = Nothing
        tamp = Nothing
        Scan0_bms = Nothing
        limage = bms
        ' VB evaluates And before Or, so this reads (PGB And i_step = n_step) Or n_step = 0. With
        ' the default n_step = 0, fin_PGB runs even when PGB is False.
        If PGB And i_step = n_step Or n_step = 0 Then
            fin_PGB()
        End If
    End Sub

End Class

' Builds the colour maps for the noise-correction form and drives its spike-removal passes. On
' load, init_noise flattens the per-pixel Euler angles, phase and BC grids of lo_EBSD into
' row-major 1D arrays (index = y*width + x), computes a quaternion per pixel, lists the zero-phase
' pixels and draws a first map through fait_new_map1D. Each spike run calls Spikes one or more
' times on those shared 1D arrays and redraws through the same renderer. Both renderers lock a
' 32-bit bitmap, edit a byte copy of its pixels in B, G, R, A order, and copy it back before
' unlocking. faitcarteIPF_old instead colours each pixel by orientation, with one branch per
' crystal symmetry.
Imports TORVATRO.ModulepublicDeclarations
Imports System.Math

Partial Public Class EBSD_Corrections_noise
    Inherits Form

    ''' <summary>
    ''' Colours each pixel by where the sample direction (proj1, proj2, proj3) falls in the crystal
    ''' frame once symmetry is reduced. The angle and phase arrays must be row-major with length
    ''' tailleX*tailleY. The bitmap is returned and also stored in limage.
    ''' </summary>
    Private Function faitcarteIPF_old(proj1 As Single, proj2 As Single, proj3 As Single, phase() As Single, phi1() As Single, phi0() As Single, phi2() As Single, tailleX As Integer, tailleY As Integer) As System.Drawing.Image
        Dim index As Integer
        Dim proj1_old As Single, proj2_old As Single, proj3_old As Single
        Dim point(tailleX, tailleY) As Single
        Dim pix1, pix2, pix3 As Single
        Dim denom As Single

        Dim rectangle As Rectangle
        Dim bitmap As Bitmap
        Dim bitmapData As System.Drawing.Imaging.BitmapData
        Dim stride As Integer
        Dim depth As Integer
        Dim scan0 As IntPtr

        rectangle = New Rectangle(0, 0, tailleX, tailleY)
        bitmap = New Bitmap(tailleX, tailleY, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        bitmapData = bitmap.LockBits(rectangle, System.Drawing.Imaging.ImageLockMode.ReadWrite, bitmap.PixelFormat)
        scan0 = bitmapData.Scan0
        stride = bitmapData.Stride
        depth = 4
        ' The buffer holds stride*height bytes and starts as a copy of the freshly created
        ' bitmap's pixels.
        Dim byt(Convert.ToInt32(stride * bitmap.Height) - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(scan0, byt, 0, byt.Length)

        Dim mymatrix(2, 2) As Single
        Dim y, x As Int32
        Dim c, R, G, B As Single
        Dim theta, bidouille, p, un, Blue As Single
        Dim RR, GG, BB As Int32
        Dim proj(8) As Single
        Dim A_matsym As DataTable
        Dim laphase As Integer
        Dim nvect As Integer
        Dim symchar As String
        Dim maxi As Single
        ' ii starts at -4 so the first += 4 lands on byte 0. It then steps 4 bytes per pixel,
        ' which matches the stride because 32bpp rows have no padding.
        Dim ii As Integer = -4
        For y = 0 To tailleY - 1
            For x = 0 To tailleX - 1
                ii += 4
                depth = 4

                index = (y * tailleX + x)

                ' Phase numbers are 1-based; laphase picks the matching symmetry table and
                ' symmetry name. A phase of 0 or below gives an opaque black pixel.
                If phase(index) > 0 Then
                    laphase = phase(index) - 1
                    A_matsym = lo_EBSD.LesMatSyms(laphase)
                    nvect = A_matsym.Rows.Count ' lenght of the first dimension
                    symchar = lo_EBSD.LesSyms(laphase)

                    ' The nine values are used as a row-major 3x3 matrix; this product turns the
                    ' sample direction into crystal coordinates.
                    proj = EULER1D(phi1(index), phi0(index), phi2(index))
                    proj1_old = proj(0) * proj1 + proj(1) * proj2 + proj(2) * proj3
                    proj2_old = proj(3) * proj1 + proj(4) * proj2 + proj(5) * proj3
                    proj3_old = proj(6) * proj1 + proj(7) * proj2 + proj(8) * proj3
                    denom = Sqrt(proj1_old * proj1_old + proj2_old * proj2_old + proj3_old * proj3_old)
                    ' A zero-length direction can't be normalised, so the pixel is drawn opaque
                    ' black instead of dividing by zero.
                    If denom = 0 Then
                        proj1_old = 0 : proj2_old = 0 : proj3_old = 0
                        byt(ii) = 0
                        byt(ii + 1) = 0
                        byt(ii + 2) = 0
                        byt(ii + 3) = 255
                    Else
                        proj1_old = proj1_old / denom : proj2_old = proj2_old / denom : proj3_old = proj3_old / denom

                        '##############cubique############
                        If symchar = "Cubic" Then
                            ' Row 0 of the table is skipped. Each later row is applied transposed
                            ' (items 0,3,6 feed the first component), and the absolute values are
                            ' taken. The loop stops at the first variant with pix3 >= pix1 >=
                            ' pix2; if none qualifies, the last row's result is kept.
                            For nvect1 = 1 To nvect - 1
                                With A_matsym.Rows(nvect1)
                                    pix1 = .Item(0) * proj1_old + .Item(3) * proj2_old + .Item(6) * proj3_old 'h1
                                    pix2 = .Item(1) * proj1_old + .Item(4) * proj2_old + .Item(7) * proj3_old 'h2
                                    pix3 = .Item(2) * proj1_old + .Item(5) * proj2_old + .Item(8) * proj3_old 'h3
                                End With
                                pix1 = Abs(pix1) : pix2 = Abs(pix2) : pix3 = Abs(pix3)
                                If pix3 >= pix1 And pix1 >= pix2 Then Exit For
                            Next nvect1

                            ' theta is the elevation of the direction above the pix1-pix2 plane.
                            ' bidouille = tan(pi/4 - theta/2) is 0 at the pole and 1 on the
                            ' equator. p is the azimuth measured from the pix1 axis.
                            c = Sqrt(pix1 * pix1 + pix2 * pix2)
                            If c = 0 Then
                                theta = Math.PI / 2
                                bidouille = 0 : p = 0
                            Else
                                theta = Math.Atan(pix3 / c)
                                bidouille = Math.Tan((Math.PI / 4) - theta / 2)
                                p = Math.Acos(pix1 / c)
                            End If

                            'normal
                            theta = Math.Atan(1 / Sqrt(1 + If(pix1 <> 0, (pix2 / pix1) * (pix2 / pix1), pix2 * pix2)))
                            ' un is the same tangent taken at the edge elevation for this azimuth,
                            ' so G = 1 - bidouille/un runs from 1 at the pole to 0 at that edge.
                            ' Example (0,0,1): c=0, so bidouille=0 and G=1, which gives a pure red
                            ' pixel. Example (1,0,1)/sqrt2: bidouille = un = tan(pi/8), so G=0,
                            ' R=1, B=0 and Blue=1, which gives a pure green pixel.
                            un = Math.Tan((Math.PI / 4) - theta / 2)

                            G = 1 - bidouille / un
                            R = 1 - G

                            ' The azimuth spans 0..pi/4 here, so the factor 4/pi makes B reach R
                            ' at p = pi/4.
                            B = p / Math.PI * 4 * R

                            Blue = 1 - B - G

                            '############hexa##############
                        ElseIf symchar = "Hexagonal" Then
                            ' Hexagonal phases use the crystal direction directly, with absolute
                            ' values and no pass over the symmetry table.
                            pix1 = proj1_old
                            pix2 = proj2_old
                            pix3 = proj3_old

                            If pix1 < 0 Then pix1 = -pix1
                            If pix2 < 0 Then pix2 = -pix2
                            If pix3 < 0 Then pix3 = -pix3

                            c = Sqrt(pix1 * pix1 + pix2 * pix2)
                            If c = 0.0 Then
                                theta = Math.PI / 2 : bidouille = 0 : p = 0
                            Else
                                ' pix3 is scaled by latt_a/latt_c before the elevation is taken,
                                ' so the lattice's axial ratio shifts where pixels fall between
                                ' pole and equator.
                                theta = Math.Atan((pix3 / lo_EBSD.les_phases(laphase).latt_c * lo_EBSD.les_phases(laphase).latt_a / c))
                                bidouille = Math.Tan((Math.PI / 4) - theta / 2)
                                p = Math.Acos(pix1 / c)  'p is e1'
                            End If

                            ' These two tests fold the azimuth into 0..pi/6. Example: p = pi/4
                            ' becomes pi/3 - pi/4 = pi/12, and p = 5pi/12 becomes 5pi/12 - pi/3 =
                            ' pi/12.
                            If p <= (Math.PI / 3) And p > Math.PI / 3 / 2 Then p = (Math.PI / 3) - p
                            If p <= (Math.PI / 2) And p > Math.PI / 3 Then p = p - Math.PI / 3

                            ' un = 1 here, so G = 1 - bidouille: 1 at the pole and 0 on the
                            ' equator.
                            un = 1

                            G = 1 - bidouille / un
                            R = 1 - G

                            ' The factor 6/pi makes B equal R at the folded limit p = pi/6.
                            B = p / Math.PI * 6 * R
                            Blue = 1 - B - G

                            '#############tetra##################
                        ElseIf symchar = "Tetragonal" Then
                            pix1 = proj1_old
                            pix2 = proj2_old
                            pix3 = proj3_old
                            ' Variants are tried until the first one with pix1 >= pix2 after
                            ' taking absolute values.
                            For nvect = 1 To nvect - 1
                                With A_matsym.Rows(nvect)
                                    pix1 = .Item(0) * proj1_old + .Item(3) * proj2_old + .Item(6) * proj3_old
                                    pix2 = .Item(1) * proj1_old + .Item(4) * proj2_old + .Item(7) * proj3_old
                                    pix3 = .Item(2) * proj1_old + .Item(5) * proj2_old + .Item(8) * proj3_old
                                End With
                                If pix1 < 0 Then pix1 = -pix1
                                If pix2 < 0 Then pix2 = -pix2
                                If pix3 < 0 Then pix3 = -pix3
                                If pix1 >= pix2 Then Exit For
                            Next
                            c = Sqrt(pix1 * pix1 + pix2 * pix2)
                            'c est le e1=h1+h2 symtric ok
                            If c = 0.0 Then
                                theta = Math.PI / 2 : bidouille = 0 : p = 0
                            Else
                                ' Same lattice scaling of pix3 by latt_a/latt_c as in the
                                ' hexagonal branch.
                                theta = Math.Atan((pix3 / lo_EBSD.les_phases(laphase).latt_c * lo_EBSD.les_phases(laphase).latt_a / c))
                                bidouille = Math.Tan((Math.PI / 4) - theta / 2)
                                p = Math.Acos(pix1 / c)  'p is e1'
                            End If

                            un = 1

                            G = 1 - bidouille / un
                            R = 1 - G

                            ' The factor 4/pi makes B equal R when p = pi/4.
                            B = p / Math.PI * 4 * R
                            Blue = 1 - B - G

                            '########ortho############
                        ElseIf symchar = "Orthorhombic" Then
                            pix1 = proj1_old
                            pix2 = proj2_old
                            pix3 = proj3_old
                            ' There is no early exit in this loop, so the values used afterwards
                            ' come from the last row of the table.
                            For nvect = 1 To nvect - 1
                                With A_matsym.Rows(nvect)
                                    pix1 = .Item(0) * proj1_old + .Item(3) * proj2_old + .Item(6) * proj3_old
                                    pix2 = .Item(1) * proj1_old + .Item(4) * proj2_old + .Item(7) * proj3_old
                                    pix3 = .Item(2) * proj1_old + .Item(5) * proj2_old + .Item(8) * proj3_old
                                End With

                                If pix1 < 0 Then pix1 = -pix1
                                If pix2 < 0 Then pix2 = -pix2
                                If pix3 < 0 Then pix3 = -pix3
                            Next nvect
                            c = Sqrt(pix1 * pix1 + pix2 * pix2)
                            If c = 0.0 Then
                                theta = Math.PI / 2 : bidouille = 0 : p = 0
                            Else
                                theta = Math.Atan(pix3 / c)
                                bidouille = Math.Tan((Math.PI / 4) - theta / 2)
                                p = Math.Acos(pix1 / c)  'p is e1'
                            End If

                            un = 1

                            G = 1 - bidouille / un
                            R = 1 - G

                            ' The factor 2/pi makes B equal R when p = pi/2.
                            B = p / Math.PI * 2 * R
                            Blue = 1 - B - G

                            '##############################
                        ElseIf symchar = "Monoclinic" Then
                            pix1 = proj1_old
                            pix2 = proj2_old
                            pix3 = proj3_old
                            ' Only pix2 and pix3 are made positive, so pix1 keeps its sign and p
                            ' can reach pi. The loop stops at the first variant with pix1 >= pix2.
                            For nvect = 1 To nvect - 1
                                With A_matsym.Rows(nvect)
                                    pix1 = .Item(0) * proj1_old + .Item(3) * proj2_old + .Item(6) * proj3_old
                                    pix2 = .Item(1) * proj1_old + .Item(4) * proj2_old + .Item(7) * proj3_old
                                    pix3 = .Item(2) * proj1_old + .Item(5) * proj2_old + .Item(8) * proj3_old
                                End With

                                If pix2 < 0 Then pix2 = -pix2
                                If pix3 < 0 Then pix3 = -pix3
                                If pix1 >= pix2 Then Exit For
                            Next nvect
                            c = Sqrt(pix1 * pix1 + pix2 * pix2)
                            If c = 0.0 Then
                                theta = Math.PI / 2 : bidouille = 0 : p = 0
                            Else
                                theta = Math.Atan(pix3 / c)
                                bidouille = Math.Tan((Math.PI / 4) - theta / 2)
                                p = Math.Acos(pix1 / c)  'p is e1'
                            End If

                            un = 1

                            G = 1 - bidouille / un
                            R = 1 - G

                            ' The factor 1/pi makes B equal R when p = pi.
                            B = p / Math.PI * R
                            Blue = 1 - B - G

                        End If

                        ' normalise d'abord par la plus grande pour avoir un vecteur unitaire
                        maxi = Blue
                        ' Dividing by the largest of the three components makes the strongest
                        ' channel exactly 1, so it becomes 255.
                        If B > maxi Then maxi = B
                        If G > maxi Then maxi = G
                        B = B / maxi
                        G = G / maxi
                        Blue = Blue / maxi

                        ' Channel assignment: G goes to red, Blue to green and B to blue. The
                        ' products are rounded to integers and then clamped to 0..255.
                        RR = G * 255
                        GG = Blue * 255
                        BB = B * 255
                        If RR < 0 Then RR = 0
                        If GG < 0 Then GG = 0
                        If BB < 0 Then BB = 0
                        If RR > 255 Then RR = 255
                        If GG > 255 Then GG = 255
                        If BB > 255 Then BB = 255

                        ' Format32bppArgb stores each pixel in memory as B, G, R, A.
                        byt(ii) = BB
                        byt(ii + 1) = GG
                        byt(ii + 2) = RR
                        byt(ii + 3) = 255
                    End If

                Else 'If phase(index) <= 0 Then
                    byt(ii) = 0
                    byt(ii + 1) = 0
                    byt(ii + 2) = 0
                    byt(ii + 3) = 255
                End If
            Next
        Next

        ' When FULLVERSION is False, a second pass overlays marks. Pixels where lemask_mapEBSD is
        ' 0 and x is a multiple of lemod get newcoul added to every colour channel. Otherwise,
        ' 15x15 squares repeating every 50 pixels get +30 red, +144 green and +255 blue. Every
        ' addition is capped at 255.
        If FULLVERSION = False Then
            ii = -4
            For y = 0 To tailleY - 1
                For x = 0 To tailleX - 1
                    ii += 4

                    If lemask_mapEBSD(x, y) = 0 And x Mod (lemod) = 0 Then

                        byt(ii) = Math.Min(byt(ii) + newcoul, 255)
                        byt(ii + 1) = Math.Min(byt(ii + 1) + newcoul, 255)
                        byt(ii + 2) = Math.Min(byt(ii + 2) + newcoul, 255)

                    ElseIf y Mod 50 < 15 And x Mod 50 < 15 Then
                        byt(ii) = Math.Min(byt(ii) + 255, 255)
                        byt(ii + 1) = Math.Min(byt(ii + 1) + 144, 255)
                        byt(ii + 2) = Math.Min(byt(ii + 2) + 30, 255)
                    End If
                Next
            Next
        End If

        ' The bytes must be copied back while the bits are still locked; scan0 is only valid until
        ' UnlockBits.
        Runtime.InteropServices.Marshal.Copy(byt, 0, scan0, byt.Length)
        bitmap.UnlockBits(bitmapData)

        bitmapData = Nothing
        byt = Nothing
        scan0 = Nothing
        limage = bitmap
        faitcarteIPF_old = bitmap

    End Function
    ''' <summary>
    ''' Loading the form triggers the same initialisation that can be called later through
    ''' init_noise.
    ''' </summary>
    Private Sub EBSD_Corrections_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        init_noise()

    End Sub
    ''' <summary>
    ''' Resets the spike total, rebuilds every shared per-pixel array from lo_EBSD, shows the
    ''' indexed percentage and draws the first map. The arrays it fills are the ones that Spikes and
    ''' later redraws read and modify.
    ''' </summary>
    Public Sub init_noise()
        mypath = Application.StartupPath
        total_spike_corrected = 0

        Panelim.Visible = True
        Dim pc_zeros As Single = 0.0

        nb_pix_zero = 0
        ' Every per-pixel array is sized to lo_EBSD.nbpix and addressed by ipix = y*NbpixX + x.
        ReDim Phi1_NR(lo_EBSD.nbpix - 1)
        ReDim Phi0_NR(lo_EBSD.nbpix - 1)
        ReDim Phi2_NR(lo_EBSD.nbpix - 1)
        ReDim Phase_NR(lo_EBSD.nbpix - 1)
        ReDim BC_NR(lo_EBSD.nbpix - 1)
        ReDim pix_zero_sol(lo_EBSD.nbpix - 1)
        ReDim quat_gbl(lo_EBSD.nbpix - 1)
        ReDim pix_zero_corr_nmoins1(lo_EBSD.nbpix - 1)

        BC_back_FLAG = False
        ' BC_back_FLAG chooses between a greyscale BC map and an Euler-angle map for every later
        ' redraw.
        If RB_back_BC.Checked Then BC_back_FLAG = True
        Dim ipix As Integer

        ' The loops run x-outer and y-inner, but ipix is still row-major, so each cell lands in
        ' its proper slot whatever the loop order.
        For x = 0 To lo_EBSD.NbpixX - 1
            For y = 0 To lo_EBSD.NbpixY - 1
                ipix = y * lo_EBSD.NbpixX + x
                Phi1_NR(ipix) = lo_EBSD.Phi1(x, y)
                Phi0_NR(ipix) = lo_EBSD.Phi0(x, y)
                Phi2_NR(ipix) = lo_EBSD.Phi2(x, y)
                Phase_NR(ipix) = lo_EBSD.Phase(x, y)
                BC_NR(ipix) = lo_EBSD.BC(x, y)

                'quaternions definitions
                quat_gbl(ipix) = QUATERNION2_Correction(Phi1_NR(ipix), Phi0_NR(ipix), Phi2_NR(ipix))

                ' Zero-phase pixel indices are appended in visiting order; nb_pix_zero serves both
                ' as the count and as the next free slot.
                If lo_EBSD.Phase(x, y) = 0.0 Then
                    nb_pix_zero += 1
                    pix_zero_sol(nb_pix_zero - 1) = ipix
                End If

            Next
        Next

        ' Despite the name, pc_zeros is the share of non-zero-phase pixels. Example: 1000 pixels
        ' with 50 zeros gives 95.00%.
        pc_zeros = (lo_EBSD.nbpix - nb_pix_zero) / lo_EBSD.nbpix * 100

        ' Trims the list to the count found; a count of 0 gives an empty array.
        ReDim Preserve pix_zero_sol(nb_pix_zero - 1)
        Lblini.Text = Math.Round(pc_zeros, 2).ToString() & "%"
        ' multi = 1 draws one screen pixel per map cell.
        Dim b As Drawing.Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)

        AutosizeImage_EBSDmap(b, PictureBox1, PictureBoxSizeMode.AutoSize)

        ' The picture box is sized to the image, and that size is kept in saveW and saveH.
        PictureBox1.Width = PictureBox1.Image.Width
        PictureBox1.Height = PictureBox1.Image.Height
        saveW = PictureBox1.Width
        saveH = PictureBox1.Height
    End Sub
    ''' <summary>
    ''' Draws a map scaled by multi, so each cell becomes a multi x multi block. Cells are coloured
    ''' either by BC in grey or by phi1, phi0 and phi2 as red, green and blue. Cells with phase
    ''' &lt;= 0 or phase = 1000 take the back colour of btn_show_unindexed.
    ''' </summary>
    Public Function fait_new_map1D(ByVal BCflag As Boolean, ByVal nx As Integer, ByVal ny As Integer, ByVal leBC(,) As Single, ByVal arrayphi1() As Single, ByVal arrayphi0() As Single, ByVal arrayphi2() As Single, ByVal arrayphas() As Single, multi As Integer) As System.Drawing.Image

        Dim tailleX, tailleY As Integer
        Dim rectangle As Rectangle
        Dim bitmap As Bitmap
        Dim bitmapData As System.Drawing.Imaging.BitmapData
        Dim stride As Integer
        Dim depth As Integer
        Dim scan0 As IntPtr
        Dim index As Integer

        tailleX = nx
        tailleY = ny

        Dim point(tailleX, tailleY) As Single

        Dim red, green, blue As Single

        ' From here on, tailleX and tailleY are the output size in pixels, not the cell count.
        tailleX = nx * multi
        tailleY = ny * multi

        rectangle = New Rectangle(0, 0, tailleX, tailleY)
        bitmap = New Bitmap(tailleX, tailleY, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        bitmapData = bitmap.LockBits(rectangle, System.Drawing.Imaging.ImageLockMode.ReadWrite, bitmap.PixelFormat)
        scan0 = bitmapData.Scan0
        stride = bitmapData.Stride
        depth = 4
        Dim byt(Convert.ToInt32(stride * bitmap.Height) - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(scan0, byt, 0, byt.Length)

        Dim y, x As Int32
        Dim loopX, loopY As Integer
        debut_PGB("Plotting Map ")

        ' Wraps phi1 and phi2 into 0..2pi and phi0 into 0..pi. Because arrays are passed by
        ' reference, the caller's arrays (Phi1_NR etc.) are changed in place.
        For i As Integer = 0 To nx * ny - 1
            Do While arrayphi1(i) > 2 * PI : arrayphi1(i) = arrayphi1(i) - 2 * PI : Loop
            Do While arrayphi0(i) > PI : arrayphi0(i) = arrayphi0(i) - PI : Loop
            Do While arrayphi2(i) > 2 * PI : arrayphi2(i) = arrayphi2(i) - 2 * PI : Loop
            'amene tout entre 0 et 360
            Do While arrayphi1(i) < 0 : arrayphi1(i) = arrayphi1(i) + 2 * PI : Loop
            Do While arrayphi0(i) < 0 : arrayphi0(i) = arrayphi0(i) + PI : Loop
            Do While arrayphi2(i) < 0 : arrayphi2(i) = arrayphi2(i) + 2 * PI : Loop
        Next i

        Dim ii As Integer = -4
        loopY = 0
        loopX = 0
        For y = 0 To tailleY - 1
            active_PGB(y, tailleY)
            ' Integer division maps an output pixel back to its cell. Example: multi = 3, y = 7
            ' gives loopY = 2.
            loopY = Int(y / multi)
            For x = 0 To tailleX - 1
                loopX = Int(x / multi)
                ii += 4

                red = 0
                green = 0
                blue = 0
                ' The flat index uses lo_EBSD.NbpixX as the row width, matching how init_noise
                ' filled the 1D arrays.
                index = loopY * (lo_EBSD.NbpixX) + loopX

                ' In BC mode, the single grey value is copied to all three channels.
                If BCflag = True Then

                    If lo_EBSD.BCMax - lo_EBSD.BCMin > 0 Then
                        ' Linear stretch between BCMin and BCMax, clamped to 0..255. Example: min
                        ' 20, max 220, BC 120 gives 127.5, stored as byte 128. If the range is
                        ' zero, the pixel stays black.
                        red = Math.Max(0, Math.Min(255, (leBC(loopX, loopY) - lo_EBSD.BCMin) / (lo_EBSD.BCMax - lo_EBSD.BCMin) * 255))

                    End If
                    green = red
                    blue = red

                Else
                    ' Each angle is stretched independently over its own min..max range; a zero
                    ' range leaves that channel at 0.
                    If lo_EBSD.phi1Max - lo_EBSD.phi1Min > 0 Then red = Math.Max(0, Math.Min(255, (arrayphi1(index) - lo_EBSD.phi1Min) / (lo_EBSD.phi1Max - lo_EBSD.phi1Min) * 255))
                    If lo_EBSD.phi0Max - lo_EBSD.phi0Min > 0 Then green = Math.Max(0, Math.Min(255, (arrayphi0(index) - lo_EBSD.phi0Min) / (lo_EBSD.phi0Max - lo_EBSD.phi0Min) * 255))
                    If lo_EBSD.phi2Max - lo_EBSD.phi2Min > 0 Then blue = Math.Max(0, Math.Min(255, (arrayphi2(index) - lo_EBSD.phi2Min) / (lo_EBSD.phi2Max - lo_EBSD.phi2Min) * 255))
                End If

                ' Only cells with phase > 0 get the computed colour.
                If arrayphas(index) > 0 Then
                    byt(ii) = blue
                    byt(ii + 1) = green
                    byt(ii + 2) = red
                    byt(ii + 3) = 255
                Else
                    byt(ii) = btn_show_unindexed.BackColor.B
                    byt(ii + 1) = btn_show_unindexed.BackColor.G
                    byt(ii + 2) = btn_show_unindexed.BackColor.R
                    byt(ii + 3) = btn_show_unindexed.BackColor.A
                End If

                ' Phase 1000 is also drawn in the unindexed colour, even though it passes the > 0
                ' test above.
                If arrayphas(index) = 1000 Then
                    byt(ii) = btn_show_unindexed.BackColor.B
                    byt(ii + 1) = btn_show_unindexed.BackColor.G
                    byt(ii + 2) = btn_show_unindexed.BackColor.R
                    byt(ii + 3) = btn_show_unindexed.BackColor.A
                End If

            Next
        Next

        ' Same overlay as in faitcarteIPF_old, applied here in output-pixel coordinates after
        ' scaling.
        If FULLVERSION = False Then
            ii = -4
            For y = 0 To tailleY - 1
                For x = 0 To tailleX - 1
                    ii += 4

                    If lemask_mapEBSD(x, y) = 0 And x Mod (lemod) = 0 Then

                        byt(ii) = Math.Min(byt(ii) + newcoul, 255)
                        byt(ii + 1) = Math.Min(byt(ii + 1) + newcoul, 255)
                        byt(ii + 2) = Math.Min(byt(ii + 2) + newcoul, 255)

                    ElseIf y Mod 50 < 15 And x Mod 50 < 15 Then
                        byt(ii) = Math.Min(byt(ii) + 255, 255)
                        byt(ii + 1) = Math.Min(byt(ii + 1) + 144, 255)
                        byt(ii + 2) = Math.Min(byt(ii + 2) + 30, 255)
                    End If
                Next
            Next
        End If
        ' Progress display is closed before the pixels are written back.
        fin_PGB()

        ' Copy back while locked, then unlock; scan0 is invalid after UnlockBits.
        Runtime.InteropServices.Marshal.Copy(byt, 0, scan0, byt.Length)
        bitmap.UnlockBits(bitmapData)

        bitmapData = Nothing
        byt = Nothing
        scan0 = Nothing

        fait_new_map1D = bitmap

    End Function

    ''' <summary>
    ''' Stores the mouse position relative to the form's top-left corner: screen coordinates minus
    ''' the form location.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)

        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y

    End Sub

    ''' <summary>
    ''' Reads the angle tolerance and neighbour count, then runs one Spikes pass or repeats passes
    ''' until none corrects anything. Counts are added to total_spike_corrected and shown in
    ''' LblSpike.
    ''' </summary>
    Public Sub vazy_spikes()
        ' Degrees to radians. Example: 5 gives about 0.0873.
        grtolangnoisespike = NUD_Spike_TolAng.Value * Math.PI / 180.0
        minneighspike = NUD_Spike_Neigh.Value

        If CB_spike_Full.Checked = True Then

            ' Any positive seed enters the loop. Each pass resets the count to 0 and relies on
            ' Spikes to increase it, so the loop ends after the first pass that corrects nothing.
            nspike_corrected = 15
            Do While nspike_corrected > 0
                nspike_corrected = 0
                Spikes()
                total_spike_corrected += nspike_corrected
                LblSpike.Text = nspike_corrected.ToString & " | - total= " & total_spike_corrected.ToString
            Loop
            ' In repeat mode, the map is redrawn at most once, after all passes, and only when
            ' CB_plot_each_iter is checked.
            If CB_plot_each_iter.Checked = True Then
                Dim b As Drawing.Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
                AutosizeImage_EBSDmap(b, PictureBox1, PictureBoxSizeMode.AutoSize)
            End If
        Else
            ' Single mode runs one pass and always redraws the map afterwards.
            nspike_corrected = 0
            Spikes()
            total_spike_corrected += nspike_corrected
            LblSpike.Text = nspike_corrected.ToString & " | - total= " & total_spike_corrected.ToString
            PictureBox1.Refresh()
            Dim b As Drawing.Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
            AutosizeImage_EBSDmap(b, PictureBox1, PictureBoxSizeMode.AutoSize)
            PictureBox1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Button handler that runs the spike correction with the current settings.
    ''' </summary>
    Private Sub Btn_Spike_Click(sender As Object, e As EventArgs) Handles btn_Spike.Click
        vazy_spikes()
    End Sub
End Class

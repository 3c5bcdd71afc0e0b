' Resamples the current detector image onto a regular 2θ–γ grid, paints it as a false-colour map
' on Le_graphics with optional axes and interval markers, and builds a 1-D intensity chart against
' 2θ. Trace_2Theta_Gamma first refines coarse detector pixels by bilinear interpolation. It then
' spreads each pixel's intensity over the four surrounding nodes of Le_Cliche_Courant.thet_gam
' using inverse-distance weights, and turns that grid into an 8-bit indexed bitmap scaled by
' minscale and maxscale and stretched to g_width by g_height. Create_2Theta_Chart calls
' Integration_gamma, plots X_to_plot against 2θ, and adds one outline series per interval lying
' inside the 2θ range. Both methods share the 2θ and γ limits and steps held in Les_Parametres.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class X_2D





    ''' <summary>
    ''' Reads the per-pixel intensity, 2θ and γ tables of Le_Cliche_Courant, rebuilds thet_gam from
    ''' them and draws the result, also setting nb_2th, nb_gam, xm and ym as side effects.
    ''' </summary>
    Private Sub Trace_2Theta_Gamma()
        Dim Legende As String
        Dim font As New Font(Ecriture_FontName, Ecriture_FontSize, FontStyle.Bold)
        Dim myBrush As New SolidBrush(Color.White)
        Dim sizestring As SizeF
        Dim textBrush As New SolidBrush(Color.GhostWhite)
        Dim dPen As New Pen(Color.GhostWhite)
        Dim Xtext, Ytext As Single
        Dim CCC As Color

        Dim index_th, index_th2, index_th3 As Integer
        Dim index_gam As Integer
        Dim index_thgam As Integer
        Dim index_th_gam As Integer
        Dim ix, ix1, ix2, iy1, iy2, i, j, k, l, Nb_Pixel_X_bin, Nb_Pixel_Y_bin As Integer

        Dim abois, bbois, dbois, d2bois As Single
        Dim th_gam_c, th_gam_c2, th_gam_d, th_gam_d2 As Single

        Dim thgam, thgam_c, thgam_d, thgam2, thgam_c2, thgam_d2 As Integer

        Dim dth_x, dgam_y, d_th_gam As Single
        Dim val As Single

        Dim int_x_bin, int_y_bin As Integer
        Dim int_2t_bin, int_gam_bin As Single
        Dim int_th_gam As Single
        Dim facteur_bin As Single

        Dim Le_Pixel_X As Single
        Dim Le_Pixel_Y As Single

        Dim Distance_x_pixel As Single
        Dim Distance_y_pixel As Single

        Dim epaisseurligne As Single
        Dim dplot As Single
        Dim valintens As Single

        Dim Table_Intensite() As Single
        Dim Table_2T() As Single
        Dim Table_Gamma() As Single

        Dim xmin, xmax, ymin, ymax As Single
        Dim xxmin, xxmax, yymin, yymax As Single
        Dim xpixelmin, xpixelmax, ypixelmin, ypixelmax As Single
        Dim nb_pixel_x, nb_pixel_y As Single

        Dim Flag_Reduction As Boolean
        Dim Flag_Reduction_x, Flag_Reduction_y As Boolean

        Dim dthetaX, dgammaY As Single
        Dim reduc_x, reduc_y As Single

        Dim Rect1 As Rectangle
        Dim bmadr As IntPtr
        Dim A1 As Bitmap, bmadat As System.Drawing.Imaging.BitmapData
        Dim Pix() As Byte
        Dim c_pixel As Byte
        Dim Paletcol As Imaging.ColorPalette
        Dim Bmp_Integ As Bitmap
        Dim Nb_th As Integer
        Dim X_marge_gauche As Integer
        Dim Y_marge_haut As Integer


        Dim minlim As Integer
        Dim maxlim As Integer
        Dim minlim2 As Integer
        Dim maxlim2 As Integer
        Dim minlim3 As Integer
        Dim maxlim3 As Integer
        Dim mystring As String
        Dim Numstep As Integer
        Dim stepx As Single


        ' This starting value is replaced by the screen reduction factor before facteur_bin is
        ' used for tick spacing.
        facteur_bin = Les_Parametres.Binning
        Nb_Pixel_X_bin = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_Pixel_Y_bin = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin

        Flag_Reduction = False
        ' maxscale divides every node value when grey levels are computed, so a near-zero span
        ' returns before thet_gam is reset or anything is drawn.
        If Math.Abs(maxscale) < 0.000001 Then Exit Sub

        th_gam_c = Le_Cliche_Courant.Gonio_Deux_Theta * rad
        th_gam_d = Le_Cliche_Courant.Gonio_Deux_Theta * rad

        th_gam_c2 = Math.Cos(th_gam_c)
        th_gam_d2 = Math.Sin(th_gam_d)


        Dim NbBin As Integer = 1
        reduc_x = 1
        reduc_y = 1

        With Lo_X_2D.Le_Cliche_Courant
            ' Node counts include both ends: Dtheta_Inf 20, Dtheta_Sup 30 and Dtheta_Step 0.05
            ' give Int(200) + 1 = 201 columns, and the same rule sets the γ rows.
            .nb_2th = Int((Lo_X_2D.Les_Parametres.Dtheta_Sup - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step) + 1
            .nb_gam = Int((Lo_X_2D.Les_Parametres.Gamma_Sup - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step) + 1

            ' ReDim creates a fresh zeroed accumulator indexed column + row * nb_2th; VB upper
            ' bounds are inclusive, so it holds one element more than nb_2th * nb_gam.
            ' nb_th_ptette has the same shape and counts the pixels spread from each base cell.
            ReDim .thet_gam(.nb_2th * .nb_gam)
            Dim nb_th_ptette(.nb_2th * .nb_gam) As Integer

            Nb_th = 0
            ' Counts the pixels in the row through the beam centre, row Int(Y_centre_mm_bin /
            ' Pixel_Size_Y_mm_bin), whose 2θ lies strictly inside the range, to estimate how much
            ' 2θ one detector pixel covers.
            For i = 0 To Nb_Pixel_X_bin - 1
                val = .Tab_2T(i + Nb_Pixel_X_bin * Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin))
                If val > Lo_X_2D.Les_Parametres.Dtheta_Inf And val < Lo_X_2D.Les_Parametres.Dtheta_Sup Then Nb_th += 1
            Next i
            ' This is the average 2θ per detector pixel along that row: a 10° range covered by 100
            ' pixels gives 0.1°.
            dthetaX = (Lo_X_2D.Les_Parametres.Dtheta_Sup - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Nb_th

            ' When a pixel is wider than half an output step, each pixel is split into NbBin by
            ' NbBin sub-pixels before binning, so neighbouring grid nodes all receive samples.
            If dthetaX > Lo_X_2D.Les_Parametres.Dtheta_Step / 2 Then
                Flag_Reduction = True

                ' Integer assignment rounds the result: 0.1 / 0.05 * 2 gives 4 sub-pixels per
                ' side, so each sub-pixel spans about half an output step.
                NbBin = dthetaX / Lo_X_2D.Les_Parametres.Dtheta_Step * 2

                ' From here on Nb_Pixel_X_bin and Nb_Pixel_Y_bin describe the refined tables,
                ' while .Nb_Pixel_X_bin is still the row stride of the source arrays.
                Nb_Pixel_X_bin = NbBin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
                Nb_Pixel_Y_bin = NbBin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin

                ReDim Table_Intensite(0 To Nb_Pixel_X_bin * Nb_Pixel_Y_bin - 1)
                ReDim Table_2T(0 To Nb_Pixel_X_bin * Nb_Pixel_Y_bin - 1)
                ReDim Table_Gamma(0 To Nb_Pixel_X_bin * Nb_Pixel_Y_bin - 1)

                stepx = NbBin

                int_2t_bin = NbBin
                int_gam_bin = NbBin

                ' The loops stop NbBin short of the end so the neighbours at int_x_bin + 1 and
                ' int_y_bin + 1 stay inside the source image. The last NbBin columns and rows of
                ' the refined tables are never written and stay zero.
                For i = 0 To Nb_Pixel_X_bin - 1 - NbBin
                    ' Sub-pixel i lies in source pixel Int(i / NbBin) at fraction (i Mod NbBin) /
                    ' NbBin. With NbBin 4, i = 9 is in source pixel 2, a quarter of the way
                    ' towards pixel 3.
                    int_x_bin = Int(i / NbBin)
                    index_th = i Mod NbBin
                    Le_Pixel_X = index_th

                    For j = 0 To Nb_Pixel_Y_bin - 1 - NbBin
                        int_y_bin = Int(j / NbBin)
                        index_gam = j Mod NbBin
                        Le_Pixel_Y = index_gam


                        ' Bilinear interpolation written as f00 + (f10 − f00)·fx + (f01 − f00)·fy
                        ' + (f00 + f11 − f10 − f01)·fx·fy. The same formula is applied to
                        ' intensity, 2θ and γ, so each sub-pixel gets matching value and
                        ' coordinates.
                        Distance_x_pixel = .Intensite(int_x_bin + 1 + int_y_bin * .Nb_Pixel_X_bin) - .Intensite(int_x_bin + int_y_bin * .Nb_Pixel_X_bin)
                        Distance_y_pixel = .Intensite(int_x_bin + (int_y_bin + 1) * .Nb_Pixel_X_bin) - .Intensite(int_x_bin + int_y_bin * .Nb_Pixel_X_bin)
                        int_th_gam = .Intensite(int_x_bin + int_y_bin * .Nb_Pixel_X_bin) + .Intensite(int_x_bin + 1 + (int_y_bin + 1) * .Nb_Pixel_X_bin) - .Intensite(int_x_bin + 1 + int_y_bin * .Nb_Pixel_X_bin) - .Intensite(int_x_bin + (int_y_bin + 1) * .Nb_Pixel_X_bin)
                        Table_Intensite(i + j * Nb_Pixel_X_bin) = .Intensite(int_x_bin + int_y_bin * .Nb_Pixel_X_bin) + Distance_x_pixel * Le_Pixel_X / int_2t_bin + Distance_y_pixel * Le_Pixel_Y / int_gam_bin + int_th_gam * Le_Pixel_X * Le_Pixel_Y / int_2t_bin / int_gam_bin

                        Distance_x_pixel = .Tab_2T(int_x_bin + 1 + int_y_bin * .Nb_Pixel_X_bin) - .Tab_2T(int_x_bin + int_y_bin * .Nb_Pixel_X_bin)
                        Distance_y_pixel = .Tab_2T(int_x_bin + (int_y_bin + 1) * .Nb_Pixel_X_bin) - .Tab_2T(int_x_bin + int_y_bin * .Nb_Pixel_X_bin)
                        int_th_gam = .Tab_2T(int_x_bin + int_y_bin * .Nb_Pixel_X_bin) + .Tab_2T(int_x_bin + 1 + (int_y_bin + 1) * .Nb_Pixel_X_bin) - .Tab_2T(int_x_bin + 1 + int_y_bin * .Nb_Pixel_X_bin) - .Tab_2T(int_x_bin + (int_y_bin + 1) * .Nb_Pixel_X_bin)
                        Table_2T(i + j * Nb_Pixel_X_bin) = .Tab_2T(int_x_bin + int_y_bin * .Nb_Pixel_X_bin) + Distance_x_pixel * Le_Pixel_X / int_2t_bin + Distance_y_pixel * Le_Pixel_Y / int_gam_bin + int_th_gam * Le_Pixel_X * Le_Pixel_Y / int_2t_bin / int_gam_bin

                        Distance_x_pixel = .Controle_Gamma(int_x_bin + 1 + int_y_bin * .Nb_Pixel_X_bin) - .Controle_Gamma(int_x_bin + int_y_bin * .Nb_Pixel_X_bin)
                        Distance_y_pixel = .Controle_Gamma(int_x_bin + (int_y_bin + 1) * .Nb_Pixel_X_bin) - .Controle_Gamma(int_x_bin + int_y_bin * .Nb_Pixel_X_bin)
                        int_th_gam = .Controle_Gamma(int_x_bin + int_y_bin * .Nb_Pixel_X_bin) + .Controle_Gamma(int_x_bin + 1 + (int_y_bin + 1) * .Nb_Pixel_X_bin) - .Controle_Gamma(int_x_bin + 1 + int_y_bin * .Nb_Pixel_X_bin) - .Controle_Gamma(int_x_bin + (int_y_bin + 1) * .Nb_Pixel_X_bin)
                        Table_Gamma(i + j * Nb_Pixel_X_bin) = .Controle_Gamma(int_x_bin + int_y_bin * .Nb_Pixel_X_bin) + Distance_x_pixel * Le_Pixel_X / int_2t_bin + Distance_y_pixel * Le_Pixel_Y / int_gam_bin + int_th_gam * Le_Pixel_X * Le_Pixel_Y / int_2t_bin / int_gam_bin
                    Next
                Next
            Else
                ' Without refinement the source tables are used at their own resolution; Clone
                ' returns new arrays holding the same values.
                Table_Intensite = .Intensite.Clone
                Table_2T = .Tab_2T.Clone
                Table_Gamma = .Controle_Gamma.Clone
            End If


            ' Both cases skip the last row and column. Each pixel strictly inside both ranges is
            ' assigned to the grid cell whose lower-left node is floor((2θ − Dtheta_Inf) /
            ' Dtheta_Step), floor((γ − Gamma_Inf) / Gamma_Step).
            For j = 0 To Nb_Pixel_Y_bin - 2
                For i = 0 To Nb_Pixel_X_bin - 2

                    index_th = i + j * Nb_Pixel_X_bin
                    index_th2 = i + 1 + j * Nb_Pixel_X_bin
                    index_th3 = i + (j + 1) * Nb_Pixel_X_bin

                    If Table_2T(index_th) < Lo_X_2D.Les_Parametres.Dtheta_Sup AndAlso Table_2T(index_th) > Lo_X_2D.Les_Parametres.Dtheta_Inf AndAlso
                        Table_Gamma(index_th) < Lo_X_2D.Les_Parametres.Gamma_Sup AndAlso Table_Gamma(index_th) > Lo_X_2D.Les_Parametres.Gamma_Inf Then

                        ' With Dtheta_Inf 20 and step 0.05, a 2θ of 20.13 gives column Int(2.6) =
                        ' 2, and dth_x below becomes 0.03, the offset from node 2.
                        Le_Pixel_X = Int((Table_2T(index_th) - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step)
                        Le_Pixel_Y = Int((Table_Gamma(index_th) - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step)
                        index_th_gam = Le_Pixel_X + Le_Pixel_Y * .nb_2th

                        dth_x = Table_2T(index_th) - Le_Pixel_X * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                        dgam_y = Table_Gamma(index_th) - Le_Pixel_Y * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf

                        ' Distances to the four cell corners combine the 2θ and γ offsets into one
                        ' Euclidean length in degrees. A pixel within 0.0001 of a corner gives all
                        ' its intensity to that node, which also keeps the 1/d weights below from
                        ' dividing by zero.
                        Distance_x_pixel = Math.Sqrt(dth_x * dth_x + dgam_y * dgam_y)
                        If Distance_x_pixel < 0.0001 Then
                            .thet_gam(index_th_gam) = .thet_gam(index_th_gam) + Table_Intensite(index_th)
                        Else
                            dth_x = Table_2T(index_th) - (Le_Pixel_X + 1) * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                            dgam_y = Table_Gamma(index_th) - Le_Pixel_Y * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf

                            Distance_y_pixel = Math.Sqrt(dth_x * dth_x + dgam_y * dgam_y)
                            If Distance_y_pixel < 0.0001 Then
                                .thet_gam(index_th_gam + 1) = .thet_gam(index_th_gam + 1) + Table_Intensite(index_th)
                            Else
                                dth_x = Table_2T(index_th) - Le_Pixel_X * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                                dgam_y = Table_Gamma(index_th) - (Le_Pixel_Y + 1) * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf

                                Dim Distance_x2_pixel As Single = Math.Sqrt(dth_x * dth_x + dgam_y * dgam_y)
                                If Distance_x2_pixel < 0.0001 Then
                                    .thet_gam(index_th_gam + .nb_2th) = .thet_gam(index_th_gam + .nb_2th) + Table_Intensite(index_th)
                                Else
                                    dth_x = Table_2T(index_th) - (Le_Pixel_X + 1) * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                                    dgam_y = Table_Gamma(index_th) - (Le_Pixel_Y + 1) * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf

                                    Dim Distance_y2_pixel As Single = Math.Sqrt(dth_x * dth_x + dgam_y * dgam_y)
                                    If Distance_y2_pixel < 0.0001 Then
                                        .thet_gam(index_th_gam + 1 + .nb_2th) = .thet_gam(index_th_gam + 1 + .nb_2th) + Table_Intensite(index_th)
                                    Else
                                        ' Inverse-distance weights: dth_x becomes 1 / Σ(1/d), and
                                        ' each corner receives I · dth_x / d, so the four shares
                                        ' add up to the pixel's intensity. At the centre of a 0.1
                                        ' by 0.1 cell every d is about 0.0707 and each node gets
                                        ' I/4.
                                        dth_x = 1 / Distance_x_pixel + 1 / Distance_y_pixel + 1 / Distance_x2_pixel + 1 / Distance_y2_pixel
                                        dth_x = 1 / dth_x
                                        ix1 = Le_Pixel_X + 1
                                        iy1 = Le_Pixel_Y + 1
                                        ' Weighted spreading is limited to cells whose far corners
                                        ' lie inside the grid, so pixels in the last column or row
                                        ' of cells add nothing in this branch.
                                        If Le_Pixel_X >= 0 AndAlso Le_Pixel_Y >= 0 AndAlso ix1 < .nb_2th AndAlso iy1 < .nb_gam Then
                                            .thet_gam(index_th_gam) = .thet_gam(index_th_gam) + Table_Intensite(index_th) * dth_x / Distance_x_pixel

                                            .thet_gam(index_th_gam + 1) = .thet_gam(index_th_gam + 1) + Table_Intensite(index_th) * dth_x / Distance_y_pixel

                                            .thet_gam(index_th_gam + .nb_2th) = .thet_gam(index_th_gam + .nb_2th) + Table_Intensite(index_th) * dth_x / Distance_x2_pixel

                                            .thet_gam(index_th_gam + 1 + .nb_2th) = .thet_gam(index_th_gam + 1 + .nb_2th) + Table_Intensite(index_th) * dth_x / Distance_y2_pixel

                                            ' Only this weighted branch increments the count;
                                            ' snapped pixels are not counted.
                                            nb_th_ptette(index_th_gam) = nb_th_ptette(index_th_gam) + 1

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next

            For i = 0 To .nb_2th * .nb_gam - 1
                If nb_th_ptette(i) > 0 Then
                    .thet_gam(index_th_gam) = .thet_gam(index_th_gam)
                End If
            Next

            ' The grid becomes an 8-bit indexed bitmap with one pixel per node. Row j holds γ
            ' index j, so Gamma_Inf is at the top and γ grows downward.
            Rect1 = New Rectangle(0, 0, .nb_2th, .nb_gam)
            A1 = New Bitmap(.nb_2th, .nb_gam, Imaging.PixelFormat.Format8bppIndexed)
            bmadat = A1.LockBits(Rect1, System.Drawing.Imaging.ImageLockMode.ReadWrite, A1.PixelFormat)

            bmadr = bmadat.Scan0
            ' Rows are padded to Stride bytes, so the buffer is Stride * Height long and node (i,
            ' j) is addressed as i + j * Stride.
            ReDim Pix(0 To (bmadat.Stride * A1.Height) - 1)

            Marshal.Copy(bmadr, Pix, 0, Pix.Length)
            ' Palette returns a copy, so the edited entries take effect only when they are
            ' assigned back to A1.Palette after the Select Case.
            Paletcol = A1.Palette

            ' Color_Fill selects the colour map: 1 is jet, 2 is grey from black to white, 3 is the
            ' same reversed, and 4 is all black. Any other value leaves the bitmap's default
            ' palette.
            Select Case Color_Fill
                Case 1
                    For i = 0 To Paletcol.Entries.Count - 1
                        Paletcol.Entries(i) = Public_Functions.jetcolorbar(0.0, 255.0, i)
                    Next
                Case 2
                    For i = 0 To Paletcol.Entries.Count - 1
                        Paletcol.Entries(i) = Color.FromArgb(255, i, i, i)
                    Next
                Case 3
                    For i = 0 To Paletcol.Entries.Count - 1
                        Paletcol.Entries(i) = Color.FromArgb(255, 255 - i, 255 - i, 255 - i)
                    Next
                Case 4
                    For i = 0 To Paletcol.Entries.Count - 1
                        Paletcol.Entries(i) = Color.FromArgb(255, 0, 0, 0)
                    Next
            End Select


            A1.Palette = Paletcol
            For i = 0 To .nb_2th - 1
                For j = 0 To .nb_gam - 1
                    ' Grey level = clamp((value − minscale) · 254.99999 / maxscale, 0, 255), so
                    ' maxscale acts as the span above minscale. With minscale 100 and maxscale
                    ' 1000, a node of 600 gives 127.499995 and byte 127, and values below minscale
                    ' map to 0.
                    c_pixel = CByte(CSng(Math.Min(Math.Max((.thet_gam(i + j * .nb_2th) - minscale), 0) * 254.99999 / maxscale, 255)))
                    Pix(i + j * bmadat.Stride) = c_pixel
                Next
            Next

            ' Copies the filled buffer back into the locked bitmap before UnlockBits; without this
            ' copy the bitmap keeps its initial bytes.
            Marshal.Copy(Pix, 0, bmadr, Pix.Length)
            A1.UnlockBits(bmadat)
            bmadat = Nothing
            Pix = Nothing
            bmadr = IntPtr.Zero


            ' The margins are sized from a sample label so that tick labels fit to the left of and
            ' above the map. Without axes the map starts at the origin.
            If Plot_Dtheta_Axe Then
                dth_x = 1 * 110.25
                sizestring = Le_graphics.MeasureString(Math.Round(dth_x, 1).ToString, font)
                X_marge_gauche = 10 + sizestring.Width
                Y_marge_haut = 10 + sizestring.Height

            Else
                X_marge_gauche = 0
                Y_marge_haut = 0
            End If

            xm = X_marge_gauche
            ym = Y_marge_haut
            Bmp_Integ = New Bitmap(g_width, g_height, PixelFormat.Format32bppArgb)

            Bmp_Integ.SetResolution(A1.HorizontalResolution, A1.VerticalResolution)

            Dim g0 As Graphics = Graphics.FromImage(Bmp_Integ)
            ' Nearest-neighbour scaling keeps each grid node as a flat block of colour instead of
            ' blending neighbours when the grid is stretched to g_width by g_height.
            g0.InterpolationMode = InterpolationMode.NearestNeighbor
            g0.DrawImage(A1, New Rectangle(X_marge_gauche, Y_marge_haut, g_width, g_height), 0, 0, A1.Width, A1.Height, GraphicsUnit.Pixel)
            g0.Dispose()
            A1.Dispose()


            ' The map is composed off-screen and drawn in one call. The axes and interval lines
            ' below are drawn on top of it.
            Le_graphics.DrawImage(Bmp_Integ, 0, 0)


            Bmp_Integ.Dispose()

            ' reduc_x and reduc_y are grid nodes per screen pixel; VB names are case-insensitive,
            ' so REDUC_X and REDUC_Y are these same variables. Dividing a node offset by them
            ' gives a screen offset: node 200 of 401 on an 800-pixel width lands about 399 pixels
            ' right of the margin.
            reduc_x = .nb_2th / g_width
            reduc_y = .nb_gam / g_height
            facteur_bin = Math.Max(reduc_x, reduc_y)
            REDUC_X = .nb_2th / g_width
            REDUC_Y = .nb_gam / g_height


            If Plot_Dtheta_Axe Then
                dPen.Width = Lo_X_2D.Epaisseur_traits
                dPen.Color = Color.White

                xmin = X_marge_gauche
                ymin = Y_marge_haut
                ' nb_2th / REDUC_X equals g_width, so the axes span exactly the stretched map.
                xmax = X_marge_gauche + .nb_2th / REDUC_X
                ymax = Y_marge_haut + .nb_gam / REDUC_Y

                Le_graphics.DrawLine(dPen,
                                    New Point(xmin, ymin),
                                    New Point(xmax, ymin))


                ' Tick count for the top axis is nb_2th / facteur_bin, which is the screen width
                ' when 2θ is the more reduced axis, divided by 1.7 label widths and rounded on
                ' assignment. An 800-pixel width and a 40-pixel label give 11.76, so 12 ticks with
                ' stepx = range / 12.
                Numstep = .nb_2th / facteur_bin / (sizestring.Width * 1.7)
                stepx = (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) / Numstep
                For j = 0 To Numstep - 1
                    val = Les_Parametres.Dtheta_Inf + (0 + j) * stepx
                    ' Ticks start at Dtheta_Inf on the left edge and are evenly spaced. The last
                    ' tick falls one step before the right end, so Dtheta_Sup itself gets no
                    ' label.
                    Xtext = xmin + j * .nb_2th / REDUC_X / Numstep
                    mystring = Trim(Math.Round(val, 1).ToString)
                    sizestring = Le_graphics.MeasureString(mystring, font)

                    Le_graphics.DrawLine(dPen,
                                        New Point(Xtext, ymin - 5),
                                        New Point(Xtext, ymin))

                    ' Each label is centred horizontally on its tick, with its bottom 4 pixels
                    ' above the axis.
                    Le_graphics.DrawString(mystring, font, textBrush, New Point(Xtext - sizestring.Width / 2, ymin - sizestring.Height - 4))

                Next

                Le_graphics.DrawLine(dPen,
                                     New Point(xmin, ymin),
                                     New Point(xmin, ymax))

                ' γ ticks use the node count directly and the height of the last measured 2θ
                ' label, allowing 2.5 label heights per tick.
                Numstep = .nb_gam / (sizestring.Height * 2.5)
                stepx = (Les_Parametres.Gamma_Sup - Les_Parametres.Gamma_Inf) / Numstep

                For j = 0 To Numstep - 1
                    val = Les_Parametres.Gamma_Inf + (0 + j) * stepx
                    Ytext = ymin + j * .nb_gam / REDUC_Y / Numstep
                    mystring = Trim(Math.Round(val, 1).ToString)
                    sizestring = Le_graphics.MeasureString(mystring, font)

                    Le_graphics.DrawLine(dPen,
                                        New Point(xmin - 5, Ytext),
                                        New Point(xmin, Ytext))


                    ' γ labels are right-aligned 4 pixels left of the axis and centred vertically
                    ' on their tick.
                    Le_graphics.DrawString(mystring, font, textBrush, New Point(xmin - sizestring.Width - 4, Ytext - sizestring.Height / 2))

                Next

            End If

            ' Each interval is drawn as two vertical lines at FDP_thetai and FDP_thetaf, spanning
            ' FDP_Gamma_inf to FDP_Gamma_sup, using the same node-to-screen conversion as the map.
            ' xmin and ymin are set only when axes are drawn; otherwise they keep their zero
            ' default, which matches the zero margins.
            If Plot_Limites_FDP Then
                With Les_Parametres
                    For j = 0 To .FDP_Nb - 1
                        Dim FDPPen As New Pen(.FDP_couleurdroites(j), Lo_X_2D.Epaisseur_traits)
                        ix1 = (.FDP_thetai(j) - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step / REDUC_X + xmin
                        iy1 = (.FDP_Gamma_inf(j) - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step / REDUC_Y + ymin
                        iy2 = (.FDP_Gamma_sup(j) - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step / REDUC_Y + ymin
                        Le_graphics.DrawLine(FDPPen,
                                             New Point(ix1, iy1),
                                             New Point(ix1, iy2))

                        ix2 = (.FDP_thetaf(j) - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step / REDUC_X + xmin

                        Le_graphics.DrawLine(FDPPen,
                                             New Point(ix2, iy1),
                                             New Point(ix2, iy2))

                        ' The translucent band is a single line through the interval's midpoint
                        ' with a pen width equal to the interval's screen width. It fills the
                        ' space between the two limits with the interval colour at alpha 48 of
                        ' 255.
                        dplot = CInt(ix2 - ix1)
                        ' dPen is replaced for each interval, so the previous pen is disposed
                        ' first, and the last one is disposed after the loop.
                        dPen.Dispose()
                        dPen = New Pen(Color.FromArgb(48, .FDP_couleurdroites(j).R, .FDP_couleurdroites(j).G, .FDP_couleurdroites(j).B), dplot)
                        ix = ((.FDP_thetaf(j) + .FDP_thetai(j)) / 2 - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step / REDUC_X + xmin
                        Le_graphics.DrawLine(dPen,
                                             New Point(ix, iy1),
                                             New Point(ix, iy2))
                        FDPPen.Dispose()

                    Next
                    dPen.Dispose()

                End With
            End If
            If Not (FULLVERSION) Then
                Trace_le_fond()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds a line chart of intensity against 2θ on the given chart, replacing any series and
    ''' legends it held. ChartAreas(0) is used throughout, so the chart needs at least one chart
    ''' area.
    ''' </summary>
    Public Sub Create_2Theta_Chart(ByRef le_chart As System.Windows.Forms.DataVisualization.Charting.Chart)
        Dim Th_Step, Th_Sup, Th_Inf, Gam_inf, Gam_Sup, Gam_step As Single
        Dim X_m, Y_m As Single
        Dim th_inf_pix, th_sup_pix As Single
        Dim gam_inf_pix, gam_sup_pix As Single
        Dim nombre_intervalle, Taille_X, Taille_Y As Integer
        Dim X_Array, Y_Array() As Single
        Dim x_1D_to_plot(), y_1D_to_plot() As Single

        Dim theta_inf_pix, theta_sup_pix As Single
        Dim i As Integer
        Dim ymax As Single
        Dim theta_inf, theta_sup As Single

        Th_Step = Les_Parametres.Dtheta_Step
        Th_Sup = Les_Parametres.Dtheta_Sup
        Th_Inf = Les_Parametres.Dtheta_Inf

        Gam_Sup = Les_Parametres.Gamma_Sup
        Gam_inf = Les_Parametres.Gamma_Inf

        Gam_step = Les_Parametres.Gamma_Step

        X_m = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_m = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Taille_X = Le_Cliche_Courant.Nb_Pixel_X
        Taille_Y = Le_Cliche_Courant.Nb_Pixel_Y


        ' The point count is the range divided by the step, rounded on assignment to Integer. A
        ' range of 20 to 30 in steps of 0.05 gives 200 points, from 20 up to 29.95, one fewer than
        ' the 2θ nodes of the grid.
        nombre_intervalle = (Th_Sup - Th_Inf) / Th_Step

        ReDim x_1D_to_plot(0 To nombre_intervalle - 1)
        ReDim y_1D_to_plot(0 To nombre_intervalle - 1)


        ' Runs before X_to_plot is read; the loop below takes its first nombre_intervalle values
        ' as intensities.
        Integration_gamma()

        le_chart.Series.Clear()
        le_chart.Legends.Clear()
        le_chart.Series.Add(0)
        le_chart.ChartAreas(0).AxisY.Title = "Intensity"
        le_chart.ChartAreas(0).AxisX.Title = "2Theta"

        le_chart.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.False
        ' User selection is enabled on both cursors so a range can be dragged on the plot, with
        ' the 2θ cursor moving in steps of 0.1.
        le_chart.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        le_chart.ChartAreas(0).CursorX.Interval = 0.1

        le_chart.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        le_chart.ChartAreas(0).AxisY2.Title = ""

        le_chart.Series(0).Color = Color.GreenYellow
        le_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        le_chart.Series(0).BorderWidth = 2

        ' x values are rebuilt from Th_Inf and Th_Step rather than read, so X_to_plot(i) is
        ' plotted at 2θ = Th_Inf + i · Th_Step.
        For i = 0 To nombre_intervalle - 1
            x_1D_to_plot(i) = Th_Inf + i * Th_Step
            y_1D_to_plot(i) = X_to_plot(i)
        Next

        le_chart.Series(0).Points.DataBindXY(x_1D_to_plot, y_1D_to_plot)

        ' Spans under 10° get limits on multiples of 2 and five ticks: 23.4 to 28.1 gives an axis
        ' from 22 to 30 with ticks every 0.9. Wider spans use multiples of 5 and a tick every 5°.
        If (Th_Sup - Th_Inf) < 10 Then
            le_chart.ChartAreas(0).AxisX.Minimum = Math.Round(Int(Th_Inf / 2) * 2, 2)
            le_chart.ChartAreas(0).AxisX.Maximum = Math.Round(Int(Th_Sup / 2 + 1) * 2, 2)
            le_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
            le_chart.ChartAreas(0).AxisX.Interval = Math.Round((Th_Sup - Th_Inf) / 5, 1)
        Else
            le_chart.ChartAreas(0).AxisX.Minimum = Math.Round(Int(Th_Inf / 5) * 5, 2)
            le_chart.ChartAreas(0).AxisX.Maximum = Math.Round(Int(Th_Sup / 5 + 1) * 5, 2)
            le_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
            le_chart.ChartAreas(0).AxisX.Interval = Math.Round(5, 0)
        End If

        ' The intensity axis starts at zero and its maximum stays automatic.
        le_chart.ChartAreas(0).AxisY.Minimum = Math.Round(0, 0)
        ' Each interval lying wholly inside the open range (Th_Inf, Th_Sup) gets its own series
        ' tracing a five-point path: up at FDP_thetai to the profile maximum, back down, along
        ' zero to FDP_thetaf, and up again. Intervals that touch or cross the range edges are
        ' skipped.
        If Plot_Limites_FDP_2Theta Then
            Dim y_max, x1, x2, x3, x_fdp, y3 As Single, k As Integer
            Dim x_chart(), y_chart() As Single
            ' The marker height is the maximum of the whole X_to_plot array, computed with PLINQ,
            ' not only of the plotted points.
            y_max = X_to_plot.AsParallel.Max
            ReDim x_chart(4)
            ReDim y_chart(4)
            k = -1
            With Les_Parametres
                For j As Integer = 0 To .FDP_Nb - 1
                    If (.FDP_thetai(j) > Th_Inf) And (.FDP_thetaf(j) > Th_Inf) And
                       (.FDP_thetai(j) < Th_Sup) And (.FDP_thetaf(j) < Th_Sup) Then
                        x1 = .FDP_thetai(j)
                        x2 = .FDP_thetaf(j)
                        x_fdp = (.FDP_thetai(j) + .FDP_thetaf(j)) / 2
                        x_chart(0) = x1
                        y_chart(0) = 0
                        x_chart(1) = x1
                        y_chart(1) = y_max
                        x_chart(2) = x1
                        y_chart(2) = 0
                        x_chart(3) = x2
                        y_chart(3) = 0
                        x_chart(4) = x2
                        y_chart(4) = y_max
                        k = k + 1
                        ' k counts accepted intervals, so marker series follow the profile at
                        ' indices 1, 2 and so on, with no gaps for skipped intervals. The same
                        ' x_chart and y_chart arrays are rebound for each one.
                        le_chart.Series.Add(k + 1)
                        le_chart.Series(k + 1).Color = .FDP_couleurdroites(j)
                        le_chart.Series(k + 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        le_chart.Series(k + 1).BorderWidth = 2
                        le_chart.Series(k + 1).Points.DataBindXY(x_chart, y_chart)
                    End If
                Next

            End With
        End If

    End Sub
End Class

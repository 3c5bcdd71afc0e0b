' Renders a 2θ–γ intensity map of the current frame onto Le_graphics, as part of the X_2D class.
' Trace_2Theta_Gamma_1 first rebins the per-pixel 2θ (Tab_2T), γ (Controle_Gamma) and Intensite
' values onto a regular grid whose bounds and steps come from Les_Parametres. It then turns that
' grid into an 8-bit indexed bitmap, coloured through the supplied colour bar and scaled by
' minscale and maxscale. The bitmap is stretched into the drawing area, leaving a margin for
' optional axes, and tick labels and the configured FDP regions are drawn over it. The grid sizes
' nb_2th and nb_gam and the array thet_gam are rewritten on the current frame, and xm and ym
' receive the margin offsets.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Math


Partial Public Class X_2D

    ''' <summary>
    ''' Relies on maxscale, minscale, g_width, g_height, Le_graphics and the current frame's
    ''' per-pixel arrays being set before the call; the colour bar only shapes the palette.
    ''' </summary>
    Private Sub Trace_2Theta_Gamma_1(ByVal lacouleurbar As une_colorbar)
        Dim kpt, hp, kp, ii, jj, kk, reslt As Integer
        Dim sd1, sd2, sd3, sd4 As Single
        Dim thetb1, gamab1, thetb2, gamab2, thetb3, gamab3, thetb4, gamab4 As Single
        Dim deltascale As Single
        Dim courant As Single
        Dim pos1, pos2, pos3 As Single
        Dim pos4, pos5, numbDivs As Integer

        Dim Font1 As Drawing.Font = New Drawing.Font(Ecriture_FontName, Ecriture_FontSize, Drawing.FontStyle.Bold)
        Dim textBrush As Drawing.SolidBrush = New Drawing.SolidBrush(Drawing.Color.White)
        Dim textsize As Drawing.SizeF
        Dim Font1B As Drawing.SolidBrush = New Drawing.SolidBrush(Drawing.Color.GhostWhite)
        Dim linepen As Drawing.Pen = New Drawing.Pen(Drawing.Color.GhostWhite)
        Dim Font1BB As Drawing.Color = Drawing.Color.White

        Dim width As Single = 1
        Dim ratio As Single = 1
        Dim Zoomfact As Single = 1
        Dim ratio_m As Integer
        Dim costheta, sintheta As Single
        Dim offsetY, offsetX As Integer

        ratio_m = Les_Parametres.Binning
        ' A near-zero maxscale leaves no usable intensity scale, so the GDI objects created above
        ' are released and nothing is drawn.
        If Math.Abs(maxscale) < 1.0E-06 Then
            Font1.Dispose()
            textBrush.Dispose()
            Font1B.Dispose()
            linepen.Dispose()
            Exit Sub
        End If
        costheta = Math.Cos(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        sintheta = Math.Sin(Le_Cliche_Courant.Gonio_Deux_Theta * rad)

        With Lo_X_2D.Le_Cliche_Courant '---------Initialisation Arrière pl1an--------

            ' Grid point counts include both ends: Dtheta_Inf 20, Dtheta_Sup 40 and step 0.5 give
            ' Int(40)+1 = 41 columns. Int truncates, so a range that is not a whole multiple of
            ' the step drops the partial last cell.
            .nb_2th = Int((Lo_X_2D.Les_Parametres.Dtheta_Sup - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step) + 1
            .nb_gam = Int((Lo_X_2D.Les_Parametres.Gamma_Sup - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step) + 1

            ' ReDim without Preserve zeroes the accumulator on every call, so intensities never
            ' carry over between redraws. Cell (h, k) sits at index h + k*nb_2th, with 2θ varying
            ' fastest.
            ReDim .thet_gam(.nb_2th * .nb_gam)
            Dim somme_theta_gam(.nb_2th * .nb_gam) As Integer

            'Adressage polaire pixels en theta-gamma
            For kpt = 0 To .Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1
                ' Only pixels strictly inside both ranges contribute; a value equal to a bound is
                ' skipped.
                If .Tab_2T(kpt) < Lo_X_2D.Les_Parametres.Dtheta_Sup Then
                    If .Tab_2T(kpt) > Lo_X_2D.Les_Parametres.Dtheta_Inf Then
                        If .Controle_Gamma(kpt) < Lo_X_2D.Les_Parametres.Gamma_Sup Then
                            If .Controle_Gamma(kpt) > Lo_X_2D.Les_Parametres.Gamma_Inf Then
                                'determination thet_gam haut gauche
                                hp = Int((.Tab_2T(kpt) - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step)
                                ' hp and kp index the grid node just below the pixel in 2θ and γ.
                                ' For example, 2θ 21.3 with Dtheta_Inf 20 and step 0.5 gives hp =
                                ' Int(2.6) = 2, and sd1 is then the 0.3 left over from node 21.0.
                                kp = Int((.Controle_Gamma(kpt) - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step)
                                reslt = hp + kp * .nb_2th
                                sd1 = .Tab_2T(kpt) - hp * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                                sd2 = .Controle_Gamma(kpt) - kp * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf
                                thetb1 = Math.Sqrt(sd1 * sd1 + sd2 * sd2)
                                ' A pixel lying within 0.0001 of a node is added whole to that
                                ' node, which also avoids a zero distance in the weighting below.
                                ' The four corners are tested in turn, and the first match wins.
                                If thetb1 < 0.0001 Then
                                    .thet_gam(reslt) = .thet_gam(reslt) + .Intensite(kpt)
                                Else
                                    'determination thet_gam haut droite
                                    sd1 = .Tab_2T(kpt) - (hp + 1) * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                                    sd2 = .Controle_Gamma(kpt) - kp * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf
                                    gamab1 = Math.Sqrt(sd1 * sd1 + sd2 * sd2)
                                    If gamab1 < 0.0001 Then
                                        .thet_gam(reslt + 1) = .thet_gam(reslt + 1) + .Intensite(kpt)
                                    Else
                                        'determination thet_gam bas gauche
                                        sd1 = .Tab_2T(kpt) - hp * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                                        sd2 = .Controle_Gamma(kpt) - (kp + 1) * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf
                                        thetb2 = Math.Sqrt(sd1 * sd1 + sd2 * sd2)
                                        If thetb2 < 0.0001 Then
                                            .thet_gam(reslt + .nb_2th) = .thet_gam(reslt + .nb_2th) + .Intensite(kpt)
                                        Else
                                            'determination thet_gam bas droite
                                            sd1 = .Tab_2T(kpt) - (hp + 1) * Lo_X_2D.Les_Parametres.Dtheta_Step - Lo_X_2D.Les_Parametres.Dtheta_Inf
                                            sd2 = .Controle_Gamma(kpt) - (kp + 1) * Lo_X_2D.Les_Parametres.Gamma_Step - Lo_X_2D.Les_Parametres.Gamma_Inf
                                            gamab2 = Math.Sqrt(sd1 * sd1 + sd2 * sd2)
                                            If gamab2 < 0.0001 Then
                                                .thet_gam(reslt + 1 + .nb_2th) = .thet_gam(reslt + 1 + .nb_2th) + .Intensite(kpt)
                                            Else
                                                ' Inverse-distance weighting: sd3 becomes 1/(sum of
                                                ' 1/d), and each node receives Intensite*sd3/d, so
                                                ' the four shares add up to the pixel's intensity.
                                                ' With distances 1, 1, 1, 1, each node gets a
                                                ' quarter; a node twice as far as another gets half
                                                ' its share.
                                                sd3 = 1 / thetb1 + 1 / gamab1 + 1 / thetb2 + 1 / gamab2
                                                sd3 = 1 / sd3
                                                jj = hp + 1
                                                kk = kp + 1
                                                ' Before writing, the weighted case checks that all
                                                ' four nodes lie inside the grid. A pixel in the
                                                ' last column or row, whose right or lower neighbour
                                                ' would fall outside, is therefore dropped.
                                                If (hp >= 0) And (kp >= 0) And (jj < .nb_2th) And (kk < .nb_gam) Then
                                                    .thet_gam(reslt) = .thet_gam(reslt) + .Intensite(kpt) * sd3 / thetb1
                                                    .thet_gam(reslt + 1) = .thet_gam(reslt + 1) + .Intensite(kpt) * sd3 / gamab1
                                                    .thet_gam(reslt + .nb_2th) = .thet_gam(reslt + .nb_2th) + .Intensite(kpt) * sd3 / thetb2
                                                    .thet_gam(reslt + 1 + .nb_2th) = .thet_gam(reslt + 1 + .nb_2th) + .Intensite(kpt) * sd3 / gamab2

                                                    ' Counts the weighted contributions per upper-left
                                                    ' node; only this branch increments it.
                                                    somme_theta_gam(reslt) = somme_theta_gam(reslt) + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next kpt

            Dim imageBounds As New Rectangle(0, 0, .nb_2th, .nb_gam)
            ' One byte per grid cell: columns are 2θ steps and rows are γ steps, so γ grows
            ' downward in the image.
            Dim b1 As Bitmap = New Bitmap(.nb_2th, .nb_gam, Imaging.PixelFormat.Format8bppIndexed)

            Dim bmData1 As Drawing.Imaging.BitmapData = b1.LockBits(imageBounds, Drawing.Imaging.ImageLockMode.ReadWrite, b1.PixelFormat)
            Dim ptr1 As System.IntPtr = bmData1.Scan0
            ' Stride is the padded byte width of a row, so the buffer spans every row including
            ' its padding and moves in and out of the locked bitmap as one block.
            Dim bytes As Integer = (bmData1.Stride * b1.Height) - 1
            Dim rgbValues() As Byte = New Byte(bytes) {}

            Marshal.Copy(ptr1, rgbValues, 0, rgbValues.Length)

            Dim pal1 As Imaging.ColorPalette = b1.Palette
            ' The colour bar structure supplies paired arrays of colours and interval boundaries,
            ' both read with the same settings.
            Dim array_couleurs() As Color = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).couleurs
            Dim array_intervals() As Single = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).intervals

            ' An 8bpp indexed palette holds 256 entries. Each index 0..255 is mapped onto the
            ' colour bar, so the byte values written below select their colour directly.
            For i As Integer = 0 To pal1.Entries.Count() - 1
                pal1.Entries(i) = Map_colorbar(0, 255, i, array_couleurs, array_intervals, lacouleurbar.progression_type)
            Next i

            b1.Palette = pal1

            For hp = 0 To .nb_2th - 1
                For kp = 0 To .nb_gam - 1
                    ' Values below minscale clip to 0, and the shifted value is then divided by
                    ' maxscale itself. With minscale 10, maxscale 100 and a cell of 60, courant is
                    ' just under 127.5, so CByte yields 127. Min caps larger values at 255 so
                    ' CByte cannot overflow.
                    courant = Max(.thet_gam(hp + (kp * .nb_2th)) - minscale, 0)
                    If maxscale = 0 Then
                        courant = 255
                    Else
                        courant = Min(courant * 254.99999 / maxscale, 255)
                    End If

                    Dim bit As Byte = CByte((courant))
                    ' The row offset uses Stride rather than nb_2th because bitmap rows are
                    ' padded.
                    rgbValues(hp + (kp * bmData1.Stride)) = bit
                Next kp
            Next hp

            ' The filled buffer must be copied back before UnlockBits for the pixel values to
            ' reach the bitmap.
            Marshal.Copy(rgbValues, 0, ptr1, rgbValues.Length)
            b1.UnlockBits(bmData1)


            bmData1 = Nothing
            rgbValues = Nothing
            ptr1 = Nothing

            'zone 2T_g ====================================
            If Plot_Dtheta_Axe Then
                ' A sample number is measured only to size the axis margins: each margin is that
                ' label's width or height plus 10 pixels.
                sd2 = 110.25
                textsize = Le_graphics.MeasureString(Math.Round(sd2, 1).ToString, Font1)

                offsetX = 10 + textsize.Width
                offsetY = 10 + textsize.Height
            Else
                offsetX = 0
                offsetY = 0
            End If

            ' Stores the margins in the class fields xm and ym.
            xm = offsetX
            ym = offsetY

            Dim b2 As Bitmap = New Bitmap(g_width + offsetX, g_height + offsetY, Imaging.PixelFormat.Format32bppArgb)
            b2.SetResolution(b1.HorizontalResolution, b1.VerticalResolution)
            Dim g2 As Graphics = Graphics.FromImage(b2)
            ' Nearest-neighbour interpolation keeps each grid cell a solid block when the small
            ' bitmap is stretched, instead of blending neighbouring intensities.
            g2.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor

            ' The grid image fills the area right of and below the margins, g_width-offsetX by
            ' g_height-offsetY pixels.
            g2.DrawImage(b1, New Rectangle(offsetX, offsetY, g_width - offsetX, g_height - offsetY), 0, 0, b1.Width, b1.Height, GraphicsUnit.Pixel)

            g2.Dispose()
            b1.Dispose()

            Le_graphics.DrawImage(b2, 0, 0)
            b2.Dispose()

            ' ratio and width are grid cells per screen pixel, horizontally and vertically; 41
            ' columns across 410 pixels gives 0.1. They convert grid indices into screen positions
            ' for the ticks and FDP lines.
            ratio = .nb_2th / (g_width - offsetX)
            width = .nb_gam / (g_height - offsetY)
            Zoomfact = Math.Max(ratio, width)

            'Let's plot theta-gamma axes

            If Plot_Dtheta_Axe Then
                linepen.Width = Lo_X_2D.Epaisseur_traits
                linepen.Color = Drawing.Color.White
                Dim valeurg As Single
                Dim nb_div_theta As Integer
                sd2 = offsetX
                sd1 = offsetY
                sd3 = offsetX + g_width
                sd4 = offsetY + g_height
                Le_graphics.DrawLine(linepen, New Point(sd2, sd1), New Point(sd3, sd1))
                ' The tick count keeps labels about 1.7 label widths apart; assigning to an
                ' Integer rounds the quotient.
                nb_div_theta = .nb_2th / Zoomfact / (textsize.Width * 1.7)

                valeurg = (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) / nb_div_theta

                For numbDivs = 0 To nb_div_theta - 1
                    Dim valposP As Single
                    valposP = Les_Parametres.Dtheta_Inf + (0 + numbDivs) * valeurg
                    ' nb_2th/ratio equals the plot width, so ticks are spaced evenly from the left
                    ' margin while each label rises by valeurg.
                    pos1 = sd2 + numbDivs * .nb_2th / ratio / nb_div_theta
                    Dim outstr As String
                    Dim outval1 As Single = valposP
                    outstr = Trim(Math.Round(outval1, 1).ToString)
                    textsize = Le_graphics.MeasureString(outstr, Font1)
                    Le_graphics.DrawLine(linepen, New Point(pos1, sd1 - 5), New Point(pos1, sd1))
                    Le_graphics.DrawString(outstr, Font1, Font1B, New Point(pos1 - textsize.Width / 2, sd1 - textsize.Height - 4))
                Next numbDivs
                Le_graphics.DrawLine(linepen, New Point(sd2, sd1), New Point(sd2, sd4))
                ' The γ axis uses the vertical scale, width, and spaces ticks about 2.5 label
                ' heights apart. At this point textsize still holds the last 2θ label measured.
                nb_div_theta = .nb_gam / width / (textsize.Height * 2.5)
                valeurg = (Les_Parametres.Gamma_Sup - Les_Parametres.Gamma_Inf) / nb_div_theta

                For numbDivs = 0 To nb_div_theta - 1
                    Dim valposP As Single
                    valposP = Les_Parametres.Gamma_Inf + (0 + numbDivs) * valeurg
                    pos2 = sd1 + numbDivs * .nb_gam / width / nb_div_theta
                    Dim outstr As String
                    Dim outval1 As Single = valposP
                    outstr = Trim(Math.Round(outval1, 1).ToString)
                    textsize = Le_graphics.MeasureString(outstr, Font1)
                    Le_graphics.DrawLine(linepen, New Point(sd2 - 5, pos2), New Point(sd2, pos2))
                    Le_graphics.DrawString(outstr, Font1, Font1B, New Point(sd2 - textsize.Width - 4, pos2 - textsize.Height / 2))
                Next numbDivs
            End If

            If Plot_Limites_FDP Then
                With Les_Parametres
                    For i As Integer = 0 To .FDP_Nb - 1
                        ' Each region gets a new pen in its own colour; the previous pen is
                        ' disposed first.
                        linepen.Dispose()
                        linepen = New Pen(.FDP_couleurdroites(i), Lo_X_2D.Epaisseur_traits)
                        pos1 = .FDP_thetai(i)
                        pos2 = .FDP_Gamma_inf(i)
                        pos3 = .FDP_Gamma_sup(i)
                        ' Converts a 2θ value to screen x as the grid index
                        ' (value-Dtheta_Inf)/step, divided by ratio, plus offsetX. With Dtheta_Inf
                        ' 20, step 0.5, ratio 0.1 and offsetX 40, a thetai of 25 lands at x = 140.
                        ' The γ bounds map to y the same way, and the Integer targets round.
                        pos4 = (pos1 - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step / ratio + offsetX
                        reslt = (pos2 - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step / width + offsetY
                        kk = (pos3 - Lo_X_2D.Les_Parametres.Gamma_Inf) / Lo_X_2D.Les_Parametres.Gamma_Step / width + offsetY
                        Le_graphics.DrawLine(linepen, New Point(pos4, reslt), New Point(pos4, kk))
                        pos1 = .FDP_thetaf(i)
                        pos5 = (pos1 - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step / ratio + offsetX
                        Le_graphics.DrawLine(linepen, New Point(pos5, reslt), New Point(pos5, kk))
                        numbDivs = pos5 - pos4
                        linepen.Dispose()
                        ' A pen with alpha 48, as wide as the pixel gap between the two lines and
                        ' drawn at their midpoint, shades the band between them translucently.
                        linepen = New Pen(Color.FromArgb(48, CInt(.FDP_couleurdroites(i).R), CInt(.FDP_couleurdroites(i).G), CInt(.FDP_couleurdroites(i).B)), numbDivs)
                        pos4 = ((.FDP_thetaf(i) + .FDP_thetai(i)) / 2 - Lo_X_2D.Les_Parametres.Dtheta_Inf) / Lo_X_2D.Les_Parametres.Dtheta_Step / ratio + offsetX
                        Le_graphics.DrawLine(linepen, New Point(pos4, reslt), New Point(pos4, kk))
                    Next i

                End With

            End If

            ' Without FULLVERSION, Trace_le_fond is called after the plot is complete.
            If Not (FULLVERSION) Then
                Trace_le_fond()
            End If

            ' Releases the GDI objects created at the start; linepen is now whichever pen was
            ' created last.
            Font1.Dispose()
            textBrush.Dispose()
            Font1B.Dispose()
            linepen.Dispose()



        End With

    End Sub

End Class

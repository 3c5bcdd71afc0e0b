' Converts a three-component direction (XX1, XX2, XX3) into a point of a stereographic plot plus
' an RGB colour, with one function per symmetry variant, and renders a colour-key image from a
' grid sweep. The triangle_ functions share one projection: the horizontal length sqrt(XX1² +
' XX2²) and XX3 give an elevation, the radius is tan(pi/4 - elevation/2) and the azimuth is
' acos(XX1 / horizontal length), so the point sits at radius times (cos, sin) of that azimuth.
' Each returns a lepoint whose leflag is False when the direction falls outside that variant's
' sector, and whose lerect and lacouleur hold the pixel position and colour. Colours come either
' from colorbar_triangle_IPF2 or from blue, red and green weights that sum to one before being
' rescaled, while colorbar_triangle_IPF offers a separate red-green-blue-red ramp. The code relies
' on form state held elsewhere in the class: PB_Triangle, ProgressBar1, CB_BLACK_COLOR and mypath.
Partial Public Class triangle_standart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sweeps a grid chosen by lasim and paints each step onto an off-screen 32-bit ARGB bitmap the
    ''' size of PB_Triangle, then saves it as a PNG under mypath and shows it in the picture box.
    ''' The work is the product of the three loop lengths: for "1" that is about 201 × 401 × 401,
    ''' roughly 32 million fills, while "Cubic" makes 11 phi passes over a 501 × 501 grid, about 2.8
    ''' million.
    ''' </summary>
    Public Sub showtrianglestandard2(lasim As String)

        PB_Triangle.Refresh()

        Dim Img2 As System.Drawing.Image
        ' The bitmap takes the control's current size, so resizing the picture box before the call
        ' changes the output resolution.
        Img2 = New Bitmap(PB_Triangle.Width, PB_Triangle.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim tmpGraphics As Graphics = Graphics.FromImage(Img2)


        Dim tmpBrush As SolidBrush

        Dim axmin0 As Single
        Dim axmax0 As Single
        Dim apasx0 As Single
        Dim aymin0 As Single
        Dim aymax0 As Single
        Dim apasy0 As Single
        Dim aphimin As Single
        Dim aphimax As Single
        Dim aphistep As Single

        ' Each key fixes the x and y ranges, their steps and the outer phi range. A range starting
        ' at -1 covers both signs of a component, one starting at 0 only the positive part.
        Select Case lasim
            Case "1"
                axmin0 = -1
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = -1
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "2", "m_2sm"
                axmin0 = -1
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "222_2mm_mmm"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "3_-3"
                axmin0 = -1
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "32_3m"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            ' This is the only key that limits y to 0..0.5 while keeping the coarse 0.005 step.
            Case "-3m"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 0.5
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "4_-4_4sm"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "422"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            ' The three cube-related keys trade a coarse phi step of 0.1 for a grid step five
            ' times finer, 0.001.
            Case "m3"
                axmin0 = 0
                axmax0 = 0.5
                apasx0 = 0.001

                aymin0 = 0
                aymax0 = 0.5
                apasy0 = 0.001

                aphimin = 0
                aphimax = 1
                aphistep = 0.1

            Case "m3bis"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.001

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.001

                aphimin = 0
                aphimax = 1
                aphistep = 0.1

            Case "Cubic"
                axmin0 = 0
                axmax0 = 0.5
                apasx0 = 0.001

                aymin0 = 0
                aymax0 = 0.5
                apasy0 = 0.001

                aphimin = 0
                aphimax = 1
                aphistep = 0.1

            Case "4"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "C3"
                axmin0 = -1
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            Case "C6"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = 0
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005

            ' This is the only key whose y range starts at -1 while x stays non-negative.
            Case "doublecubic"
                axmin0 = 0
                axmax0 = 1
                apasx0 = 0.005

                aymin0 = -1
                aymax0 = 1
                apasy0 = 0.005

                aphimin = 0
                aphimax = 1
                aphistep = 0.005
        End Select

        Dim aymin As Single
        Dim aymax As Single
        Dim apasy As Single
        Dim latableramx123 As lepoint

        Dim xprojec1 As Single
        Dim yprojec1 As Single
        Dim zprojec1 As Single
        Dim xprojec2 As Single
        Dim yprojec2 As Single
        Dim zprojec2 As Single
        Dim xprojec11 As Single
        Dim yprojec11 As Single
        Dim zprojec11 As Single
        Dim xprojec22 As Single
        Dim yprojec22 As Single
        Dim zprojec22 As Single
        Dim xpourz22 As Single
        Dim ypourz22 As Single
        Dim zpourz22 As Single

        Dim ii As Single
        Dim jj As Single


        Dim aphipos As Single
        Dim aphicompte As Single

        Dim astepy As Integer

        Dim amin As Single
        Dim amax As Single

        ' Single counters accumulate rounding, so the last nominal value may be skipped. The
        ' progress value follows phi linearly: phi 0.5 in 0..1 gives 50.
        For aphipos = aphimin To aphimax Step aphistep
            ' Value is an Integer property, so the ratio is converted implicitly. It stays within
            ' 0..100 because aphipos never exceeds aphimax.
            ProgressBar1.Value = (aphipos - aphimin) / (aphimax - aphimin) * 100

            ' ii walks the x range with the y step and jj walks the y range with the x step. Every
            ' case sets both steps to the same value, so the grid is the same either way.
            For ii = axmin0 To axmax0 Step apasy0
                For jj = aymin0 To aymax0 Step apasx0

                    ' Fills a 3-by-3 rectangle at latableramx123's position in its colour. The
                    ' brush is disposed after each fill, and any exception is swallowed so one
                    ' failing point does not abort the sweep.
                    Try
                        latableramx123.lerect.Width = 3
                        latableramx123.lerect.Height = 3
                        tmpBrush = New SolidBrush(latableramx123.lacouleur)
                        tmpGraphics.FillRectangle(tmpBrush, latableramx123.lerect)
                        tmpBrush.Dispose()


                    Catch ex As Exception
                    End Try
                Next jj
            Next ii


        Next aphipos

        ' The Graphics is flushed and disposed before saving so every fill is in the bitmap. Img2
        ' itself stays alive because the picture box keeps displaying it.
        tmpGraphics.Flush()
        tmpGraphics.Dispose()
        ' The file name is IPF_COLORCODE_ plus lasim, so each key writes its own PNG and repeating
        ' a key overwrites it.
        Img2.Save(mypath + "\IPF_COLORCODE_" + lasim + ".png", System.Drawing.Imaging.ImageFormat.Png)
        PB_Triangle.Image = Img2

    End Sub

    ''' <summary>
    ''' Accepts directions whose azimuth from XX1 is at most pi/3, colours them with
    ''' colorbar_triangle_IPF2 over 0..pi/3 and places them at the projected radius. leflag starts
    ''' True and is cleared only on rejection.
    ''' </summary>
    Private Function triangle_C6(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint

        triangle_C6.leflag = True
        Dim aphi1, aphi2, aphi12, ayrvb, ayrvb12, athetadeg, aphideg As Single


        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        ' When the horizontal length is zero, the direction lies on the XX3 axis (or is zero). It
        ' is sent to the centre with radius 0 and azimuth 0.
        atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

        If atan2 = 0 Then
            atheta = Math.PI / 2
            ColorFactor = 0
            aphi = 0
        Else

            atheta = Math.Atan(XX3 / atan2)
            ' Stereographic radius of the elevation: 0 with XX3 straight up, tan(pi/8) ≈ 0.414 at
            ' 45°, 1 in the horizontal plane, and above 1 for negative XX3. Acos returns 0..pi, so
            ' the sign of XX2 is lost.
            ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
            aphi = Math.Acos(XX1 / atan2)
        End If

        ' Directions past pi/3 are rejected. Since the azimuth ignores the sign of XX2, a
        ' direction mirrored across the XX1 axis is accepted and drawn on the upper side.
        If aphi > Math.PI / 3 Then
            triangle_C6.leflag = False
        Else

            ' The colour bar is evaluated three times with identical arguments, once per channel.
            ayrvb = colorbar_triangle_IPF2(0, Math.PI / 3, aphi).R
            ayrvb12 = colorbar_triangle_IPF2(0, Math.PI / 3, aphi).G
            aphi12 = colorbar_triangle_IPF2(0, Math.PI / 3, aphi).B


            ' With CB_BLACK_COLOR checked, each channel is scaled by the radius, so the centre is
            ' black and radius 1 keeps the full bar colour. Otherwise each channel blends from
            ' white at the centre toward the bar colour: a channel of 0 at radius 0.5 gives
            ' Int(255 - 255 × 0.5) = 127.
            If CB_BLACK_COLOR.Checked Then
                ayrvb = ColorFactor * ayrvb
                ayrvb12 = ColorFactor * ayrvb12
                aphi12 = ColorFactor * aphi12
            Else
                Dim X1 As Integer = Math.Round(ayrvb)
                Dim X2 As Integer = Math.Round(ayrvb12)
                Dim X3 As Integer = Math.Round(aphi12)
                Dim Y1 As Integer = 255
                Dim Y2 As Integer = 255
                Dim Y3 As Integer = 255

                ayrvb = Int(Y1 + (X1 - Y1) * ColorFactor)
                ayrvb12 = Int(Y2 + (X2 - Y2) * ColorFactor)
                aphi12 = Int(Y3 + (X3 - Y3) * ColorFactor)
            End If

            ' Radii above 1 (negative XX3) can push blended or scaled values outside 0..255.
            ' Clamping keeps Color.FromArgb from throwing.
            If ayrvb < 0 Then ayrvb = 0
            If aphi12 < 0 Then aphi12 = 0
            If ayrvb12 < 0 Then ayrvb12 = 0
            If ayrvb > 255 Then ayrvb = 255
            If aphi12 > 255 Then aphi12 = 255
            If ayrvb12 > 255 Then ayrvb12 = 255


            'definition du point
            Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
            Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
            Dim OffSetPosition As Single = 10

            ' The plot scale is 0.87 × largeur with a 10-pixel margin, and Y is measured up from
            ' hauteur - 10. Example: radius 0.5 at azimuth pi/6 with largeur 400 gives lasize 348,
            ' X ≈ 0.433 × 348 + 10 ≈ 160.7 and Y = hauteur - 0.25 × 348 - 10 = hauteur - 97.
            triangle_C6.lasize = largeur * 0.87
            triangle_C6.lerect.X = XPosition * triangle_C6.lasize + OffSetPosition
            triangle_C6.lerect.Y = hauteur - YPosition * triangle_C6.lasize - OffSetPosition
            triangle_C6.lacouleur = Color.FromArgb(255, ayrvb, ayrvb12, aphi12)

            If ayrvb < 0 Or aphi12 < 0 Or ayrvb12 < 0 Then triangle_C6.leflag = False


        End If

    End Function

    ''' <summary>
    ''' Accepts only directions with XX3 strictly above both XX1 and XX2 and splits the sector at
    ''' XX1 = XX2. It builds blue, red and green weights that sum to one, then applies a contrast
    ''' band and rescaling. An azimuth of exactly 0, including the XX3-axis case, falls through both
    ''' contrast ranges of the first branch and is rejected.
    ''' </summary>
    Private Function triangle_m3_noir(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint

        triangle_m3_noir.leflag = True
        If XX3 <= XX1 Or XX3 <= XX2 Then
            triangle_m3_noir.leflag = False
            Exit Function
        End If

        Dim aphi1, aphi2, ayrvb, ayrvb12, athetadeg, aphideg As Single


        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

        If atan2 = 0 Then
            atheta = Math.PI / 2
            ColorFactor = 0
            aphi = 0
        Else

            atheta = Math.Atan2(XX3, atan2)
            ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
            aphi = Math.Acos(XX1 / atan2)
        End If

        If aphi > Math.PI / 4 Then
            aphi = aphi
        End If

        Dim lacontraste As Single = 0.5
        Dim ablue As Single
        Dim ared As Single
        Dim agreen As Single

        ' Blue falls from 1 at the centre to 0 where the radius reaches ahypotenuse1, the
        ' projected radius of a direction with vertical component 1 and horizontal length sqrt(1 +
        ' XX2²). Green takes the share aphi/(pi/4) of the remainder and red the rest. Example: a
        ' radius of half ahypotenuse1 at aphi = pi/8 gives blue 0.5, green 0.25 and red 0.25.
        If XX1 >= XX2 Then

            atheta = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
            Dim ahypotenuse1 As Single = Math.Tan(Math.PI / 4 - atheta / 2)
            ablue = 1 - ColorFactor / ahypotenuse1
            ared = 1 - ablue
            agreen = aphi / (Math.PI) * 4 * ared
            ared = 1 - agreen - ablue

            Dim adeltaRed As Single = aphi / (Math.PI) * 4
            ' The contrast term rises linearly from 0 at azimuth 0 to 1 at pi/8, then falls back
            ' to 0 at pi/4. Up to lacontraste (0.5) is added to every channel, each clamped to
            ' 0..1, and azimuths outside (0, pi/4] are rejected.
            If aphi > 0 And aphi < Math.PI / 8 Then

                adeltaRed = aphi / (Math.PI) * 8
                ablue = Math.Max(Math.Min(ablue + lacontraste * adeltaRed, 1), 0)
                ared = Math.Max(Math.Min(ared + lacontraste * adeltaRed, 1), 0)
                agreen = Math.Max(Math.Min(agreen + lacontraste * adeltaRed, 1), 0)

            ElseIf aphi >= Math.PI / 8 And aphi <= Math.PI / 4 Then

                adeltaRed = (aphi - Math.PI / 8) / (Math.PI) * 8
                adeltaRed = 1 - adeltaRed
                ablue = Math.Max(Math.Min(ablue + lacontraste * adeltaRed, 1), 0)
                ared = Math.Max(Math.Min(ared + lacontraste * adeltaRed, 1), 0)
                agreen = Math.Max(Math.Min(agreen + lacontraste * adeltaRed, 1), 0)

            Else
                triangle_m3_noir.leflag = False
                Exit Function
            End If

            ' Dividing by the largest weight makes the strongest channel exactly 1. An all-zero
            ' set stays black instead of dividing by zero.
            Dim afunctredpente As Single = 0
            afunctredpente = Math.Max(ablue, agreen)
            afunctredpente = Math.Max(afunctredpente, ared)
            If afunctredpente > 0 Then
                ablue /= afunctredpente
                ared /= afunctredpente
                agreen /= afunctredpente
            Else
                ablue = 0
                ared = 0
                agreen = 0
            End If

        Else
            ' For XX2 above XX1 the roles swap: ahypotenuse1 uses XX1, red takes the share (aphi -
            ' pi/4)/(pi/4) of the non-blue remainder and green the rest. Here rescaling happens
            ' before the contrast term.
            atheta = Math.Atan2(1, Math.Sqrt(1 + XX1 * XX1))
            Dim ahypotenuse1 As Single = Math.Tan(Math.PI / 4 - atheta / 2)
            ablue = 1 - ColorFactor / ahypotenuse1
            ared = 1 - ablue
            ared = (aphi - Math.PI / 4) / (Math.PI) * 4 * ared
            agreen = 1 - ared - ablue

            Dim afunctredpente As Single = 0
            afunctredpente = Math.Max(ablue, agreen)
            afunctredpente = Math.Max(afunctredpente, ared)
            ablue /= afunctredpente
            ared /= afunctredpente
            agreen /= afunctredpente


            Dim adeltaRed As Single = aphi / (Math.PI) * 4
            ' In this half the contrast term is negative. It falls from 0 at pi/4 to -1 at 3pi/8
            ' and returns to 0 at pi/2, darkening by up to 0.5, and azimuths outside (pi/4, pi/2]
            ' are rejected.
            If aphi > Math.PI / 4 And aphi < Math.PI / 4 + Math.PI / 8 Then

                adeltaRed = (aphi - Math.PI / 4) / (Math.PI) * 8
                adeltaRed = -adeltaRed
                ablue = Math.Max(Math.Min(ablue + lacontraste * adeltaRed, 1), 0)
                ared = Math.Max(Math.Min(ared + lacontraste * adeltaRed, 1), 0)
                agreen = Math.Max(Math.Min(agreen + lacontraste * adeltaRed, 1), 0)

            ElseIf aphi >= Math.PI / 4 + Math.PI / 8 And aphi <= Math.PI / 2 Then

                adeltaRed = (aphi - (Math.PI / 4 + Math.PI / 8)) / (Math.PI) * 8
                adeltaRed = adeltaRed - 1
                ablue = Math.Max(Math.Min(ablue + lacontraste * adeltaRed, 1), 0)
                ared = Math.Max(Math.Min(ared + lacontraste * adeltaRed, 1), 0)
                agreen = Math.Max(Math.Min(agreen + lacontraste * adeltaRed, 1), 0)

            Else
                triangle_m3_noir.leflag = False
                Exit Function
            End If

        End If
        If ablue < 0 Or agreen < 0 Or ared < 0 Then
            triangle_m3_noir.leflag = False
            Exit Function
        End If
        'definition du point
        Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
        Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
        Dim OffSetPosition As Single = 50

        ' The scale is 1.75 × largeur with a 50-pixel margin, and the rectangle size is fixed here
        ' at 3 by 3.
        triangle_m3_noir.lasize = largeur * 1.75
        triangle_m3_noir.lerect.X = XPosition * triangle_m3_noir.lasize + OffSetPosition
        triangle_m3_noir.lerect.Y = hauteur - YPosition * triangle_m3_noir.lasize - OffSetPosition
        triangle_m3_noir.lerect.Width = 3
        triangle_m3_noir.lerect.Height = 3

        ' Channel order: ablue feeds the red component, ared the green and agreen the blue, each
        ' weight mapped from 0..1 to 0..255.
        triangle_m3_noir.lacouleur = Color.FromArgb(255, ablue * 255, ared * 255, agreen * 255)

    End Function

    ''' <summary>
    ''' Accepts only XX3 &gt; XX1 &gt; XX2 and applies the first-branch weighting of
    ''' triangle_m3_noir without a contrast band. It draws larger 7-by-7 points at scale 2 × largeur
    ''' with a 50-pixel margin.
    ''' </summary>
    Private Function triangle_m3_old(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint

        triangle_m3_old.leflag = True
        If XX3 <= XX1 Or XX1 <= XX2 Then
            triangle_m3_old.leflag = False
            Exit Function
        End If

        Dim aphi1, aphi2, ayrvb, ayrvb12, athetadeg, aphideg As Single


        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

        If atan2 = 0 Then
            atheta = Math.PI / 2
            ColorFactor = 0
            aphi = 0
        Else

            atheta = Math.Atan2(XX3, atan2)
            ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
            aphi = Math.Acos(XX1 / atan2)
        End If

        atheta = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
        Dim ahypotenuse1 As Single = Math.Tan(Math.PI / 4 - atheta / 2)
        Dim ablue As Single = 1 - ColorFactor / ahypotenuse1
        Dim ared As Single = 1 - ablue


        ' The green share aphi/(pi/4) exceeds one when the azimuth passes pi/4, which a negative
        ' XX2 allows. Red then becomes negative.
        Dim agreen As Single = aphi / (Math.PI) * 4 * ared

        ared = 1 - agreen - ablue


        Dim afunctredpente As Single = 0
        afunctredpente = Math.Max(ablue, agreen)
        afunctredpente = Math.Max(afunctredpente, ared)

        If afunctredpente > 0 Then

            ablue /= afunctredpente
            ared /= afunctredpente
            agreen /= afunctredpente

        Else
            ablue = 0
            ared = 0
            agreen = 0
        End If

        ' Clamping after rescaling shows a negative weight as zero instead of rejecting the point.
        If ablue < 0 Then
            ablue = 0
        End If
        If agreen < 0 Then
            agreen = 0
        End If
        If ared < 0 Then
            ared = 0
        End If

        If ablue < 0 Or agreen < 0 Or ared < 0 Then
            triangle_m3_old.leflag = False
        Else
            'definition du point
            Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
            Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
            Dim OffSetPosition As Single = 50

            triangle_m3_old.lasize = largeur * 2
            triangle_m3_old.lerect.X = XPosition * triangle_m3_old.lasize + OffSetPosition
            triangle_m3_old.lerect.Y = hauteur - YPosition * triangle_m3_old.lasize - OffSetPosition
            triangle_m3_old.lerect.Width = 7
            triangle_m3_old.lerect.Height = 7
            triangle_m3_old.lacouleur = Color.FromArgb(255, ablue * 255, ared * 255, agreen * 255)

        End If

    End Function

    ''' <summary>
    ''' Uses the same gate as triangle_m3_noir, but green takes aphi/(pi/2) of the non-blue
    ''' remainder, so the ramp spans 0 to pi/2 with no contrast band. The two branches differ only
    ''' in which component sets ahypotenuse1.
    ''' </summary>
    Private Function triangle_m3_double(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint

        triangle_m3_double.leflag = True
        If XX3 <= XX1 Or XX3 <= XX2 Then
            triangle_m3_double.leflag = False
            Exit Function
        End If

        Dim aphi1, aphi2, ayrvb, ayrvb12, athetadeg, aphideg As Single


        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

        If atan2 = 0 Then
            atheta = Math.PI / 2
            ColorFactor = 0
            aphi = 0
        Else

            atheta = Math.Atan2(XX3, atan2)
            ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
            aphi = Math.Acos(XX1 / atan2)
        End If

        If aphi > Math.PI / 4 Then
            aphi = aphi
        End If

        Dim ablue As Single
        Dim ared As Single
        Dim agreen As Single

        If XX1 >= XX2 Then

            atheta = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
            Dim ahypotenuse1 As Single = Math.Tan(Math.PI / 4 - atheta / 2)
            ablue = 1 - ColorFactor / ahypotenuse1
            ared = 1 - ablue
            ' Example: blue 0.5 at aphi = pi/4 gives green 0.25 and red 0.25. At pi/2, green takes
            ' the whole 0.5 and red drops to 0.
            agreen = aphi / (Math.PI) * 2 * ared
            ared = 1 - agreen - ablue

        Else
            atheta = Math.Atan2(1, Math.Sqrt(1 + XX1 * XX1))
            Dim ahypotenuse1 As Single = Math.Tan(Math.PI / 4 - atheta / 2)
            ablue = 1 - ColorFactor / ahypotenuse1
            ared = 1 - ablue
            agreen = aphi / (Math.PI) * 2 * ared
            ared = 1 - agreen - ablue

        End If

        Dim afunctredpente As Single = 0
        afunctredpente = Math.Max(ablue, agreen)
        afunctredpente = Math.Max(afunctredpente, ared)
        If afunctredpente > 0 Then
            ablue /= afunctredpente
            ared /= afunctredpente
            agreen /= afunctredpente
        Else
            ablue = 0
            ared = 0
            agreen = 0
        End If


        ' A weight still negative here, such as blue when the radius exceeds ahypotenuse1, causes
        ' rejection rather than clamping.
        If ablue < 0 Or agreen < 0 Or ared < 0 Then
            triangle_m3_double.leflag = False
            Exit Function
        End If
        'definition du point
        Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
        Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
        Dim OffSetPosition As Single = 50

        triangle_m3_double.lasize = largeur * 1.75
        triangle_m3_double.lerect.X = XPosition * triangle_m3_double.lasize + OffSetPosition
        triangle_m3_double.lerect.Y = hauteur - YPosition * triangle_m3_double.lasize - OffSetPosition
        triangle_m3_double.lerect.Width = 3
        triangle_m3_double.lerect.Height = 3

        triangle_m3_double.lacouleur = Color.FromArgb(255, ablue * 255, ared * 255, agreen * 255)

    End Function
    ''' <summary>
    ''' Uses the same gate as triangle_m3_noir, plus rejection of azimuths above pi/2. The colour
    ''' comes straight from colorbar_triangle_IPF2 over 0..pi/2 with no radius shading, so it
    ''' depends on the azimuth alone.
    ''' </summary>
    Private Function triangle_m3_bis(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint

        triangle_m3_bis.leflag = True
        If XX3 <= XX1 Or XX3 <= XX2 Then
            triangle_m3_bis.leflag = False
            Exit Function
        End If

        Dim aphi1, aphi2, aphi12, ayrvb, ayrvb12, athetadeg, aphideg As Single


        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

        If atan2 = 0 Then
            atheta = Math.PI / 2
            ColorFactor = 0
            aphi = 0
        Else

            atheta = Math.Atan2(XX3, atan2)
            ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
            aphi = Math.Acos(XX1 / atan2)
        End If

        If aphi > Math.PI / 4 Then
            aphi = aphi
        End If


        If aphi > Math.PI / 2 Then
            triangle_m3_bis.leflag = False
            Exit Function
        End If


        ayrvb = colorbar_triangle_IPF2(0, Math.PI / 2, aphi).R
        ayrvb12 = colorbar_triangle_IPF2(0, Math.PI / 2, aphi).G
        aphi12 = colorbar_triangle_IPF2(0, Math.PI / 2, aphi).B

        ' Clamps each channel into 0..255 so Color.FromArgb accepts it.
        If ayrvb < 0 Then ayrvb = 0
        If aphi12 < 0 Then aphi12 = 0
        If ayrvb12 < 0 Then ayrvb12 = 0
        If ayrvb > 255 Then ayrvb = 255
        If aphi12 > 255 Then aphi12 = 255
        If ayrvb12 > 255 Then ayrvb12 = 255

        If ayrvb < 0 Or aphi12 < 0 Or ayrvb12 < 0 Then
            triangle_m3_bis.leflag = False
            Exit Function
        End If
        'definition du point
        Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
        Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
        Dim OffSetPosition As Single = 50

        ' Placement matches triangle_m3_double: 1.75 × largeur, a 50-pixel margin and a 3-by-3
        ' rectangle.
        triangle_m3_bis.lasize = largeur * 1.75
        triangle_m3_bis.lerect.X = XPosition * triangle_m3_bis.lasize + OffSetPosition
        triangle_m3_bis.lerect.Y = hauteur - YPosition * triangle_m3_bis.lasize - OffSetPosition
        triangle_m3_bis.lerect.Width = 3
        triangle_m3_bis.lerect.Height = 3
        triangle_m3_bis.lacouleur = Color.FromArgb(255, ayrvb, ayrvb12, aphi12)
    End Function

    ''' <summary>
    ''' Maps lavaleur linearly from aminvalue..amaxvalue onto a three-segment ramp, red to green to
    ''' blue to red, each segment a third wide. Example: a value halfway normalises to 0.5, which
    ''' lies in the green-to-blue third with fract 0.5 and returns (0, 127, 127).
    ''' </summary>
    Function colorbar_triangle_IPF(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As System.Drawing.Color

        Dim anormvaleur As Single
        anormvaleur = (lavaleur - aminvalue) / (amaxvalue - aminvalue)

        ' Magnitudes above 1 become 1, so values far below aminvalue also land at the end of the
        ' ramp. Fractions between -1 and 0 match no segment and leave R, G and B at 0 (black), and
        ' tiny magnitudes snap to 0.
        If Math.Abs(anormvaleur) > 1 Then anormvaleur = 1
        If Math.Abs(anormvaleur) < 0.0000001 Then anormvaleur = 0

        Dim R As Integer
        Dim G As Integer
        Dim B As Integer
        Dim fract As Single

        ' pas is one third in Single precision. Because start and ende advance by it, the last
        ' segment ends just above 1 and a normalised 1 falls inside it.
        Dim pas As Single = 0.33333334
        Dim start As Single
        Dim ende As Single

        Dim Rd As Integer = 255
        Dim Gd As Integer = 0
        Dim Bd As Integer = 0

        Dim Rf As Integer = 0
        Dim Gf As Integer = 255
        Dim Bf As Integer = 0

        start = 0
        ende = start + pas

        ' The first segment includes both ends, while later ones exclude their start, so a
        ' boundary such as 1/3 belongs to the earlier segment. The formula gives the start colour
        ' at fract 0 and the end colour at fract 1, and Int truncates.
        If anormvaleur >= start And anormvaleur <= ende Then
            fract = (anormvaleur - start) / (ende - start)
            R = Int(Rf + (Rd - Rf) * (1 - fract))
            G = Int(Gf + (Gd - Gf) * (1 - fract))
            B = Int(Bf + (Bd - Bf) * (1 - fract))
        End If

        ' Each segment's end colour becomes the next segment's start colour, keeping the ramp
        ' continuous.
        Rd = Rf
        Gd = Gf
        Bd = Bf

        Rf = 0
        Gf = 0
        Bf = 255
        start = start + pas
        ende = ende + pas
        If anormvaleur > start And anormvaleur <= ende Then
            fract = (anormvaleur - start) / (ende - start)
            R = Int(Rf + (Rd - Rf) * (1 - fract))
            G = Int(Gf + (Gd - Gf) * (1 - fract))
            B = Int(Bf + (Bd - Bf) * (1 - fract))
        End If

        Rd = Rf
        Gd = Gf
        Bd = Bf

        Rf = 255
        Gf = 0
        Bf = 0
        start = start + pas
        ende = ende + pas
        If anormvaleur > start And anormvaleur <= ende Then
            fract = (anormvaleur - start) / (ende - start)
            R = Int(Rf + (Rd - Rf) * (1 - fract))
            G = Int(Gf + (Gd - Gf) * (1 - fract))
            B = Int(Bf + (Bd - Bf) * (1 - fract))
        End If


        colorbar_triangle_IPF = Color.FromArgb(255, R, G, B)

    End Function

    ''' <summary>
    ''' Builds a sector mirrored about the XX1 axis. Non-negative XX2 needs XX3 &gt; XX1 &gt; XX2,
    ''' and negative XX2 needs XX3 &gt; XX1 and |XX2| &lt; XX1, so the azimuth, negated for the
    ''' lower half, stays between -pi/4 and pi/4.
    ''' </summary>
    Private Function triangle_m3_double_2(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint

        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        Dim ablue As Single
        Dim agreen As Single
        Dim ared As Single

        If XX2 >= 0 Then

            triangle_m3_double_2.leflag = True
            If XX3 <= XX1 Or XX1 <= XX2 Then
                triangle_m3_double_2.leflag = False
                Exit Function
            End If

            atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

            If atan2 = 0 Then
                atheta = Math.PI / 2
                ColorFactor = 0
                aphi = 0
            Else

                atheta = Math.Atan2(XX3, atan2)
                ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
                aphi = Math.Acos(XX1 / atan2)
            End If

        Else

            triangle_m3_double_2.leflag = True
            If XX3 <= XX1 Or Math.Abs(XX2) >= XX1 Then
                triangle_m3_double_2.leflag = False
                Exit Function
            End If

            atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

            If atan2 = 0 Then
                atheta = Math.PI / 2
                ColorFactor = 0
                aphi = 0
            Else

                atheta = Math.Atan2(XX3, atan2)
                ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
                aphi = Math.Acos(XX1 / atan2)
            End If
            ' Negating the azimuth puts negative-XX2 directions below the horizontal axis of the
            ' plot.
            aphi = -aphi

        End If


        ' ahypotenuse1 uses XX2 squared, so a direction and its mirror share the same blue
        ' fall-off.
        atheta = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
        Dim ahypotenuse1 As Single = Math.Tan(Math.PI / 4 - atheta / 2)
        ablue = 1 - ColorFactor / ahypotenuse1
        ared = 1 - ablue
        ' Green takes (aphi + pi/4)/(pi/2) of the non-blue remainder, growing from none at -pi/4
        ' to half at 0 and all at pi/4. Example: blue 0.4 at aphi 0 gives green 0.3 and red 0.3.
        agreen = (aphi + Math.PI / 4) / (Math.PI) * 2 * ared
        ared = 1 - agreen - ablue

        Dim afunctredpente As Single = 0
        afunctredpente = Math.Max(ablue, agreen)
        afunctredpente = Math.Max(afunctredpente, ared)
        If afunctredpente > 0 Then
            ablue /= afunctredpente
            ared /= afunctredpente
            agreen /= afunctredpente
        Else
            ablue = 0
            ared = 0
            agreen = 0
        End If

        ' Negative weights, such as blue when the radius passes ahypotenuse1, are clamped to zero
        ' rather than rejected.
        If ablue < 0 Then
            ablue = 0
        End If
        If ared < 0 Then
            ared = 0
        End If

        If agreen < 0 Then
            agreen = 0
        End If


        If ablue < 0 Or agreen < 0 Or ared < 0 Then
            triangle_m3_double_2.leflag = False
            Exit Function
        End If
        'definition du point
        Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
        Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
        Dim OffSetPosition As Single = 10

        ' The scale is 1 × largeur with a 10-pixel margin. Subtracting hauteur/2 puts the
        ' zero-azimuth line at hauteur/2 - 10, leaving room below it for negative azimuths.
        triangle_m3_double_2.lasize = largeur * 1
        triangle_m3_double_2.lerect.X = XPosition * triangle_m3_double_2.lasize + OffSetPosition
        triangle_m3_double_2.lerect.Y = hauteur - YPosition * triangle_m3_double_2.lasize - OffSetPosition - hauteur / 2
        triangle_m3_double_2.lerect.Width = 3
        triangle_m3_double_2.lerect.Height = 3
        triangle_m3_double_2.lacouleur = Color.FromArgb(255, ablue * 255, ared * 255, agreen * 255)

    End Function

    ''' <summary>
    ''' Accepts every direction. The azimuth is extended to 0..2pi, the colour comes from
    ''' colorbar_triangle_IPF2 with the range 0..pi, and the shading uses the same black or white
    ''' blending by radius as triangle_C6.
    ''' </summary>
    Private Function triangle_2(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint


        Dim aphi As Single
        Dim atheta As Single
        Dim lengthrad As Single
        Dim afunct As Single
        Dim agranglec2sm As Single
        Dim ColorFactor As Single
        Dim atan2, acos2 As Single

        triangle_2.leflag = True

        atan2 = Math.Sqrt(XX1 * XX1 + XX2 * XX2)

        If atan2 = 0 Then
            atheta = Math.PI / 2
            ColorFactor = 0
            aphi = 0
        Else

            atheta = Math.Atan(XX3 / atan2)
            ColorFactor = Math.Tan(Math.PI / 4 - atheta / 2)
            aphi = Math.Acos(XX1 / atan2)
        End If

        ' Reflection keeps the sign of XX2: XX1 = 0, XX2 = -1 gives acos 0 = pi/2, which becomes
        ' 3pi/2.
        If XX2 < 0 Then aphi = 2 * Math.PI - aphi

        Dim aphi12, ayrvb, ayrvb12, athetadeg, aphideg As Single


        ayrvb = colorbar_triangle_IPF2(0, Math.PI, aphi).R
        ayrvb12 = colorbar_triangle_IPF2(0, Math.PI, aphi).G
        aphi12 = colorbar_triangle_IPF2(0, Math.PI, aphi).B

        If CB_BLACK_COLOR.Checked Then
            ayrvb = ColorFactor * ayrvb
            ayrvb12 = ColorFactor * ayrvb12
            aphi12 = ColorFactor * aphi12
        Else
            Dim X1 As Integer = Math.Round(ayrvb)
            Dim X2 As Integer = Math.Round(ayrvb12)
            Dim X3 As Integer = Math.Round(aphi12)
            Dim Y1 As Integer = 255
            Dim Y2 As Integer = 255
            Dim Y3 As Integer = 255

            ayrvb = Int(Y1 + (X1 - Y1) * ColorFactor)
            ayrvb12 = Int(Y2 + (X2 - Y2) * ColorFactor)
            aphi12 = Int(Y3 + (X3 - Y3) * ColorFactor)
        End If


        If ayrvb < 0 Then ayrvb = 0
        If aphi12 < 0 Then aphi12 = 0
        If ayrvb12 < 0 Then ayrvb12 = 0
        If ayrvb > 255 Then ayrvb = 255
        If aphi12 > 255 Then aphi12 = 255
        If ayrvb12 > 255 Then ayrvb12 = 255


        'definition du point
        Dim XPosition As Single = (ColorFactor * Math.Cos(aphi))
        Dim YPosition As Single = (ColorFactor * Math.Sin(aphi))
        Dim OffSetPosition As Single = 10

        ' The plot centre sits at (lasize + 10, hauteur - 10) with lasize = 0.47 × largeur.
        ' Azimuths 0..pi fill a half-disc on both sides of it, and azimuths beyond pi fall below
        ' hauteur - 10.
        triangle_2.lasize = largeur * 0.47
        triangle_2.lerect.X = XPosition * triangle_2.lasize + OffSetPosition + triangle_2.lasize
        triangle_2.lerect.Y = hauteur - YPosition * triangle_2.lasize - OffSetPosition
        triangle_2.lacouleur = Color.FromArgb(255, ayrvb, ayrvb12, aphi12)

        If ayrvb < 0 Or aphi12 < 0 Or ayrvb12 < 0 Then triangle_2.leflag = False

    End Function


End Class

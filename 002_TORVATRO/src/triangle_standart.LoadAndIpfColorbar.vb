' Draws a color-coded triangle image into the PB_Triangle picture box, saves it as a PNG, and
' supplies a six-band rainbow color scale. A button click passes its own caption as a symmetry
' label to showtrianglestandard_3. That method sweeps a grid of direction vectors, normalizes each
' one and hands it to the triangle_* function that matches the label. Each returned lepoint whose
' leflag is set is painted as a small square on an off-screen bitmap, which is then written under
' mypath and shown in the box. colorbar_triangle_IPF2 is not on that path; it maps a scalar within
' a given range to a color.
Partial Public Class triangle_standart
    Inherits System.Windows.Forms.Form

    Private Sub triangle_standart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ComboBox2_MeasureItem(sender As Object, e As MeasureItemEventArgs)

    End Sub
    ''' <summary>
    ''' lasim selects both the sampling ranges and the triangle function, so it must exactly match
    ''' one of the twelve Case strings used below.
    ''' </summary>
    Public Sub showtrianglestandard_3(lasim As String)

        Dim nsommmet_min As lepoint

        PB_Triangle.Refresh()

        Dim lebitmap As System.Drawing.Image
        Dim g As System.Drawing.Graphics
        ' Drawing goes to an off-screen 32-bit ARGB bitmap the size of the picture box, so pixels
        ' that no point reaches stay transparent.
        lebitmap = New System.Drawing.Bitmap(PB_Triangle.Width, PB_Triangle.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(lebitmap)

        Dim tabx, taby, tabz As Single
        Dim ahmin, bhmin, chmin As Single
        Dim ahmax, bhmax, chmax As Single
        Dim ahgain, bhgain, chgain As Single
        ' 1_m samples x and y over -1..1, the -1_2_2sm and 3_-6 group samples only x over -1..1,
        ' and the rest sample all three axes over 0..1. With step 0.005 the 1_m sweep is about 401
        ' × 401 × 201, roughly 32 million vectors, while the 0.01 group is about 101³, roughly one
        ' million.
        Select Case lasim
            Case "1_m"
                ahmin = -1
                ahmax = 1
                ahgain = 0.005
                bhmin = -1
                bhmax = 1
                bhgain = 0.005
                chmin = 0
                chmax = 1
                chgain = 0.005
            Case "-1_2_2sm", "3_-6"
                ahmin = -1
                ahmax = 1
                ahgain = 0.005
                bhmin = 0
                bhmax = 1
                bhgain = 0.005
                chmin = 0
                chmax = 1
                chgain = 0.005
            Case "222_mm2_mmm", "4_-4_4sm", "422_4mm_-42m_4smmm", "-3_6_6sm", "32_3m_-6m2", "-3m_622_6mm_6smmm", "23", "m3", "432_-43m_m3m"
                ahmin = 0
                ahmax = 1
                ahgain = 0.01
                bhmin = 0
                bhmax = 1
                bhgain = 0.01
                chmin = 0
                chmax = 1
                chgain = 0.01
        End Select

        ' z is the outer loop so the progress bar advances once per z slice.
        For zh As Single = chmin To chmax Step chgain
            ' Value is the z fraction as a percentage; for example zh = 0.25 over 0..1 gives 25,
            ' and the Single is converted to the Integer property.
            ProgressBar1.Value = ((zh - chmin) / (chmax - chmin) * 100)
            For xh As Single = ahmin To ahmax Step ahgain

                For yh As Single = bhmin To bhmax Step bhgain

                    tabx = xh
                    taby = yh
                    tabz = zh
                    ' Grid points are scaled onto the unit sphere. For example (1, 1, 0) has norm
                    ' about 1.414 and becomes about (0.707, 0.707, 0), so many grid points on one
                    ' ray map to the same direction.
                    Dim inormeh As Single = Math.Sqrt((tabx * tabx) + (taby * taby) + (tabz * tabz))
                    ' The zero vector skips the division and reaches the triangle function
                    ' unnormalized.
                    If (inormeh > 0) Then
                        tabx = tabx / inormeh
                        taby = taby / inormeh
                        tabz = tabz / inormeh
                    End If
                    ' An exception from a triangle function or from drawing skips only that grid
                    ' point, and the sweep carries on.
                    Try
                        Select Case lasim
                            Case "1_m"
                                nsommmet_min = triangle_1_m(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "-1_2_2sm"
                                nsommmet_min = triangle_1_2_2Sm(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "222_mm2_mmm"
                                nsommmet_min = triangle_222_mm2_mmm(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "4_-4_4sm"
                                nsommmet_min = triangle_4_4_4sm(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "422_4mm_-42m_4smmm"
                                nsommmet_min = triangle_422_4mm_42m_4smmm(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "3_-6"
                                nsommmet_min = triangle_3_6(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "-3_6_6sm"
                                nsommmet_min = triangle_3_6_6sm(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "32_3m_-6m2"
                                nsommmet_min = Triangle_32_3m_6m2(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "-3m_622_6mm_6smmm"
                                nsommmet_min = Triangle_3m_622_6mm_6smmm(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "23"
                                nsommmet_min = triangle_23(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "m3"
                                nsommmet_min = triangle_m3(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                            Case "432_-43m_m3m"
                                nsommmet_min = triangle_432_43m_m3m(tabx, taby, tabz, PB_Triangle.Width, PB_Triangle.Height)
                        End Select

                        ' Only points flagged by the triangle function are drawn, and their
                        ' position and color come from that call.
                        If (nsommmet_min.leflag = True) Then
                            ' The square is forced to 3 by 3 pixels, whatever size the triangle
                            ' function set.
                            nsommmet_min.lerect.Width = 3
                            nsommmet_min.lerect.Height = 3
                            Dim myBrush2 As New System.Drawing.SolidBrush(nsommmet_min.lacouleur)

                            g.FillRectangle(myBrush2, nsommmet_min.lerect)
                            myBrush2.Dispose()

                        End If

                    Catch ex As Exception

                    End Try
                Next

            Next
        Next

        ' The Graphics object is released before saving, but the bitmap is kept because it becomes
        ' the picture box image.
        g.Flush()
        g.Dispose()
        ' The file name embeds the label, so each symmetry writes its own PNG in mypath and a
        ' repeat click overwrites it.
        lebitmap.Save(mypath & "\IPF_COLORCODE_" & lasim & ".png", Imaging.ImageFormat.Png)

        PB_Triangle.Image = lebitmap

    End Sub
    ''' <summary>
    ''' Maps lavaleur from [aminvalue, amaxvalue] onto six equal bands of 1/6. Each band blends
    ''' linearly between two full-strength colors: red to yellow, yellow to green, green to cyan,
    ''' cyan to blue, blue to magenta and magenta to red.
    ''' </summary>
    Public Function colorbar_triangle_IPF2(aminvalue As Single, amaxvalue As Single, lavaleur As Single) As System.Drawing.Color

        Dim alpha As Single
        Dim lavaleur_recal As Single = 0.0
        ' For example, a range of 0..10 with a value of 2.5 gives 0.25.
        lavaleur_recal = (lavaleur - aminvalue) / (amaxvalue - aminvalue)
        ' Any result with a magnitude above 1 is set to 1, so values above the range, and values
        ' far enough below it, both take the top color.
        If (Math.Abs(lavaleur_recal) > 1) Then
            lavaleur_recal = 1
        End If
        ' Magnitudes below 1e-7 snap to exactly 0 so they land in the first band.
        If (Math.Abs(lavaleur_recal) < 0.0000001) Then
            lavaleur_recal = 0
        End If

        Dim rvalue As Integer
        Dim gvalue As Integer
        Dim bvalue As Integer

        ' Each band spans pas; avalue and bvalueh are its lower and upper bounds, and both shift
        ' by pas before each later band.
        Dim pas As Single = 1.0 / 6.0
        Dim avalue As Single
        Dim bvalueh As Single

        Dim rfin, gfin, bfin As Integer

        ' debut is a band's start color and fin its end color, and after each band the end color
        ' becomes the next start.
        Dim rdebut As Integer = 255
        Dim gdebut As Integer = 0
        Dim bdebut As Integer = 0

        rfin = 255
        gfin = 255
        bfin = 0

        avalue = 0
        bvalueh = avalue + pas
        ' The first band includes both bounds so 0 maps to pure red, while later bands exclude
        ' their lower bound because the previous band already covers it.
        If (lavaleur_recal >= avalue And lavaleur_recal <= bvalueh) Then
            alpha = (lavaleur_recal - avalue) / (bvalueh - avalue)
            ' alpha 0 yields the start color and alpha 1 the end color, and Int truncates the
            ' fractional part.
            rvalue = Int(rfin + (rdebut - rfin) * (1.0F - alpha))
            gvalue = Int(gfin + (gdebut - gfin) * (1.0F - alpha))
            bvalue = Int(bfin + (bdebut - bfin) * (1.0F - alpha))
        End If

        rdebut = rfin
        gdebut = gfin
        bdebut = bfin

        rfin = 0
        gfin = 255
        bfin = 0

        avalue += pas
        bvalueh += pas
        ' For example, 0.25 falls in this yellow-to-green band with alpha = (0.25 - 1/6) / (1/6) =
        ' 0.5. Red is then 0 + 255 × 0.5 = 127.5, truncated to 127, giving (127, 255, 0).
        If (lavaleur_recal > avalue And lavaleur_recal <= bvalueh) Then
            alpha = (lavaleur_recal - avalue) / (bvalueh - avalue)
            rvalue = Int(rfin + (rdebut - rfin) * (1.0F - alpha))
            gvalue = Int(gfin + (gdebut - gfin) * (1.0F - alpha))
            bvalue = Int(bfin + (bdebut - bfin) * (1.0F - alpha))
        End If

        rdebut = rfin
        gdebut = gfin
        bdebut = bfin

        rfin = 0
        gfin = 255
        bfin = 255

        avalue += pas
        bvalueh += pas
        If (lavaleur_recal > avalue And lavaleur_recal <= bvalueh) Then
            alpha = (lavaleur_recal - avalue) / (bvalueh - avalue)
            rvalue = Int(rfin + (rdebut - rfin) * (1.0F - alpha))
            gvalue = Int(gfin + (gdebut - gfin) * (1.0F - alpha))
            bvalue = Int(bfin + (bdebut - bfin) * (1.0F - alpha))
        End If

        rdebut = rfin
        gdebut = gfin
        bdebut = bfin

        rfin = 0
        gfin = 0
        bfin = 255

        avalue += pas
        bvalueh += pas
        If (lavaleur_recal > avalue And lavaleur_recal <= bvalueh) Then
            alpha = (lavaleur_recal - avalue) / (bvalueh - avalue)
            rvalue = Int(rfin + (rdebut - rfin) * (1.0F - alpha))
            gvalue = Int(gfin + (gdebut - gfin) * (1.0F - alpha))
            bvalue = Int(bfin + (bdebut - bfin) * (1.0F - alpha))
        End If

        rdebut = rfin
        gdebut = gfin
        bdebut = bfin

        rfin = 255
        gfin = 0
        bfin = 255

        avalue += pas
        bvalueh += pas
        If (lavaleur_recal > avalue And lavaleur_recal <= bvalueh) Then
            alpha = (lavaleur_recal - avalue) / (bvalueh - avalue)
            rvalue = Int(rfin + (rdebut - rfin) * (1.0F - alpha))
            gvalue = Int(gfin + (gdebut - gfin) * (1.0F - alpha))
            bvalue = Int(bfin + (bdebut - bfin) * (1.0F - alpha))
        End If

        rdebut = rfin
        gdebut = gfin
        bdebut = bfin

        rfin = 255
        gfin = 0
        bfin = 0

        avalue += pas
        bvalueh += pas
        If (lavaleur_recal > avalue And lavaleur_recal <= bvalueh) Then
            alpha = (lavaleur_recal - avalue) / (bvalueh - avalue)
            rvalue = Int(rfin + (rdebut - rfin) * (1.0F - alpha))
            gvalue = Int(gfin + (gdebut - gfin) * (1.0F - alpha))
            bvalue = Int(bfin + (bdebut - bfin) * (1.0F - alpha))
        End If

        ' The channels start at 0, so a value that matches no band, such as a remaining negative
        ' one, returns opaque black.
        Return Color.FromArgb(255, rvalue, gvalue, bvalue)
    End Function

    ''' <summary>
    ''' One handler serves Button16 through Button27 and passes the button's Text late-bound as the
    ''' label, so each caption must match a Case string exactly.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click, Button25.Click, Button26.Click, Button27.Click
        showtrianglestandard_3(sender.text)
    End Sub
End Class

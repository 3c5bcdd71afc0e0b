' Maps 3D direction vectors into one sector of a stereographic projection, turns each into a color
' made from three fractions, and draws it as a small rectangle. It also samples pairs of
' orientations to build a histogram of an angle under space-group symmetry. triangle_23,
' triangle_m3 and triangle_432_43m_m3m each take one direction and return a lepoint holding an
' accept flag, a screen rectangle and a color, and leave the drawing to the caller.
' showtrianglestandard does similar math inline for a named symmetry and paints straight onto
' PB_Triangle. The projection uses ka = tan(pi/4 - elevation/2) as the radius and theta =
' acos(X1/rho) as the azimuth, with Y flipped so the origin sits near the bottom-left of the
' drawing area. Button1_Click writes its histogram to a text file under mypath.
Imports System.IO
Partial Public Class triangle_standart
    Inherits System.Windows.Forms.Form

#Region "test module one by one"


    ''' <summary>
    ''' Returns leflag False unless XX1 &gt; XX2, then branches on whether XX3 exceeds XX1. Each
    ''' branch builds three fractions xxa, xb and yb that sum to 1, shifts them by a ramp that
    ''' depends on angle, and rejects the point if that angle is outside the branch's range. Only
    ''' points that survive get a position and a color.
    ''' </summary>
    Private Function triangle_23(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint
        Dim local_point As New lepoint
        local_point.leflag = True
        If XX1 <= XX2 Then
            local_point.leflag = False
            'espace inutile
        Else
            Dim xxa, yxa, xb, yb, zb, rho, ka, da, theta As Single

            ' rho is the length in the XX1-XX2 plane, da the elevation and ka the stereographic
            ' radius, so the pole (0,0,1) lands at ka = 0 and an in-plane vector at ka = 1.
            ' Example: (1,1,1) gives rho ≈ 1.414, da ≈ 0.6155, ka ≈ 0.518 and theta = pi/4.
            rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
            ' A vector along XX3 alone would make XX1/rho divide by zero, so the pole is set
            ' directly, with ka and theta both 0.
            If rho = 0 Then
                da = Math.PI / 2
                ka = 0
                theta = 0
            Else
                da = Math.Atan2(XX3, rho)
                ka = Math.Tan(0.25 * Math.PI - da / 2)
                theta = Math.Acos(XX1 / rho)
            End If
            If theta > 45 * Math.PI / 180 Then
                theta = theta
            End If
            ' decxy scales the angle ramp applied to all three fractions; the ramp peaks at diff =
            ' 1, so each fraction moves by at most 0.5 before being clamped to [0, 1].
            Dim decxy As Single = 0.5
            Dim xa, ya, za As Single
            If XX3 > XX1 Then
                ' yxa is the stereographic radius of the direction (1, XX2, 1), so xxa = 1 -
                ' ka/yxa falls from 1 at the pole to 0 when ka reaches that reference radius.
                da = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
                yxa = Math.Tan(0.25 * Math.PI - da / 2)
                xxa = 1 - ka / yxa
                zb = 1 - xxa
                ' The remaining share zb = 1 - xxa is split by angle: yb grows linearly with theta
                ' and takes all of zb at theta = pi/4, while xb takes the rest.
                yb = theta / (Math.PI) * 4 * (zb)
                xb = 1 - yb - xxa
                Const ck As Double = Math.PI / 4 / 2
                Dim diff As Single = theta / (Math.PI) * 4
                ' The ramp rises from 0 at theta = 0 to 1 at pi/8, then falls back to 0 at pi/4. A
                ' theta of exactly 0 fails the strict test and, like any theta past pi/4, reaches
                ' the final Else with leflag False.
                If theta > 0 And theta < ck Then
                    diff = theta / (Math.PI) * 8
                    xxa = Math.Max(Math.Min(xxa + decxy * diff, 1.0), 0)
                    xb = Math.Max(Math.Min(xb + decxy * diff, 1.0), 0)
                    yb = Math.Max(Math.Min(yb + decxy * diff, 1.0), 0)
                ElseIf theta >= ck And theta <= Math.PI / 4 Then
                    diff = (theta - ck) / (Math.PI) * 8
                    diff = 1 - diff
                    xxa = Math.Max(Math.Min(xxa + decxy * diff, 1.0), 0)
                    xb = Math.Max(Math.Min(xb + decxy * diff, 1.0), 0)
                    yb = Math.Max(Math.Min(yb + decxy * diff, 1.0), 0)
                Else
                    local_point.leflag = False
                    GoTo fin
                End If

                ' Divides by the largest fraction so the strongest channel becomes 1; e.g. (0.43,
                ' 0.57, 0) becomes about (0.75, 1, 0). If all three are zero, they stay zero
                ' instead of being divided by zero.
                Dim tot As Single = 0
                tot = Math.Max(xxa, yb)
                tot = Math.Max(tot, xb)
                If tot > 0 Then
                    xxa = xxa / tot
                    xb = xb / tot
                    yb = yb / tot
                Else
                    xxa = 0
                    xb = 0
                    yb = 0
                End If


            Else
                ' Second case, XX2 < XX3 <= XX1. Here the split uses deso instead of theta. deso
                ' is the angle, seen from the point (1, 0), between the direction back to the
                ' origin and the direction to the projected point (bo, ao).
                If XX3 > XX2 Then
                    da = Math.Atan2(1, Math.Sqrt(1 + XX1 * XX1))
                    yxa = Math.Tan(Math.PI / 4 - da / 2)
                    Dim za_max As Single = 1.0

                    Dim ao, bo, rtest As Single
                    Dim deso As Double
                    ao = ka * Math.Sin(theta)
                    bo = ka * Math.Cos(theta)
                    deso = Math.Atan(ao / (1 - bo))
                    rtest = ao / Math.Sin(deso)


                    Dim kc, dc, CO2 As Single
                    Dim AOC As Double
                    kc = Math.Tan(Math.PI / 4 - Math.Atan2(1, Math.Sqrt(2)))

                    dc = Math.Sqrt(2) / 2
                    AOC = Math.Atan(dc / (1 - kc * Math.Cos(Math.PI / 4)))
                    CO2 = dc / Math.Sin(AOC)

                    ' maxteta2 and minteta2 are not local, so Label1 and Label2 show the largest
                    ' and smallest deso seen across every point tested so far, not only this one.
                    If deso > maxteta2 Then
                        maxteta2 = deso
                        Me.Label1.Text = maxteta2.ToString
                    End If
                    If (deso < minteta2) Then
                        minteta2 = deso
                        Me.Label2.Text = minteta2.ToString
                    End If
                    ' xxa is 0 when ka equals yxa and 1 when ka reaches 1. yb takes the share of
                    ' zb in proportion to deso over 0.691. A negative fraction rejects the point
                    ' before any ramp is applied.
                    xxa = (ka - yxa) / (za_max - yxa)
                    zb = 1 - xxa
                    yb = deso / (0.691) * zb
                    xb = 1 - yb - xxa
                    If xxa < 0 Or yb < 0 Or xb < 0 Then
                        local_point.leflag = False
                        GoTo fin
                    End If
                    ' In this branch the ramp is subtracted: it is 0 at deso = 0, full at otm/2
                    ' and 0 again at otm, and any deso outside (0, otm] is rejected. The results
                    ' are clamped to [0, 1] but, unlike the first branch, are not rescaled by
                    ' their maximum.
                    Dim otm As Single = (0.691)
                    Dim otm2 As Single = otm / 2
                    Dim ck2 As Single = otm / 4
                    Dim diff As Single = deso / otm2
                    If deso > 0 And deso < otm2 Then
                        diff = deso / otm2
                        xxa = Math.Max(Math.Min(xxa - decxy * diff, 1.0), 0)
                        xb = Math.Max(Math.Min(xb - decxy * diff, 1.0), 0)
                        yb = Math.Max(Math.Min(yb - decxy * diff, 1.0), 0)
                    ElseIf deso >= otm2 And deso <= otm Then
                        diff = (deso - otm2) / otm2
                        diff = 1 - diff
                        xxa = Math.Max(Math.Min(xxa - decxy * diff, 1.0), 0)
                        xb = Math.Max(Math.Min(xb - decxy * diff, 1.0), 0)
                        yb = Math.Max(Math.Min(yb - decxy * diff, 1.0), 0)
                    Else
                        local_point.leflag = False
                        GoTo fin
                    End If
                Else
                    ' With XX1 > XX2 >= XX3, the direction fits neither case and gets no point.
                    local_point.leflag = False
                    GoTo fin
                End If

            End If
            ' This final guard covers both branches. Only accepted points get a rectangle and a
            ' color, so callers must test leflag before using lerect or lacouleur.
            If xxa < 0 Or yb < 0 Or xb < 0 Then
                local_point.leflag = False
            Else
                xa = ka * Math.Cos(theta) 'pour avoir le coloied totalemento defin
                ya = ka * Math.Sin(theta)
                za = 10.0
                ' lasize maps projection radius 1 to 0.87 of largeur. With the 10-pixel za margin
                ' and Y measured up from hauteur, theta = 0 runs along the bottom and the pole
                ' sits 10 pixels in from the bottom-left corner.
                local_point.lasize = largeur * 0.87
                local_point.lerect.X = xa * local_point.lasize + za
                local_point.lerect.Y = hauteur - ya * local_point.lasize - za
                local_point.lerect.Width = 3.0
                local_point.lerect.Height = 3.0
                ' xxa becomes red, xb green and yb blue, each scaled by 255.
                local_point.lacouleur = Color.FromArgb(255, xxa * 255, xb * 255, yb * 255)
            End If
        End If

fin:
        Return local_point
    End Function


    ''' <summary>
    ''' Accepts only directions whose XX3 exceeds both XX1 and XX2, then picks a branch by comparing
    ''' XX1 with XX2, so the halves on either side of theta = pi/4 use separate formulas. The first
    ''' half matches triangle_23's first branch except that theta = 0 is accepted. The second half
    ''' darkens instead of brightening, and points are drawn at a larger scale and offset.
    ''' </summary>
    Private Function triangle_m3(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint
        Dim local_point As New lepoint
        local_point.leflag = True
        If XX3 <= XX1 Or XX3 <= XX2 Then
            local_point.leflag = False
            'espace inutile
        Else
            Dim xxa, yxa, xb, yb, zb, rho, ka, da, theta As Single

            rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
            If rho = 0 Then
                da = Math.PI / 2
                ka = 0
                theta = 0
            Else
                da = Math.Atan2(XX3, rho)
                ka = Math.Tan(0.25 * Math.PI - da / 2)
                theta = Math.Acos(XX1 / rho)
            End If
            If theta > 45 * Math.PI / 180 Then
                theta = theta
            End If
            Dim decxy As Single = 0.5
            Dim xa, ya, za As Single
            ' Example: (1, 0, 2) gives ka ≈ 0.236, theta = 0 and yxa ≈ 0.414, so xxa ≈ 0.43, yb =
            ' 0 and xb ≈ 0.57. The ramp is 0 at theta = 0, and scaling by 0.57 yields about (0.75,
            ' 1, 0), i.e. color (192, 255, 0).
            If XX1 >= XX2 Then
                da = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
                yxa = Math.Tan(0.25 * Math.PI - da / 2)
                xxa = 1 - ka / yxa
                zb = 1 - xxa
                yb = theta / (Math.PI) * 4 * (zb)
                xb = 1 - yb - xxa
                Const ck As Double = Math.PI / 4 / 2
                Dim diff As Single = theta / (Math.PI) * 4
                If theta >= 0 And theta < ck Then
                    diff = theta / (Math.PI) * 8
                    xxa = Math.Max(Math.Min(xxa + decxy * diff, 1.0), 0)
                    xb = Math.Max(Math.Min(xb + decxy * diff, 1.0), 0)
                    yb = Math.Max(Math.Min(yb + decxy * diff, 1.0), 0)
                ElseIf theta >= ck And theta <= Math.PI / 4 Then
                    diff = (theta - ck) / (Math.PI) * 8
                    diff = 1 - diff
                    xxa = Math.Max(Math.Min(xxa + decxy * diff, 1.0), 0)
                    xb = Math.Max(Math.Min(xb + decxy * diff, 1.0), 0)
                    yb = Math.Max(Math.Min(yb + decxy * diff, 1.0), 0)
                Else
                    local_point.leflag = False
                    GoTo fin
                End If

                Dim tot As Single = 0
                tot = Math.Max(xxa, yb)
                tot = Math.Max(tot, xb)
                If tot > 0 Then
                    xxa = xxa / tot
                    xb = xb / tot
                    yb = yb / tot
                Else
                    xxa = 0
                    xb = 0
                    yb = 0
                End If


            Else

                ' In the half where XX2 > XX1, yxa is the radius of (1, XX1, 1) and the angle is
                ' measured from pi/4. xb grows with theta - pi/4 and yb takes the remainder.
                da = Math.Atan2(1, Math.Sqrt(1 + XX1 * XX1))
                yxa = Math.Tan(Math.PI / 4 - da / 2)
                xxa = 1 - ka / yxa
                zb = 1 - xxa
                xb = (theta - Math.PI / 4) / (Math.PI) * 4 * (zb)
                yb = 1 - xb - xxa
                Dim tot As Single = 0
                tot = Math.Max(xxa, yb)
                tot = Math.Max(tot, xb)
                xxa = xxa / tot
                xb = xb / tot
                yb = yb / tot
                Dim diff As Single = theta / (Math.PI) * 4

                ' diff falls from 0 at pi/4 to -1 at 3pi/8 and climbs back to 0 at pi/2, so the
                ' middle of this half is darkened by up to 0.5 per channel. Any theta outside
                ' (pi/4, pi/2] is rejected.
                If theta > Math.PI / 4 And theta < 3 * Math.PI / 8 Then
                    diff = (theta - Math.PI / 4) / (Math.PI) * 8
                    diff = -diff
                    xxa = Math.Max(Math.Min(xxa + decxy * diff, 1.0), 0)
                    xb = Math.Max(Math.Min(xb + decxy * diff, 1.0), 0)
                    yb = Math.Max(Math.Min(yb + decxy * diff, 1.0), 0)
                ElseIf theta >= 3 * Math.PI / 8 And theta <= Math.PI / 2 Then
                    diff = (theta - 3 * Math.PI / 8) / (Math.PI) * 8
                    diff = diff - 1
                    xxa = Math.Max(Math.Min(xxa + decxy * diff, 1.0), 0)
                    xb = Math.Max(Math.Min(xb + decxy * diff, 1.0), 0)
                    yb = Math.Max(Math.Min(yb + decxy * diff, 1.0), 0)
                Else
                    local_point.leflag = False
                    GoTo fin
                End If

            End If
            If xxa < 0 Or yb < 0 Or xb < 0 Then
                local_point.leflag = False
            Else
                xa = ka * Math.Cos(theta) 'pour avoir le coloied totalemento defin
                ya = ka * Math.Sin(theta)
                ' Drawn at 1.75 times largeur with a 50-pixel margin, larger than triangle_23's
                ' 0.87 and 10 pixels.
                za = 50.0
                local_point.lasize = largeur * 1.75
                local_point.lerect.X = xa * local_point.lasize + za
                local_point.lerect.Y = hauteur - ya * local_point.lasize - za
                local_point.lerect.Width = 3.0
                local_point.lerect.Height = 3.0
                local_point.lacouleur = Color.FromArgb(255, xxa * 255, xb * 255, yb * 255)
            End If
        End If

fin:
        Return local_point
    End Function
    ''' <summary>
    ''' Accepts only XX3 &gt; XX1 &gt; XX2 and takes its projected position from Public_Functions
    ''' instead of computing ka and theta itself. The vector from Miller_To_Ortho_DIRECTION for
    ''' la_phase_courante is passed to projection_stereo. The fractions follow triangle_m3's first
    ''' branch without the angle ramp.
    ''' </summary>
    Private Function triangle_432_43m_m3m(ByVal XX1 As Single, ByVal XX2 As Single, ByVal XX3 As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As lepoint
        Dim local_point As New lepoint
        local_point.leflag = True
        If XX3 <= XX1 Or XX1 <= XX2 Then
            local_point.leflag = False
            'espace inutile
        Else
            Dim xxa, yxa, da, theta, phi, xb, yb, zb As Single
            Dim t As ModulepublicDeclarations.vecteur
            t = Public_Functions.Miller_To_Ortho_DIRECTION(XX1, XX2, XX3, la_phase_courante, 1)
            Dim p1 As System.Drawing.PointF
            p1 = Public_Functions.projection_stereo(t.X, t.Y, t.Z)
            ' The returned PointF's X is used as the angle and its Y as the radius; phi replaces
            ' ka in the fraction and position formulas below.
            theta = p1.X
            phi = p1.Y

            da = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
            yxa = Math.Tan(Math.PI / 4 - da / 2)
            xxa = 1 - (phi) / yxa
            zb = 1 - xxa
            yb = theta / (Math.PI) * 4 * (zb)
            xb = 1 - yb - xxa
            Dim tot As Single = 0
            tot = Math.Max(xxa, yb)
            tot = Math.Max(tot, xb)
            If tot > 0 Then
                xxa = xxa / tot
                xb = xb / tot
                yb = yb / tot
            Else
                xxa = 0
                xb = 0
                yb = 0
            End If
            ' Negative fractions are clamped to zero here, so such points are drawn with a dark
            ' channel instead of being dropped.
            If xxa < 0 Then
                xxa = 0
            End If
            If yb < 0 Then
                yb = 0
            End If
            If xb < 0 Then
                xb = 0
            End If
            If xxa < 0 Or yb < 0 Or xb < 0 Then
                local_point.leflag = False
            Else
                Dim xa As Single = phi * Math.Cos(theta)  'pour avoir le coloied totalemento defin
                Dim ya As Single = phi * Math.Sin(theta)
                Dim za As Single = 50.0
                ' Twice largeur with a 50-pixel margin, and 7-pixel squares instead of 3.
                local_point.lasize = largeur * 2
                local_point.lerect.X = xa * local_point.lasize + za
                local_point.lerect.Y = hauteur - ya * local_point.lasize - za
                local_point.lerect.Width = 7.0
                local_point.lerect.Height = 7.0
                local_point.lacouleur = Color.FromArgb(255, xxa * 255, xb * 255, yb * 255)
            End If
        End If

        Return local_point
    End Function

#End Region


    ''' <summary>
    ''' Pairs every Euler triple on a 3-degree grid (0-360, 0-180, 0-360, ends included) with 40
    ''' random orientations. Each pair's angle from DesoFromMatandAXes2, under the chosen space
    ''' group's symmetry, is binned by whole degree, and the bin frequencies are written to a file.
    ''' That is 121 × 61 × 121 × 40 = 35,724,040 samples, run inside the click handler.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim xxa1, xxaf, xxastep As Single
        xxa1 = 0
        xxaf = 360
        xxastep = 3
        Dim xya1, xyaf, xyastep As Single
        xya1 = 0
        xyaf = 180
        xyastep = 3
        Dim za1, zaf, zastep As Single
        za1 = 0
        zaf = 360
        zastep = 3
        Dim ok(8) As Single
        Dim khi(8) As Single

        Dim i8 As Integer = CInt(Me.nud_spacegoup.Value)

        ' la_phase_courante is shared form state, so setting hexa_conv and Spatial_Grp here also
        ' changes what triangle_432_43m_m3m later passes to Miller_To_Ortho_DIRECTION.
        la_phase_courante.hexa_conv = "X_in_A"
        la_phase_courante.Spatial_Grp = CInt(Me.nud_spacegoup.Value)
        Dim la_datasym As DataTable = Public_Functions.matrices_de_sym(la_phase_courante)

        Dim NBSyM As Integer
        ' Each table row holds one symmetry operator in columns 0-8. The arrays have 25 slots
        ' (indices 0 to 24), so the group must have at most 25 rows.
        NBSyM = la_datasym.Rows.Count
        Dim mu(24) As Double
        Dim mv(24) As Double
        Dim mw(24) As Double
        Dim tu(24) As Double
        Dim tv(24) As Double
        Dim tw(24) As Double
        '
        'tenseur I
        Dim Ix(24) As Double
        Dim Iy(24) As Double
        Dim Iz(24) As Double

        For i = 0 To NBSyM - 1
            mu(i) = la_datasym.Rows(i).Item(0)
            mv(i) = la_datasym.Rows(i).Item(1)
            mw(i) = la_datasym.Rows(i).Item(2)
            tu(i) = la_datasym.Rows(i).Item(3)
            tv(i) = la_datasym.Rows(i).Item(4)
            tw(i) = la_datasym.Rows(i).Item(5)
            Ix(i) = la_datasym.Rows(i).Item(6)
            Iy(i) = la_datasym.Rows(i).Item(7)
            Iz(i) = la_datasym.Rows(i).Item(8)
        Next

        Dim deso() As Integer
        ' Counts per whole degree, indices 0 to 720; only bins 0 to 360 are written out.
        ReDim deso(720)

        Dim myrand As New Random
        Dim ideso As Integer

        ' The file name carries the space-group number; StreamWriter overwrites an existing file,
        ' so repeating a group replaces its previous results.
        Dim ffs As New StreamWriter(mypath + "\mackenzie_" + Me.nud_spacegoup.Value.ToString + ".txt")
        Dim ll As Long = 0

        Dim krresult As Single
        For xxa As Single = xxa1 To xxaf Step xxastep
            ' Progress follows only the outer angle, going from 0 to 100 as xxa goes from 0 to
            ' 360.
            ProgressBar1.Value = CInt(xxa / xxaf * 100)
            For xya As Single = xya1 To xyaf Step xyastep
                For za As Single = za1 To zaf Step zastep
                    ' EULER1D receives the grid angles converted from degrees to radians.
                    ok = Public_Functions.EULER1D(xxa * Math.PI / 180, xya * Math.PI / 180, za * Math.PI / 180)

                    For iii = 1 To 40

                        ' Random.Next excludes its upper bound, so each random angle is a whole
                        ' degree from 0 to 359, including the second angle, whose grid range is
                        ' only 0-180.
                        Dim angle1 As Single = myrand.Next(0, 360) * Math.PI / 180
                        Dim angle2 As Single = myrand.Next(0, 360) * Math.PI / 180
                        Dim angle3 As Single = myrand.Next(0, 360) * Math.PI / 180
                        khi = Public_Functions.EULER1D(angle1, angle2, angle3)
                        Dim aa2 As Boolean = False
                        ' aa2 is passed fresh as False each time, and only the deso field of the
                        ' result is kept.
                        krresult = Public_Functions.DesoFromMatandAXes2(ok, khi, mu, mv, mw, tu, tv, tw, Ix, Iy, Iz, NBSyM, aa2).deso

                        ' The angle is truncated to the whole degree below. For example, 0.7854 rad
                        ' gives 45.
                        ideso = CInt(Math.Floor(krresult * 180 / Math.PI))
                        deso(ideso) += 1
                        ' ll counts every sample, so each bin divided by ll is that bin's share of
                        ' all samples.
                        ll += 1

                    Next
                Next
            Next
        Next



        ' Bin 45, which holds angles in [45, 46), is written as 45.5 followed by its share.
        For i = 0 To 360
            ffs.WriteLine((i + 0.5).ToString + " " + (deso(i) / ll).ToString)
        Next
        ffs.Close()
        MsgBox("fini")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Delegates to Public_Functions.read_mackenzie without passing anything from the form.
        Call Public_Functions.read_mackenzie()
    End Sub


    ''' <summary>
    ''' Paints a color map for the symmetry named by lasim ('m3', 'Cubic', 'hexa', 'tetra', 'ortho',
    ''' 'mono' or 'tric') by scanning a grid of direction vectors. Each vector is reduced to the
    ''' symmetry's sector, turned into three color fractions xxa, xa and ya, and drawn at its
    ''' stereographic position.
    ''' </summary>
    Sub showtrianglestandard(lasim As String)
        ' Refresh first clears earlier drawing. Anything drawn through CreateGraphics is not kept
        ' by the control and disappears on its next repaint.
        PB_Triangle.Refresh()
        Dim MonGraphic As System.Drawing.Graphics = PB_Triangle.CreateGraphics()
        Dim tenp As Single = 0.05
        ' XX1 and XX2 run from -1 to 1 and XX3 from 0 to 1 in 0.05 steps, so only upper-hemisphere
        ' vectors are tried.
        For iii As Single = -1 To 1 Step tenp
            ProgressBar1.Value = ((iii + 1) / 2) * 100
            For jjj As Single = -1 To 1 Step tenp
                For kkk As Single = 0 To 1 Step tenp
                    Dim XX1, XX2, XX3 As Single
                    XX1 = iii
                    XX2 = jjj
                    XX3 = kkk
                    Dim rectt As RectangleF
                    Dim xxa, yxa, xa, ya, rho, ka, da, theta, la_distence As Single

                    Try
                        Select Case lasim
                            Case "m3"
                                la_distence = PB_Triangle.Width * 2
                            Case "Cubic"
                                la_distence = PB_Triangle.Width * 2
                                ' Keeps only XX3 > XX1 > XX2, the same condition as
                                ' triangle_432_43m_m3m, but projects inline. xa here follows the
                                ' formula of yb there, and ya that of xb.
                                If XX3 <= XX1 Or XX1 <= XX2 Then
                                    Continue For
                                End If
                                rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
                                If rho = 0 Then
                                    da = Math.PI / 2
                                    ka = 0
                                    theta = 0
                                Else
                                    da = Math.Atan2(XX3, rho)
                                    ka = Math.Tan(Math.PI / 4 - da / 2)
                                    theta = Math.Acos(XX1 / rho)
                                End If
                                da = Math.Atan2(1, Math.Sqrt(1 + XX2 * XX2))
                                yxa = Math.Tan(Math.PI / 4 - da / 2)
                                xxa = 1 - ka / yxa
                                yxa = 1 - xxa

                                xa = theta / (Math.PI) * 4 * (yxa)
                                ya = 1 - xa - xxa
                            Case "hexa"
                                '***************
                                'toutes ces operation s avant le select case
                                la_distence = (PB_Triangle.Width * 0.85)
                                ' Taking absolute values folds every vector into the first octant
                                ' before the sector is chosen, which keeps theta within [0, pi/2].
                                If XX1 < 0 Then
                                    XX1 = -XX1
                                End If
                                If XX2 < 0 Then
                                    XX2 = -XX2
                                End If
                                If XX3 < 0 Then
                                    XX3 = -XX3
                                End If
                                '******************
                                rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
                                If rho = 0 Then
                                    da = Math.PI / 2
                                    ka = 0
                                    theta = 0
                                Else
                                    da = Math.Atan(XX3 / rho)
                                    ka = Math.Tan(0.25 * Math.PI - da / 2)
                                    theta = Math.Acos(XX1 / rho)
                                End If
                                ' Two folds bring theta into [0, 30°]: (30°, 60°] is reflected
                                ' about 30° and (60°, 90°] is shifted down by 60°. Example: 50°
                                ' becomes 10° and 75° becomes 15°. A value folded by the first
                                ' test is at most 30°, so the second test cannot catch it again.
                                If theta <= Math.PI * 60 / 180 And theta > Math.PI * 30 / 180 Then
                                    theta = Math.PI * 60 / 180 - theta
                                End If
                                If theta <= Math.PI * 90 / 180 And theta > Math.PI * 60 / 180 Then
                                    theta = theta - Math.PI * 60 / 180
                                End If
                                ' With yxa = 1, xxa = 1 - ka, and xa takes a share of ka
                                ' proportional to theta, reaching all of it at 30° through the
                                ' factor 6/pi.
                                yxa = 1
                                xxa = 1 - ka / yxa
                                yxa = 1 - xxa

                                xa = theta / (Math.PI) * 6 * (yxa)
                                ya = 1 - xa - xxa
                            Case "tetra"
                                '***************
                                'toutes ces operation s avant le select case
                                la_distence = (PB_Triangle.Width * 0.85)
                                If XX1 < 0 Then
                                    XX1 = -XX1
                                End If
                                If XX2 < 0 Then
                                    XX2 = -XX2
                                End If
                                If XX3 < 0 Then
                                    XX3 = -XX3
                                End If
                                '******************
                                If (XX1 < XX2) Then
                                    Continue For
                                End If
                                rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
                                If rho = 0 Then
                                    da = Math.PI / 2

                                    ka = 0
                                    theta = 0
                                Else
                                    da = Math.Atan(XX3 / rho)
                                    ka = Math.Tan(0.25 * Math.PI - da / 2)
                                    theta = Math.Acos(XX1 / rho)
                                End If
                                yxa = 1
                                xxa = 1 - ka / yxa
                                yxa = 1 - xxa

                                ' Because XX1 >= XX2 is enforced above, theta is at most 45°,
                                ' where the factor 4/pi gives xa all of ka.
                                xa = theta / (Math.PI) * 4 * (yxa)
                                ya = 1 - xa - xxa
                            Case "ortho"

                                '***************
                                'toutes ces operation s avant le select case
                                la_distence = (PB_Triangle.Width * 0.85)
                                If XX1 < 0 Then
                                    XX1 = -XX1
                                End If
                                If XX2 < 0 Then
                                    XX2 = -XX2
                                End If

                                If XX3 < 0 Then
                                    XX3 = -XX3
                                End If
                                '******************
                                rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
                                If rho = 0 Then
                                    da = Math.PI / 2
                                    ka = 0
                                    theta = 0
                                Else
                                    da = Math.Atan(XX3 / rho)
                                    ka = Math.Tan(0.25 * Math.PI - da / 2)
                                    theta = Math.Acos(XX1 / rho)
                                End If
                                yxa = 1
                                xxa = 1 - ka / yxa
                                yxa = 1 - xxa

                                ' Ortho covers the whole first quadrant, so the factor 2/pi gives
                                ' xa all of ka at 90°.
                                xa = theta / (Math.PI) * 2 * (yxa)
                                ya = 1 - xa - xxa
                            Case "mono"
                                ' mono and tric keep signed components, so theta spans [0, pi] and
                                ' the factor 1/pi gives xa all of ka at 180°. The smaller distance
                                ' leaves room for the half or full disc drawn below.
                                la_distence = (PB_Triangle.Width * 0.47)
                                '******************
                                rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
                                If rho = 0 Then
                                    da = Math.PI / 2
                                    ka = 0
                                    theta = 0
                                Else
                                    da = Math.Atan(XX3 / rho)
                                    ka = Math.Tan(0.25 * Math.PI - da / 2)
                                    theta = Math.Acos(XX1 / rho)
                                End If
                                yxa = 1
                                xxa = 1 - ka / yxa
                                yxa = 1 - xxa

                                xa = theta / (Math.PI) * (yxa)
                                ya = 1 - xa - xxa
                            Case "tric"
                                la_distence = (PB_Triangle.Width * 0.47)
                                '******************
                                rho = Math.Sqrt(XX1 * XX1 + XX2 * XX2)
                                If rho = 0 Then
                                    da = Math.PI / 2
                                    ka = 0
                                    theta = 0
                                Else
                                    da = Math.Atan(XX3 / rho)
                                    ka = Math.Tan(0.25 * Math.PI - da / 2)
                                    theta = Math.Acos(XX1 / rho)
                                End If
                                yxa = 1
                                xxa = 1 - ka / yxa
                                yxa = 1 - xxa

                                xa = theta / (Math.PI) * (yxa)
                                ya = 1 - xa - xxa
                        End Select
                        'tout est calcule on affiche

                        ''******************************
                        Dim tot As Single = 0
                        ' tot and mini come from the unscaled fractions. Dividing by tot makes the
                        ' largest fraction 1, and a negative fraction skips the point via Continue
                        ' For on the innermost loop.
                        tot = Math.Max(xxa, xa)
                        tot = Math.Max(tot, ya)
                        Dim mini As Single = 0
                        mini = Math.Min(xxa, xa)
                        mini = Math.Min(mini, ya)

                        xxa = xxa / tot
                        ya = ya / tot
                        xa = xa / tot
                        If xxa < 0 Then
                            Continue For
                        End If
                        If xa < 0 Then
                            Continue For
                        End If
                        If ya < 0 Then
                            Continue For
                        End If
                        ' When checked, the channels are multiplied by the spread tot - mini, so
                        ' points with equal fractions turn black (1/3 each gives a spread of 0).
                        ' ya and xa are then swapped, which exchanges green and blue.
                        If CB_BLACK_COLOR.Checked Then
                            Dim lediff As Single = (tot - mini)
                            xxa = xxa * lediff
                            ya = ya * lediff
                            xa = xa * lediff
                            'permutation 
                            Dim tempo As Single = ya : ya = xa : xa = tempo
                        End If

                        Dim xa2, ya2, za2 As Single

                        ' Position uses ka and the possibly folded theta, not the fractions. za2
                        ' is a 10-pixel margin, and Y grows upward from the bottom edge.
                        xa2 = ka * Math.Cos(theta) 'pour avoir Le coloied totalemento defin
                        ya2 = ka * Math.Sin(theta)
                        za2 = 10.0
                        If lasim = "mono" Then
                            ' mono shifts right by la_distence so that theta up to 180°, where the
                            ' cosine is negative, stays on screen.
                            rectt.X = (xa2 * la_distence) + za2 + la_distence
                            rectt.Y = (PB_Triangle.Height - (ya2 * la_distence) - za2)
                            rectt.Width = 3.0
                            rectt.Height = 3.0
                        ElseIf lasim = "tric" Then
                            ' theta from Acos loses the sign of XX2, so tric mirrors negative-XX2
                            ' points below a center raised by la_distence, drawing a full disc.
                            If XX2 >= 0 Then
                                rectt.X = (xa2 * la_distence) + za2 + la_distence
                                rectt.Y = (PB_Triangle.Height - (ya2 * la_distence) - za2 - la_distence)
                                rectt.Width = 3.0
                                rectt.Height = 3.0
                            Else
                                rectt.X = (xa2 * la_distence) + za2 + la_distence
                                rectt.Y = (PB_Triangle.Height + (ya2 * la_distence) - za2 - la_distence)
                                rectt.Width = 3.0
                                rectt.Height = 3.0
                            End If

                        Else
                            ' Every other symmetry is drawn with 7-pixel squares and no extra
                            ' shift.
                            rectt.X = (xa2 * la_distence) + za2
                            rectt.Y = (PB_Triangle.Height - (ya2 * la_distence) - za2)
                            rectt.Width = 7.0
                            rectt.Height = 7.0
                        End If


                        ' Red is xxa, green ya and blue xa, after any swap above; each Single
                        ' product is converted to Integer for Color.FromArgb.
                        Dim semibras As New System.Drawing.SolidBrush(Color.FromArgb(255, xxa * 255, ya * 255, xa * 255))

                        MonGraphic.FillRectangle(semibras, rectt)
                        semibras.Dispose()



                    Catch ex As Exception
                        ' Any exception for one point, such as Color.FromArgb rejecting a channel
                        ' outside 0-255, shows a message box, and the scan continues with the next
                        ' point.
                        MsgBox("ben")
                    End Try
                Next
            Next
        Next

        ' The Graphics object from CreateGraphics is released only after the whole scan.
        MonGraphic.Flush()
        MonGraphic.Dispose()
        MsgBox("fini")
    End Sub
End Class

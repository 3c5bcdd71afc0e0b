' Computes the main rolling parameters for a sheet passing between two rolls that may turn at
' different speeds, and shows them on the form's labels and charts. It first works out the bite
' geometry and the roll surface speeds, including a slip factor. A friction model then gives
' force, torque and power, with one update for the flattened roll radius. It then builds a
' velocity and velocity-gradient field along the roll gap for nine flow lines across the
' thickness, plus one at a user-chosen position, and binds each field to six charts. On request it
' writes the last flow line's gradient history to a .vel file. All inputs and results are
' form-level fields, and calculparamgros computes only once the input flags set elsewhere are all
' True.
Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Imports Accord.Statistics
Imports Accord.Imaging
Imports Accord.Imaging.Filters

Imports System.Math
Imports Accord.Math
Imports Accord.Math.Distances
Imports Accord.Math.Optimization.Losses

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class Rolling
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is calculated, and no message is shown, unless all eleven input flags tested below
    ''' are True. Results go to form fields, labels and the Series of Chart1 to Chart6. Those charts
    ''' need at least ten series each, because indices 0 to 9 are used.
    ''' </summary>
    Private Sub calculparamgros()
        Dim ln0, lnn As Single
        Dim x, y, z, ff, xd, k, a, b, c, m As Single
        Dim i, j, N As Integer
        Dim largeurtemp, sommeLXX, sommeLZX, somme_lzx, somme_lxx, somme_lxz, l12v As Single
        Dim L11(), L12(), L31(), L32(), L33() As Single

        If flagrollradius = True And flagspeedup = True And flagspeedlow = True And flagentry = True And
            flagexit = True And flagreduction = True And flagspeedratio = True And flagfrot = True And
             flagtolelargeur = True And flagsigma0 = True And flagrollN_expo = True Then

            ' The Acos below needs an argument of at least -1. This guard stops the run when (R +
            ' h1 - h0)/R is negative, which is when the draft h0 - h1 is larger than the roll
            ' radius.
            If (rollrayon + ExitThick - EntryThick) / rollrayon < 0 Then
                MsgBox("The entry thickness can not be greater than the roll radius !", MsgBoxStyle.Exclamation, "Rolling SELBEVEL")
                Exit Sub
            Else

                ' z is the contact angle with cos z = 1 - draft/R. For example, R = 100 and a
                ' draft of 2 give cos z = 0.98 and z ≈ 0.2003 rad, so a rolldiam of 200 gives
                ' dielongueur ≈ 39.8. This length is the x range of every chart.
                z = Acos((rollrayon + ExitThick - EntryThick) / rollrayon)
                dielongueur = rolldiam * Sin(z)

                ' Converts rpm to surface speed as R·rpm·2π/60. For example, R = 100 mm at 60 rpm
                ' gives about 628.3 mm/s.
                velup = rollrayon * Speedupper * 2 * PI / 60
                velow = rollrayon * speedlower * 2 * PI / 60
                ' A reduction of 20 gives a slip of 1.05. Exit speeds are the roll speeds times
                ' the slip, and entry speeds are scaled further by h1/h0 so that flow stays
                ' constant through the gap.
                glissement = 1 + reduction / 400
                VExT = velup * glissement
                VExB = velow * glissement
                VEnT = velup * glissement * ExitThick / EntryThick
                VEnB = velow * glissement * ExitThick / EntryThick
                ' Dividing the length by the mean of the four strip speeds, sum/4, gives the time
                ' the sheet takes to pass. It is always computed but only shown when
                ' flagtolelentgh is set.
                Tempsessai = Tole_length / (VExT + VExB + VEnT + VEnB) * 4

                ' k = 2σ0/√3 is the plane-strain flow stress under the von Mises criterion. arhs
                ' stays based on the undeformed radius throughout.
                k = 2 * sigma0 / Sqrt(3)
                arhs = Sqrt(rollrayon / ExitThick)


                ' Bite angle from cos α = 1 - draft/(2R), the neutral angle thetan from the
                ' friction factor mfrot, and hn, the thickness at the neutral point.
                angleattaque = Acos(1 + (ExitThick - EntryThick) / 2 / rollrayon)
                thetan = 1 / arhs * Tan((1 / mfrot / arhs) * PI / 8 * Log(ExitThick / EntryThick) + (1 / 2) * Atan(arhs * (angleattaque)))
                hn = ExitThick + 2 * rollrayon * (1 - Cos(thetan))
                ' Gives roll force per unit width. The next line turns it into a flattened roll
                ' radius through an elastic term in nuroll, Eroll and the strip width.
                ForceLam = k * rollrayon * ((PI / 2) / arhs * Atan(arhs * angleattaque) - PI * angleattaque / 4 + mfrot * (1 / 2 * Log(EntryThick / ExitThick) - Log(hn / EntryThick)))
                rayondef = rollrayon * (1 + 16 * (1 - nuroll ^ 2) / PI / Eroll * ForceLam / largeurbande / (EntryThick - ExitThick))

                ' A single refinement pass uses the same formulas with the flattened radius in
                ' place of R and then recomputes rayondef from the new force. There is no loop, so
                ' the result is one fixed-point step, not a converged value.
                angleattaque = Acos(1 + (ExitThick - EntryThick) / 2 / rayondef)
                thetan = 1 / arhs * Tan((1 / mfrot / arhs) * PI / 8 * Log(ExitThick / EntryThick) + 1 / 2 * Atan(arhs * angleattaque))
                hn = ExitThick + 2 * rayondef * (1 - Cos(thetan))
                ForceLam = k * rayondef * ((PI / 2) / arhs * Atan(arhs * angleattaque) - PI * angleattaque / 4 + mfrot * (1 / 2 * Log(EntryThick / ExitThick) - Log(hn / EntryThick)))
                rayondef = rollrayon * (1 + 16 * (1 - nuroll ^ 2) / PI / Eroll * ForceLam / largeurbande / (EntryThick - ExitThick))

                ' Torque per unit width uses both the original and the flattened radius. xneutre
                ' puts the neutral point at dielongueur minus the flattened radius times
                ' sin(thetan).
                CoupleLam = 2 * rollrayon * rayondef * mfrot * k * (angleattaque / 2 - thetan)
                xneutre = dielongueur - rayondef * Sin(thetan)

                ' Force and torque become totals for the whole strip width here. The force label
                ' divides by 1000 again for display.
                ForceLam = ForceLam * largeurbande
                CoupleLam = CoupleLam * largeurbande / 1000  'kN.m
                ' velup / rollrayon is the roll angular speed in 1/s.
                puissanceLam = CoupleLam * velup / rollrayon

                lbl_Glissement.Text = Math.Round(glissement, 3).ToString
                lbl_BEnV.Text = Math.Round(VEnB, 1).ToString
                lbl_BExV.Text = Math.Round(VExB, 1).ToString
                lbl_TEnV.Text = Math.Round(VEnT, 1).ToString
                lbl_TExV.Text = Math.Round(VExT, 1).ToString

                If flagtolelentgh = True Then
                    lbl_temps.Text = Math.Round(Tempsessai, 2).ToString
                End If

                lbl_angleattaque.Text = Math.Round(angleattaque * 180 / PI, 1).ToString
                lbl_xn.Text = Math.Round(xneutre, 1).ToString
                lbl_hn.Text = Math.Round(hn, 2).ToString
                lbl_rayondef.Text = Math.Round(rayondef, 2).ToString

                lbl_ForceLam.Text = Math.Round(ForceLam / 1000, 1).ToString
                lbl_CoupleLam.Text = Math.Round(CoupleLam, 1).ToString

                lbl_PuissanceLam.Text = Math.Round(puissanceLam, 1).ToString

                lbl_dielong.Text = Math.Round(dielongueur, 2).ToString

                lbl_died.Text = Math.Round(dielongueur, 2).ToString + " mm"
                lbl_velup.Text = Math.Round(velup, 2).ToString + " mm/s"
                lbl_vellow.Text = Math.Round(velow, 2).ToString + " mm/s"

                lbl_speedup.Text = Math.Round(Speedupper * 2 * PI / 60, 2).ToString + " rad/s"
                lbl_speedlow.Text = Math.Round(speedlower * 2 * PI / 60, 2).ToString + " rad/s"
                lbl_diam.Text = Math.Round(rolldiam, 2).ToString + " mm"


                ' The speed across the thickness is lnn(t) = xd·t² + y·t + z. Because b is the
                ' mean roll speed and a = 0, xd works out to 0, so the profile is linear. For
                ' example, velup 700, velow 600 and h1 8 give y = 12.5 and z = 650, so lnn = 700
                ' at t = 4.
                a = 0
                c = N_expo
                m = ExitThick / EntryThick
                b = (velup + velow) / 2
                ln0 = b * a

                xd = (velup + velow - 2 * (b + ln0)) / (2 * (ExitThick / 2) ^ 2)
                y = (velup - velow) / 2 / (ExitThick / 2)
                z = b + ln0
                ' The increment count N from the numeric control sets the length of every sample
                ' array. c is the flow-line exponent N_expo, and m = h1/h0.
                N = Convert.ToInt32(NUD_nbincrem.Value)
                i = 0
                Dim VX1() As Single = New Single(N - 1) {}
                Dim VX2() As Single = New Single(N - 1) {}
                Dim VX3() As Single = New Single(N - 1) {}
                Dim ux() As Single = New Single(N - 1) {}
                Dim Wy() As Single = New Single(N - 1) {}
                Dim Uy() As Single = New Single(N - 1) {}
                Dim Uxp() As Single = New Single(N - 1) {}
                Dim Uz() As Single = New Single(N - 1) {}
                Dim Vz() As Single = New Single(N - 1) {}
                Dim Vx() As Single = New Single(N - 1) {}
                Dim xx() As Single = New Single(N - 1) {}


                ' Nine flow lines at t = (h0/2)·hhh/4 run from the lower to the upper entry
                ' surface. For example, h0 = 10 gives t = -5, -3.75, …, 5. i goes from 1 to 9 and
                ' picks series 0 to 8, leaving series 9 for the user-chosen line.
                For hhh = -4 To 4

                    i = i + 1

                    largeurtemp = EntryThick / 2 * hhh / 4
                    lnn = xd * largeurtemp * largeurtemp + y * largeurtemp + z

                    VX1 = New Single(N - 1) {}
                    VX2 = New Single(N - 1) {}
                    VX3 = New Single(N - 1) {}
                    ux = New Single(N - 1) {}
                    Wy = New Single(N - 1) {}
                    Uy = New Single(N - 1) {}
                    Uxp = New Single(N - 1) {}
                    Uz = New Single(N - 1) {}
                    Vz = New Single(N - 1) {}
                    Vx = New Single(N - 1) {}
                    xx = New Single(N - 1) {}

                    sommeLXX = 0
                    sommeLZX = 0
                    somme_lzx = 0
                    somme_lxx = 0
                    somme_lxz = 0
                    l12v = 0
                    EQVM = 0

                    ' This factor is the increment length dielongueur/N, times 1/b, times m. Each
                    ' gradient value is multiplied by it, both in the sums and in the later
                    ' scaling loop. For example, 40/650/100·0.8 ≈ 4.92e-4.
                    x = dielongueur / b / N * m 'm

                    For ii = 0 To N - 1

                        ' Samples run from 0 up to dielongueur·(N-1)/N and never reach the exit
                        ' plane. For dielongueur = 40 and N = 4 they are 0, 10, 20 and 30. This
                        ' keeps the (dielongueur - xx) divisors in VX3 away from zero.
                        xx(ii) = ii * dielongueur / N
                        Uy(ii) = largeurtemp / m * (1 + (m + (1 - m) * (xx(ii) - dielongueur) ^ 2 / dielongueur ^ 2) ^ (-c)) ^ (-1 / c)
                        ' ux falls as a parabola from 1 at x = 0 toward m at x = dielongueur. With
                        ' m = 0.8, dielongueur = 40 and x = 20 it is 0.8 + 0.2·0.25 = 0.85. Uxp,
                        ' Uz and Uy are powers of it with exponent c.
                        ux(ii) = m + (1 - m) / dielongueur ^ 2 * (xx(ii) - dielongueur) ^ 2
                        Uxp(ii) = 1 / ux(ii) ^ c + 1
                        Uz(ii) = Uxp(ii) ^ (1 / c)

                        ' ff depends only on m and c, so it has the same value for every sample.
                        ff = (m ^ c + 1) ^ (-1 / c)

                        ' VX1 is plotted as Lxx, VX2 as Lxz and VX3 as Lzx. VX3 divides by 2(1-m),
                        ' so it needs an exit thickness different from the entry thickness. At t =
                        ' 0 its leading factor makes it zero.
                        VX1(ii) = 2 * Uz(ii) * (m - 1) * (xx(ii) - dielongueur) * (3 * xd * largeurtemp ^ 2 + 2 * y * largeurtemp + z) / (dielongueur ^ 2 * Uxp(ii) * ff * ux(ii) ^ (c + 1))
                        VX2(ii) = m * Uz(ii) ^ 2 * (2 * xd * largeurtemp + y) / ff
                        VX3(ii) = 4 * largeurtemp * (m - 1) ^ 2 * (dielongueur - xx(ii)) ^ 2 * lnn / (dielongueur ^ 4 * m * Uxp(ii) ^ 2 * ff) * ((c - 1) / ux(ii) ^ (2 * c + 2) + ux(ii) ^ (-c - 1) * dielongueur ^ 2 * Uxp(ii) / (2 * (1 - m) * (dielongueur - xx(ii)) ^ 2) - largeurtemp * (2 * xd * largeurtemp + y) / (lnn * ux(ii) ^ (2 * c + 2)) - Uxp(ii) * (c + 1) / ux(ii) ^ (c + 2))


                        ' Only the mid-plane line, hhh = 0, feeds the sums that give the
                        ' equivalent value shown in lbl_LXX.
                        If hhh = 0 Then
                            sommeLXX = sommeLXX + VX1(ii) * x 'm
                            sommeLZX = sommeLZX + VX2(ii) * x
                            somme_lxx = somme_lxx + VX3(ii) * x
                            somme_lzx = somme_lzx + 1 / 2 * (VX2(ii) + VX3(ii)) * x
                            somme_lxz = somme_lxz + 1 / 2 * (VX3(ii) + VX2(ii)) * x
                        End If

                        Wy(ii) = 0
                        Vx(ii) = Uz(ii) * lnn / ff
                        Vz(ii) = 2 * ff * b * (1 + Wy(ii)) * Uy(ii) * Uz(ii) * (1 - m) * (xx(ii) - dielongueur) / ux(ii) ^ c / dielongueur ^ 2 / ux(ii) / Uxp(ii)
                    Next

                    ' The charts show the values after scaling by x. The sums above already
                    ' applied the same factor, so scaling them here changes nothing for the sums.
                    For j = 0 To N - 1
                        VX1(j) = VX1(j) * x 'm
                        VX2(j) = VX2(j) * x
                        VX3(j) = VX3(j) * x
                    Next

                    If hhh = 0 Then
                        l12v = sommeLXX
                        ' The equivalent is computed as sqrt(2/3·(2·Lxx² + 2·shear²)), treating
                        ' Lxx and -Lxx as the normal components. For example, 0.3 and 0.1 give
                        ' sqrt(0.1333) ≈ 0.365.
                        EQVM = Sqrt(2 / 3 * (l12v * l12v * 2 + somme_lzx * somme_lzx * 2))
                        lbl_LXX.Text = Math.Round(EQVM, 3).ToString
                    End If

                    Chart1.Series(i - 1).Points.DataBindXY(xx, VX1)
                    Chart1.ChartAreas(0).AxisX.Title = "x (mm)"
                    Chart1.Titles(0).Text = "Lxx (1/s)"

                    Chart2.Series(i - 1).Points.DataBindXY(xx, VX3)
                    Chart2.ChartAreas(0).AxisX.Title = "x (mm)"
                    Chart2.Titles(0).Text = "Lzx (1/s)"

                    Chart3.Series(i - 1).Points.DataBindXY(xx, VX2)
                    Chart3.ChartAreas(0).AxisX.Title = "x (mm)"
                    Chart3.Titles(0).Text = "Lxz (1/s)"

                    Chart4.Series(i - 1).Points.DataBindXY(xx, Uy)
                    Chart4.ChartAreas(0).AxisX.Title = "x (mm)"
                    Chart4.Titles(0).Text = "Flow lines"

                    Chart5.Series(i - 1).Points.DataBindXY(xx, Vx)
                    Chart5.ChartAreas(0).AxisX.Title = "x (mm)"
                    Chart5.Titles(0).Text = "Vx (mm/s)"

                    Chart6.Series(i - 1).Points.DataBindXY(xx, Vz)
                    Chart6.ChartAreas(0).AxisX.Title = "x (mm)"
                    Chart6.Titles(0).Text = "Vz (mm/s)"

                Next

                For j = 0 To 9
                    ' #VALX and #VALY are chart keywords that the tooltip replaces with the
                    ' point's x and y values, separated by a line break. The loop covers all ten
                    ' series in use.
                    Chart1.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                    Chart2.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                    Chart3.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                    Chart4.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                    Chart5.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                    Chart6.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                    Chart6.Series(j).ToolTip = "#VALX" + Chr(13) + Chr(10) + "#VALY"
                Next

                ' i becomes 10, so series 9 receives the extra flow line. NUD_entrypos is a
                ' percentage of the half entry thickness, so 50 with h0 = 10 gives t = 2.5.
                i = i + 1
                largeurtemp = EntryThick / 2 * CSng(NUD_entrypos.Value) / 100
                lnn = xd * largeurtemp * largeurtemp + y * largeurtemp + z
                sommeLXX = 0
                sommeLZX = 0
                somme_lzx = 0
                somme_lxx = 0
                somme_lxz = 0
                l12v = 0
                EQVM = 0
                N = Convert.ToInt32(NUD_nbincrem.Value)
                VX1 = New Single(N - 1) {}
                VX2 = New Single(N - 1) {}
                VX3 = New Single(N - 1) {}
                ux = New Single(N - 1) {}
                Wy = New Single(N - 1) {}
                Uy = New Single(N - 1) {}
                Uxp = New Single(N - 1) {}
                Uz = New Single(N - 1) {}
                Vz = New Single(N - 1) {}
                Vx = New Single(N - 1) {}
                xx = New Single(N - 1) {}

                x = dielongueur / b / N * m 'm

                For ii = 0 To N - 1

                    xx(ii) = ii * dielongueur / N
                    Uy(ii) = largeurtemp / m * (1 + (m + (1 - m) * (xx(ii) - dielongueur) ^ 2 / dielongueur ^ 2) ^ (-c)) ^ (-1 / c)
                    ux(ii) = m + (1 - m) / dielongueur ^ 2 * (xx(ii) - dielongueur) ^ 2
                    Uxp(ii) = 1 / ux(ii) ^ c + 1
                    Uz(ii) = Uxp(ii) ^ (1 / c)

                    ff = (m ^ c + 1) ^ (-1 / c)

                    VX1(ii) = 2 * Uz(ii) * (m - 1) * (xx(ii) - dielongueur) * (3 * xd * largeurtemp ^ 2 + 2 * y * largeurtemp + z) / (dielongueur ^ 2 * Uxp(ii) * ff * ux(ii) ^ (c + 1))
                    VX2(ii) = m * Uz(ii) ^ 2 * (2 * xd * largeurtemp + y) / ff
                    VX3(ii) = 4 * largeurtemp * (m - 1) ^ 2 * (dielongueur - xx(ii)) ^ 2 * lnn / (dielongueur ^ 4 * m * Uxp(ii) ^ 2 * ff) * ((c - 1) / ux(ii) ^ (2 * c + 2) + ux(ii) ^ (-c - 1) * dielongueur ^ 2 * Uxp(ii) / (2 * (1 - m) * (dielongueur - xx(ii)) ^ 2) - largeurtemp * (2 * xd * largeurtemp + y) / (lnn * ux(ii) ^ (2 * c + 2)) - Uxp(ii) * (c + 1) / ux(ii) ^ (c + 2))
                    ' The sums and the lbl_LXX value are redone only when the chosen position is
                    ' exactly the mid-plane, which means NUD_entrypos = 0.
                    If largeurtemp = 0 Then
                        sommeLXX = sommeLXX + VX1(ii) * x 'm
                        sommeLZX = sommeLZX + VX2(ii) * x
                        somme_lxx = somme_lxx + VX3(ii) * x
                        somme_lzx = somme_lzx + 1 / 2 * (VX2(ii) + VX3(ii)) * x
                        somme_lxz = somme_lxz + 1 / 2 * (VX3(ii) + VX2(ii)) * x
                    End If

                    Wy(ii) = 0
                    Vx(ii) = Uz(ii) * lnn / ff
                    Vz(ii) = 2 * ff * b * (1 + Wy(ii)) * Uy(ii) * Uz(ii) * (1 - m) * (xx(ii) - dielongueur) / ux(ii) ^ c / dielongueur ^ 2 / ux(ii) / Uxp(ii)
                Next

                If largeurtemp = 0 Then
                    l12v = sommeLXX
                    EQVM = Sqrt(2 / 3 * (l12v * l12v * 2 + somme_lzx * somme_lzx * 2))
                    lbl_LXX.Text = Math.Round(EQVM, 3).ToString
                End If

                For j = 0 To N - 1
                    VX1(j) = VX1(j) * x 'm
                    VX2(j) = VX2(j) * x
                    VX3(j) = VX3(j) * x
                Next

                Chart1.Series(i - 1).Points.DataBindXY(xx, VX1)
                Chart2.Series(i - 1).Points.DataBindXY(xx, VX3)
                Chart3.Series(i - 1).Points.DataBindXY(xx, VX2)
                Chart4.Series(i - 1).Points.DataBindXY(xx, Uy)
                Chart5.Series(i - 1).Points.DataBindXY(xx, Vx)
                Chart6.Series(i - 1).Points.DataBindXY(xx, Vz)

                ' Circle markers with a transparent colour tell this series apart in tooltips
                ' without drawing visible markers.
                Chart1.Series(i - 1).MarkerStyle = MarkerStyle.Circle
                Chart2.Series(i - 1).MarkerStyle = MarkerStyle.Circle
                Chart3.Series(i - 1).MarkerStyle = MarkerStyle.Circle
                Chart4.Series(i - 1).MarkerStyle = MarkerStyle.Circle
                Chart5.Series(i - 1).MarkerStyle = MarkerStyle.Circle
                Chart6.Series(i - 1).MarkerStyle = MarkerStyle.Circle

                Chart1.Series(i - 1).MarkerColor = Color.Transparent
                Chart2.Series(i - 1).MarkerColor = Color.Transparent
                Chart3.Series(i - 1).MarkerColor = Color.Transparent
                Chart4.Series(i - 1).MarkerColor = Color.Transparent
                Chart5.Series(i - 1).MarkerColor = Color.Transparent
                Chart6.Series(i - 1).MarkerColor = Color.Transparent


                ' The export uses the arrays of the user-chosen flow line, because it was computed
                ' last.
                If flagwrite = True Then
                    ' Sauvegarde du champ de vitesse
                    Dim dtt As Single
                    ' dtt starts at -1, so the first equivalent rate, which is never negative,
                    ' replaces it. The loop leaves dtt holding the largest per-increment
                    ' equivalent rate.
                    dtt = -1
                    Dim expp As Single
                    expp = 0

                    Dim V11(), V13(), V33(), V31() As Single
                    ReDim V11(N), V13(N), V33(N), V31(N)

                    For ii = 0 To N - 1

                        V11(ii) = VX1(ii)
                        V13(ii) = -VX1(ii)
                        V31(ii) = (VX2(ii) + VX3(ii)) / 2
                        V33(ii) = (VX3(ii) + VX2(ii)) / 2
                        expp = Sqrt(2 / 3 * (V11(ii) * V11(ii) + V13(ii) * V13(ii) + V31(ii) * V31(ii) + V33(ii) * V33(ii)))
                        If dtt < expp Then
                            dtt = expp
                        End If

                    Next
                    Dim count_elem As Integer
                    count_elem = -1
                    For i = 0 To N - 1

                        expp = Sqrt(2 / 3 * (V11(i) * V11(i) + V13(i) * V13(i) + V31(i) * V31(i) + V33(i) * V33(i)))

                        ' An increment is kept only if its equivalent rate is above one thousandth
                        ' of the maximum. For example, a maximum of 0.5 drops any rate of 0.0005
                        ' or less. The kept rows are packed into L11, L12, L31 and L32, which grow
                        ' with ReDim Preserve.
                        If expp > dtt / 1000 Then
                            count_elem = count_elem + 1
                            ReDim Preserve L11(count_elem), L12(count_elem), L31(count_elem), L32(count_elem), L33(count_elem)

                            L11(count_elem) = VX1(i)
                            L12(count_elem) = VX2(i)
                            L31(count_elem) = -VX1(i)
                            L32(count_elem) = VX3(i)


                        End If
                    Next

                    SaveFileDialog1.Filter = "Velocity Gradient files (*.vel)|*.vel"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso SaveFileDialog1.FileName <> String.Empty Then
                        'Fichier sauvegarde
                        outfull = SaveFileDialog1.FileName
                        TB_file.Text = outfull
                        If File.Exists(outfull) = True Then
                            Dim F As New FileInfo(outfull)
                            F.Delete()
                        End If
                        ' The file has a title line, a column header, and then a line holding
                        ' count_elem, the zero-based index of the last kept row. After that come
                        ' count_elem + 1 rows, each with a step number, dt = Tempsessai/N and nine
                        ' tensor values plus volume. The values are L11 in the L11 column, VX2 in
                        ' the L13 column, VX3 in the L31 column and -L11 in the L33 column, so the
                        ' trace is zero, and zeros everywhere else.
                        Dim f2 As StreamWriter = New StreamWriter(outfull)
                        f2.WriteLine("Rolling Flowlines - TORVATRO-software")
                        f2.WriteLine("         dt         L11        L12       L13       L21      L22       L23       L31       L32      L33      volume")
                        f2.WriteLine(count_elem.ToString)

                        For j = 0 To count_elem
                            f2.WriteLine((j + 1).ToString + "     " + (Tempsessai / N).ToString + "     " + L11(j).ToString + "     0.00000     " + L12(j).ToString + "     0.00000     0.00000     0.00000     " + L32(j).ToString + "     0.00000     " + (-L11(j)).ToString + "     0.00000")
                        Next
                        f2.Close()

                        Dim result As DialogResult
                        Dim msg = "The velocity file composed of " + (count_elem + 1).ToString + " increments, has been created in " + outfull
                        Dim mySdecision As New MessageBox(msg, False, False, "succes")

                        result = mySdecision.ShowDialog()
                        ' flagwrite is cleared on success and again after the block. A cancelled
                        ' dialog therefore also ends the export request, and the next
                        ' recalculation will not write unless the flag is set again.
                        flagwrite = False
                    End If
                End If
                flagwrite = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' flagtot is True only when the title, both roll speeds and the speed ratio have all been
    ''' given. Any one of them missing sets it to False.
    ''' </summary>
    Private Sub autoriserolling()
        If flagtitle = True And flagspeedup = True And flagspeedlow = True And flagspeedratio = True Then
            flagtot = True
        Else
            flagtot = False
        End If
    End Sub
End Class

' Draws one grain direction as a coloured dot on an inverse pole figure, and turns direction
' vectors into small integer Miller-style indices. The drawing path builds a rotation matrix from
' Euler angles, applies it to a Miller vector and normalizes the result.
' projection_IPF_couleur_NEW then turns the unit vector into a colour and polar coordinates, which
' a point-group branch places in pixels. The drawing reads the symmetry tables and phases held by
' lo_EBSD and one option on EBSD_Interface. The index conversion scales and rounds each component,
' then reduces the three values through PGCD or by the smallest nonzero magnitude.
Imports System.Drawing.Imaging

Imports Accord.Controls

Partial Public Class projstereo_EBSD
    Inherits Form

    ''' <summary>
    ''' Places and paints one dot for the direction (le_h, le_k, le_l) of a grain with Euler angles
    ''' lf1, lf0, lf2 in phase lp, which is one-based since every table lookup uses lp - 1. The
    ''' values x1, y2, ym, diamfdp and rayon set where each point group's sector lands, and the dot
    ''' is pointsize pixels wide.
    ''' </summary>
    Public Sub draw_une_projection_IPF_local_info(legraph As Graphics, lf1 As Single, lf0 As Single, lf2 As Single, lp As Integer, le_h As Integer, le_k As Integer, le_l As Integer, ratio_m3 As Single, x1 As Single, y1 As Single, x2 As Single, y2 As Single, xm As Single, ym As Single, diamfdp As Single, rayon As Single, pointsize As Integer, is_colored_forced As Boolean, lacouleurforce As Color, is_circle_only As Boolean)
        ' Each array holds 25 entries, indices 0 to 24, filled one per row of the phase's symmetry
        ' table and passed on with lesnb so the callee knows how many entries are set.
        Dim nb() = New Double(24) {}
        Dim naxe_h() = New Double(24) {}
        Dim naxe_k() = New Double(24) {}
        Dim naxe_l() = New Double(24) {}
        Dim naxepc_h() = New Double(24) {}
        Dim naxepc_k() = New Double(24) {}
        Dim naxepc_l() = New Double(24) {}
        Dim angle() = New Double(24) {}
        Dim signe() = New Double(24) {}
        Dim resultat() As Single
        Dim newh As Single
        Dim newk As Single
        Dim newl As Single
        Dim normenew As Single
        Dim ccouleur As Color
        Dim theta As Single
        Dim rho As Single
        Dim xfdp As Single
        Dim yfdp As Single
        Dim new_rayon As Single
        Dim mabrushfdp As SolidBrush
        Dim ityyppp As Integer
        Dim rectfdp As RectangleF
        For ityyppp = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count - 1
            nb(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(0)
            naxe_h(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(1)
            naxe_k(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(2)
            naxe_l(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(3)
            naxepc_h(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(4)
            naxepc_k(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(5)
            naxepc_l(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(6)
            angle(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(7)
            signe(ityyppp) = lo_EBSD.LesMatSyms(lp - 1).Rows(ityyppp).Item(8)
        Next
        ' With this option checked, hexagonal phases get an extra 60 degrees (pi/3) on the third
        ' Euler angle before the matrix is built.
        If EBSD_Interface.RB_y_in_a.Checked And (lo_EBSD.les_phases(lp - 1).SystemCrist = "Hexagonal") Then
            lf2 = lf2 + Math.PI / 3
        End If
        Dim LaMatrice(2, 2) As Single
        LaMatrice = Public_Functions.rotate_repere_frame_user(Public_Functions.EULER(lf1, lf0, lf2))
        resultat = Public_Functions.mat2D_to_mat1D(LaMatrice)
        ' The flattened matrix is read row by row, so newh, newk and newl are the rows of
        ' LaMatrice applied to the Miller vector.
        newh = resultat(0) * le_h + resultat(1) * le_k + resultat(2) * le_l
        newk = resultat(3) * le_h + resultat(4) * le_k + resultat(5) * le_l
        newl = resultat(6) * le_h + resultat(7) * le_k + resultat(8) * le_l
        normenew = Math.Sqrt(newh * newh + newk * newk + newl * newl)
        ' A zero vector, such as an input of (0, 0, 0), cannot be normalized, so the sub returns
        ' without drawing anything.
        If normenew = 0 Then
            newh = 0.0
            newk = 0.0
            newl = 0.0
            Exit Sub
        End If
        newh = newh / normenew
        newk = newk / normenew
        newl = newl / normenew

        Dim AA = newh
        Dim BB = newk
        Dim CC = newl
        Dim les_phases_ = lo_EBSD.les_phases(lp - 1)
        Dim lesnb As Integer = lo_EBSD.LesMatSyms(lp - 1).Rows.Count()
        ' The unit vector, the symmetry operators and their count go to
        ' projection_IPF_couleur_NEW, which returns the dot colour and the polar coordinates theta
        ' (angle) and rho (radius) used below.
        Dim rst As Public_Functions.IPF_couleur_rhotheta = Public_Functions.projection_IPF_couleur_NEW(AA, BB, CC, les_phases_, nb, naxe_h, naxe_k, naxe_l,
                            naxepc_h, naxepc_k, naxepc_l, angle, signe, lesnb)


        ccouleur = rst.lacouleur
        theta = rst.theta
        rho = rst.rho
        ' rayonm3 is a pixel length used by the tetragonal and hexagonal layouts. For rayon = 0,
        ' new_rayon = atan(1) = pi/4 and rayonm3 = tan(pi/8) * diamfdp, about 0.414 * diamfdp; for
        ' rayon = 1 it is about 0.518 * diamfdp.
        new_rayon = Math.Atan(1 / Math.Sqrt(1 + rayon * rayon))
        Dim rayonm3 As Single
        rayonm3 = Math.Tan(Math.PI / 4 - new_rayon / 2) * diamfdp


        ' Each branch maps (rho, theta) to pixels. Half-scale branches centre the plot: rho = 0
        ' lands at (x1 + diamfdp/2, y2 + diamfdp/2), and rho = 1, theta = 0 gives x = x1 +
        ' diamfdp. Full-scale branches put rho = 0 at a corner instead, for example (x1, y2 +
        ' diamfdp) for 222. A group name that is not listed leaves xfdp and yfdp at 0.
        Select Case lo_EBSD.les_phases(lp - 1).Groupe_Ponc2

            Case "1", "m"

                xfdp = x1 + rho * Math.Cos(theta) * diamfdp / 2 + diamfdp / 2
                yfdp = y2 - rho * Math.Sin(theta) * diamfdp / 2 + diamfdp / 2

            Case "-1", "2", "2/m"

                xfdp = x1 + rho * Math.Cos(theta) * diamfdp / 2 + diamfdp / 2
                yfdp = y2 - rho * Math.Sin(theta) * diamfdp / 2 + diamfdp / 2

            Case "222", "mm2", "mmm"


                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp)
                yfdp = y2 - (rho * Math.Sin(theta) * diamfdp) + diamfdp

            Case "4", "-4", "4/m"

                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp)
                yfdp = y2 - (rho * Math.Sin(theta) * diamfdp) + diamfdp

            Case "422", "4mm", "-42m", "4/mmm"

                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp)
                yfdp = y1 + rayonm3 * Math.Sin(Math.PI / 4) - (rho * Math.Sin(theta) * diamfdp) - diamfdp 'm3

            Case "3", "-6"
                xfdp = x1 + rho * Math.Cos(theta) * diamfdp / 2 + diamfdp / 2
                yfdp = y2 - rho * Math.Sin(theta) * diamfdp / 2 + diamfdp / 2

            Case "-3", "6", "6/m"

                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp)
                yfdp = y1 + rayonm3 * Math.Sin(Math.PI / 3) - (rho * Math.Sin(theta) * diamfdp) - diamfdp 'm3

            Case "32", "3m", "-6m2"
                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp)
                yfdp = y1 + rayonm3 * Math.Sin(Math.PI / 3) - (rho * Math.Sin(theta) * diamfdp) - diamfdp 'm3
            Case "-3m", "622", "6mm", "6/mmm"
                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp)
                yfdp = y2 + diamfdp / 2 - (rho * Math.Sin(theta) * diamfdp) 'm3

            Case "23", "m3"

                ' Cubic groups use twice diamfdp as their scale. For 23 and m3, rho is first
                ' shrunk to 0.8 of its value, so rho = 0.5 becomes 0.4 and theta = 0 gives x = x1
                ' + 0.8 * diamfdp.
                ratio_m3 = 0.8
                rho = (ratio_m3) * rho
                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp * 2)
                yfdp = (ym) + (rayon / 2 - ((rho) * Math.Sin(theta) * diamfdp * 2))
            Case "432", "-43m", "m3m"
                ' Here rho is kept as it is, so rho = 0.5 and theta = 0 give x = x1 + diamfdp.
                ratio_m3 = 1.0
                xfdp = x1 + (rho * Math.Cos(theta) * diamfdp * 2)
                yfdp = (ym) + rayon / 2 - ((rho) * Math.Sin(theta) * diamfdp * 2)
        End Select

        mabrushfdp = New SolidBrush(ccouleur)
        ' The forced colour replaces the projection colour only for the filled dot; the outline
        ' branch below always draws with lacouleurforce.
        If is_colored_forced Then
            mabrushfdp.Color = lacouleurforce
        End If
        ' Int floors the centred corner and Abs turns a negative result positive, so -3.4 becomes
        ' -4 and then 4.
        rectfdp.X = Math.Abs(Int(xfdp - pointsize / 2))
        rectfdp.Y = Math.Abs(Int(yfdp - pointsize / 2))
        rectfdp.Width = pointsize
        rectfdp.Height = pointsize
        If is_circle_only Then
            Using lepenfdp As New Drawing.Pen(lacouleurforce, 1)
                legraph.DrawEllipse(lepenfdp, rectfdp)
            End Using
        Else
            legraph.FillEllipse(mabrushfdp, rectfdp)
        End If
        mabrushfdp.Dispose()
    End Sub

    ''' <summary>
    ''' Components are multiplied by 100 and rounded with CInt, then reduced. If all three are zero,
    ''' the result is (0, 0, 0). If all three are nonzero, they are divided by the common divisor
    ''' that PGCD finds. One or two zero components are handled by the branches below.
    ''' </summary>
    Public Function Vect_to_Miller_IPF(xx As Double, yy As Double, zz As Double) As Array
        Dim vect As vecteur
        Dim facteur As Single = 100
        Dim Miller(2) As Integer
        vect.X = xx * facteur
        vect.Y = yy * facteur
        vect.Z = zz * facteur
        Miller(0) = CInt(vect.X)
        Miller(1) = CInt(vect.Y)
        Miller(2) = CInt(vect.Z)
        If Miller(0) = 0 And Miller(1) = 0 And Miller(2) = 0 Then
            Vect_to_Miller_IPF = Miller
        Else
            Dim diviseur As Integer
            ' Example: (0.5, 0.5, 0.7) scales to (50, 50, 70), whose largest shared divisor is 10,
            ' which gives (5, 5, 7).
            If Miller(0) <> 0 And Miller(1) <> 0 And Miller(2) <> 0 Then
                If Miller(0) = Miller(1) And Miller(0) = Miller(2) Then
                    diviseur = Math.Min(10, Math.Min(Miller(0), Math.Min(Miller(1), Miller(2))))
                Else
                    diviseur = 10
                End If
                diviseur = Math.Min(10, Math.Min(Miller(0), Math.Min(Miller(1), Miller(2))))
                Miller = PGCD(Miller)
                Vect_to_Miller_IPF = Miller
            ElseIf Miller(0) = 0 Then
                If Miller(1) = 0 Then
                    ' A lone nonzero component divided by itself gives 1 whatever its sign, so (0,
                    ' 0, -0.4) gives (0, 0, 1).
                    Miller(2) = Miller(2) / Miller(2)
                    Vect_to_Miller_IPF = Miller
                ElseIf Miller(2) = 0 Then
                    Miller(1) = Miller(1) / Miller(1)
                    Vect_to_Miller_IPF = Miller
                Else
                    ' The two nonzero components are divided by the one of smaller magnitude and rounded.
                    ' Example: (0, 50, 100) gives (0, 1, 2); (0, 30, 70) gives (0, 1, 2).
                    diviseur = Math.Min(Math.Abs(Miller(1)), Math.Abs(Miller(2)))
                    Miller(1) = Miller(1) / diviseur
                    Miller(2) = Miller(2) / diviseur
                    Vect_to_Miller_IPF = Miller
                End If
            ElseIf Miller(1) = 0 Then
                If Miller(2) = 0 Then
                    Miller(0) = Miller(0) / Miller(0)
                    Vect_to_Miller_IPF = Miller
                Else
                    ' The same rule applies when the second index is zero. The Double quotient is
                    ' rounded when it is assigned to the Integer, so (-30, 0, 60) gives (-1, 0,
                    ' 2).
                    diviseur = Math.Min(Math.Abs(Miller(0)), Math.Abs(Miller(2)))
                    Miller(0) = Miller(0) / diviseur
                    Miller(2) = Miller(2) / diviseur
                    Vect_to_Miller_IPF = Miller
                End If
            ElseIf Miller(2) = 0 Then
                diviseur = Math.Min(Math.Abs(Miller(0)), Math.Abs(Miller(1)))
                Miller(0) = Miller(0) / diviseur
                Miller(1) = Miller(1) / diviseur
                Vect_to_Miller_IPF = Miller
            Else
                Vect_to_Miller_IPF = Miller
            End If
        End If
    End Function

    ''' <summary>
    ''' Scales the vector by 1000 and maps it to three integers. The first is aa times x, the second
    ''' is aa times x and y weighted by the cosine and sine of gamma * rad, and the third is cc
    ''' times z. No reduction follows, so (1, 0, 0) with aa = 1 gives (1000, the rounded value of
    ''' 1000 * cos(gamma * rad), 0).
    ''' </summary>
    Public Function Vect_to_Miller_IPF_HEX(xx As Double, yy As Double, zz As Double, aa As Single, cc As Single, gamma As Single) As Array
        Dim vect As vecteur
        Dim facteur As Single = 1000
        Dim Miller(2) As Integer
        vect.X = facteur * xx
        vect.Y = facteur * yy
        vect.Z = facteur * zz
        Miller(0) = CInt(aa * vect.X)
        Miller(1) = CInt(aa * (Math.Sin(gamma * rad) * vect.Y + Math.Cos(gamma * rad) * vect.X))
        Miller(2) = CInt(cc * vect.Z)
        Vect_to_Miller_IPF_HEX = Miller
    End Function

    ''' <summary>
    ''' Finds the largest divisor from 100 down to 2 that leaves no remainder on all three values
    ''' and divides by it. If there is none, the values come back unchanged, and a zero component is
    ''' divisible by any candidate. Divisors above 100 are never tried: (40, 80, 100) gives (2, 4,
    ''' 5) through 20, while (200, 400, 600) gives (2, 4, 6) through 100.
    ''' </summary>
    Private Function PGCD(Miller() As Integer) As Array
        Dim diviseur As Single
        Dim lepgcd As Single
        Dim resultat(2) As Integer
        lepgcd = 1
        diviseur = 100
        Do
            If Miller(0) Mod diviseur = 0 And Miller(1) Mod diviseur = 0 And Miller(2) Mod diviseur = 0 Then
                lepgcd = diviseur
                Exit Do
            End If
            diviseur = diviseur - 1
        Loop While diviseur >= 2
        resultat(0) = Miller(0) / lepgcd
        resultat(1) = Miller(1) / lepgcd
        resultat(2) = Miller(2) / lepgcd
        Return resultat
    End Function

    Public Sub draw_les_projections(g As Graphics)
    End Sub

End Class

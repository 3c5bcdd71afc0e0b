Imports System.Data.OleDb
Imports System.Math
Imports System.Security.Cryptography
Imports System.Windows.Media.Media3D

Partial Public Module EDUCATION_Miller_indices_3D

    ''' <summary>
    ''' Adds the section of the current cell by plane (hh kk ll) as triangles to
    ''' plan_cryst(nb_plan_cryst - 1), which must already exist, so nb_plan_cryst must be at least
    ''' 1. transparence runs from 0 (opaque) to 1 (invisible). Outside that range, CByte throws
    ''' OverflowException.
    ''' </summary>
    Sub trace_un_plan_cryst_new(ByVal hh As Single, ByVal kk As Single, ByVal ll As Single, ByVal couleur As Color, ByVal transparence As Single)
        Dim alp As Single, beta As Single, gamma As Single
        Dim A, B, C, D, E, F, G, H, Icentre As Point3D
        Dim a1 As Single = la_phase_courante.latt_a
        Dim b1 As Single = la_phase_courante.Latt_b
        Dim c1 As Single = la_phase_courante.latt_c
        Dim al As Single = la_phase_courante.latt_al
        Dim be As Single = la_phase_courante.latt_be
        Dim ga As Single = la_phase_courante.latt_ga
        Dim cosal As Single = Cos(al * Math.PI / 180)
        Dim coste As Single = Cos(be * Math.PI / 180)
        Dim cosga As Single = Cos(ga * Math.PI / 180)
        Dim sinal As Single = Sin(al * Math.PI / 180)
        Dim sinte As Single = Sin(be * Math.PI / 180)
        Dim singa As Single = Sin(ga * Math.PI / 180)
        Dim aa, bb As Single
        Dim Maxim As Single = Max(a1, b1)
        Maxim = Max(Maxim, c1)
        ' The longest edge maps to X_tole / 1.5 and the other edges keep their ratio. For example,
        ' X_tole = 3, a = b = 4 and c = 8 give aa = bb = 1 and cc = 2.
        aa = X_tole / Maxim * a1 / 1.5
        bb = X_tole / Maxim * b1 / 1.5
        Dim cc As Single = X_tole / Maxim * c1 / 1.5 ' s["u ajoute .5 causque f"] trace des oblqiue parfois ...

        ' JE DIVISE PAR 1.5 pour obtenir une grille raisonnable dans AT explorer 3D

        Dim aX, aY, aZ As Single
        Dim bX, bY, bZ As Single
        Dim cX, cY, cZ As Single

        ' RAPPEL : matrice de maille
        '     |        a             b.cos(gamma)               c.cos(beta)    |
        ' M = |        0          b.sin(gamma)               c.[cos(alpha)-cos(beta).cos(gamma)]/sin(gamma)     |
        '     |        0                   0                   c.oV/[sin(gamma).sqrt(1-cos(beta)²)]   |

        ' avec V le volume de la maille 
        ' avec oV = sqrt(1+2cos(alpha)cos(beta)cos(gamma)-[cos(alpha)²+cos(beta)²+cos(gamma)²])

        aX = aa * 1 'normalement ici c'est 1 mais j'ai viré le facteur 1/3 qui avait été ajouté 
        aY = 0
        aZ = 0
        bX = bb * cosga
        bY = bb * singa
        bZ = 0
        cX = cc * coste
        cY = cc * (cosal - coste * cosga) / singa
        ' The root holds 1 - cos²α - cos²β - cos²γ + 2·cosα·cosβ·cosγ. Angles that cannot form a
        ' cell make it negative and cZ becomes NaN. For a cubic cell the root is 1 and cZ = cc.
        cZ = cc * Sqrt(singa * singa - cosal * cosal - coste * coste + 2 * cosal * coste * cosga) / singa

        A = New Point3D(0, 0, 0)
        B = New Point3D(aX, aY, aZ)
        E = New Point3D(bX, bY, bZ)
        D = New Point3D(cX, cY, cZ)


        ' REMPLISSAGE DES POINTS DU PARALLELOGRAMME
        C = B + D
        F = B + E
        G = B + D + E
        H = E + D   'forcément en face de B
        ' This is half of a + b + c, the cell centre, rounded to 3 decimals. It is later
        ' subtracted from every drawn vertex.
        Icentre = B + E + D  ' fait un peu doublon avec G mais au cas où ...
        'on va resaisir avec X/2, Y/2 et Z/2
        Icentre.X = Math.Round(Icentre.X / 2, 3)
        Icentre.Y = Math.Round(Icentre.Y / 2, 3)
        Icentre.Z = Math.Round(Icentre.Z / 2, 3)

        ' Corner order used by the edge tables is 0 A, 1 B = a, 2 C = a+c, 3 D = c, 4 E = b, 5 F =
        ' a+b, 6 G = a+b+c, 7 H = b+c.
        Dim PPP(7) As Point3D

        PPP(0).X = A.X : PPP(0).Y = A.Y : PPP(0).Z = A.Z
        PPP(1).X = B.X : PPP(1).Y = B.Y : PPP(1).Z = B.Z
        PPP(2).X = C.X : PPP(2).Y = C.Y : PPP(2).Z = C.Z
        PPP(3).X = D.X : PPP(3).Y = D.Y : PPP(3).Z = D.Z
        PPP(4).X = E.X : PPP(4).Y = E.Y : PPP(4).Z = E.Z
        PPP(5).X = F.X : PPP(5).Y = F.Y : PPP(5).Z = F.Z
        PPP(6).X = G.X : PPP(6).Y = G.Y : PPP(6).Z = G.Z
        PPP(7).X = H.X : PPP(7).Y = H.Y : PPP(7).Z = H.Z

        ' The box limits and edge directions below are computed from these rounded corners.
        For i = 0 To 7
            PPP(i).X = Math.Round(PPP(i).X, 2)
            PPP(i).Y = Math.Round(PPP(i).Y, 2)
            PPP(i).Z = Math.Round(PPP(i).Z, 2)
        Next

        'des tableaux comme ça, ça prend du temps de les calculer à chaque fois donc je pensais à  m[“obtenir un calcul plus rapide des extrema. 

        ' Pour aller plus vite, j[“ai implémenté des valeurs Min et Max des coordonnées de chacun des 8 vertex du parallélépipède

        Dim Xmini, Ymini, Zmini As Single
        Dim x_tab(7), y_tab(7), z_tab(7) As Single

        For i = 0 To 7
            x_tab(i) = PPP(i).X
            y_tab(i) = PPP(i).Y
            z_tab(i) = PPP(i).Z
        Next

        ' The limits form the axis-aligned box of the eight corners, not the cell faces. For a
        ' cell with oblique angles, this box is larger than the cell.
        Xmini = Minifromarray1D(x_tab)
        Ymini = Minifromarray1D(y_tab)
        Zmini = Minifromarray1D(z_tab)

        Dim Xmaxi, Ymaxi, Zmaxi As Single
        Xmaxi = Maxifromarray1D(x_tab)
        Ymaxi = Maxifromarray1D(y_tab)
        Zmaxi = Maxifromarray1D(z_tab)

        ' When this is unchecked nothing is added, but the group's transform is still reset at the
        ' end.
        If EDUCATION_Miller_indices.CB_show_plan.Checked Then

            ' For example, transparence 0.4 gives alpha 0.6 × 255 = 153.
            Dim alpha_transp As Integer = CInt((1 - transparence) * 255)
            Dim couleur_in_media As System.Windows.Media.Color = System.Windows.Media.Color.FromArgb(CByte(alpha_transp), couleur.R, couleur.G, couleur.B)
            ' The twelve cell edges by index are 0 A-B, 1 A-E, 2 B-F, 3 E-F, 4 A-D, 5 B-C, 6 F-G,
            ' 7 E-H, 8 D-C, 9 D-H, 10 C-G and 11 H-G. The same index pairs a start corner in
            ' PPP_face with its direction in PPP_normal.
            Dim PPP_face(11), PPP_normal(11) As vecteur
            Dim PPP_facematinit_ou_pas(11) As Single
            Dim pppp(11) As Point3D 'le nouveau array des points qui se redresse

            'les paquets des 12 triangles de la mailles -- en normal et face

            PPP_face(0).X = CSng(PPP(0).X) : PPP_face(0).Y = CSng(PPP(0).Y) : PPP_face(0).Z = CSng(PPP(0).Z)
            PPP_face(1).X = CSng(PPP(0).X) : PPP_face(1).Y = CSng(PPP(0).Y) : PPP_face(1).Z = CSng(PPP(0).Z)
            PPP_face(2).X = CSng(PPP(1).X) : PPP_face(2).Y = CSng(PPP(1).Y) : PPP_face(2).Z = CSng(PPP(1).Z)
            PPP_face(3).X = CSng(PPP(4).X) : PPP_face(3).Y = CSng(PPP(4).Y) : PPP_face(3).Z = CSng(PPP(4).Z)
            PPP_face(4).X = CSng(PPP(0).X) : PPP_face(4).Y = CSng(PPP(0).Y) : PPP_face(4).Z = CSng(PPP(0).Z)
            PPP_face(5).X = CSng(PPP(1).X) : PPP_face(5).Y = CSng(PPP(1).Y) : PPP_face(5).Z = CSng(PPP(1).Z)
            PPP_face(6).X = CSng(PPP(5).X) : PPP_face(6).Y = CSng(PPP(5).Y) : PPP_face(6).Z = CSng(PPP(5).Z)
            PPP_face(7).X = CSng(PPP(4).X) : PPP_face(7).Y = CSng(PPP(4).Y) : PPP_face(7).Z = CSng(PPP(4).Z)
            PPP_face(8).X = CSng(PPP(3).X) : PPP_face(8).Y = CSng(PPP(3).Y) : PPP_face(8).Z = CSng(PPP(3).Z)
            PPP_face(9).X = CSng(PPP(3).X) : PPP_face(9).Y = CSng(PPP(3).Y) : PPP_face(9).Z = CSng(PPP(3).Z)
            PPP_face(10).X = CSng(PPP(2).X) : PPP_face(10).Y = CSng(PPP(2).Y) : PPP_face(10).Z = CSng(PPP(2).Z)
            PPP_face(11).X = CSng(PPP(7).X) : PPP_face(11).Y = CSng(PPP(7).Y) : PPP_face(11).Z = CSng(PPP(7).Z)


            ' Each direction is the start corner minus the end corner. A point on edge i is
            ' PPP_face(i) + t·PPP_normal(i), with t = 0 at the start and t = -1 at the end, so
            ' only t in [-1, 0] lies on the edge itself.
            PPP_normal(0).X = CSng(PPP(0).X - PPP(1).X) : PPP_normal(0).Y = CSng(PPP(0).Y - PPP(1).Y) : PPP_normal(0).Z = CSng(PPP(0).Z - PPP(1).Z)
            PPP_normal(1).X = CSng(PPP(0).X - PPP(4).X) : PPP_normal(1).Y = CSng(PPP(0).Y - PPP(4).Y) : PPP_normal(1).Z = CSng(PPP(0).Z - PPP(4).Z)
            PPP_normal(2).X = CSng(PPP(1).X - PPP(5).X) : PPP_normal(2).Y = CSng(PPP(1).Y - PPP(5).Y) : PPP_normal(2).Z = CSng(PPP(1).Z - PPP(5).Z)
            PPP_normal(3).X = CSng(PPP(4).X - PPP(5).X) : PPP_normal(3).Y = CSng(PPP(4).Y - PPP(5).Y) : PPP_normal(3).Z = CSng(PPP(4).Z - PPP(5).Z)
            PPP_normal(4).X = CSng(PPP(0).X - PPP(3).X) : PPP_normal(4).Y = CSng(PPP(0).Y - PPP(3).Y) : PPP_normal(4).Z = CSng(PPP(0).Z - PPP(3).Z)
            PPP_normal(5).X = CSng(PPP(1).X - PPP(2).X) : PPP_normal(5).Y = CSng(PPP(1).Y - PPP(2).Y) : PPP_normal(5).Z = CSng(PPP(1).Z - PPP(2).Z)
            PPP_normal(6).X = CSng(PPP(5).X - PPP(6).X) : PPP_normal(6).Y = CSng(PPP(5).Y - PPP(6).Y) : PPP_normal(6).Z = CSng(PPP(5).Z - PPP(6).Z)
            PPP_normal(7).X = CSng(PPP(4).X - PPP(7).X) : PPP_normal(7).Y = CSng(PPP(4).Y - PPP(7).Y) : PPP_normal(7).Z = CSng(PPP(4).Z - PPP(7).Z)
            PPP_normal(8).X = CSng(PPP(3).X - PPP(2).X) : PPP_normal(8).Y = CSng(PPP(3).Y - PPP(2).Y) : PPP_normal(8).Z = CSng(PPP(3).Z - PPP(2).Z)
            PPP_normal(9).X = CSng(PPP(3).X - PPP(7).X) : PPP_normal(9).Y = CSng(PPP(3).Y - PPP(7).Y) : PPP_normal(9).Z = CSng(PPP(3).Z - PPP(7).Z)
            PPP_normal(10).X = CSng(PPP(2).X - PPP(6).X) : PPP_normal(10).Y = CSng(PPP(2).Y - PPP(6).Y) : PPP_normal(10).Z = CSng(PPP(2).Z - PPP(6).Z)
            PPP_normal(11).X = CSng(PPP(7).X - PPP(6).X) : PPP_normal(11).Y = CSng(PPP(7).Y - PPP(6).Y) : PPP_normal(11).Z = CSng(PPP(7).Z - PPP(6).Z)


            Dim DistAB, DistAE, DistAD As Single

            DistAB = CSng(Math.Sqrt((PPP(0).X - PPP(1).X) ^ 2 + (PPP(0).Y - PPP(1).Y) ^ 2 + (PPP(0).Z - PPP(1).Z) ^ 2))
            DistAE = CSng(Math.Sqrt((PPP(0).X - PPP(4).X) ^ 2 + (PPP(0).Y - PPP(4).Y) ^ 2 + (PPP(0).Z - PPP(4).Z) ^ 2))
            DistAD = CSng(Math.Sqrt((PPP(0).X - PPP(3).X) ^ 2 + (PPP(0).Y - PPP(3).Y) ^ 2 + (PPP(0).Z - PPP(3).Z) ^ 2))


            '-----------------------------------------------------------------------------------------------------------
            If (Math.Abs(hh) > 0 And Math.Abs(kk) > 0 And Math.Abs(ll) > 0) Then 'on garde hk et l initiaux
                ' Each intercept becomes edge length divided by index, in the same scaled units as
                ' the corners. For example, DistAB = 2 and h = 2 give alp = 1, halfway along a.
                hh = hh / DistAB
                kk = kk / DistAE
                ll = ll / DistAD


                ' Dividing by a positive length keeps every sign. When all three intercepts are
                ' negative, the plane cuts the axes behind A. Since (-h -k -l) and (h k l)
                ' describe the same set of planes, taking absolute values moves the plane to the
                ' side where the cell lies. Mixed signs are left as they are.
                If ((hh < 0) And (kk < 0) And (ll < 0)) Then 'cropped plane bug id life , when a plane grows bigger than a huge crystal
                    ' do not pass more than once. avois bugxxx
                    hh = Math.Abs(hh)
                    kk = Math.Abs(kk)
                    ll = Math.Abs(ll)
                End If

                alp = 1 / CSng(hh)  'de tte manière ON CALCULE LES INTERCEPT A PRIORI,
                beta = 1 / CSng(kk) 'ET ON DEFINIRA lorsqu’ON SAIT SI QUELLE EST UNE QUI EST INFINIE, POUR 
                gamma = 1 / CSng(ll)  'FAIRE intervenir LaMbdaX, Lambda’Y ou Lambda’Z
                For i = 0 To 11
                    ' Solves the plane x/alp + y/beta + z/gamma = 1, multiplied through by
                    ' alp·beta·gamma, for the edge parameter t. For a cubic cell with aa = 1 and
                    ' indices (1 1 1), alp = beta = gamma = 1. Edge 0 starts at (0,0,0) with
                    ' direction (-1,0,0), so t = (1 - 0) / (-1) = -1, which is corner B.
                    PPP_facematinit_ou_pas(i) = (((alp * beta * gamma) - (PPP_face(i).X * beta * gamma) - (PPP_face(i).Y * alp * gamma) - (PPP_face(i).Z * beta * alp)) / ((PPP_normal(i).X * beta * gamma) + (PPP_normal(i).Y * alp * gamma) + (PPP_normal(i).Z * beta * alp)))
                Next
            End If

            '----------------------------------       si h=0 
            If ((hh = 0) And (Math.Abs(kk) > 0) And (Math.Abs(ll) > 0)) Then 'on garde kl initaux, lui on le divise ou le multiplie 
                ' Dividing by 10 keeps each index zero or non-zero, so at most one of the four
                ' branches runs per call. Here the intercepts become 10/k and 10/l, which are
                ' fixed numbers and are not scaled by the edge lengths as in the branch above.
                kk = kk / 10
                ll = ll / 10

                If ((kk < 0) And (ll < 0)) Then 'cropped plane bug id life , when a plane grows bigger than a huge crystal
                    ' do not pass more than once. avois bugxxx
                    kk = Math.Abs(kk)
                    ll = Math.Abs(ll)
                End If

                beta = 1 / CSng(kk) 'ET ON DEFINIRA lorsqu’ON SAIT SI QUELLE EST UNE QUI EST INFINIE, POUR 'FAIRE intervenir LaMbdaX, Lambda’Y ou Lambda’Z

                gamma = 1 / CSng(ll)  'FAIRE intervenir LaMbdaX, Lambda’Y ou Lambda’Z
                For i = 0 To 11
                    ' Solves y + (beta/gamma)·z = beta along each edge. x plays no part, so the
                    ' plane runs parallel to the X axis, which is the a direction. alp is not set
                    ' in this branch and stays 0.
                    PPP_facematinit_ou_pas(i) = (((beta) - (PPP_face(i).Y) - (beta) * (PPP_face(i).Z) / (gamma)) / ((beta * PPP_normal(i).Z / (gamma)) + PPP_normal(i).Y))
                Next
            End If
            '-----------------------------------------------------------
            If ((Math.Abs(hh) > 0) And (kk = 0) And (Math.Abs(ll) > 0)) Then 'on garde hl initiaux  en diviser / ou en multipliant
                hh = hh / 10
                ll = ll / 10
                If ((hh < 0) And (ll < 0)) Then 'cropped plane bug id life , when a plane grows bigger than a huge crystal
                    ' do not pass more than once. avois bugxxx
                    hh = Math.Abs(hh)
                    ll = Math.Abs(ll)
                End If

                alp = 1 / CSng(hh)  'de tte manière ON CALCULE LES INTERCEPT A PRIORI,
                gamma = 1 / CSng(ll)  'FAIRE intervenir LaMbdaX, Lambda’Y ou Lambda’Z
                For i = 0 To 11
                    ' Solves x + (alp/gamma)·z = alp along each edge. y plays no part, so the
                    ' plane runs parallel to the Cartesian Y axis. beta is not set in this branch
                    ' and stays 0.
                    PPP_facematinit_ou_pas(i) = ((alp - (PPP_face(i).X) - (alp) * (PPP_face(i).Z) / (gamma)) / ((alp * PPP_normal(i).Z / (gamma)) + PPP_normal(i).X))
                Next
            End If
            '-----------------------------------------------------------------------------------------------------------
            If ((Math.Abs(hh) > 0) And (Math.Abs(kk) > 0) And (ll = 0)) Then 'ON GARDE hk INITIAUX ENCORE, MULTIPLIANT OU DIVISANT
                hh = hh / 10
                kk = kk / 10
                If ((hh < 0) And (kk < 0)) Then 'cropped plane bug id life , when a plane grows bigger than a huge crystal
                    ' do not pass more than once. avois bugxxx
                    hh = Math.Abs(hh)
                    kk = Math.Abs(kk)
                End If

                alp = 1 / CSng(hh)  'de tte manière ON CALCULE LES INTERCEPT A PRIORI,
                beta = 1 / CSng(kk) 'ET ON DEFINIRA lorsqu’ON SAIT SI QUELLE EST UNE qui est infinie, pour faire intervenir LaMbdaX, Lambda’Y ou Lambda’Z
                For i = 0 To 11
                    ' Solves y + (beta/alp)·x = beta along each edge. z plays no part, so the
                    ' plane runs parallel to the Z axis. gamma is not set in this branch and stays
                    ' 0.
                    PPP_facematinit_ou_pas(i) = ((beta - (PPP_face(i).Y) - (PPP_face(i).X) * (beta) / (alp)) / ((beta * PPP_normal(i).X / (alp)) + PPP_normal(i).Y))
                Next
            End If


            ' FIN AJOUT ENORME CE 4 JAN 2021

            ' le point le plus proche de B == face opposée à ABC c[“est PPP(1)
            Dim pp111 As Point3D
            Dim pp222 As Point3D
            Dim pp333 As Point3D
            Dim pp666 As Point3D


            If (Math.Abs(hh) > 0) And (kk = 0) And (ll = 0) Then
                pp111 = PPP(1)
                pp222 = PPP(2)
                pp333 = PPP(6)
                pp666 = PPP(5)

            End If

            If (hh = 0) And (Math.Abs(kk) > 0) And (ll = 0) Then
                pp111 = PPP(4)
                pp222 = PPP(5)
                pp333 = PPP(6)
                pp666 = PPP(7)
            End If
            If (hh = 0) And (kk = 0) And (Math.Abs(ll) > 0) Then
                pp111 = PPP(2)
                pp222 = PPP(3)
                pp333 = PPP(7)
                pp666 = PPP(6)
            End If

            ' C’est sur la grille, donc ça tolère qu’un point 
            ' par définition
            'aI=a1.X + Lamda1’ .vecX   soit a1.X + Lamda1’.vecX =c1.X  avec les 3 coordonnées à chaque fois

            For i = 0 To 11
                ' An edge parallel to the plane gives a zero denominator. Single division then
                ' yields Infinity or NaN rather than an exception, and a coordinate holding either
                ' always fails the box test below. With two or three zero indices, no branch above
                ' runs, every t stays 0, and the points are just the edge start corners.
                pppp(i).X = PPP_face(i).X + PPP_normal(i).X * PPP_facematinit_ou_pas(i)
                pppp(i).Y = PPP_face(i).Y + PPP_normal(i).Y * PPP_facematinit_ou_pas(i)
                pppp(i).Z = PPP_face(i).Z + PPP_normal(i).Z * PPP_facematinit_ou_pas(i)
            Next

            ' j[“arrondie pour gagner du temps dans la boucle
            For i = 0 To 11
                ' Rounding makes a corner reached from several edges compare equal, so the
                ' Distinct call below, which uses exact Point3D equality, keeps it once. With (1 1
                ' 1) in a cubic cell, edges 0, 2 and 5 all give B.
                pppp(i).X = Math.Round(pppp(i).X, 2)
                pppp(i).Y = Math.Round(pppp(i).Y, 2)
                pppp(i).Z = Math.Round(pppp(i).Z, 2)
            Next


            Dim list_points_in_range As List(Of Point3D)
            list_points_in_range = New List(Of Point3D)
            For i = 0 To 11
                ' The bounds are inclusive, so points lying exactly on a corner or on a box face
                ' count.
                If Math.Round(pppp(i).X, 2) >= Math.Round(Xmini, 2) And Math.Round(pppp(i).Y, 2) >= Math.Round(Ymini, 2) And Math.Round(pppp(i).Z, 2) >= Math.Round(Zmini, 2) And Math.Round(pppp(i).X, 2) <= Math.Round(Xmaxi, 2) And Math.Round(pppp(i).Y, 2) <= Math.Round(Ymaxi, 2) And Math.Round(pppp(i).Z, 2) <= Math.Round(Zmaxi, 2) Then
                    list_points_in_range.Add(pppp(i))
                End If
            Next

            ' REMOVE DUPLICATES ENTRIES FROM LIST OF POINT3D
            list_points_in_range = list_points_in_range.Distinct().ToList()

            ' Fewer than three distinct points cannot form a triangle, so the points are shifted
            ' by whole intercepts until at least three fall inside the box.
            If list_points_in_range.Count < 3 Then ' CA MARCHE ON EST FACE AUX CAS MARGINAUX
                ' - sur la toute première montre, celle de 5 15-20 fevrier
                ' - les cas particulier oU hk = 0, or kl = 0 ou hl = 0 ...
                ' - les cas de plans parallèles au grid ahahahaaaa
                ' EH BEN ON GROSSIT LE TRIANGLRE EN ALLONGEANT LE TETRAHDRON POUR COUPER LE PLAN ..

                ' level of increases (every time one level of increased is used up, level_increase becomes himself second level of increase
                ' level of increases (every time one level of increased is used up, level_decrease becomes himself  level of increase


                ' GROSSISSEMENT DU TETRADUKE 
                Dim PPP_points_save(11) As Point3D
                For i = 0 To 11
                    PPP_points_save(i) = pppp(i) ' save buffer
                    PPP_points_save(i) = pppp(i) ' save buffer
                    PPP_points_save(i) = pppp(i) ' save buffer
                Next

                ' This tries 7 × 7 × 7 = 343 offsets, each a multiple from -3 to 3 of |alp|,
                ' |beta| and |gamma| along X, Y and Z. An intercept not set in this call is 0, so
                ' there is no shift along that axis. After each failed offset the points are
                ' restored, so offsets never accumulate. The GoTo leaves all three loops at the
                ' first offset that gives three or more points. If no offset succeeds, pppp holds
                ' the unshifted points and the list keeps what the last offset found.
                For i_grossi_X = -3 To 3 Step +1
                    For i_grossi_Y = -3 To 3 Step +1
                        For i_grossi_Z = -3 To 3 Step +1
                            For i = 0 To 11
                                pppp(i).X += i_grossi_X * Abs(alp)
                                pppp(i).Y += i_grossi_Y * Abs(beta)
                                pppp(i).Z += i_grossi_Z * Abs(gamma)
                            Next


                            list_points_in_range.Clear() ' on re-essaye autre decalages
                            For i = 0 To 11
                                If pppp(i).X >= Xmini And pppp(i).Y >= Ymini And pppp(i).Z >= Zmini And pppp(i).X <= Xmaxi And pppp(i).Y <= Ymaxi And pppp(i).Z <= Zmaxi Then
                                    list_points_in_range.Add(pppp(i))
                                End If
                            Next
                            list_points_in_range = list_points_in_range.Distinct().ToList()

                            If list_points_in_range.Count >= 3 Then
                                GoTo fin_grossissement
                            Else
                                For i = 0 To 11
                                    pppp(i) = PPP_points_save(i)
                                    pppp(i) = PPP_points_save(i)
                                    pppp(i) = PPP_points_save(i)
                                Next
                            End If

                        Next
                    Next
                Next
fin_grossissement:
            End If


            ' Vertices are moved so that the cell centre Icentre is the origin. The box limits
            ' below move by the same amount, so the tests after each symmetry operation compare
            ' points and limits in one frame.
            If (list_points_in_range.Count = 3) Then ' c["est deja un triangle
                pp111 = list_points_in_range(0)
                pp111 -= Icentre
                pp222 = list_points_in_range(1)
                pp222 -= Icentre
                pp333 = list_points_in_range(2)
                pp333 -= Icentre

                ' transformations des coordonnees des vertex xmin ... z dans le repere du parallélépipède
                Xmini -= Icentre.X
                Ymini -= Icentre.Y
                Zmini -= Icentre.Z
                Xmaxi -= Icentre.X
                Ymaxi -= Icentre.Y
                Zmaxi -= Icentre.Z


                If EDUCATION_Miller_indices.CB_plan_full_family.Checked Then
                    ' ReDim without Preserve discards every earlier entry of
                    ' la_phase_courante.LesMatSyms and leaves only this one table, which other
                    ' code reading that phase will then see.
                    ReDim la_phase_courante.LesMatSyms(0)
                    Dim pp111_ini As Point3D = pp111, pp222_ini As Point3D = pp222, pp333_ini As Point3D = pp333
                    la_phase_courante.LesMatSyms(0) = matrices_de_sym_and_negative(la_phase_courante)

                    Dim inr As Integer
                    inr = la_phase_courante.LesMatSyms(0).Rows.Count
                    Dim VeC(2) As Single, VeC1(2) As Single
                    Dim nn As Integer

                    'OK CA MARCHE!!! CHIC! redessine en creusant les notations human readable , mais attention c['est en d'ecallé d'un
                    Dim PPP_complete(inr - 1) As vecteur
                    For nn = 0 To inr - 1
                        If EDUCATION_Miller_indices.CB_plane_family_colored.Checked Then

                            ' Colours repeat after 24, so rows 24 to 47 reuse colours 0 to 23.
                            If nn < 24 Then
                                couleur_in_media = System.Windows.Media.Color.FromArgb(CByte(alpha_transp), labels_clusters_couleurs(nn).R, labels_clusters_couleurs(nn).G, labels_clusters_couleurs(nn).B)
                            Else
                                couleur_in_media = System.Windows.Media.Color.FromArgb(CByte(alpha_transp), labels_clusters_couleurs(nn - 24).R, labels_clusters_couleurs(nn - 24).G, labels_clusters_couleurs(nn - 24).B)
                            End If
                        End If

                        ' pp111, pp222 and pp333 are overwritten in place, but matrix nn acts on
                        ' the first triangle, kept in pp111_ini, pp222_ini and pp333_ini.
                        VeC(0) = CSng(pp111_ini.X) : VeC(1) = CSng(pp111_ini.Y) : VeC(2) = CSng(pp111_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp111.X = VeC1(0) : pp111.Y = VeC1(1) : pp111.Z = VeC1(2)
                        VeC(0) = CSng(pp222_ini.X) : VeC(1) = CSng(pp222_ini.Y) : VeC(2) = CSng(pp222_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp222.X = VeC1(0) : pp222.Y = VeC1(1) : pp222.Z = VeC1(2)
                        VeC(0) = CSng(pp333_ini.X) : VeC(1) = CSng(pp333_ini.Y) : VeC(2) = CSng(pp333_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp333.X = VeC1(0) : pp333.Y = VeC1(1) : pp333.Z = VeC1(2)

                        ' All PP are now defined and angled within the rotating grid, (hopefuly as an ideal plane), so let's cross-check with the four sides
                        ' that do not participate in the Hk on the last coordinate.
                        ' we know we have possibly 3 intercepts with an ideal triangle rule planeline equation, with the min and max of the coordinates
                        ' new code to take the most external POINT to connect with the other two --- --------------------------------------------------------------- BUGCORRECTION 10 mars 2022
                        If (pp111.X >= Xmini And pp111.X <= Xmaxi And pp111.Y >= Ymini And pp111.Y <= Ymaxi And pp111.Z >= Zmini And pp111.Z <= Zmaxi) _
                            And (pp222.X >= Xmini And pp222.X <= Xmaxi And pp222.Y >= Ymini And pp222.Y <= Ymaxi And pp222.Z >= Zmini And pp222.Z <= Zmaxi) _
                            And (pp333.X >= Xmini And pp333.X <= Xmaxi And pp333.Y >= Ymini And pp333.Y <= Ymaxi And pp333.Z >= Zmini And pp333.Z <= Zmaxi) Then

                            plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp222, pp333, couleur_in_media))
                        End If
                    Next nn
                Else
                    ' Without the family option, the triangle is added with no box test.
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp222, pp333, couleur_in_media))
                End If

            ElseIf list_points_in_range.Count > 3 Then ' More than three points in range has been found

                ' Only counts above three end up here, and this branch reads four entries.
                ' With fewer than three points, nothing is drawn.
                ' Points after the fourth are not drawn, so a five- or six-sided section shows
                ' only the quadrilateral of its first four points.
                ' With two zero indices the points are only edge start corners, so the cell face
                ' chosen above is drawn instead.
                If (hh = 0 And kk = 0) Or (kk = 0 And ll = 0) Or (hh = 0 And ll = 0) Then list_points_in_range = New List(Of Point3D) From {pp111, pp222, pp333, pp666}
                pp111 = list_points_in_range(0)
                pp111 -= Icentre
                pp222 = list_points_in_range(1)
                pp222 -= Icentre
                pp333 = list_points_in_range(2)
                pp333 -= Icentre
                Dim pp444 As Point3D = list_points_in_range(3)
                pp444 -= Icentre

                ' transformations des coordonnees des vertex xmin ... z dans le repere du parallélépipède
                Xmini -= Icentre.X
                Ymini -= Icentre.Y
                Zmini -= Icentre.Z
                Xmaxi -= Icentre.X
                Ymaxi -= Icentre.Y
                Zmaxi -= Icentre.Z

                'prg["pour afficher tout le dodécaèdre associe"]
                If EDUCATION_Miller_indices.CB_plan_full_family.Checked Then
                    ReDim la_phase_courante.LesMatSyms(0)
                    Dim pp111_ini As Point3D = pp111, pp222_ini As Point3D = pp222, pp333_ini As Point3D = pp333, pp444_ini As Point3D = pp444
                    la_phase_courante.LesMatSyms(0) = matrices_de_sym_and_negative(la_phase_courante)

                    Dim inr As Integer
                    inr = la_phase_courante.LesMatSyms(0).Rows.Count
                    Dim VeC(2) As Single, VeC1(2) As Single
                    Dim nn As Integer

                    'OK CA MARCHE!!! CHIC! redessine en creusant les notations human readable , mais attention c['est en d'ecallé d'un
                    Dim PPP_complete(inr - 1) As vecteur
                    For nn = 0 To inr - 1
                        If EDUCATION_Miller_indices.CB_plane_family_colored.Checked Then

                            If nn < 24 Then
                                couleur_in_media = System.Windows.Media.Color.FromArgb(CByte(alpha_transp), labels_clusters_couleurs(nn).R, labels_clusters_couleurs(nn).G, labels_clusters_couleurs(nn).B)
                            Else
                                couleur_in_media = System.Windows.Media.Color.FromArgb(CByte(alpha_transp), labels_clusters_couleurs(nn - 24).R, labels_clusters_couleurs(nn - 24).G, labels_clusters_couleurs(nn - 24).B)
                            End If
                        End If

                        VeC(0) = CSng(pp111_ini.X) : VeC(1) = CSng(pp111_ini.Y) : VeC(2) = CSng(pp111_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp111.X = VeC1(0) : pp111.Y = VeC1(1) : pp111.Z = VeC1(2)
                        VeC(0) = CSng(pp222_ini.X) : VeC(1) = CSng(pp222_ini.Y) : VeC(2) = CSng(pp222_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp222.X = VeC1(0) : pp222.Y = VeC1(1) : pp222.Z = VeC1(2)
                        VeC(0) = CSng(pp333_ini.X) : VeC(1) = CSng(pp333_ini.Y) : VeC(2) = CSng(pp333_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp333.X = VeC1(0) : pp333.Y = VeC1(1) : pp333.Z = VeC1(2)
                        VeC(0) = CSng(pp444_ini.X) : VeC(1) = CSng(pp444_ini.Y) : VeC(2) = CSng(pp444_ini.Z)
                        VeC1 = MULTVECtable(VeC, la_phase_courante.LesMatSyms(0), nn)
                        pp444.X = VeC1(0) : pp444.Y = VeC1(1) : pp444.Z = VeC1(2)

                        ' All PP are now defined and angled within the rotating grid, (hopefuly as an ideal plane), so let's cross-check with the four sides
                        ' that do not participate in the Hk on the last coordinate.

                        ' aI=a1.X + Lamda1’ .vecX   soit a1.X + Lamda1’.vecX =c1.X  avec les 3 coordonnées à chaque fois
                        'deux équations ajoutés par ligne


                        ' new code to take the most external POINT to connect with the other two --- --------------------------------------------------------------- BUGCORRECTION 10 mars 2022

                        ' on impose le decallage a la condition d'utiliser les 4 points car c["est toujours le cas]
                        If (pp111.X >= Xmini And pp111.X <= Xmaxi And pp111.Y >= Ymini And pp111.Y <= Ymaxi And pp111.Z >= Zmini And pp111.Z <= Zmaxi) _
                         And (pp222.X >= Xmini And pp222.X <= Xmaxi And pp222.Y >= Ymini And pp222.Y <= Ymaxi And pp222.Z >= Zmini And pp222.Z <= Zmaxi) _
                         And (pp333.X >= Xmini And pp333.X <= Xmaxi And pp333.Y >= Ymini And pp333.Y <= Ymaxi And pp333.Z >= Zmini And pp333.Z <= Zmaxi) Then
                            plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp222, pp333, couleur_in_media))
                        End If

                        ' These are squared distances from the fourth point to each of the first
                        ' three. The second triangle joins the fourth point to the two nearer
                        ' ones. For the square pp111 = (0,0,0), pp222 = (1,0,0), pp333 = (0,1,0),
                        ' pp444 = (1,1,0), OB = 2 and OC = OA = 1, so case 1 draws pp222, pp333,
                        ' pp444. A tie for the largest distance matches no case, and then no
                        ' second triangle is added.
                        Dim OB, OC, OA As Single
                        OB = CSng((pp111.X - pp444.X) ^ 2 + (pp111.Y - pp444.Y) ^ 2 + (pp111.Z - pp444.Z) ^ 2) 'OB
                        OC = CSng((pp222.X - pp444.X) ^ 2 + (pp222.Y - pp444.Y) ^ 2 + (pp222.Z - pp444.Z) ^ 2) 'OC
                        OA = CSng((pp333.X - pp444.X) ^ 2 + (pp333.Y - pp444.Y) ^ 2 + (pp333.Z - pp444.Z) ^ 2) '0A

                        '1
                        If (OB > OC) And (OB > OA) Then
                            If (pp444.X >= Xmini And pp444.X <= Xmaxi And pp444.Y >= Ymini And pp444.Y <= Ymaxi And pp444.Z >= Zmini And pp444.Z <= Zmaxi) _
                            And (pp222.X >= Xmini And pp222.X <= Xmaxi And pp222.Y >= Ymini And pp222.Y <= Ymaxi And pp222.Z >= Zmini And pp222.Z <= Zmaxi) _
                            And (pp333.X >= Xmini And pp333.X <= Xmaxi And pp333.Y >= Ymini And pp333.Y <= Ymaxi And pp333.Z >= Zmini And pp333.Z <= Zmaxi) Then
                                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp222, pp333, pp444, couleur_in_media))
                            End If
                        End If
                        '2
                        If (OC > OB) And (OC > OA) Then
                            If (pp444.X >= Xmini And pp444.X <= Xmaxi And pp444.Y >= Ymini And pp444.Y <= Ymaxi And pp444.Z >= Zmini And pp444.Z <= Zmaxi) _
                            And (pp111.X >= Xmini And pp111.X <= Xmaxi And pp111.Y >= Ymini And pp111.Y <= Ymaxi And pp111.Z >= Zmini And pp111.Z <= Zmaxi) _
                            And (pp333.X >= Xmini And pp333.X <= Xmaxi And pp333.Y >= Ymini And pp333.Y <= Ymaxi And pp333.Z >= Zmini And pp333.Z <= Zmaxi) Then
                                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp333, pp444, couleur_in_media))
                            End If
                        End If
                        '3
                        If (OA > OC) And (OA > OB) Then
                            If (pp111.X >= Xmini And pp111.X <= Xmaxi And pp111.Y >= Ymini And pp111.Y <= Ymaxi And pp111.Z >= Zmini And pp111.Z <= Zmaxi) _
                                And (pp444.X >= Xmini And pp444.X <= Xmaxi And pp444.Y >= Ymini And pp444.Y <= Ymaxi And pp444.Z >= Zmini And pp444.Z <= Zmaxi) _
                                And (pp222.X >= Xmini And pp222.X <= Xmaxi And pp222.Y >= Ymini And pp222.Y <= Ymaxi And pp222.Z >= Zmini And pp222.Z <= Zmaxi) Then

                                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp222, pp444, couleur_in_media))
                            End If
                        End If

                    Next
                Else
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp222, pp333, couleur_in_media))

                    Dim OB, OC, OA As Single
                    OB = CSng((pp111.X - pp444.X) ^ 2 + (pp111.Y - pp444.Y) ^ 2 + (pp111.Z - pp444.Z) ^ 2) 'OB
                    OC = CSng((pp222.X - pp444.X) ^ 2 + (pp222.Y - pp444.Y) ^ 2 + (pp222.Z - pp444.Z) ^ 2) 'OC
                    OA = CSng((pp333.X - pp444.X) ^ 2 + (pp333.Y - pp444.Y) ^ 2 + (pp333.Z - pp444.Z) ^ 2) '0A
                    '1
                    If (OB > OC) And (OB > OA) Then
                        If (pp444.X >= Xmini And pp444.X <= Xmaxi And pp444.Y >= Ymini And pp444.Y <= Ymaxi And pp444.Z >= Zmini And pp444.Z <= Zmaxi) _
                            And (pp222.X >= Xmini And pp222.X <= Xmaxi And pp222.Y >= Ymini And pp222.Y <= Ymaxi And pp222.Z >= Zmini And pp222.Z <= Zmaxi) _
                            And (pp333.X >= Xmini And pp111.X <= Xmaxi And pp333.Y >= Ymini And pp333.Y <= Ymaxi And pp111.Z >= Zmini And pp333.Z <= Zmaxi) Then

                            plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp222, pp333, pp444, couleur_in_media))
                        End If
                    End If
                    '2
                    If (OC > OB) And (OC > OA) Then
                        If (pp444.X >= Xmini And pp444.X <= Xmaxi And pp444.Y >= Ymini And pp444.Y <= Ymaxi And pp444.Z >= Zmini And pp444.Z <= Zmaxi) _
                            And (pp111.X >= Xmini And pp111.X <= Xmaxi And pp111.Y >= Ymini And pp111.Y <= Ymaxi And pp111.Z >= Zmini And pp111.Z <= Zmaxi) _
                            And (pp333.X >= Xmini And pp111.X <= Xmaxi And pp333.Y >= Ymini And pp333.Y <= Ymaxi And pp111.Z >= Zmini And pp333.Z <= Zmaxi) Then

                            plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp333, pp444, couleur_in_media))
                        End If
                    End If
                    '3
                    If (OA > OC) And (OA > OB) Then
                        If (pp111.X >= Xmini And pp111.X <= Xmaxi And pp111.Y >= Ymini And pp111.Y <= Ymaxi And pp111.Z >= Zmini And pp111.Z <= Zmaxi) _
                    And (pp444.X >= Xmini And pp444.X <= Xmaxi And pp444.Y >= Ymini And pp444.Y <= Ymaxi And pp444.Z >= Zmini And pp444.Z <= Zmaxi) _
                    And (pp222.X >= Xmini And pp222.X <= Xmaxi And pp222.Y >= Ymini And pp222.Y <= Ymaxi And pp222.Z >= Zmini And pp222.Z <= Zmaxi) Then

                            plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(pp111, pp222, pp444, couleur_in_media))
                        End If
                    End If


                End If


            End If
        End If


        ' The group's transform is replaced on every call by a 0° rotation about Z through the
        ' origin. Because the vertices were shifted by Icentre, turning this rotation turns the
        ' section about the cell centre. The module fields keep the latest instance.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        plan_cryst(nb_plan_cryst - 1).Transform = myRotateTransform3D
    End Sub


End Module

' Corrects and reshapes pole figure data, and drives an external texture program. reduit_CRM thins
' an irregular set of measured points by merging neighbours that lie closer than one degree.
' Integration2 and Integration3 fill a correction coefficient for one figure of Les_figure_pole:
' Coef_Cor_reg on a regular grid, Dyss_crm otherwise. They compare an elliptical footprint,
' stretched with khi, against an Ra by Rb rectangle rotated by phi, either by Monte Carlo counting
' or by elliptic sector areas. Lance_Texture_Dradetix runs texture_dradetix.exe and follows its
' PROGRESS.TMP until that file reports 101 or more. Lecture_FDP_FPC reads Texture_out.fpc from the
' same folder and appends computed regular-grid figures. Long steps are bracketed by debut_PGB,
' active_PGB and fin_PGB.
Option Explicit On
Imports System
Imports System.IO
Imports System.Math
Imports System.Threading

Partial Public Class XIPF

#Region "Corrections de PF"
    ''' <summary>
    ''' Acts only when Regular_Grid is False, so a gridded figure is left untouched. PF is ByRef and
    ''' is replaced at the end, so the caller ends up with fewer points, each keeping the highest
    ''' intensity of the cluster it absorbed.
    ''' </summary>
    Private Sub reduit_CRM(ByRef PF As Pole_Figure)
        'reduction du nombre de points CRM if not grid 
        Dim PF2 As Pole_Figure
        Dim k, l, m As Integer
        Dim teta, phi As Single
        ' Cosine of one degree: two unit vectors whose dot product exceeds it are less than one
        ' degree apart.
        Dim cost As Single = Cos(1 * rad)
        Dim vec() As vecteur
        Dim pp(), nbps, toutv As Integer
        Dim Inttmp As Single
        ' pp(m) = 1 marks a point absorbed into an earlier one. The starting point k of a cluster
        ' is never marked, so unmarked points are the survivors.
        pp = New Integer(PF.nbpo_crm) {}
        nbps = 0
        toutv = 0
        'methode brutale sur les matrices possibles
        If PF.Regular_Grid = False Then
            ReDim vec(PF.nbpo_crm)
            Dim tmp As Single
            For k = 1 To PF.nbpo_crm
                ' khi is used as the polar angle from Z and phi as the azimuth, so dot products
                ' give true angular distances at any khi.
                teta = PF.khi_crm(k) * rad
                phi = PF.phi_crm(k) * rad
                vec(k).X = Sin(teta) * Cos(phi)
                vec(k).Y = Sin(teta) * Sin(phi)
                vec(k).Z = Cos(teta)
            Next
            'calcul points voisins
            PF2 = PF.Clone
            With PF
                toutv = 0
                For k = 1 To .nbpo_crm
                    ' A point that is already absorbed cannot start its own cluster, so each point
                    ' joins at most one kept point.
                    If pp(k) >= 1 Then Continue For
                    nbps = 1
                    Inttmp = .Int_crm(k)
                    For m = k + 1 To .nbpo_crm
                        If pp(m) < 1 Then
                            ' Example at khi 30: phi 0 and phi 0.5 are about 0.25 degree apart, so
                            ' the dot product exceeds cost and the second point is absorbed. The
                            ' first point then keeps Max(100, 120) = 120. A point at phi 5, about
                            ' 2.5 degrees away, stays.
                            If (vec(k).X * vec(m).X + vec(k).Y * vec(m).Y + vec(k).Z * vec(m).Z) > cost Then
                                nbps += 1
                                pp(m) = 1
                                Inttmp = Max(Inttmp, PF.Int_crm(m))
                            End If
                        End If
                    Next m
                    ' toutv totals the absorbed points, so the new size is nbpo_crm - toutv. In
                    ' the example, 3 points become 2.
                    toutv += nbps - 1
                    ' Written into PF before the copy below, so the cluster maximum travels to
                    ' PF2.
                    PF.Int_crm(k) = Inttmp
                Next k
            End With
            ' Upper bound nbpo_crm - toutv matches the 1-based filling below; index 0 is left at
            ' zero.
            PF2.Int_crm = New Single(PF.nbpo_crm - toutv) {}
            PF2.khi_crm = New Single(PF.nbpo_crm - toutv) {}
            PF2.phi_crm = New Single(PF.nbpo_crm - toutv) {}
            PF2.nbpo_crm = PF.nbpo_crm - toutv
            nbps = 0
            ' Copies the survivors in their original order, compacting them to indices 1 through
            ' nbps.
            For k = 1 To PF.nbpo_crm
                If pp(k) < 1 Then
                    nbps += 1
                    PF2.khi_crm(nbps) = PF.khi_crm(k)
                    PF2.phi_crm(nbps) = PF.phi_crm(k)
                    PF2.Int_crm(nbps) = PF.Int_crm(k)
                End If
            Next k
            'tri de PF
            With PF2
                ' Exchange sort on phi. All three arrays are swapped together, so each point's
                ' khi, phi and intensity stay aligned.
                For k = 1 To .nbpo_crm
                    For l = k + 1 To .nbpo_crm
                        If .phi_crm(k) > .phi_crm(l) Then
                            tmp = .phi_crm(k)
                            .phi_crm(k) = .phi_crm(l)
                            .phi_crm(l) = tmp
                            tmp = .khi_crm(k)
                            .khi_crm(k) = .khi_crm(l)
                            .khi_crm(l) = tmp
                            tmp = .Int_crm(k)
                            .Int_crm(k) = .Int_crm(l)
                            .Int_crm(l) = tmp
                        End If
                    Next
                Next
                ' Second exchange sort, on khi, which sets the final order. It starts at index 0,
                ' where the zero entries left by allocation sit.
                For k = 0 To .nbpo_crm
                    For l = k + 1 To .nbpo_crm
                        If .khi_crm(k) > .khi_crm(l) Then
                            tmp = .phi_crm(k)
                            .phi_crm(k) = .phi_crm(l)
                            .phi_crm(l) = tmp
                            tmp = .khi_crm(k)
                            .khi_crm(k) = .khi_crm(l)
                            .khi_crm(l) = tmp
                            tmp = .Int_crm(k)
                            .Int_crm(k) = .Int_crm(l)
                            .Int_crm(l) = tmp
                        End If
                    Next
                Next
            End With
            ' The clone keeps PF and PF2 separate after the method returns.
            PF = PF2.Clone
        End If
    End Sub
    'l'integration sur la MC simulation
    Private Sub Integration2(coll As Single, Ra As Single, Rb As Single, i_fig As Integer)
        ' For each position, counts how many of 100000 random points inside the ellipse also fall
        ' inside the rotated rectangle. The ellipse has half-axes th along h and collh along k.
        ' The ratio sump/sum is stored as that position's coefficient.
        Dim ii, ik, ip, sum, sump, kkmax As Integer
        Dim khi, phi As Double
        Dim Ah, Bh, Ak, Bk, th, th2, collh, collk, kk, hh As Double
        Dim Angrot, decal, Angcol1, Angcol2, Angcol3, Angcol4 As Double
        Dim Ord1, Ord2, Ord3, Ord4 As Double
        kkmax = 100000
        ' The same two tables of uniform draws in [-1, 1) are reused for every position.
        ' Neighbouring positions therefore differ only through geometry, not through fresh
        ' sampling noise.
        Dim tir1(kkmax), tir2(kkmax) As Single
        For ik = 1 To kkmax
            tir1(ik) = (Rnd() - 0.5) * 2
        Next
        For ik = 1 To kkmax
            tir2(ik) = (Rnd() - 0.5) * 2
        Next

        ' Angle of the rectangle's diagonal. The corners sit at phi ± Angrot and at PI + phi ±
        ' Angrot.
        Angrot = Atan(Rb / Ra)
        collh = coll
        collk = collh * collh
        debut_PGB("Correction in progress", 0, 0)
        If Les_figure_pole(i_fig).Regular_Grid = True Then
            'PF pour laquelle on fait la correction(cas o les meas font des dmesures sur un maillage)
            For ii = 1 To Les_figure_pole(i_fig).Nbe_Cour
                If ii Mod 10 = 0 Then
                    active_PGB(ii, Les_figure_pole(i_fig).Nbe_Cour, 0, 0)
                End If
                'on fait avancer le centre du col pour une position khi donne
                khi = Les_figure_pole(i_fig).khi_reg(ii, 1) * rad
                ' The footprint half-length grows as 1/(sin theta · cos khi). For coll 1, theta 20
                ' and khi 60 degrees, th = 1 / 0.342 / 0.5 ≈ 5.85, and it grows without bound as
                ' khi nears 90.
                th = collh / Sin(Les_figure_pole(i_fig).tet * rad) / Cos(khi)
                th2 = th * th
                'on fait tourner le col pour une position phi donne. il y a un decalage de phi qui depend de la position khi 
                decal = (Les_figure_pole(i_fig).tet * rad) * (1 - Cos(khi))
                For ip = 1 To Les_figure_pole(i_fig).Nbe_Cases
                    phi = Les_figure_pole(i_fig).Phi_reg(ii, ip) * rad
                    phi = phi + decal
                    ' Half-diagonal of the Ra by Rb rectangle, so the four points below are its
                    ' corners.
                    Dim ecc As Double = (Sqrt(Ra * Ra + Rb * Rb) / 2)
                    Ak = ecc * Cos(Angrot + phi)
                    Bk = ecc * Sin(Angrot + phi)
                    Ah = ecc * Cos(PI + phi - Angrot)
                    Bh = ecc * Sin(PI + phi - Angrot)
                    Dim x3 As Double = ecc * Cos(PI + Angrot + phi)
                    Dim y3 As Double = ecc * Sin(PI + Angrot + phi)
                    Dim x4 As Double = ecc * Cos(phi - Angrot)
                    Dim y4 As Double = ecc * Sin(phi - Angrot)
                    Angcol1 = (Bh - Bk) / (Ah - Ak)
                    Ord1 = Bk - Angcol1 * Ak
                    Angcol2 = (y4 - y3) / (x4 - x3)
                    Ord2 = y3 - Angcol2 * x3
                    Angcol3 = (y4 - Bk) / (x4 - Ak)
                    Ord3 = Bk - Angcol3 * Ak
                    Angcol4 = (Bh - y3) / (Ah - x3)
                    Ord4 = Bh - Angcol4 * Ah
                    sum = 0
                    sump = 0
                    For ik = 1 To kkmax
                        hh = tir1(ik) * th
                        kk = tir2(ik) * collh
                        ' The ellipse covers PI/4 of the sampling box, so about 78500 draws pass
                        ' this test.
                        If (hh * hh / th2 + kk * kk / collk) < 1 Then
                            sum += 1
                            'si sur 4 quadrant on compte
                            If (Angcol1 * hh + Ord1 > kk And Angcol2 * hh + Ord2 < kk And Angcol3 * hh + Ord3 > kk And Angcol4 * hh + Ord4 < kk) Or (Angcol1 * hh + Ord1 < kk And Angcol2 * hh + Ord2 > kk And Angcol3 * hh + Ord3 > kk And Angcol4 * hh + Ord4 < kk) Or (Angcol1 * hh + Ord1 > kk And Angcol2 * hh + Ord2 < kk And Angcol3 * hh + Ord3 < kk And Angcol4 * hh + Ord4 > kk) Or (Angcol1 * hh + Ord1 < kk And Angcol2 * hh + Ord2 > kk And Angcol3 * hh + Ord3 < kk And Angcol4 * hh + Ord4 > kk) Then
                                sump += 1
                            End If
                        End If
                    Next
                    ' An area ratio between 0 and 1; it is 1 when the rectangle contains the whole
                    ' footprint.
                    Les_figure_pole(i_fig).Coef_Cor_reg(ii, ip) = 1 * sump / sum
                Next
            Next
        Else
            'la premiere et la derniere donnee sont fakes elles doivent servir a la correction mais pas tre corriges
            For ip = 1 To Les_figure_pole(i_fig).nbpo_crm - 1
                ' The bar refreshes every 50 points, with nbpo_crm as the total.
                If ip Mod 50 = 0 Then
                    active_PGB(ip, Les_figure_pole(i_fig).nbpo_crm, 0, 0)
                End If
                khi = Les_figure_pole(i_fig).khi_crm(ip) * rad
                th = collh / Sin(Les_figure_pole(i_fig).tet * rad) / Cos(khi)
                th2 = th * th
                decal = (Les_figure_pole(i_fig).tet * rad) * (1 - Cos(khi))
                phi = Les_figure_pole(i_fig).phi_crm(ip) * rad
                phi = phi + decal
                Dim ecc As Double = (Sqrt(Ra * Ra + Rb * Rb) / 2)
                Ak = ecc * Cos(Angrot + phi)
                Bk = ecc * Sin(Angrot + phi)
                Ah = ecc * Cos(PI + phi - Angrot)
                Bh = ecc * Sin(PI + phi - Angrot)
                Dim x3 As Double = ecc * Cos(PI + Angrot + phi)
                Dim y3 As Double = ecc * Sin(PI + Angrot + phi)
                Dim x4 As Double = ecc * Cos(phi - Angrot)
                Dim y4 As Double = ecc * Sin(phi - Angrot)
                Angcol1 = (Bh - Bk) / (Ah - Ak)
                Ord1 = Bk - Angcol1 * Ak
                Angcol2 = (y4 - y3) / (x4 - x3)
                Ord2 = y3 - Angcol2 * x3
                Angcol3 = (y4 - Bk) / (x4 - Ak)
                Ord3 = Bk - Angcol3 * Ak
                Angcol4 = (Bh - y3) / (Ah - x3)
                Ord4 = Bh - Angcol4 * Ah
                sum = 0
                sump = 0
                For ik = 1 To kkmax
                    hh = tir1(ik) * th
                    kk = tir2(ik) * collh
                    If (hh * hh / th2 + kk * kk / collk) < 1 Then
                        sum += 1
                        'si sur 4 quadrant on compte
                        If (Angcol1 * hh + Ord1 > kk And Angcol2 * hh + Ord2 < kk And Angcol3 * hh + Ord3 > kk And Angcol4 * hh + Ord4 < kk) Or (Angcol1 * hh + Ord1 < kk And Angcol2 * hh + Ord2 > kk And Angcol3 * hh + Ord3 > kk And Angcol4 * hh + Ord4 < kk) Or (Angcol1 * hh + Ord1 > kk And Angcol2 * hh + Ord2 < kk And Angcol3 * hh + Ord3 < kk And Angcol4 * hh + Ord4 > kk) Or (Angcol1 * hh + Ord1 < kk And Angcol2 * hh + Ord2 > kk And Angcol3 * hh + Ord3 < kk And Angcol4 * hh + Ord4 > kk) Then
                            sump += 1
                        End If
                    End If
                Next
                ' The same area ratio as in the grid branch, stored for each irregular point.
                Les_figure_pole(i_fig).Dyss_crm(ip) = 1 * sump / sum
            Next
        End If
        fin_PGB()
    End Sub

    'la correction avec des heaviside
    Private Sub Integration3(coll As Single, Ra As Single, Rb As Single, i_fig As Integer)
        ' Uses the same footprint and rectangle, but halves the collimator width to coll1 first.
        ' On a regular grid the coefficient comes from closed-form geometry; otherwise it is
        ' sampled with fresh Rnd draws for every point.
        Dim ii, ik, ip, sum, sump, kkmax As Integer
        Dim coll1 As Double
        Dim Angrot As Double = Atan(Rb / Ra)
        coll1 = coll / 2
        Dim khi, phi As Double
        Dim Ah, Bh, Ak, Bk, th, collh, collk, kk As Double
        Dim decal, Angcol1, Angcol2, Angcol3, Angcol4 As Double
        Dim Ord1, Ord2, Ord3, Ord4 As Double
        Dim coefyr As Single
        Dim aux, denom, ttt1, ttt2 As Single
        Dim Ang1, Ang2 As Single
        Dim hh As Double
        collh = coll1
        collk = collh * collh
        System.Console.WriteLine(" collimateur : " + coll.ToString)
        debut_PGB("Correction in progress", 0, 0)
        If Les_figure_pole(i_fig).Regular_Grid = True Then
            System.Console.WriteLine(" theta : " + Les_figure_pole(i_fig).tet.ToString)
            'PF pour laquelle on fait la correction(cas o les meas font des dmesures sur un maillage)
            For ii = 1 To Les_figure_pole(i_fig).Nbe_Cour
                If ii Mod 10 = 0 Then
                    active_PGB(ii, Les_figure_pole(i_fig).Nbe_Cour, 0, 0)
                End If
                'on fait avancer le centre du col pour une position khi donne
                khi = Les_figure_pole(i_fig).khi_reg(ii, 1) * rad
                th = collh / Sin(Les_figure_pole(i_fig).tet * rad) / Cos(khi)
                kk = th * th
                'on fait tourner le col pour une position phi donne. il y a un decalage de phi qui depend de la position khi 
                decal = (Les_figure_pole(i_fig).tet * rad) * (1 - Cos(khi))
                Dim coefyr1, coefyr2 As Single
                ' Only the first half of the phi columns is computed, and the rest keep their
                ' earlier values. CInt rounds halves to even, so 5 cases give 2 and 7 give 4.
                For ip = 1 To CInt(Les_figure_pole(i_fig).Nbe_Cases / 2)
                    phi = Les_figure_pole(i_fig).Phi_reg(ii, ip) * rad
                    phi = phi + decal
                    Dim ecc As Double = (Sqrt(Ra * Ra + Rb * Rb) / 2)
                    Ak = ecc * Cos(Angrot + phi)
                    Bk = ecc * Sin(Angrot + phi)
                    Ah = ecc * Cos(PI + phi - Angrot)
                    Bh = ecc * Sin(PI + phi - Angrot)
                    Dim x3 As Double = ecc * Cos(PI + Angrot + phi)
                    Dim y3 As Double = ecc * Sin(PI + Angrot + phi)
                    Dim x4 As Double = ecc * Cos(phi - Angrot)
                    Dim y4 As Double = ecc * Sin(phi - Angrot)
                    Angcol1 = (Bh - Bk) / (Ah - Ak)
                    Angcol2 = (y4 - y3) / (x4 - x3)
                    Angcol3 = (y4 - Bk) / (x4 - Ak)
                    Angcol4 = (Bh - y3) / (Ah - x3)
                    'pour les methodes geometriques
                    coefyr1 = Tan(phi)
                    coefyr2 = Rb / 2 / Sin(phi)
                    'intersection des 2 chords qui sortent du col
                    aux = th * th * coefyr1 * coefyr1 + coll1 * coll1 - coefyr2 * coefyr2
                    'intersection des 2 chords qui sortent du col
                    denom = th * th * coefyr1 * coefyr1 + coll1 * coll1
                    'distance d'intersection des chord qui sortent du col/(ey-h)
                    If aux < 0 Or Min(Ra, Rb) > th Then
                        Les_figure_pole(i_fig).Coef_Cor_reg(ii, ip) = 1
                        If Min(Ra, Rb) > th Then
                            Les_figure_pole(i_fig).Coef_Cor_reg(ii, ip) = 0.8
                        End If
                    Else
                        ' coefyr with coefyr3, and coefyr4 with coefyr5, are the (h, k)
                        ' coordinates of the two crossings. They come from the ± roots of the
                        ' quadratic.
                        coefyr = (-th * th * coefyr1 * coefyr2 + th * coll1 * Sqrt(aux)) / denom
                        Dim coefyr3 As Single = (coll1 * coll1 * coefyr2 + th * coll1 * coefyr1 * Sqrt(aux)) / denom
                        'intersection des 2 chords qui sortent du col
                        Dim coefyr4 As Single = (-th * th * coefyr1 * coefyr2 - th * coll1 * Sqrt(aux)) / denom
                        Dim coefyr5 As Single = (coll1 * coll1 * coefyr2 - th * coll1 * coefyr1 * Sqrt(aux)) / denom
                        ' Polar angles of the two crossings, shifted into [0, 2PI) when negative.
                        ttt1 = Atan2(coefyr3, coefyr)
                        ttt2 = Atan2(coefyr5, coefyr4)
                        If ttt1 < 0 Then
                            ttt1 = ttt1 + 2 * PI
                        End If
                        If ttt2 < 0 Then
                            ttt2 = ttt2 + 2 * PI
                        End If
                        ' th·coll1/2 times (polar angle minus Ang) is the area of the elliptic
                        ' sector from the h axis to the crossing, for half-axes th and coll1.
                        Ang1 = Atan((coll1 - th) * Sin(2 * ttt1) / (coll1 + th + (coll1 - th) * Cos(2 * ttt1)))
                        If Ang1 < 0 Then
                            Ang1 = Ang1 + 2 * PI
                        End If
                        Ang2 = Atan((coll1 - th) * Sin(2 * ttt2) / (coll1 + th + (coll1 - th) * Cos(2 * ttt2)))
                        If Ang2 < 0 Then
                            Ang2 = Ang2 + 2 * PI
                        End If
                        Dim S1 As Single = th * coll1 / 2 * (ttt1 - Ang1)
                        ' S2 is the sector area lying between the two crossings.
                        Dim S2 As Single = Abs(CSng(th * coll1 / 2 * (ttt2 - Ang2)) - S1)
                        ' Full ellipse area PI·th·coll1 divided by the area of that sector.
                        Les_figure_pole(i_fig).Coef_Cor_reg(ii, ip) = PI * th * coll1 / S2
                        ' Per-point trace is printed for figure 0 only.
                        If i_fig = 0 Then
                            System.Console.WriteLine(" ifig : " + i_fig.ToString + " , khi :  " + Les_figure_pole(i_fig).khi_reg(ii, 1).ToString + " , phi : " + Les_figure_pole(i_fig).Phi_reg(ii, ip).ToString + " , alpha : " + (phi / rad).ToString + " , coef : " + Les_figure_pole(i_fig).Coef_Cor_reg(ii, ip).ToString + " , TTT1 : " + (ttt1 / rad).ToString + " , TTT2 : " + (ttt2 / rad).ToString + " , Ang1 : " + (Ang1 / rad).ToString + " , Ang2 : " + (Ang2 / rad).ToString)
                        End If
                    End If
                Next
            Next
        Else
            ' The sample count is set only here, because the grid branch above does not sample.
            kkmax = 100000
            For ip = 1 To Les_figure_pole(i_fig).nbpo_crm
                If ip Mod 50 = 0 Then
                    active_PGB(ip, Les_figure_pole(i_fig).nbpo_crm, 0, 0)
                End If
                'on fait avancer le centre du col pour une position khi donne
                khi = Les_figure_pole(i_fig).khi_crm(ip) * rad
                th = collh / Sin(Les_figure_pole(i_fig).tet * rad) / Cos(khi)
                kk = th * th
                'on fait tourner le col pour une position phi donne. il y a un decalage de phi qui depend de la position khi 
                decal = Les_figure_pole(i_fig).tet2 * rad / 2 * (1 - Cos(khi))
                phi = Les_figure_pole(i_fig).phi_crm(ip) * rad
                phi = phi + decal
                Dim ecc As Double = (Sqrt(Ra * Ra + Rb * Rb) / 2)
                Ak = ecc * Cos(Angrot + phi)
                Bk = ecc * Sin(Angrot + phi)
                Ah = ecc * Cos(PI + phi - Angrot)
                Bh = ecc * Sin(PI + phi - Angrot)
                Dim x3 As Double = ecc * Cos(PI + Angrot + phi)
                Dim y3 As Double = ecc * Sin(PI + Angrot + phi)
                Dim x4 As Double = ecc * Cos(phi - Angrot)
                Dim y4 As Double = ecc * Sin(phi - Angrot)
                Angcol1 = (Bh - Bk) / (Ah - Ak)
                Ord1 = Bk - Angcol1 * Ak
                Angcol2 = (y4 - y3) / (x4 - x3)
                Ord2 = y3 - Angcol2 * x3
                Angcol3 = (y4 - Bk) / (x4 - Ak)
                Ord3 = Bk - Angcol3 * Ak
                Angcol4 = (Bh - y3) / (Ah - x3)
                Ord4 = Bh - Angcol4 * Ah
                sum = 0
                sump = 0
                ' Fresh Rnd values are drawn for every sample and position, so each point carries
                ' its own sampling noise.
                For ik = 1 To kkmax
                    'tirage aleatoire
                    hh = Rnd()
                    hh = (hh - 0.5) * th * 2
                    kk = Rnd()
                    kk = (kk - 0.5) * coll1 * 2
                    ' Only one side combination is counted, chosen by whether phi is below PI/2,
                    ' instead of the four used in Integration2.
                    If phi < PI / 2 Then
                        If (hh * hh / th / th + kk * kk / coll1 / coll1) < 1 Then
                            sum += 1
                            If (Angcol1 * hh + Ord1 > kk And Angcol2 * hh + Ord2 < kk And Angcol3 * hh + Ord3 > kk And Angcol4 * hh + Ord4 < kk) Then
                                sump += 1
                            End If
                        End If
                    Else
                        If (hh * hh / th / th + kk * kk / coll1 / coll1) < 1 Then
                            sum += 1
                            If (Angcol1 * hh + Ord1 < kk And Angcol2 * hh + Ord2 > kk And Angcol3 * hh + Ord3 > kk And Angcol4 * hh + Ord4 < kk) Then
                                sump += 1
                            End If
                        End If
                    End If
                Next
                ' Fraction of the sampled footprint that lies inside the rectangle.
                Les_figure_pole(i_fig).Dyss_crm(ip) = 1 * sump / sum
            Next
        End If
        fin_PGB()
    End Sub
#End Region

    ''' <summary>
    ''' Launches texture_dradetix.exe from Nom_Repertoire_EXE and blocks until PROGRESS.TMP reports
    ''' 101 or more, driving the progress bar meanwhile.
    ''' </summary>
    Public Sub Lance_Texture_Dradetix(ByVal Nom_Repertoire_EXE As String)
        Dim a1 As String
        Dim b1 As String
        Dim my_file As System.IO.FileInfo
        ' Returns without launching when checkspecialchar rejects the data path.
        If checkspecialchar(datafilefull_TORVATRO) = False Then
            Exit Sub
        End If
        ' Refuses to start a second run while one is detected and tells the user to wait.
        If CheckIfRunning("texture_dradetix") = True Then
            Dim p1 As String = "Another calculation is running, please wait for its end before launch another." +
                Chr(13) + Chr(10) + "We also recommand to don't have the sets of date in the same folder"
            Dim tmpres As DialogResult
            tmpres = New MessageBox(p1, False, False, "echec").ShowDialog
            Exit Sub
        End If

        ' A progress file left from an earlier run could end the wait loop at once, so it is
        ' removed first. FileInfo.Delete does not fail when the file is absent.
        my_file = New System.IO.FileInfo(Nom_Repertoire_EXE + "\PROGRESS.TMP")
        If Not my_file Is Nothing Then
            my_file.Delete()
        End If

        ' Kills any leftover instances by process name before launching.
        For Each p As Process In Process.GetProcessesByName("TEXTURE_DRADETIX")
            p.Kill()
        Next
        debut_PGB("Texture Analysis in progress", 0, 0)
        Threading.Thread.Sleep(1000)
        ' Shell returns without waiting for the program; the sleeps around it give the program
        ' time to create its progress file.
        Shell(Nom_Repertoire_EXE + "\texture_dradetix.exe")
        Threading.Thread.Sleep(1000)
        ' The loop ends only when the first line of the file reads 101 or more, polling every 100
        ' ms.
        Do
            a1 = "0"
            If System.IO.File.Exists(Nom_Repertoire_EXE + "\PROGRESS.TMP") = True Then
                ' FileShare.ReadWrite lets the external program keep writing the file while it is
                ' read here.
                Dim Fs As FileStream = New FileStream(Nom_Repertoire_EXE + "\PROGRESS.TMP", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim str As StreamReader = New StreamReader(Fs)
                Try
                    ' DoEvents keeps the window responsive during the blocking wait.
                    Application.DoEvents()
                    ' b1 takes the "0" just assigned to a1. The bar therefore moves for any first
                    ' line up to 100 other than "0".
                    b1 = a1
                    a1 = str.ReadLine()

                    If Val(a1) <= 100 And b1 <> a1 Then
                        active_PGB(Val(a1), 100, 0, 0)
                    End If
                Finally
                    str.Close()
                    Fs.Close()
                End Try
            End If
            ' While the file is absent, a1 stays "0" and the wait continues.
            If Val(a1) >= 101 Then
                Exit Do
            End If
            Threading.Thread.Sleep(100)
        Loop
        Threading.Thread.Sleep(1000)
        fin_PGB()
    End Sub
    ''' <summary>
    ''' Reads the binary Texture_out.fpc and appends NbrUpl computed, regular-grid pole figures to
    ''' Les_figure_pole, skipping fields it does not use. If the file is missing, nothing is added.
    ''' </summary>
    Private Sub Lecture_FDP_FPC(ByVal Nom_Repertoire_Exe As String)
        Dim k As Integer
        Dim Nom_fich As String
        Dim fichierpar As Integer
        Dim dumb(3) As Byte
        Dim fin(255) As Byte
        Dim NbrUpl, nblocs, itmp As Integer
        Dim ICode, l As Integer
        Dim dummy As Single
        Dim Pole_Fig As Pole_Figure
        Dim m As Integer
        Dim hkl(3) As Integer
        Dim NumFile, NumScan As Integer
        Dim MaximumII, MinimumII As Single
        Dim khipot, phipot As Single
        Try
            Nom_fich = Trim(Nom_Repertoire_Exe) + "\Texture_out.fpc"
            fichierpar = FreeFile()
            'open fichier de donnees corriges
            Do
                ' Opening is retried every second for as long as it throws. A missing file ends
                ' the method without changes.
                Try
                    If Dir(Nom_fich, FileAttribute.Normal) <> "" Then
                        FileOpen(fichierpar, Nom_fich, OpenMode.Binary, OpenAccess.Read)
                    Else
                        Exit Sub
                    End If
                    Exit Do
                Catch ex As Exception
                    Thread.Sleep(1000)
                    Application.DoEvents()
                End Try
            Loop
            ' Header layout: a 4-byte block, the figure count NbrUpl, nblocs, three 256-byte
            ' blocks, 61 skipped integers, then ICode. Field sizes follow the types of the
            ' variables read.
            FileGet(fichierpar, dumb)
            FileGet(fichierpar, NbrUpl)
            FileGet(fichierpar, nblocs)
            FileGet(fichierpar, fin)
            FileGet(fichierpar, fin)
            FileGet(fichierpar, fin)
            For k = 1 To 61
                FileGet(fichierpar, itmp)
            Next k
            FileGet(fichierpar, ICode)
            For l = 1 To NbrUpl
                Pole_Fig = New Pole_Figure
                Pole_Fig.PF_Type = "REC"
                Pole_Fig.Experimental = False
                Pole_Fig.Regular_Grid = True
                Pole_Fig.Norme = 1
                ' When figure 0 has components, its component display settings, ODF lmaxpp and
                ' phase are given to the new figure. la_phase is set again further down.
                If Les_figure_pole.Count >= 1 Then
                    If Not Les_figure_pole(0).Les_Composantes Is Nothing Then
                        Pole_Fig.Composantes_Taille = Les_figure_pole(0).Composantes_Taille
                        Pole_Fig.Plot_Composantes = Les_figure_pole(0).Plot_Composantes
                        Pole_Fig.Affiche_Composantes_Points = Les_figure_pole(0).Affiche_Composantes_Points
                        Pole_Fig.Les_Composantes = Les_figure_pole(0).Les_Composantes
                        Pole_Fig.La_ODF.lmaxpp = Les_figure_pole(0).La_ODF.lmaxpp
                        Pole_Fig.la_phase = Les_figure_pole(0).la_phase
                    End If
                End If
                FileGet(fichierpar, NumFile)
                For k = 1 To 3
                    FileGet(fichierpar, hkl(k))
                Next k
                ' File hkl values 1, 2 and 3 go to indices 0, 1 and 3 of Pole_Fig.hkl.
                Pole_Fig.hkl(0) = hkl(1)
                Pole_Fig.hkl(1) = hkl(2)
                Pole_Fig.hkl(3) = hkl(3)
                FileGet(fichierpar, itmp)
                FileGet(fichierpar, khipot)
                FileGet(fichierpar, phipot)
                ' A start phi below 0.1 sets ICode_Scan to 0; otherwise it is 1.
                Pole_Fig.ICode_Scan = 1
                If phipot < 0.1 Then Pole_Fig.ICode_Scan = 0
                For k = 1 To 4
                    FileGet(fichierpar, itmp)
                Next k
                FileGet(fichierpar, dummy)
                FileGet(fichierpar, dummy)
                For k = 1 To 4
                    FileGet(fichierpar, itmp)
                Next k
                FileGet(fichierpar, dummy)
                FileGet(fichierpar, dummy)
                FileGet(fichierpar, Pole_Fig.Nbe_Cour)
                FileGet(fichierpar, Pole_Fig.Nbe_Cases)
                FileGet(fichierpar, Pole_Fig.PasKhi)
                FileGet(fichierpar, Pole_Fig.PasPhi)
                For k = 1 To 8
                    FileGet(fichierpar, itmp)
                Next k
                ' The grids are used 1-based, so index 0 of each dimension stays unused.
                ReDim Pole_Fig.khi_reg(Pole_Fig.Nbe_Cour, Pole_Fig.Nbe_Cases)
                ReDim Pole_Fig.Phi_reg(Pole_Fig.Nbe_Cour, Pole_Fig.Nbe_Cases)
                ReDim Pole_Fig.intensite_reg(Pole_Fig.Nbe_Cour, Pole_Fig.Nbe_Cases)
                Pole_Fig.khi_reg(1, 1) = khipot
                Dim nxg As Integer
                ' Intensities are stored ring by ring: all Nbe_Cases phi values of khi ring 1,
                ' then ring 2, and so on.
                For nxg = 1 To Pole_Fig.Nbe_Cour
                    For m = 1 To Pole_Fig.Nbe_Cases
                        FileGet(fichierpar, Pole_Fig.intensite_reg(nxg, m))
                    Next m
                Next nxg
                ' A scan number separates consecutive figures, so none follows the last block.
                If l < NbrUpl Then FileGet(fichierpar, NumScan)
                ' Max and min start at -10000 and 10000 and are replaced by the first intensity
                ' inside that range.
                MaximumII = -10000
                MinimumII = 10000
                For nxg = 1 To Pole_Fig.Nbe_Cour
                    For m = 1 To Pole_Fig.Nbe_Cases
                        If Pole_Fig.intensite_reg(nxg, m) > MaximumII Then
                            MaximumII = Pole_Fig.intensite_reg(nxg, m)
                        End If
                        If Pole_Fig.intensite_reg(nxg, m) < MinimumII Then
                            MinimumII = Pole_Fig.intensite_reg(nxg, m)
                        End If
                        ' Angles are rebuilt from start and step, so khipot 0 with PasKhi 5 gives
                        ' khi 10 on ring 3.
                        Pole_Fig.khi_reg(nxg, m) = khipot + (nxg - 1) * Pole_Fig.PasKhi
                        Pole_Fig.Phi_reg(nxg, m) = phipot + (m - 1) * Pole_Fig.PasPhi
                    Next m
                Next nxg
                Pole_Fig.Intens_Max = MaximumII
                Pole_Fig.Intens_Min = MinimumII
                ' Overrides any phase copied from figure 0 with the sample's phase.
                Pole_Fig.la_phase = Lo_Sample.la_Phase
                Les_figure_pole.Add(Pole_Fig)
            Next l
            FileClose(fichierpar)
        Catch ex As Exception
            FileClose(fichierpar)
            MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", vbExclamation, "A T E X")
        End Try
    End Sub
End Class

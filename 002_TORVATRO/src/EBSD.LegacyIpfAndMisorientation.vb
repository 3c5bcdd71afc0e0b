Partial Public Class EBSD
    Implements ICloneable

    'Variables de travail privées pour les fonctions du module

#Region "IPF"
    Public Sub IPF_EBSD_old(ByVal proj1 As Single, ByVal proj2 As Single, ByVal proj3 As Single, ByVal laphase As Integer, Optional ByVal PGB As Boolean = True)


        'Test si un axe de projection a été défini
        If proj1 = 0 And proj2 = 0 And proj3 = 0 Then
            MsgBox("Check the projection axis please", MsgBoxStyle.Information, "A T E X - Info")
        Else
            If PGB Then
                debut_PGB("Plotting IPF", 0, 0)
            End If
            ' Reset on every call, so a pixel that is never assigned below (a zero-length
            ' projected axis) keeps the default Color, not a colour from a previous map.
            ReDim couleurIPF(0 To NbpixX - 1, 0 To NbpixY - 1)
            Dim i As Integer
            Dim imat As Integer
            Dim j As Integer
            Dim k As Integer
            Dim a As Single
            Dim b As Single
            Dim c As Single
            Dim norme As Single
            Dim h0, i0, j0, k0 As Single
            'Pour le h,k,l1
            Dim a1 As Single
            Dim b1 As Single
            Dim c1 As Single
            'Pour le h,k,l2
            Dim a2 As Single
            Dim b2 As Single
            Dim c2 As Single
            'Pour le h,k,l3
            Dim a3 As Single
            Dim b3 As Single
            Dim c3 As Single


            Dim MAT(0 To 2, 0 To 2) As Single
            Dim min1, min2, min3 As Single
            Dim EULER0(0 To 8) As Single
            Dim i_red As Integer
            Dim j_green As Integer
            Dim k_blue As Integer
            Dim pourcentR As Single
            Dim pourcentG As Single
            Dim pourcentB As Single
            Dim pourcentMax As Single
            Dim HROI As Single
            Dim iROI As Single
            Dim tROI As Single
            Dim deso As Single
            Dim DeltaI As Single
            Dim MatSymBr As DataTable
            Dim MatSymHr As DataTable
            ' laphase is 1-based here and in Phase(); these are the defaults when only one phase
            ' is plotted.
            Dim MatSym111 As DataTable = LesMatSyms(laphase - 1)
            Dim NBR1 As Integer
            Dim NBR2 As Integer
            Dim NBR3 As Integer
            Dim NBR As Integer = MatSym111.Rows.Count
            Dim Ma_Symetrie As String = LesSyms(laphase - 1)
            Dim k1, k2, k3 As Single
            Dim FichierSauveV As String

            For im As Integer = 0 To NbpixX - 1
                For j1 As Integer = 0 To NbpixY - 1
                    'Teste si non indexé
                    If Phase(im, j1) = 0 Then
                        ' Unindexed points are drawn in grey from band contrast clamped to 0–255,
                        ' so a BC of 300 gives 255 and a negative BC gives 0.
                        Dim gris As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(im, j1))))
                        couleurIPF(im, j1) = Color.FromArgb(255, gris, gris, gris)
                    Else
                        'Teste sur quelle phases les calculs doivent se faire
                        If EBSD_Interface.CB_IPF_allphase.Checked Then
                            ' With all phases selected, the symmetry table and name follow each
                            ' pixel's own phase, so the values change from pixel to pixel.
                            MatSym111 = LesMatSyms(CInt(Phase(im, j1) - 1))
                            NBR = MatSym111.Rows.Count
                            Ma_Symetrie = LesSyms(CInt(Phase(im, j1) - 1))
                        Else
                            ' In single-phase mode, pixels of other phases get the same grey as
                            ' unindexed points and skip the colour calculation.
                            If Not Phase(im, j1) = laphase Then
                                Dim gris As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(im, j1))))
                                couleurIPF(im, j1) = Color.FromArgb(255, gris, gris, gris)
                                Continue For
                            End If
                        End If
                        ' a, b, c are the projection axis multiplied by the 3x3 matrix that
                        ' EULER1D returns row by row.
                        EULER0 = EULER1D(Phi1(im, j1), Phi0(im, j1), Phi2(im, j1))
                        'axe ((les_plans_EBSD)).
                        a = EULER0(0) * proj1 + EULER0(1) * proj2 + EULER0(2) * proj3
                        b = EULER0(3) * proj1 + EULER0(4) * proj2 + EULER0(5) * proj3
                        c = EULER0(6) * proj1 + EULER0(7) * proj2 + EULER0(8) * proj3
                        'Cf Chasieres p 163
                        norme = Math.Sqrt(a * a + b * b + c * c)
                        ' With a zero-length result the whole colouring below is skipped, and the
                        ' pixel keeps the value set by the ReDim.
                        If norme = 0 Then
                            a = 0
                            b = 0
                            c = 0
                        Else
                            a = a / norme : b = b / norme : c = c / norme
                            Select Case Ma_Symetrie
                                Case "Cubic"
                                    'Applique la loi de symétrie
                                    For imat = 1 To NBR - 1
                                        With MatSym111.Rows(imat)
                                            h0 = .Item(0) * a + .Item(3) * b + .Item(6) * c
                                            i0 = .Item(1) * a + .Item(4) * b + .Item(7) * c
                                            j0 = .Item(2) * a + .Item(5) * b + .Item(8) * c
                                        End With
                                        'Calcul les "coord. standart"
                                        h0 = Math.Abs(h0) : i0 = Math.Abs(i0) : j0 = Math.Abs(j0)
                                        ' It stops at the first variant with j0 >= h0 >= i0; if no
                                        ' row satisfies this, the values from the last row are
                                        ' used.
                                        If (j0 >= h0 And h0 >= i0) Then Exit For
                                    Next imat
                                    ' HROI = 0 means the direction lies along the third axis: tROI
                                    ' = 0 gives pourcentR = 1, a pure red point.
                                    HROI = Math.Sqrt(h0 * h0 + i0 * i0)
                                    If HROI = 0 Then
                                        iROI = Math.PI * 0.5
                                        tROI = 0
                                        deso = 0
                                    Else
                                        ' tROI = tan(pi/4 - i/2) is the stereographic radius: 0
                                        ' when iROI = pi/2 and 1 when iROI = 0.
                                        iROI = Math.Atan(j0 / HROI)
                                        tROI = Math.Tan(Math.PI / 4 - iROI * 0.5)
                                        'deso est l'angle ou intensité de la désorientation du pt
                                        deso = Math.Acos(h0 / HROI)
                                    End If
                                    ' This overwrites iROI, so tROI must already have been
                                    ' computed. DeltaI is the radius at the triangle edge for this
                                    ' i0: with i0 = 0, iROI = pi/4 and DeltaI = tan(pi/8), about
                                    ' 0.414.
                                    iROI = Math.Atan(1 / Math.Sqrt(1 + i0 * i0))
                                    DeltaI = Math.Tan(Math.PI / 4 - iROI * 0.5)
                                    pourcentR = 1 - tROI / DeltaI        'red=0 for 001 orientations
                                    pourcentB = 1 - pourcentR       'blue=0 for 011 orientations
                                    ' Scaled by 4/pi so that deso = pi/4 gives the full pourcentB;
                                    ' for example, deso = pi/8 with pourcentB = 0.5 gives 0.25.
                                    pourcentG = (deso / Math.PI * 4 * pourcentB) 'green=0 for 111 orientations(max desorientation)
                                    pourcentMax = 1 - pourcentG - pourcentR
                                Case "Hexagonal"
                                    'Applique la loi de symétrie
                                    h0 = a : i0 = b : j0 = c
                                    'cf calcul des coordonnées standards
                                    If h0 < 0 Then h0 = -h0
                                    If i0 < 0 Then i0 = -i0
                                    If j0 < 0 Then j0 = -j0
                                    HROI = Math.Sqrt(h0 * h0 + i0 * i0)
                                    If HROI = 0 Then
                                        iROI = Math.PI * 0.5
                                        tROI = 0
                                        deso = 0
                                    Else
                                        'iROI = angle entre direction cristallo [001] et vecteur normal au plan de projection passant par h0,i0,j0
                                        'Methode "hexagonale" connue depuis Calcul de [001]
                                        '"tROI"=tan(pi/4-iROI/2); "deso"=desorientation du pt 
                                        iROI = Math.Atan(j0 / les_phases(CInt(Phase(im, j1) - 1)).latt_c * les_phases(CInt(Phase(im, j1) - 1)).latt_a / HROI)
                                        tROI = Math.Tan(Math.PI / 4 - iROI * 0.5)
                                        'deso est l'angle ou intensité de la désorientation du pt
                                        deso = Math.Acos(h0 / HROI)
                                    End If
                                    'Réduit deso à l'intervalle [0 or PI/2] s'il y a lieu
                                    'j'ai un pt sur l'invariance [001]
                                    If deso <= Math.PI / 3 And deso > (Math.PI / 6) Then
                                        deso = Math.PI / 3 - deso 'eventuellement +2PI/3 (invariance [111])?
                                    End If
                                    'j'ai un pt sur l'invariance [110]
                                    If deso <= Math.PI * 0.5 And deso > (Math.PI / 3) Then
                                        deso = deso - Math.PI / 3 'eventuellement -2PI/3 (invariance [111])?
                                    End If
                                    DeltaI = 1 'tan(pi/4-0)
                                    'cf calcul des coord ipf, xp=tanus(teta/2) et ajustement, soit:
                                    pourcentR = 1 - tROI / DeltaI
                                    pourcentB = 1 - pourcentR
                                    ' Because deso is at most pi/6 after folding, the factor 6/pi
                                    ' keeps green at or below pourcentB.
                                    pourcentG = (deso / Math.PI * 6 * pourcentB) 'Pour les invariance [110]
                                    pourcentMax = 1 - pourcentG - pourcentR
                                Case "Tetragonal"
                                    'Applique la loi de symétrie
                                    h0 = a : i0 = b : j0 = c
                                    'cf calcul des coordonnées standards
                                    For imat = 1 To NBR - 1
                                        With MatSym111.Rows(imat)
                                            h0 = .Item(0) * a + .Item(3) * b + .Item(6) * c
                                            i0 = .Item(1) * a + .Item(4) * b + .Item(7) * c
                                            j0 = .Item(2) * a + .Item(5) * b + .Item(8) * c
                                        End With
                                        If h0 < 0 Then h0 = -h0
                                        If i0 < 0 Then i0 = -i0
                                        If j0 < 0 Then j0 = -j0
                                        If h0 >= i0 Then Exit For
                                    Next imat
                                    HROI = Math.Sqrt(h0 * h0 + i0 * i0)
                                    If HROI = 0 Then
                                        iROI = Math.PI * 0.5
                                        tROI = 0
                                        deso = 0
                                    Else
                                        'iROI = flèche de la proj stereo. entre h0,i0 et 001
                                        'en utilisant (h² + (l/hc)² = projection stereo/vert
                                        'le rayon est = hc.cosi/(Rrt(h + (l/hc)²))
                                        'iROI = angle entre direction cristallo [001] et vecteur normal au plan de projection passant par h0,i0,j0
                                        '"tROI"=tan(pi/4-iROI/2); "deso"=desorientation du pt 
                                        iROI = Math.Atan(j0 / les_phases(CInt(Phase(im, j1) - 1)).latt_c * les_phases(CInt(Phase(im, j1) - 1)).latt_a / HROI)
                                        tROI = Math.Tan(Math.PI / 4 - iROI * 0.5)
                                        'deso est l'angle ou intensité de la désorientation du pt
                                        deso = Math.Acos(h0 / HROI)
                                    End If
                                    'on calcule I la longeur du segment (100),(001) compris entre (100) et (110) 
                                    'cf calcul des coord ipf, xp=tan(teta/2), soit:
                                    DeltaI = 1 'tan(pi/4-0)
                                    pourcentR = 1 - tROI / DeltaI
                                    pourcentB = 1 - pourcentR
                                    pourcentG = (deso / Math.PI * 4 * pourcentB) 'Pour les invariance [110]
                                    pourcentMax = 1 - pourcentG - pourcentR
                                Case "Orthorhombic"
                                    'Applique la loi de symétrie
                                    h0 = a : i0 = b : j0 = c
                                    'cf calcul des coordonnées standards
                                    For imat = 1 To NBR - 1
                                        With MatSym111.Rows(imat)
                                            h0 = .Item(0) * a + .Item(3) * b + .Item(6) * c
                                            i0 = .Item(1) * a + .Item(4) * b + .Item(7) * c
                                            j0 = .Item(2) * a + .Item(5) * b + .Item(8) * c
                                        End With
                                        If h0 < 0 Then h0 = -h0
                                        If i0 < 0 Then i0 = -i0
                                        If j0 < 0 Then j0 = -j0
                                    Next imat
                                    HROI = Math.Sqrt(h0 * h0 + i0 * i0)
                                    If HROI = 0 Then
                                        iROI = Math.PI * 0.5
                                        tROI = 0
                                        deso = 0
                                    Else
                                        'iROI = flèche de la proj stereo. entre h0,i0 et 001
                                        'en utilisant (h² + (l/hc)² = projection stereo/vert
                                        'le rayon est = hc.cosi/(Rrt(h + (l/hc)²))
                                        'iROI = angle entre direction cristallo [001] et vecteur normal au plan de projection passant par h0,i0,j0
                                        '"tROI"=tan(pi/4-iROI/2); "deso"=desorientation du pt 
                                        iROI = Math.Atan(j0 / HROI)
                                        tROI = Math.Tan(Math.PI / 4 - iROI * 0.5)
                                        'deso est l'angle ou intensité de la désorientation du pt
                                        deso = Math.Acos(h0 / HROI)
                                    End If
                                    'on calcule I la longeur du segment (100),(001) compris entre (100) et (110) 
                                    'cf calcul des coord ipf, xp=tan(teta/2), soit:
                                    DeltaI = 1 'tan(pi/4-0)
                                    pourcentR = 1 - tROI / DeltaI
                                    pourcentB = 1 - pourcentR
                                    ' deso lies in [0, pi/2], so the factor 2/pi keeps green at or
                                    ' below pourcentB.
                                    pourcentG = (deso / Math.PI * 2 * pourcentB) 'Pour les invariance [110]
                                    pourcentMax = 1 - pourcentG - pourcentR
                                Case "Monoclinic"
                                    'Applique la loi de symétrie
                                    h0 = a : i0 = b : j0 = c
                                    'cf calcul des coordonnées standards
                                    For imat = 1 To NBR - 1
                                        With MatSym111.Rows(imat)
                                            h0 = .Item(0) * a + .Item(3) * b + .Item(6) * c
                                            i0 = .Item(1) * a + .Item(4) * b + .Item(7) * c
                                            j0 = .Item(2) * a + .Item(5) * b + .Item(8) * c
                                        End With
                                        ' The sign of h0 is kept, so deso can reach pi; this is
                                        ' why green is scaled by 1/pi instead of a larger factor.
                                        If i0 < 0 Then i0 = -i0
                                        If j0 < 0 Then j0 = -j0
                                        If h0 >= i0 Then Exit For
                                    Next imat
                                    HROI = Math.Sqrt(h0 * h0 + i0 * i0)
                                    If HROI = 0 Then
                                        iROI = Math.PI * 0.5
                                        tROI = 0
                                        deso = 0
                                    Else
                                        'iROI = flèche de la proj stereo. entre h0,i0 et 001
                                        'en utilisant (h² + (l/hc)² = projection stereo/vert
                                        'le rayon est = hc.cosi/(Rrt(h + (l/hc)²))
                                        'iROI = angle entre direction cristallo [001] et vecteur normal au plan de projection passant par h0,i0,j0
                                        '"tROI"=tan(pi/4-iROI/2); "deso"=desorientation du pt 
                                        iROI = Math.Atan(j0 / HROI)
                                        tROI = Math.Tan(Math.PI / 4 - iROI * 0.5)
                                        'deso est l'angle ou intensité de la désorientation du pt
                                        deso = Math.Acos(h0 / HROI)
                                    End If
                                    'on calcule I la longeur du segment (100),(001) compris entre (100) et (110) 
                                    'cf calcul des coord ipf, xp=tan(teta/2), soit:
                                    DeltaI = 1 'tan(pi/4-0)
                                    pourcentR = 1 - tROI / DeltaI
                                    pourcentB = 1 - pourcentR
                                    pourcentG = (deso / Math.PI * pourcentB) 'Pour monoclinique
                                    pourcentMax = 1 - pourcentG - pourcentR
                            End Select
                            'Le pt h0,i0,j0 est dans le triangle IPF
                            'on normalise à 1 le vert ou le bleu ou le rouge
                            k0 = pourcentMax
                            If pourcentG > k0 Then k0 = pourcentG
                            If pourcentR > k0 Then k0 = pourcentR
                            pourcentG = pourcentG / k0
                            pourcentR = pourcentR / k0
                            pourcentMax = pourcentMax / k0
                            'i & j & k représentent les couleurs de la maps en %age par rapport au max possible
                            i_red = CInt(pourcentR * 255)
                            k_blue = CInt(pourcentMax * 255)
                            j_green = CInt(pourcentG * 255)
                            ' Shares can fall below 0 or go above 1 after the calculation, so each
                            ' channel is clamped before Color.FromArgb, which rejects values
                            ' outside 0–255.
                            If i_red < 0 Then i_red = 0
                            If k_blue < 0 Then k_blue = 0
                            If j_green < 0 Then j_green = 0
                            If i_red > 255 Then i_red = 255
                            If k_blue > 255 Then k_blue = 255
                            If j_green > 255 Then j_green = 255
                            ' The channels are stored in the order red share, blue share
                            ' (pourcentMax), green share.
                            couleurIPF(im, j1) = Color.FromArgb(255, i_red, k_blue, j_green)
                            If EBSD_Interface.CB_BC_IPF.Checked Then
                                Dim rplus1 As Single = lo_EBSD.BC(im, j1) + 1
                                ' Each channel is read from one position and written back to the
                                ' same position at the end, so the order set above carries
                                ' through.
                                Dim gVert As Single = couleurIPF(im, j1).G
                                Dim bBleu As Single = couleurIPF(im, j1).R
                                Dim rRouge As Single = couleurIPF(im, j1).B
                                Dim pourcent As Single = CSng(EBSD_Interface.NUD_BC_IPF_ratio.Value)
                                ' A ratio of 1 keeps the IPF colour and 0 gives grey at BC + 1.
                                ' For example, with a ratio of 0.7, a channel of 200 and BC = 99:
                                ' 200*0.7 + 100*0.3 = 170.
                                Dim iRouge As Integer = (CInt(rRouge * pourcent + (rplus1 * (1 - pourcent))))
                                Dim iVert As Integer = (CInt(gVert * pourcent + (rplus1 * (1 - pourcent))))
                                Dim ibleu As Integer = (CInt(bBleu * pourcent + (rplus1 * (1 - pourcent))))
                                If iRouge < 0 Then iRouge = 0
                                If iVert < 0 Then iVert = 0
                                If ibleu < 0 Then ibleu = 0
                                If iRouge > 255 Then iRouge = 255
                                If iVert > 255 Then iVert = 255
                                If ibleu > 255 Then ibleu = 255
                                couleurIPF(im, j1) = Color.FromArgb(255, ibleu, iVert, iRouge)
                            End If
                        End If
                    End If 'If Phase(im, j) = 0 Then
                Next j1
            Next im
            Try
                ' This drops an earlier map with the same name before the new one is added. On the
                ' first call map_IPF is Nothing, and the Try absorbs that exception.
                If map_IPF.nommap = "IPF" & proj1.ToString & proj2.ToString & proj3.ToString & "_PH" & laphase.ToString Then listmap.Remove(map_IPF)
            Catch ex As Exception

            End Try
            ' The name holds the axis digits, the phase and up to the first 8 characters of the
            ' file name. For example, axis 1,0,0 and phase 1 give IPF100_PH1_ followed by those
            ' characters.
            FichierSauveV = DirName_TORVATRO & "\IPF" & proj1.ToString & proj2.ToString & proj3.ToString & "_PH" & laphase.ToString & "_" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
            map_IPF = New MAP
            map_IPF.faitunemapcolor(couleurIPF, lo_EBSD.ifois, FichierSauveV, True, Color.FromArgb(255, 0, 0, 0), True, 0, 0)
            map_IPF.titre = "Inverse Pole Figure Map " & proj1.ToString & proj2.ToString & proj3.ToString & "_PH" & laphase.ToString
            listmap.Add(map_IPF)
        End If

        ' This runs even when the axis was rejected, so fin_PGB may be called without a matching
        ' debut_PGB.
        If PGB Then
            fin_PGB()
        End If
    End Sub
#End Region

#Region "desocarte"
    ''' <summary>
    ''' Procedure de calcul des cartes (V2) de desorientation des grains par rapport à leurs voisins de droite et du haut
    ''' </summary>
    ''' <param name="PGB">Y a t il une barre de chargement ou pas</param>
    Public Sub desoaxecarte(Optional PGB As Boolean = True)
        ' This advances the shared step counter so the progress bar can show this task as one step
        ' of a sequence.
        I_Step_G += 1
        If PGB Then
            debut_PGB("Finding Boundaries", I_Step_G, N_Step_G)
        End If

        Dim les_quat As quadruplet
        Dim table1() As Single = New Single(8) {}
        Dim table2() As Single = New Single(8) {}

        'utilise les axes d'analyse globaux déjà définis pour le tableau de l'axe de désorientation
        ReDim ttheta(0 To nbpix - 1, 0 To 1)
        ReDim AxeDeso1(0 To nbpix - 1, 0 To 1)
        ReDim AxeDeso2(0 To nbpix - 1, 0 To 1)
        ReDim AxeDeso3(0 To nbpix - 1, 0 To 1)
        'recupere les matrices des symetries dans les tableaux
        Dim le_i As Integer
        ' The arrays have 49 slots (0 to 48), so a symmetry table with more rows would raise an
        ' index exception when copied.
        Dim r01(48), r11(48), r21(48), r02(48), r12(48), r22(48), r03(48), r13(48), r23(48) As Double
        Dim r4 As Integer
        ' With a single phase the symmetry rows are copied once, and r4 stays fixed for the whole
        ' scan.
        If Nbphase = 1 Then
            ' premier balayage
            r4 = LesMatSyms(0).Rows.Count
            For indice As Integer = 0 To r4 - 1
                r01(indice) = LesMatSyms(0).Rows(indice).Item(0)
                r02(indice) = LesMatSyms(0).Rows(indice).Item(1)
                r03(indice) = LesMatSyms(0).Rows(indice).Item(2)
                r11(indice) = LesMatSyms(0).Rows(indice).Item(3)
                r12(indice) = LesMatSyms(0).Rows(indice).Item(4)
                r13(indice) = LesMatSyms(0).Rows(indice).Item(5)
                r21(indice) = LesMatSyms(0).Rows(indice).Item(6)
                r22(indice) = LesMatSyms(0).Rows(indice).Item(7)
                r23(indice) = LesMatSyms(0).Rows(indice).Item(8)
            Next indice
        End If
        Dim aRR01(,) As Double
        Dim aRR02(,) As Double
        Dim aRR03(,) As Double
        Dim aRR11(,) As Double
        Dim aRR12(,) As Double
        Dim aRR13(,) As Double
        Dim aRR21(,) As Double
        Dim aRR22(,) As Double
        Dim aRR23(,) As Double
        'recupere les matrices des symetries dans les tableaux
        ReDim aRR01(48, Nbphase - 1)
        ReDim aRR02(48, Nbphase - 1)
        ReDim aRR03(48, Nbphase - 1)
        ReDim aRR11(48, Nbphase - 1)
        ReDim aRR12(48, Nbphase - 1)
        ReDim aRR13(48, Nbphase - 1)
        ReDim aRR21(48, Nbphase - 1)
        ReDim aRR22(48, Nbphase - 1)
        ReDim aRR23(48, Nbphase - 1)
        ' With several phases every table is cached once, and the rows of the current pixel's
        ' phase are copied into r01..r23 for each pixel.
        If Nbphase > 1 Then
            For IPh1 As Integer = 0 To Nbphase - 1
                r4 = LesMatSyms(IPh1).Rows.Count
                ' premier balayage
                For indice As Integer = 0 To r4 - 1
                    aRR01(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(0)
                    aRR02(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(1)
                    aRR03(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(2)
                    aRR11(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(3)
                    aRR12(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(4)
                    aRR13(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(5)
                    aRR21(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(6)
                    aRR22(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(7)
                    aRR23(indice, IPh1) = LesMatSyms(IPh1).Rows(indice).Item(8)
                Next indice
            Next IPh1
        End If

        'balayage image
        For ix As Integer = 0 To NbpixX - 1
            If PGB Then
                active_PGB(ix, NbpixX, I_Step_G, N_Step_G)
            End If
            For iy As Integer = 0 To NbpixY - 1
                Dim r1 As Single = Phase(ix, iy)
                ' Phase numbers above Nbphase are set to 0 in the Phase map itself, so later maps
                ' also treat those points as unindexed.
                If r1 > Nbphase Then
                    Phase(ix, iy) = 0
                    r1 = 0
                End If
                ' For unindexed points the r arrays keep the previous pixel's rows, but no
                ' comparison is made for them.
                If Nbphase > 1 AndAlso r1 > 0 Then
                    r4 = LesMatSyms(CInt(r1 - 1)).Rows.Count
                    For indice As Integer = 0 To r4 - 1
                        r01(indice) = aRR01(indice, CInt(r1 - 1))
                        r02(indice) = aRR02(indice, CInt(r1 - 1))
                        r03(indice) = aRR03(indice, CInt(r1 - 1))
                        r11(indice) = aRR11(indice, CInt(r1 - 1))
                        r12(indice) = aRR12(indice, CInt(r1 - 1))
                        r13(indice) = aRR13(indice, CInt(r1 - 1))
                        r21(indice) = aRR21(indice, CInt(r1 - 1))
                        r22(indice) = aRR22(indice, CInt(r1 - 1))
                        r23(indice) = aRR23(indice, CInt(r1 - 1))
                    Next indice
                End If
                'Calcul l'indice
                le_i = iy * NbpixX + ix
                'Recupere l'orientation EULER_2 du pt P courant
                table1 = EULER1D(Phi1(ix, iy), Phi0(ix, iy), Phi2(ix, iy))
                'Recupere l'orientation EULER_2 du pt voisin 1 de droite
                If ix + 1 <= NbpixX - 1 Then
                    ' A pair is compared only when both points belong to the same non-zero phase,
                    ' so every pair uses one symmetry table.
                    If r1 = Phase(ix + 1, iy) And r1 > 0 Then
                        table2 = EULER1D(Phi1(ix + 1, iy), Phi0(ix + 1, iy), Phi2(ix + 1, iy))
                        ' --- calcul de la désorientation globale et trouve u, dans le
                        ' --- triangle standard
                        les_quat = DesoFromMatandAXes2(table1, table2,
                                                       r01, r02, r03, r11, r12, r13,
                                                       r21, r22, r23, r4, False)
                        'met les sorties dans les tableaux
                        ttheta(le_i, 0) = les_quat.deso
                        AxeDeso1(le_i, 0) = les_quat.x
                        AxeDeso2(le_i, 0) = les_quat.y
                        AxeDeso3(le_i, 0) = les_quat.z
                    Else
                        ' 999 marks a pair that was not compared (different phases or an unindexed
                        ' point). It is far above any misorientation angle, and the axis is set to
                        ' zero.
                        ttheta(le_i, 0) = 999
                        AxeDeso1(le_i, 0) = 0
                        AxeDeso2(le_i, 0) = 0
                        AxeDeso3(le_i, 0) = 0
                    End If
                End If
                'Recupere l'orientation EULER_2 du pt voisin 1 du haut
                If iy + 1 <= NbpixY - 1 Then
                    ' The upper neighbour is iy + 1 and is stored in column 1 of the same index.
                    If r1 = Phase(ix, iy + 1) And r1 > 0 Then
                        table2 = EULER1D(Phi1(ix, iy + 1), Phi0(ix, iy + 1), Phi2(ix, iy + 1))
                        ' --- calcul de la désorientation globale et trouve u, dans le
                        ' --- triangle standard
                        les_quat = DesoFromMatandAXes2(table1, table2,
                                                       r01, r02, r03, r11, r12, r13,
                                                r21, r22, r23, r4, False)
                        'met les sorties dans les tableaux
                        ttheta(le_i, 1) = les_quat.deso
                        AxeDeso1(le_i, 1) = les_quat.x
                        AxeDeso2(le_i, 1) = les_quat.y
                        AxeDeso3(le_i, 1) = les_quat.z
                    Else
                        ttheta(le_i, 1) = 999
                        AxeDeso1(le_i, 1) = 0
                        AxeDeso2(le_i, 1) = 0.0
                        AxeDeso3(le_i, 1) = 0.0
                    End If
                End If
            Next iy
        Next ix
        ' And binds before Or, so this reads as (PGB And N_Step_G = I_Step_G) Or N_Step_G = 0.
        ' When N_Step_G is 0, fin_PGB is called even with PGB False.
        If PGB And N_Step_G = I_Step_G Or N_Step_G = 0 Then
            fin_PGB()                   'met fin a la barre de progression progress_bar DE PRESENTATION
        End If
    End Sub
#End Region

End Class

Imports System.IO

Public Class Twins
    Public Sub trouvelesbounds(pourreport As Boolean, fullmap As Boolean)
        Dim Ax1Twinb, Ax2Twinb, Ax3Twinb, norm As Single, iphase As Integer
        Dim tolTwin, Max_angTwin As Single
        Dim a, b, c As Integer
        Dim Vecres(2), vec1(2), prod, prod2 As Single
        Dim founded1, founded2 As Boolean
        founded1 = False
        founded2 = False
        'verifiee et test des parametres
        'fit des parametres en fonction de UseVariant
        If fullmap = True Then
            ' tolTwin takes the maximum angle and Max_angTwin the minimum. The window tests below
            ' rely on this pairing.
            tolTwin = EBSD_Interface.NUD_Twin_Variant_AngMax.Value * Math.PI / 180
            Max_angTwin = EBSD_Interface.NUD_Twin_Variant_AngMin.Value * Math.PI / 180
            Ax1Twinb = EBSD_Interface.rot4(0, 0)
            Ax2Twinb = EBSD_Interface.rot4(0, 1)
            Ax3Twinb = EBSD_Interface.rot4(0, 3) 'comme on n'utilise pas l'axe en grande map on utilise le premier limit
        Else
            tolTwin = EBSD_Interface.NUD_Twin_AngMax.Value * Math.PI / 180
            Max_angTwin = EBSD_Interface.NUD_Twin_AngMin.Value * Math.PI / 180
            Ax1Twinb = EBSD_Interface.NUD_Twin_AX1.Value
            Ax2Twinb = EBSD_Interface.NUD_Twin_AX2.Value
            Ax3Twinb = EBSD_Interface.NUD_Twin_AX3.Value
        End If


        ' Only the first phase's symmetry and lattice drive this conversion, whatever phase a
        ' pixel has.
        If lo_EBSD.LesSyms(0) = "Hexagonal" Then
            ' ici si modif manu
            Dim A1P, A2P As Single
            ' Turns the index triplet into Cartesian components for a hexagonal cell, scaling the
            ' third by c/a. RB_x_in_a chooses between the two axis conventions below.
            A1P = Ax1Twinb
            A2P = Ax2Twinb
            Dim A3P As Single = Ax3Twinb
            If EBSD_Interface.RB_x_in_a.Checked = True Then
                Ax1Twinb = 3 / 2 * A1P
                Ax2Twinb = (2 * A2P + A1P) * Math.Sqrt(3) / 2
                Ax3Twinb = ((A3P * lo_EBSD.les_phases(0).latt_c) / lo_EBSD.les_phases(0).latt_a)
            Else
                Ax1Twinb = (2 * A1P + A2P) * Math.Sqrt(3) / 2
                Ax2Twinb = 3 / 2 * A2P
                Ax3Twinb = ((A3P * lo_EBSD.les_phases(0).latt_c) / lo_EBSD.les_phases(0).latt_a)
            End If
        End If

        ' An all-zero axis makes norm 0 and all three components NaN, and then no boundary will
        ' match.
        norm = Math.Sqrt(Ax1Twinb * Ax1Twinb + Ax2Twinb * Ax2Twinb + Ax3Twinb * Ax3Twinb)
        Ax1Twinb /= norm
        Ax2Twinb /= norm
        Ax3Twinb /= norm
        vec1(0) = Ax1Twinb
        vec1(1) = Ax2Twinb
        vec1(2) = Ax3Twinb

        'array(10,*) = list of grains
        ' array(...)>0  no tested
        ' array(i,..)=1 Tested, all boundaries have been found
        'a noter que la generation sequenciel de grains commence en haut a gauche et se developpe vers la droite puis la ligne suivante
        'ainsi l'orientation des plans : horizontale puis verticale
        ReDim tthetatwins(lo_EBSD.nbpix - 1, 1)

        'subroutine 1
        'ici ce n'est pas possible de le faire avant car faut que tout soit charge chaque pixel etant charge l'un apres l'autre
        I_Step_G += 1
        debut_PGB("Finding Boundaries", I_Step_G, N_Step_G)


        ' tthetatwins was just reallocated to zeros, so only flags set in this scan remain. Slot 0
        ' is the pair with the right neighbour, slot 1 the pair with the pixel below.
        For p = 0 To lo_EBSD.nbpix - 1
            active_PGB(p, lo_EBSD.nbpix, I_Step_G, N_Step_G)
            ' a is the row and b the column, so c equals p. Phase is indexed (column, row).
            a = Int(p / lo_EBSD.NbpixX)
            b = Int(p Mod lo_EBSD.NbpixX)
            c = a * lo_EBSD.NbpixX + b
            If lo_EBSD.Phase(b, a) <> 0 Then
                iphase = lo_EBSD.Phase(b, a) - 1
                Dim siz As Integer = lo_EBSD.LesMatSyms(iphase).Rows.Count
                Dim sizeboundtemp As Integer = EBSD_Interface.NUD_sizebound.Value

                ' A boundary qualifies only when its angle lies strictly between the minimum
                ' (Max_angTwin) and the maximum (tolTwin), both in radians.
                If lo_EBSD.ttheta(c, 0) > Max_angTwin And lo_EBSD.ttheta(c, 0) < tolTwin Then
                    If b + 1 < lo_EBSD.NbpixX AndAlso lo_EBSD.Phase(b + 1, a) <> 0 Then
                        ' Normalises the stored misorientation axis in place, so lo_EBSD.AxeDeso
                        ' keeps unit vectors after this call. A zero axis stays zero, its dot
                        ' products are 0, and its angle comes out as π/2.
                        norm = (Math.Sqrt(lo_EBSD.AxeDeso1(c, 0) * lo_EBSD.AxeDeso1(c, 0) + lo_EBSD.AxeDeso2(c, 0) * lo_EBSD.AxeDeso2(c, 0) + lo_EBSD.AxeDeso3(c, 0) * lo_EBSD.AxeDeso3(c, 0)))
                        If norm > 0 Then
                            lo_EBSD.AxeDeso1(c, 0) = lo_EBSD.AxeDeso1(c, 0) / norm
                            lo_EBSD.AxeDeso2(c, 0) = lo_EBSD.AxeDeso2(c, 0) / norm
                            lo_EBSD.AxeDeso3(c, 0) = lo_EBSD.AxeDeso3(c, 0) / norm
                        End If
                        founded1 = False

                        'Prod>cos seuil donc ecarteri du couple [tthetap(ino1*3),tthetap(ino1*3+1),tthetap(ino1*3+2)]
                        For s = 0 To siz - 1
                            Vecres = MULTVECtable(vec1, lo_EBSD.LesMatSyms(iphase), s)
                            ' Angle between one symmetry equivalent of the twin axis and the
                            ' misorientation axis, in [0, π]. An antiparallel axis gives an angle
                            ' near π and does not match. The dot product is kept within ±1, since
                            ' rounding can push it past and Acos then gives NaN.
                            prod = Math.Acos(Math.Max(-1.0, Math.Min(1.0, Vecres(0) * lo_EBSD.AxeDeso1(c, 0) + Vecres(1) * lo_EBSD.AxeDeso2(c, 0) + Vecres(2) * lo_EBSD.AxeDeso3(c, 0))))
                            If Math.Abs(prod) < EBSD_Interface.NUD_Twin_diso_axe_tol.Value * Math.PI / 180 Then

                                founded1 = True 'trouve un element

                            End If
                        Next s
                        ' The flag stays True once any of the siz symmetry equivalents matched.
                        If founded1 = True Then
                            tthetatwins(c, 0) = 1 'demande si ce sont les deux memes couple qui sont trouves
                        End If
                    End If
                End If

                If lo_EBSD.ttheta(c, 1) > Max_angTwin And lo_EBSD.ttheta(c, 1) < tolTwin Then
                    If a + 1 < lo_EBSD.NbpixY AndAlso lo_EBSD.Phase(b, a + 1) <> 0 Then
                        norm = (Math.Sqrt(lo_EBSD.AxeDeso1(c, 1) * lo_EBSD.AxeDeso1(c, 1) + lo_EBSD.AxeDeso2(c, 1) * lo_EBSD.AxeDeso2(c, 1) + lo_EBSD.AxeDeso3(c, 1) * lo_EBSD.AxeDeso3(c, 1)))
                        If norm > 0 Then
                            lo_EBSD.AxeDeso1(c, 1) = lo_EBSD.AxeDeso1(c, 1) / norm
                            lo_EBSD.AxeDeso2(c, 1) = lo_EBSD.AxeDeso2(c, 1) / norm
                            lo_EBSD.AxeDeso3(c, 1) = lo_EBSD.AxeDeso3(c, 1) / norm
                        End If
                        founded2 = False


                        For s = 0 To siz - 1
                            Vecres = MULTVECtable(vec1, lo_EBSD.LesMatSyms(iphase), s)
                            prod = Math.Acos(Math.Max(-1.0, Math.Min(1.0, Vecres(0) * lo_EBSD.AxeDeso1(c, 1) + Vecres(1) * lo_EBSD.AxeDeso2(c, 1) + Vecres(2) * lo_EBSD.AxeDeso3(c, 1))))
                            If Math.Abs(prod) < EBSD_Interface.NUD_Twin_diso_axe_tol.Value * Math.PI / 180 Then
                                founded2 = True  'found
                            End If
                        Next s
                        If founded2 = True Then
                            tthetatwins(c, 1) = 1 ' les deux axes son incompatible l'un de l'autre donc on met un bound
                        End If


                    End If
                End If
            End If 'incantation depuis Phase<>0
        Next p
        ' The progress bar is closed only on the last step or when no steps are counted.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

        ' Grouping reads tthetatwins, so it must follow this scan. The full-map variant step runs
        ' after the grouping.
        detectgrSansTwins(pourreport)
        If fullmap = True Then
            EBSD_Interface.genere_twin_variant_fullmap()
        End If
    End Sub
    ''' <summary>
    ''' Groups pixels into grains while letting twin boundaries pass: a pixel pair stays together
    ''' when its angle is below min_ang_gr or it is flagged in tthetatwins. Writes one record per
    ''' group to PixInGrainTwins.Bin and fills igrainTwins, surfaceTwins, GrPhaseTwins and
    ''' NbPixInGrainTwins. It then draws the map and computes fractwins and the twin statistics.
    ''' </summary>
    Private Sub detectgrSansTwins(pourreport As Boolean)

        'igrain compte le numero de  grain 
        'cette procedure utilise les tthetatwins pour creer des groupes de grains
        'SurfaceB : Correspond a la surface de la limite du grain
        'de la number de pixel dans les grain
        'array(...)=0 No tested
        'array(i,...) = 1 Tested for boundary. Is it the first non-indexed point of the grain?
        'array(i,...) = 2  Tested. Is it a link in the chain of increasing tthetas?
        ' donc ici on trouver les grains 
        'ici c'est la detection de groupes de grains

        Dim ind, iphase As Integer

        FileOpen(44, mypath + "\PixInGrainTwins.Bin", OpenMode.Binary)

        Dim indgr, a, b As Integer
        indgr = 0
        Dim inew, ie, lop As Integer
        Dim PixOK1, PixOK2, PixOK3, PixOK4 As Boolean
        Dim diso_ok As Integer
        Dim index As Integer
        ReDim igrainTwins(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim min_ang_gr As Single
        min_ang_gr = EBSD_Interface.NUD_minAngleGrain.Value * Math.PI / 180
        Dim lx As Integer = 30000
        ReDim Preserve surfaceTwins(lx)
        ReDim Preserve GrPhaseTwins(lx)
        ReDim Preserve NbPixInGrainTwins(lx)
        nbgrainTwins = 0

        I_Step_G += 1
        debut_PGB("Detetecting Grains without Twins", I_Step_G, N_Step_G)
        Dim list_pix() As Integer
        For y = 0 To lo_EBSD.NbpixY - 1
            active_PGB(y, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For x = 0 To lo_EBSD.NbpixX - 1
                If igrainTwins(x, y) = 0 AndAlso lo_EBSD.Phase(x, y) <> 0 Then

                    'attention ici le pas y a un autre grain on est sur le premier pixel d'un grain
                    ind = y * lo_EBSD.NbpixX + x
                    ' diso_ok is never 1 in this method, so every seed opens a new id.
                    If diso_ok <> 1 Then
                        indgr += 1
                    End If
                    igrainTwins(x, y) = indgr
                    ' Capacity doubles when ids outrun it: id 30001 grows the arrays from 30000 to
                    ' 60000 slots.
                    If indgr > lx Then
                        lx = lx + lx
                        ReDim Preserve surfaceTwins(lx)
                        ReDim Preserve GrPhaseTwins(lx)
                        ReDim Preserve NbPixInGrainTwins(lx)
                    End If
                    surfaceTwins(indgr) = lo_EBSD.surfpix
                    inew = 1
                    ie = 0
                    ' on cherche maintenenant comment se repend ce grains
                    'la logique est de marquer tous les sites en augmenant a chaque fois ie routine scanvoisin()
                    'il faut au prealable verifier si le pixel est oui ou non dans le grain actuel
                    'ceci est fait dans scanvoisin2() autrement dit 2 procedures

                    ' NB ici seulement une seule iteration pour un seul pixel
                    'j'ai bien verifiŽ	un entour avec des zerŗes cela est traitŽ correctement
                    'j'ai bien vŽrifiŽ un seul pixel et on a le m”me vecteur voisin si inew valent m”me resultat
                    'A noter il faut chercher les pix avant qu'ils soient traitŽ donc forcłment avant on a un tableau qui sera moins grand
                    'avant la nouvelle iteration du meme grain, on peut faire un test sur le dernier element traitŽ 
                    '"scanvoisin()" pour cela il sera plus facile de retrouver les elements zero voisins et de les ajouter aux prevoisin
                    'autrement dit on unifie scan voisin et scan voisin2
                    lop = 0
                    diso_ok = 0
                    'on remet ˗ chaque nouveau grain la taille a zero
                    For xp As Integer = 0 To lo_EBSD.NbpixX - 1
                        ' These loops only cap the number of passes at the pixel count; xp and yp
                        ' are not used. Each pass after the first takes the next pixel from
                        ' list_pix.
                        For yp As Integer = 0 To lo_EBSD.NbpixY - 1
                            If inew <> 1 Then
                                ie += 1
                                If list_pix Is Nothing = False Then
                                    ' Every slot after the last appended pixel holds 0. Once ie
                                    ' passes lop, the read gives ind = 0 and the test below closes
                                    ' the grain. Index 0 therefore works as the end marker, and
                                    ' list_pix(0) is only filled when the grain closes.
                                    ind = list_pix(ie)
                                Else
                                    ReDim list_pix(1)
                                    ind = 0
                                End If
                            End If
                            PixOK1 = False
                            PixOK2 = False
                            PixOK3 = False
                            PixOK4 = False
                            Dim bv As Integer = Int(ind Mod lo_EBSD.NbpixX)
                            Dim bh As Integer = Int(ind / lo_EBSD.NbpixX)
                            ' PixOK True means the neighbour on that side is not joined: either
                            ' the map edge, or a boundary at or above min_ang_gr that is not
                            ' twin-flagged. A twin flag always clears it, so twin boundaries never
                            ' split a group.
                            If Int(ind Mod lo_EBSD.NbpixX) = 0 Then
                                PixOK1 = True
                            Else
                                ' The pair with the left neighbour is stored at that neighbour's
                                ' slot 0.
                                If lo_EBSD.ttheta(ind - 1, 0) >= min_ang_gr Then PixOK1 = True
                                If tthetatwins(ind - 1, 0) = 1 Then
                                    PixOK1 = False
                                End If
                            End If
                            If Int((ind + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                PixOK2 = True
                            Else
                                If lo_EBSD.ttheta(ind, 0) >= min_ang_gr Then PixOK2 = True
                                If tthetatwins(ind, 0) = 1 Then
                                    PixOK2 = False
                                End If
                            End If
                            If ind < lo_EBSD.NbpixX Then
                                PixOK3 = True
                            Else
                                If lo_EBSD.ttheta(ind - lo_EBSD.NbpixX, 1) >= min_ang_gr Then PixOK3 = True
                                If tthetatwins(ind - lo_EBSD.NbpixX, 1) = 1 Then
                                    PixOK3 = False
                                End If
                            End If
                            If ind >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                PixOK4 = True
                            Else
                                If lo_EBSD.ttheta(ind, 1) >= min_ang_gr Then PixOK4 = True
                                If tthetatwins(ind, 1) = 1 Then
                                    PixOK4 = False
                                End If
                            End If

                            ' The grain closes in two ways. Either ind = 0, the empty trailing
                            ' slot of list_pix, or ie has reached the count of all indexed pixels,
                            ' so the group covers the whole indexed map.
                            If (ind = 0 And inew <> 1) Or (ie = lo_EBSD.nbpix - nbpixnonindex - 1 And inew <> 1) Then
                                a = x
                                b = y
                                GrPhaseTwins(indgr) = lo_EBSD.Phase(a, b)

                                'on evite ici les elements a 0 issues des boucles
                                list_pix(0) = y * lo_EBSD.NbpixX + x 'on reevalue le tableau array avec une valeur pour unifier l enregistrement et le stocker
                                If ie >= 0 Then 'on evite ici les grains d'un element
                                    ' ie is now lop + 1, the pixel count including the seed. For
                                    ' example, a seed plus 3 appended pixels gives lop = 3,
                                    ' list_pix(0..4) and ie = 4.
                                    NbPixInGrainTwins(indgr) = ie
                                    FilePut(44, indgr)
                                    FilePut(44, NbPixInGrainTwins(indgr))
                                    ' The record is indgr, the count, then all ie + 1 entries of
                                    ' list_pix: the seed in slot 0, the appended pixels, and the
                                    ' trailing 0. findGrInGr reads count + 1 integers per record
                                    ' to match this layout.
                                    FilePut(44, list_pix)
                                End If

                                list_pix = Nothing
                                GoTo label
                            End If


                            'First we test whether the grain has reached the end of the array
                            'if not, we test the term pointed by the pointer p
                            'Verify that no grain has reached the left border of the bottom band, we search for a plan with  a second singularity

                            'Ajoute le test sur la ligne gauche
                            'iterate on x because ii is the new start index
                            'donc dans un cas on avance dans l'array et l'autre dans la premier bande du bas y => 0 
                            '=====> cet element n'est plus ajoutŽ a la fin du tableau il faut le trouver et c'est fait ici par le test si array(..)=0 ce qui n'est pas gŽ




                            If PixOK1 = False Then
                                Dim iter As Integer = bv - 1
                                ' Walks left along the row, adding pixels while each step's
                                ' boundary is at most min_ang_gr or twin-flagged. It stops at any
                                ' pixel that already has a label, so no pixel is appended twice.
                                While iter >= 0
                                    'verifiee ici s'il y a pas deja un grain
                                    'si oui on arrete car les autres pixels sont deja normallement traite

                                    If igrainTwins(iter, bh) <> 0 Then Exit While
                                    'verifie si le pixel voisin n'a pas une derniere limte, si oui il n' y a pas prolongement
                                    index = bh * lo_EBSD.NbpixX + iter

                                    ' Checks the pair between index and index + 1, stored at
                                    ' index.
                                    If Not (lo_EBSD.ttheta(index, 0) <= min_ang_gr Or tthetatwins(index, 0) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If

                                    igrainTwins(iter, bh) = igrainTwins(bv, bh)
                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ' Keeps exactly one slot past lop, left at 0, as the end
                                    ' marker read at the top of the next pass.
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter -= 1

                                End While
                            End If


                            If PixOK2 = False Then
                                Dim iter2 As Integer = bv + 1
                                While iter2 < lo_EBSD.NbpixX
                                    If igrainTwins(iter2, bh) <> 0 Then Exit While
                                    ' For the rightward walk the pair is index - 1 and index,
                                    ' stored at the left pixel.
                                    index = bh * lo_EBSD.NbpixX + iter2
                                    'verifiee si le pixel prŽcedent n'a pas Žtait inclus


                                    If Not (lo_EBSD.ttheta(index - 1, 0) <= min_ang_gr Or tthetatwins(index - 1, 0) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If
                                    igrainTwins(iter2, bh) = igrainTwins(bv, bh)

                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter2 += 1

                                End While
                            End If


                            If PixOK3 = False Then
                                Dim iter As Integer = bh - 1

                                While iter >= 0
                                    'verifiee si pas deja fait comme precedemment
                                    If igrainTwins(bv, iter) <> 0 Then Exit While
                                    index = iter * lo_EBSD.NbpixX + bv
                                    ' For the upward walk the pair is index and the pixel below
                                    ' it, stored at index in slot 1.
                                    If Not (lo_EBSD.ttheta(index, 1) <= min_ang_gr Or tthetatwins(index, 1) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If
                                    igrainTwins(bv, iter) = igrainTwins(bv, bh)
                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter -= 1

                                End While

                            End If


                            If PixOK4 = False Then
                                Dim iter As Integer = bh + 1

                                While iter < lo_EBSD.NbpixY
                                    If igrainTwins(bv, iter) <> 0 Then Exit While
                                    ' For the downward walk the pair is the pixel above and index,
                                    ' stored at the upper pixel.
                                    index = iter * lo_EBSD.NbpixX + bv
                                    'verifiee si le pix precedent n'a pas deja ete fait 

                                    If Not (lo_EBSD.ttheta(index - lo_EBSD.NbpixX, 1) <= min_ang_gr Or tthetatwins(index - lo_EBSD.NbpixX, 1) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If
                                    igrainTwins(bv, iter) = igrainTwins(bv, bh)
                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter += 1
                                End While
                            End If

                            inew = 0

                        Next yp


                    Next xp

                End If
label:          nbgrainTwins = indgr 'pour visualiser le nombre de grain a la volŽe
            Next x
        Next y

        list_pix = Nothing 'on redimensionne a 0
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

        FileClose(44)
        ' Trims the arrays to indgr. Slot 0 stays unused because ids start at 1.
        ReDim Preserve surfaceTwins(indgr)
        ReDim Preserve GrPhaseTwins(indgr)
        ReDim Preserve NbPixInGrainTwins(indgr)

        ' The previous grouping map is removed first, so the list holds only one of them.
        listmap.Remove(map_grWOtw)
        ' The image name keeps only the first 8 characters of FileSansExt.
        Dim line As String = DirName_TORVATRO & "\Grain WO Twin" & Left(FileSansExt, 8) & ".png"


        map_grWOtw = New MAP()
        I_Step_G += 1
        map_grWOtw.plotlacarteGrainsSansTwins(lo_EBSD.ifois, line, True, I_Step_G, N_Step_G)
        map_grWOtw.titre = "Grain Without Twins"
        listmap.Add(map_grWOtw)
        EBSD_Interface.CreateMyListView()
        currentmap = map_grWOtw
        EBSD_Interface.redraw(currentmap)
        'implante tfraction
        'on cherche le tfraction par grain : nbt qui border lest twins
        'We use boundlength which characterise the broder between grains
        'Moreover we give also the items which light the twins 

        Twin_Frac_Grains()
        ' findGrInGr reads fractwins, so Twin_Frac_Grains has to run before it.
        findGrInGr(pourreport)

    End Sub
    ''' <summary>
    ''' Same grouping as detectgrSansTwins, but with list_pix preallocated and the seed placed in
    ''' slot 1. Each record holds count entries, or count + 1 when the group covers every indexed
    ''' pixel. Small groups are then dropped through excludeTwins before the twin statistics.
    ''' </summary>
    Private Sub detectgrSansTwins2(pourreport As Boolean)

        'igrain compte le numero de  grain 
        'cette procedure utilise les tthetatwins pour creer des groupes de grains
        'SurfaceB : Correspond a la surface de la limite du grain
        'de la number de pixel dans les grain
        'array(...)=0 No tested
        'array(i,...) = 1 Tested for boundary. Is it the first non-indexed point of the grain?
        'array(i,...) = 2  Tested. Is it a link in the chain of increasing tthetas?
        ' donc ici on trouver les grains 
        'ici c'est la detection de groupes de grains
        FileClose(44)

        ' Channel 44 is closed just above in case it is still open.
        FileOpen(44, mypath + "\PixInGrainTwins.Bin", OpenMode.Binary)

        Dim ind As Integer
        Dim indgr, a, b As Integer
        indgr = 0
        Dim inew, ie, lop As Integer
        Dim PixOK1, PixOK2, PixOK3, PixOK4 As Boolean
        Dim diso_ok As Integer
        Dim index As Integer
        ReDim igrainTwins(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim min_ang_gr As Single
        min_ang_gr = EBSD_Interface.NUD_minAngleGrain.Value * Math.PI / 180
        Dim lx As Integer = 30000
        ReDim Preserve surfaceTwins(lx)
        ReDim Preserve GrPhaseTwins(lx)
        ReDim Preserve NbPixInGrainTwins(lx)
        nbgrainTwins = 0

        debut_PGB("Detetecting Grains without Twins", 0, 0)
        Dim list_pix(lo_EBSD.nbpix - 1) As Integer ' avec un seul pixel plus c'est grand
        For y = 0 To lo_EBSD.NbpixY - 1
            active_PGB(y, lo_EBSD.NbpixY, 0, 0)
            For x = 0 To lo_EBSD.NbpixX - 1
                If igrainTwins(x, y) = 0 AndAlso lo_EBSD.Phase(x, y) <> 0 Then

                    'attention ici le pas y a un autre grain on est sur le premier pixel d'un grain
                    ind = y * lo_EBSD.NbpixX + x
                    If diso_ok <> 1 Then
                        indgr += 1
                    End If
                    igrainTwins(x, y) = indgr
                    If indgr > lx Then
                        lx = lx + lx
                        ReDim Preserve surfaceTwins(lx)
                        ReDim Preserve GrPhaseTwins(lx)
                        ReDim Preserve NbPixInGrainTwins(lx)
                    End If
                    surfaceTwins(indgr) = lo_EBSD.surfpix
                    inew = 1
                    ie = 0
                    ' on cherche maintenenant comment se repend ce grains
                    'la logique est de marquer tous les sites en augmenant a chaque fois ie routine scanvoisin()
                    'il faut au prealable verifier si le pixel est oui ou non dans le grain actuel
                    'ceci est fait dans scanvoisin2() autrement dit 2 procedures

                    ' NB ici seulement une seule iteration pour un seul pixel
                    'j'ai bien verifiŽ	un entour avec des zerŗes cela est traitŽ correctement
                    'j'ai bien vŽrifiŽ un seul pixel et on a le m”me vecteur voisin si inew valent m”me resultat
                    'A noter il faut chercher les pix avant qu'ils soient traitŽ donc forcłment avant on a un tableau qui sera moins grand
                    'avant la nouvelle iteration du meme grain, on peut faire un test sur le dernier element traitŽ 
                    '"scanvoisin()" pour cela il sera plus facile de retrouver les elements zero voisins et de les ajouter aux prevoisin
                    'autrement dit on unifie scan voisin et scan voisin2
                    lop = 0
                    diso_ok = 0
                    ' A full-size buffer per grain; the first append's ReDim Preserve shrinks it
                    ' to lop + 2.
                    ReDim list_pix(lo_EBSD.nbpix - 1) ' avec un seul pixel plus c'est grand
                    'on remet ˗ chaque nouveau grain la taille a zero
                    For xp As Integer = 0 To lo_EBSD.NbpixX - 1
                        For yp As Integer = 0 To lo_EBSD.NbpixY - 1
                            If inew <> 1 Then
                                ie += 1
                                If list_pix Is Nothing = False Then
                                    ind = list_pix(ie)
                                Else
                                    ReDim list_pix(lo_EBSD.nbpix - 1)
                                    ind = 0
                                End If
                            Else
                                ' The seed sits in slot 1, so the phase lookup at closing has a
                                ' real pixel even when nothing was appended.
                                list_pix(1) = y * lo_EBSD.NbpixX + x
                            End If
                            PixOK1 = False
                            PixOK2 = False
                            PixOK3 = False
                            PixOK4 = False
                            Dim bv As Integer = Int(ind Mod lo_EBSD.NbpixX)
                            Dim bh As Integer = Int(ind / lo_EBSD.NbpixX)
                            If Int(ind Mod lo_EBSD.NbpixX) = 0 Then
                                PixOK1 = True
                            Else
                                If lo_EBSD.ttheta(ind - 1, 0) >= min_ang_gr Then PixOK1 = True
                                If tthetatwins(ind - 1, 0) = 1 Then
                                    PixOK1 = False
                                End If
                            End If
                            If Int((ind + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                PixOK2 = True
                            Else
                                If lo_EBSD.ttheta(ind, 0) >= min_ang_gr Then PixOK2 = True
                                If tthetatwins(ind, 0) = 1 Then
                                    PixOK2 = False
                                End If
                            End If
                            If ind < lo_EBSD.NbpixX Then
                                PixOK3 = True
                            Else
                                If lo_EBSD.ttheta(ind - lo_EBSD.NbpixX, 1) >= min_ang_gr Then PixOK3 = True
                                If tthetatwins(ind - lo_EBSD.NbpixX, 1) = 1 Then
                                    PixOK3 = False
                                End If
                            End If
                            If ind >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                PixOK4 = True
                            Else
                                If lo_EBSD.ttheta(ind, 1) >= min_ang_gr Then PixOK4 = True
                                If tthetatwins(ind, 1) = 1 Then
                                    PixOK4 = False
                                End If
                            End If

                            If (ind = 0 And inew <> 1) Or (ie = lo_EBSD.nbpix - nbpixnonindex - 1 And inew <> 1) Then
                                a = x
                                b = y
                                If lo_EBSD.Phase(a, b) = 0 Then diso_ok = 0
                                GrPhaseTwins(indgr) = lo_EBSD.Phase(a, b)

                                'on evite ici les elements a 0 issues des boucles
                                list_pix(0) = y * lo_EBSD.NbpixX + x 'on reevalue le tableau array avec une valeur pour unifier l enregistrement et le stocker
                                If ie >= 0 Then 'on evite ici les grains d'un element
                                    NbPixInGrainTwins(indgr) = ie
                                    FilePut(44, indgr)
                                    If ie = lo_EBSD.nbpix - nbpixnonindex - 1 Then

                                        FilePut(44, NbPixInGrainTwins(indgr) + 1)
                                        For i As Integer = 0 To NbPixInGrainTwins(indgr)
                                            FilePut(44, list_pix(i))
                                        Next
                                    Else
                                        FilePut(44, NbPixInGrainTwins(indgr))
                                        For i As Integer = 0 To NbPixInGrainTwins(indgr) - 1
                                            FilePut(44, list_pix(i))
                                        Next
                                    End If

                                End If

                                list_pix = Nothing
                                GoTo label
                            End If


                            'First we test whether the grain has reached the end of the array
                            'if not, we test the term pointed by the pointer p
                            'Verify that no grain has reached the left border of the bottom band, we search for a plan with  a second singularity

                            'Ajoute le test sur la ligne gauche
                            'iterate on x because ii is the new start index
                            'donc dans un cas on avance dans l'array et l'autre dans la premier bande du bas y => 0 
                            '=====> cet element n'est plus ajoutŽ a la fin du tableau il faut le trouver et c'est fait ici par le test si array(..)=0 ce qui n'est pas gŽ




                            If PixOK1 = False Then
                                Dim iter As Integer = bv - 1
                                While iter >= 0
                                    'verifiee ici s'il y a pas deja un grain
                                    'si oui on arrete car les autres pixels sont deja normallement traite

                                    If igrainTwins(iter, bh) <> 0 Then Exit While
                                    'verifie si le pixel voisin n'a pas une derniere limte, si oui il n' y a pas prolongement
                                    index = bh * lo_EBSD.NbpixX + iter

                                    If Not (lo_EBSD.ttheta(index, 0) <= min_ang_gr Or tthetatwins(index, 0) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If

                                    igrainTwins(iter, bh) = igrainTwins(bv, bh)
                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter -= 1

                                End While
                            End If


                            If PixOK2 = False Then
                                Dim iter2 As Integer = bv + 1
                                While iter2 < lo_EBSD.NbpixX
                                    If igrainTwins(iter2, bh) <> 0 Then Exit While
                                    index = bh * lo_EBSD.NbpixX + iter2
                                    'verifiee si le pixel prŽcedent n'a pas Žtait inclus


                                    If Not (lo_EBSD.ttheta(index - 1, 0) <= min_ang_gr Or tthetatwins(index - 1, 0) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If
                                    igrainTwins(iter2, bh) = igrainTwins(bv, bh)

                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter2 += 1

                                End While
                            End If


                            If PixOK3 = False Then
                                Dim iter As Integer = bh - 1

                                While iter >= 0
                                    'verifiee si pas deja fait comme precedemment
                                    If igrainTwins(bv, iter) <> 0 Then Exit While
                                    index = iter * lo_EBSD.NbpixX + bv
                                    If Not (lo_EBSD.ttheta(index, 1) <= min_ang_gr Or tthetatwins(index, 1) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If
                                    igrainTwins(bv, iter) = igrainTwins(bv, bh)
                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter -= 1

                                End While

                            End If


                            If PixOK4 = False Then
                                Dim iter As Integer = bh + 1

                                While iter < lo_EBSD.NbpixY
                                    If igrainTwins(bv, iter) <> 0 Then Exit While
                                    index = iter * lo_EBSD.NbpixX + bv
                                    'verifiee si le pix precedent n'a pas deja ete fait 

                                    If Not (lo_EBSD.ttheta(index - lo_EBSD.NbpixX, 1) <= min_ang_gr Or tthetatwins(index - lo_EBSD.NbpixX, 1) = 1) Then
                                        Exit While 'end of a group of two points
                                    End If
                                    igrainTwins(bv, iter) = igrainTwins(bv, bh)
                                    lop += 1
                                    surfaceTwins(indgr) = surfaceTwins(indgr) + lo_EBSD.surfpix
                                    ReDim Preserve list_pix(lop + 1)
                                    list_pix(lop) = index

                                    iter += 1
                                End While
                            End If

                            inew = 0

                        Next yp


                    Next xp

                End If
label:          nbgrainTwins = indgr 'pour visualiser le nombre de grain a la volŽe
            Next x
        Next y
        list_pix = Nothing 'on redimensionne a 0


        FileClose(44)
        fin_PGB()

        listmap.Remove(map_grWOtw)
        Dim line As String = DirName_TORVATRO & "\Grain WO Twin" & Left(FileSansExt, 8) & ".png"
        map_grWOtw = New MAP()
        map_grWOtw.plotlacarteGrainsSansTwins(lo_EBSD.ifois, line, True, 0, 0)
        listmap.Add(map_grWOtw)

        EBSD_Interface.CreateMyListView()
        currentmap = map_grWOtw
        EBSD_Interface.redraw(currentmap)


        excludeTwins()
        'implante tfraction
        'on cherche le tfraction par grain : nbt qui border lest twins
        'We use boundlength which characterise the broder between grains
        'Moreover we give also the items which light the twins 

        Twin_Frac_Grains()
        findGrInGr(pourreport)

    End Sub
    ''' <summary>
    ''' Keeps groups whose surface is above seuil pixel areas and renumbers them 1..nbg in their
    ''' original order. Their records are rewritten to PixInGrainTwins2.Bin and igrainTwins is
    ''' relabelled; pixels of dropped groups end at 0. surface, GrPha and NbPixInGrain are replaced
    ''' by the kept groups' values.
    ''' </summary>
    Private Sub excludeTwins()
        Dim seuil As Integer
        Dim surf_temp(nbgrainTwins) As Single
        Dim Grphas_temp(nbgrainTwins) As Integer
        Dim NbPixInGrain_temp(nbgrainTwins) As Integer
        Dim GrEul_temp(nbgrainTwins) As TripletEuler
        seuil = EBSD_Interface.NUD_Exclude.Value
        ' nbg is a Single used as an array index. It only grows by 1, so it stays whole.
        Dim nbg As Single = 0
        debut_PGB("Exclude Small Grains", 0, 0)
        For i = 1 To nbgrainTwins
            active_PGB(i, nbgrainTwins, 0, 0)
            ' The threshold is seuil pixels' worth of area. For example, seuil 5 with 0.5 by 0.5
            ' steps requires more than 1.25.
            If surfaceTwins(i) > seuil * lo_EBSD.stepX * lo_EBSD.stepY * 1 Then
                nbg += 1
                surf_temp(nbg) = surfaceTwins(i)
                Grphas_temp(nbg) = GrPhaseTwins(i)
                NbPixInGrain_temp(nbg) = NbPixInGrainTwins(i)
            End If
        Next i
        'on reecrit les grains avec pixel>seuil dans pixingrain2

        FileClose(44)
        FileOpen(44, mypath + "\PixInGrainTwins.Bin", OpenMode.Binary)
        FileOpen(45, mypath + "\PixInGrainTwins2.Bin", OpenMode.Binary)
        Dim idx_small_g As Integer = 0

        Dim inutile_Igr, taille As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                igrainTwins(i, j) = 0
            Next j
        Next i
        For i As Integer = 1 To nbgrainTwins
            ' Records are read in id order and paired with surfaceTwins(i), so the file must hold
            ' exactly nbgrainTwins records in that order.
            FileGet(44, inutile_Igr)
            FileGet(44, taille)
            Dim array2(taille - 1) As Integer ' le genre donc typedef struct PixInGrain (array(taille) as integer ....
            FileGet(44, array2, -1)


            If surfaceTwins(i) > seuil * lo_EBSD.stepX * lo_EBSD.stepY * 1 Then 'on met Surfincert*xpix*ypix dans le  tableau seuil
                idx_small_g += 1
                FilePut(45, idx_small_g)
                FilePut(45, taille)
                FilePut(45, array2)
                For j As Integer = 0 To taille - 1
                    Dim ipix, jpix As Integer
                    ipix = Int(array2(j) Mod lo_EBSD.NbpixX)
                    jpix = Int(array2(j) / lo_EBSD.NbpixX)
                    igrainTwins(ipix, jpix) = idx_small_g
                Next j
            End If


        Next i
        FileClose(44)
        FileClose(45)
        If nbg = 0 Then
            Dim message As String = "There is zero grain in your map, check if your grains doesn't contain only one pixel and if you exclude grains with one pixel for the grain detection"
            Dim result As DialogResult
            Dim mb As MessageBox = New MessageBox(message, False, False, "echec")
            result = mb.ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            End If
        End If
        ReDim Preserve surfaceTwins(nbg)
        ReDim Preserve GrPhaseTwins(nbg)
        ReDim Preserve NbPixInGrainTwins(nbg)
        Try
            surface = surf_temp.Clone
            GrEul = GrEul_temp.Clone
            GrPha = Grphas_temp.Clone
            NbPixInGrain = NbPixInGrain_temp.Clone
        Catch ex As Exception

        End Try

        nbgrainTwins = nbg
        fin_PGB()


    End Sub
    ''' <summary>
    ''' For each group of grains joined across twin boundaries, flags which original grains are
    ''' twins and which are not. Then writes TORVATRO_OUT_Stat_Twins_Grains.txt with per-group counts
    ''' and surfaces. Needs fractwins, Neighbors.Bin and PixInGrainTwins.Bin from the grouping step.
    ''' </summary>
    Private Sub findGrInGr(pourreport As Boolean)
        FileOpen(44, mypath + "\PixInGrainTwins.Bin", OpenMode.Binary)
        Dim igrain_temp, taille_temp, a, b As Integer
        Dim grain_tab(nbgrainTwins - 1) As Integer
        ' Indexed by original grain id 1..nbgrain. 0 means undecided, 1 means twin (counted in the
        ' output file) and 2 means not a twin.
        ReDim Flag_Gr_Twin(nbgrain)  ' tableau de drapeaux de marquage 
        Dim mesgrains As IEnumerable(Of Integer)
        Dim mesgrain() As Integer
        Dim idx_mesgrains As Integer
        Dim surftotale, surftwin As Single
        Dim signe_surfind As Single
        Dim nbgrw As Integer = Maxifromarray1DInt(NbNbg)
        'a mis sous forme de plutot tableau
        'a utiliser avec tri pour trier les surface 
        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)

        Dim nbg(nbgrain - 1, nbgrw - 1) As Integer
        ' Row i holds the i-th record of Neighbors.Bin and is looked up later as grain id - 1, so
        ' the file has to list grains in id order. The stored id is read and ignored. Unused
        ' columns stay 0, which never matches an entry of mesgrain once zero ids are dropped.
        For i = 0 To nbgrain - 1
            Dim idx As Integer
            FileGet(66, idx)
            Dim nb_neigh As Integer
            FileGet(66, nb_neigh)
            Dim array2(nb_neigh - 1) As Integer
            FileGet(66, array2)
            For j As Integer = 0 To nb_neigh - 1
                nbg(i, j) = array2(j)
            Next
        Next
        FileClose(66)

        Dim newindex(nbgrainTwins - 1) As Integer
        Dim gransup(nbgrainTwins - 1) As Single
        Dim gransup2(nbgrainTwins - 1) As Single
        Dim idxnewindse(nbgrainTwins - 1) As String

        I_Step_G += 1
        debut_PGB("Finding Twins", I_Step_G, N_Step_G)
        For idxtt As Integer = 0 To nbgrainTwins - 1
            active_PGB(idxtt, nbgrainTwins, I_Step_G, N_Step_G)

            FileGet(44, igrain_temp)
            FileGet(44, taille_temp)
            ' Sized taille_temp + 1 to take the whole record written by detectgrSansTwins,
            ' including its trailing 0 slot. The loop below uses only the first taille_temp
            ' entries.
            Dim array(taille_temp) As Integer
            FileGet(44, array, -1)
            Dim iphase As Integer = array(0)
            Dim ix, iy, igr_In_gr As Integer
            Dim grain_temp(taille_temp - 1) As Integer
            For i = 0 To taille_temp - 1
                a = Int(array(i) Mod lo_EBSD.NbpixX)
                b = Int(array(i) / lo_EBSD.NbpixX)
                ' This is the original grain id of each pixel. The distinct ids are the grains
                ' merged into this group.
                grain_temp(i) = igrain(a, b)
            Next
            ' on cherche les grains adjacents 
            mesgrains = grain_temp.Distinct()
            grain_tab(idxtt) = mesgrains.Count
            Dim lmesg As Integer = mesgrains.Count
            idx_mesgrains = -1
            ReDim mesgrain(mesgrains.Count - 1)
            For i = 0 To grain_tab(idxtt) - 1
                ' Id 0 marks pixels outside any grain, so it is dropped.
                If mesgrains(i) <> 0 Then 'on elimine les zero pixel d'eau
                    idx_mesgrains += 1
                    ReDim Preserve mesgrain(idx_mesgrains)
                    mesgrain(idx_mesgrains) = mesgrains(i)
                End If
            Next i

            Array.Sort(mesgrain)
            lmesg = mesgrain.Length

            'on va ordonner les grains dans l'ordre croissant donc create des groupes avec 1 Entre parenthese les maclantes  dans l'ordre decroissante de frac twins 
            'ordonnement selon la surface 
            Dim Ierror As Integer = lmesg
            ' Starts at -1 so a grain with fractwins 0 can still be chosen.
            Dim maxFracRatio As Single = -1
            Dim maxIndex As Integer
            For idx As Integer = 1 To Ierror 'on trie sur le fracTwin pour avoir en ordre decroissant
                If maxFracRatio < fractwins(mesgrain(idx - 1)) Then
                    maxFracRatio = fractwins(mesgrain(idx - 1)) 'max(maxFrac,)
                    maxIndex = idx - 1
                End If
            Next
            If lmesg = 1 Then
                maxIndex = 0
            End If
            ' Only the grain with the largest fractwins moves to slot 0. The others keep ascending
            ' id order, apart from the one it swapped with. For example, ids 3, 7, 9 with
            ' fractwins 0.2, 0.8, 0.5 become 7, 3, 9.
            Dim temp = mesgrain(0)

            mesgrain(0) = mesgrain(maxIndex)
            mesgrain(maxIndex) = temp
            If EBSD_Interface.RB_twin_neig.Checked = True Then
                For idx As Integer = 1 To Ierror
                    If idx = 1 Then
                        If Flag_Gr_Twin(mesgrain(idx - 1)) = 0 Then
                            'on etablit que c'est une twin si plus que 2/3 de ses voisin ce sont twins
                            If fractwins(mesgrain(idx - 1)) >= 0.66 Or lmesg = 2 Or lmesg = 4 Then
                                Flag_Gr_Twin(mesgrain(idx - 1)) = 1

                                ' This two-colours the group along its neighbour links. An
                                ' undecided neighbour in the group takes the opposite flag, while
                                ' a neighbour already holding the same flag flips this grain
                                ' instead. The outcome depends on the order of mesgrain.
                                For idx_voisgr As Integer = 0 To NbNbg(mesgrain(idx - 1)) - 1
                                    For idx_etudgr As Integer = 1 To Ierror
                                        If nbg(mesgrain(idx - 1) - 1, idx_voisgr) = mesgrain(idx_etudgr - 1) Then
                                            If Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 0 Then
                                                Flag_Gr_Twin(mesgrain(idx_etudgr - 1)) = 2
                                            ElseIf Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 1 Then
                                                Flag_Gr_Twin(mesgrain(idx - 1)) = 2
                                            End If
                                        End If
                                    Next
                                Next
                            Else
                                Flag_Gr_Twin(mesgrain(idx - 1)) = 2
                                For idx_voisgr As Integer = 0 To NbNbg(mesgrain(idx - 1)) - 1 'NbNbg(idx,indtot) = nb voisins indtot
                                    For idx_etudgr As Integer = 1 To Ierror
                                        If nbg(mesgrain(idx - 1) - 1, idx_voisgr) = mesgrain(idx_etudgr - 1) Then
                                            If Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 0 Then
                                                Flag_Gr_Twin(mesgrain(idx_etudgr - 1)) = 1
                                            ElseIf Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 2 Then
                                                Flag_Gr_Twin(mesgrain(idx - 1)) = 1
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    Else
                        ' A grain still at 0 when reached goes to the non-twin branch below but
                        ' keeps its 0.
                        If Flag_Gr_Twin(mesgrain(idx - 1)) = 1 Then
                            For idx_voisgr As Integer = 0 To NbNbg(mesgrain(idx - 1)) - 1
                                For idx_etudgr As Integer = 1 To Ierror
                                    If nbg(mesgrain(idx - 1) - 1, idx_voisgr) = mesgrain(idx_etudgr - 1) Then
                                        If Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 0 Then
                                            Flag_Gr_Twin(mesgrain(idx_etudgr - 1)) = 2
                                        ElseIf Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 1 Then
                                            Flag_Gr_Twin(mesgrain(idx - 1)) = 2
                                        End If
                                    End If
                                Next
                            Next

                        Else
                            ' A grain at 0 or 2 is treated as non-twin here: undecided neighbours
                            ' in the group become 1, and a neighbour already at 2 flips this grain
                            ' to 1.
                            For idx_voisgr As Integer = 0 To NbNbg(mesgrain(idx - 1)) - 1
                                For idx_etudgr As Integer = 1 To Ierror

                                    If nbg(mesgrain(idx - 1) - 1, idx_voisgr) = mesgrain(idx_etudgr - 1) Then
                                        If Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 0 Then
                                            Flag_Gr_Twin(mesgrain(idx_etudgr - 1)) = 1
                                        ElseIf Flag_Gr_Twin(nbg(mesgrain(idx - 1) - 1, idx_voisgr)) = 2 Then
                                            Flag_Gr_Twin(mesgrain(idx - 1)) = 1

                                        End If
                                    End If
                                Next
                            Next
                        End If
                    End If
                Next

            End If
            Dim a_t(2, 2), Bb_t(2, 2) As Single
            ' Grains less than 5° apart in misorientation count as the same orientation.
            Dim angmin As Single = 5 * Math.PI / 180
            If EBSD_Interface.RB_twin_orient.Checked = True Then
                For group As Integer = 1 To Ierror
                    ' GrPhase is 1-based with 0 meaning no phase, hence LesMatSyms(iphase - 1).
                    iphase = GrPhase(mesgrain(group - 1))
                    If iphase <> 0 Then  'test du shema de demandŽ 
                        ' group = 1 is the grain moved to the front for having the highest
                        ' fractwins.
                        If group = 1 Then ' We need to test the smallest grain
                            If Flag_Gr_Twin(mesgrain(group - 1)) = 0 Then
                                If fractwins(mesgrain(group - 1)) >= 0.66 Or lmesg = 2 Then
                                    Flag_Gr_Twin(mesgrain(group - 1)) = 1
                                    ' appliquer une euler inverse pour chaque  matrice de rotation maclante test
                                    ' appliquer une euler pour les deux voisins testŽs
                                    a_t = EULER(GrEul(mesgrain(group - 1)).fi1, GrEul(mesgrain(group - 1)).fi, GrEul(mesgrain(group - 1)).fi2)
                                    For group_etud_v As Integer = 1 To Ierror
                                        Bb_t = EULER(GrEul(mesgrain(group_etud_v - 1)).fi1, GrEul(mesgrain(group_etud_v - 1)).fi, GrEul(mesgrain(group_etud_v - 1)).fi2)

                                        ' Every grain in the group is compared, the first one
                                        ' included; its own misorientation is 0, so it passes. A
                                        ' grain set to 1 here can be reset to 2 by the neighbour
                                        ' marking of a later non-matching grain in this same loop.
                                        If (DesoFromMat(a_t, Bb_t, lo_EBSD.LesMatSyms(iphase - 1)) < angmin) Then
                                            Flag_Gr_Twin(mesgrain(group_etud_v - 1)) = 1
                                        Else
                                            For idx_voisgr As Integer = 0 To NbNbg(mesgrain(group - 1)) - 1

                                                For idx_etudgr As Integer = 1 To Ierror
                                                    If nbg(mesgrain(group - 1) - 1, idx_voisgr) = mesgrain(idx_etudgr - 1) Then
                                                        Flag_Gr_Twin(mesgrain(idx_etudgr - 1)) = 2
                                                    End If
                                                Next
                                            Next
                                        End If
                                    Next
                                End If

                            End If

                        End If


                    End If
                Next

                ' Twins may not exceed half of the group's surface. If they do, the twin and
                ' non-twin roles are swapped.
                If EBSD_Interface.CB_less_fifty.Checked = True Then
                    Dim sum_surf_twin As Single = 0
                    For idx As Integer = 1 To Ierror
                        If Flag_Gr_Twin(mesgrain(idx - 1)) = 1 Then
                            sum_surf_twin += surface(mesgrain(idx - 1))
                        End If
                    Next
                    ' surfaceTwins is indexed by group id, which is idxtt + 1. For example, twins
                    ' totalling 60 in a group of 100 give 0.6, above 0.5, so the flags are
                    ' swapped: 1 becomes 2, and every other flag, 0 included, becomes 1.
                    sum_surf_twin /= surfaceTwins(idxtt + 1)
                    If sum_surf_twin > 0.5 Then
                        For idx As Integer = 1 To Ierror
                            If Flag_Gr_Twin(mesgrain(idx - 1)) = 1 Then
                                Flag_Gr_Twin(mesgrain(idx - 1)) = 2
                            Else
                                Flag_Gr_Twin(mesgrain(idx - 1)) = 1
                            End If
                        Next
                    End If

                End If


                'si moins de quarante pour cent les points restant ŗ non envisageable 
                'verifications par rapport aux non pic envisagŽ
                'preciser la priorite de la premiere maclante

                For group As Integer = 1 To Ierror

                    iphase = GrPhase(mesgrain(group - 1))
                    If iphase <> 0 Then

                        If Flag_Gr_Twin(mesgrain(group - 1)) = 0 Then
                            ' This second pass handles grains still undecided with fractwins of at
                            ' least 0.4. Such a grain takes the flag of any grain within 5° of it,
                            ' and the last match wins. If none of those grains is flagged, it
                            ' becomes a twin together with its undecided same-orientation grains.
                            If fractwins(mesgrain(group - 1)) >= 2 / 5 Then
                                a_t = EULER(GrEul(mesgrain(group - 1)).fi1, GrEul(mesgrain(group - 1)).fi, GrEul(mesgrain(group - 1)).fi2)
                                For group2 As Integer = 1 To Ierror
                                    Bb_t = EULER(GrEul(mesgrain(group2 - 1)).fi1, GrEul(mesgrain(group2 - 1)).fi, GrEul(mesgrain(group2 - 1)).fi2)
                                    If (DesoFromMat(a_t, Bb_t, lo_EBSD.LesMatSyms(iphase - 1)) < angmin) Then
                                        If Flag_Gr_Twin(mesgrain(group2 - 1)) = 1 Then ' le grains est definitivement twins 
                                            ' donc on arrete et on rend ceux de la composition twins = 1 et ceux du reste na 
                                            Flag_Gr_Twin(mesgrain(group - 1)) = 1
                                        ElseIf Flag_Gr_Twin(mesgrain(group2 - 1)) = 2 Then
                                            Flag_Gr_Twin(mesgrain(group - 1)) = 2
                                        End If
                                    End If
                                Next group2
                                If Flag_Gr_Twin(mesgrain(group - 1)) = 0 Then
                                    Flag_Gr_Twin(mesgrain(group - 1)) = 1
                                    a_t = EULER(GrEul(mesgrain(group - 1)).fi1, GrEul(mesgrain(group - 1)).fi, GrEul(mesgrain(group - 1)).fi2)
                                    For group_etud_v As Integer = 1 To Ierror
                                        Bb_t = EULER(GrEul(mesgrain(group_etud_v - 1)).fi1, GrEul(mesgrain(group_etud_v - 1)).fi, GrEul(mesgrain(group_etud_v - 1)).fi2)
                                        If (DesoFromMat(a_t, Bb_t, lo_EBSD.LesMatSyms(iphase - 1)) < angmin And Flag_Gr_Twin(mesgrain(group_etud_v - 1)) = 0) Then
                                            Flag_Gr_Twin(mesgrain(group_etud_v - 1)) = 1
                                        End If
                                    Next
                                End If

                            End If
                        End If
                    End If
                Next

            End If
            ' In orientation mode this check has already run once before the second pass. Here it
            ' runs again on the updated flags, so a second swap is possible.
            If EBSD_Interface.CB_less_fifty.Checked = True Then
                Dim sum_surf_twin As Single = 0
                For idx As Integer = 1 To Ierror
                    If Flag_Gr_Twin(mesgrain(idx - 1)) = 1 Then
                        sum_surf_twin += surface(mesgrain(idx - 1))
                    End If
                Next
                sum_surf_twin /= surfaceTwins(idxtt + 1)
                If sum_surf_twin > 0.5 Then
                    For idx As Integer = 1 To Ierror
                        If Flag_Gr_Twin(mesgrain(idx - 1)) = 1 Then
                            Flag_Gr_Twin(mesgrain(idx - 1)) = 2
                        Else
                            Flag_Gr_Twin(mesgrain(idx - 1)) = 1
                        End If
                    Next
                End If

            End If

            ' on estime le freq relatif  (points)
            newindex(idxtt) = 0
            For idx As Integer = 1 To lmesg
                If Flag_Gr_Twin(mesgrain(idx - 1)) = 1 Then
                    newindex(idxtt) += 1
                    gransup(idxtt) += surface(mesgrain(idx - 1))
                    idxnewindse(idxtt) += "  " & surface(mesgrain(idx - 1)).ToString
                End If
                ' gransup2 sums every grain of the group, twins included. It is the value written
                ' under Mother_Grain_Surface.
                gransup2(idxtt) += surface(mesgrain(idx - 1))
            Next

        Next idxtt

        If I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        FileClose(44)
        ' Any earlier file is deleted, so each run replaces it entirely.
        If File.Exists(DirName_TORVATRO & "\TORVATRO_OUT_Stat_Twins_Grains.txt") = True Then
            Dim fich As New FileInfo(DirName_TORVATRO & "\TORVATRO_OUT_Stat_Twins_Grains.txt")
            fich.Delete()
        End If
        Dim streamWriter1 As New System.IO.StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_Stat_Twins_Grains.txt")
        streamWriter1.WriteLine("Produced by TORVATRO-Software")
        streamWriter1.WriteLine("ID_Mother_grain   Mother_Grain_Surface   Total_Twin_Surface  #Twins  Twin(s)_Surface(s)")
        Dim nbid As Integer = 0
        For idx As Integer = 0 To nbgrainTwins - 1
            ' Only groups with at least one twin and a positive surface are written. The printed
            ' id is the group id, idxtt + 1.
            If newindex(idx) > 0 And gransup2(idx) > 0 Then
                nbid += 1
                streamWriter1.WriteLine((idx + 1).ToString & "  " & gransup2(idx).ToString & "  " & gransup(idx).ToString & "  " & newindex(idx).ToString & " " & idxnewindse(idx))
            End If
        Next
        streamWriter1.Close()
        If pourreport = False Then
            Dim message As String = "TORVATRO_OUT_Stat_Twins_Grains.txt file has been created in your working directory"
            Dim result As DialogResult
            Dim mb As MessageBox = New MessageBox(message, False, False, "succes")
            result = mb.ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills fractwins(i) with the count of twin-flagged pixel pairs on grain i's boundary divided
    ''' by boundlength(i). fractwins is sized nbgrain + 1 so grain ids index it directly.
    ''' </summary>
    Private Sub Twin_Frac_Grains()


        Dim ind, a, b, c, d As Integer
        ReDim fractwins(nbgrain)
        For point As Integer = 0 To lo_EBSD.nbpix - 1
            a = Int(point Mod lo_EBSD.NbpixX)
            b = Int(point / lo_EBSD.NbpixX)
            ind = igrain(a, b)

            ' Each twin pair counts once for each of the two grains it separates. Horizontal pairs
            ' are stored at the left pixel in slot 0, vertical pairs at the upper pixel in slot 1.
            If tthetatwins(point, 0) = 1 Then
                fractwins(ind) += 1

                If a < lo_EBSD.NbpixX - 1 Then
                    c = igrain(a + 1, b)
                    fractwins(c) += 1
                End If

            End If
            If tthetatwins(point, 1) = 1 Then
                fractwins(ind) += 1

                If b < lo_EBSD.NbpixY - 1 Then
                    d = igrain(a, b + 1)
                    fractwins(d) += 1
                End If

            End If


        Next
        For i As Integer = 1 To nbgrain
            ' For example, 10 twin pairs over a boundlength of 40 give 0.25. Slot 0 collects
            ' pixels with grain id 0 and is never divided.
            fractwins(i) = fractwins(i) / boundlength(i)
        Next


    End Sub

End Class

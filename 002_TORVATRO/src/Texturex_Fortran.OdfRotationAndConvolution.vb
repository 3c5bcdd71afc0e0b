Option Strict Off
Option Explicit On
Partial Class Texturex_Fortran

    ' Variables LOCales au MODule (Principales)
	
	
	
	Private Sub rotation()
		Dim CFC_Cub As Boolean = True
	
		
			Select Case From_CLM
				Case 1 'lecture fichier CLM
					
					' Exit Sub leaves the routine, so the symmetry Select below does not run
					' on whatever Coef_C and Coef_CI already hold.
					If Not Les_C_sont_lus Then Exit Sub 'Exit si coefs  C(l,m,n) non remplis dans la structure
					
				Case 2 ' calcul des coefs C(l,m,n) modif
					If CFC_Cub Then
						
						Select Case la_Phase.SYM
                            Case "D6", "C6", "D3", "C3", "D4", "C4", "D2", "C2"
                                LecClmn
                            Case "O"
                                LecClmn_Cub
                            Case Else
                                ' The message only warns. Execution continues into the rotation
                                ' Select below.
                                MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                        End Select
                    End If
			End Select
		
	
		' Spatial_Grp is one-based here. A value of 0 indexes −1 and throws
		' IndexOutOfRangeException.
		Select Case ModulepublicDeclarations.les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM 'Car le NuM82 de sym commence à 1 et non 0 ds Les_spaces_groupes
            Case "O"
                ' MdL has to be filled here, before Rotation_Cubique reads MdL(n) as the p count
                ' for each order.
                MdeL_Cub(MdL)
                Calcul_Qlmn()
                CSYMP(Lmaxp)
                Rotation_Cubique()
            Case "T"
                MsgBox("This crystal symmetry ""T"" is not yet implemented in TORVATRO rotation calculation.")
            ' The hexagonal and D3 cases update only csa, so bsa keeps the value left by any
            ' earlier call.
            Case "D6", "C6"
                ' Double division: if latt_a is 0, csa becomes Infinity or NaN and no exception is
                ' raised.
                csa = la_Phase.latt_c / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Rotation_Basse_Sym
            Case "D4", "C4", "D2", "C2"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Rotation_Basse_Sym
            Case "C3"
                MsgBox("This crystal symmetry ""C3"" is not yet implemented in TORVATRO rotation calculation.")
            Case "D3"
                csa = la_Phase.latt_c / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Rotation_Basse_Sym
            Case "C1"
                MsgBox("This crystal symmetry ""C1"" is not yet implemented in TORVATRO rotation calculation.")
            Case Else
                MsgBox("This crystal symmetry " & ModulepublicDeclarations.les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM & " is not yet implemented in TORVATRO rotation calculation.")
        End Select


		
	End Sub
	
    ''' <summary>
    ''' This rotates Coef_C and Coef_CI in place by (Phi1_Rot_C, Phi_Rot_C, Phi2_Rot_C). rad
    ''' converts the stored angles to radians, as the π − Φ term needs.
    ''' </summary>
    Private Sub Rotation_Cubique()
        'Cette sub, ajoute une rotation au d'Euler du trièdre de l'échantillon dans le trièdre cristallographique
        ' Non utilisée au moment de l'affichage des figures de pôles inverses ou directes

        ' -------------------
        'Déclaration des différentes variables
        ' --------------------
        Dim k, l, m, n, p, q, i, j As Integer

        Dim som_C, som_CI As Double 'Sommatoires dans la 2ème partie des angles deulers sur les termes Cmn(k,i,j) des coefs d'ODF
        Dim som_C1, som_C1I, som_C2, som_C2I As Double 'Sommatoires réels ème et impaire
        Dim coei As Double ' = coeff initial de l'harmonique de surface
        Dim anti_sym As Double 'Pour le produit deschasse au moment de la correction de la similitudeODFPF_de_Bunge_et_Helming_1989

        ' Index 0 is never set or read. Table_Signo(l) is the sign (−1)^m for m = l − 1.
        Dim Table_Signo(Lmaxm + 1) As Double
        Dim CT_C1(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Réelle de la convolution (=Kn)
        Dim CT_C1I(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Imaginaire de la convolution (= Kn_Im)
        Dim CT_C2(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Réelle de la convolution (=Kn)
        Dim CT_C2I(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Imaginaire de la convolution (= Kn_Im)
        Dim Res_C(Lmaxm, Lmaxm, Lmaxm + 1) As Double 'La partie Réelle du résultat de la convolution
        Dim Res_CI(Lmaxm, Lmaxm, Lmaxm + 1) As Double 'La partie Imaginaire du résultat de la convolution
        Dim fi1, fi2, fi As Double 'Le 1er angle d'Euler de Bunge ()

        'DEBUT DE LA SUBROUTINE

        lmin = 2 'RAPPEL : on commence à 2 ( car les termes C2m2 et C2p2 sont toujours non nuls ds la methode de Helming !)

        'ICI ON DOIT CALCULER LES FONCTIONS HARMONIQUES POUR le 2° terme :

        'ATTENTION, ICI on remet les paramètres normaux (pas inversés (puisq'on inverse après) !!!
        fi1 = Phi1_Rot_C * rad
        fi = Phi_Rot_C * rad
        fi2 = Phi2_Rot_C * rad


        'appel de la sub pour le calcul des valeurs de CS() ( = CosSin des m*phi2 et m*phi1 et m*(180-phi))
        'Cette sub va remplir les différentes valeurs de CS(1,sur les m max avec la fonction cos(m*phi), CS(2 avec sin(m*phi), CS(3 oublié..)
        'CS1 := m*phi2 et CS2 m*Phi1 : Attention , Ici Euler_2 comme argument d'entree, c'est Phi1 et phi2 c'est Euler_1 ( c'est du aux arguments de la sub Tripple_Convolution ,
        'donc attention on met Euler_2 au lieu de Euler_1 et l'evidence pour l'harmonique Complexe Conjugé est plus difficile à recuperer.

        PRECALCOS_Rotation(fi1, fi, fi2)


        'Appel de la sub pour remplir la moitié des coeff PL()

        PLMN1()


        ' l = m + 1 and q = k + 1 shift the orders 0..n onto one-based array slots. Lmaxp must not
        ' exceed Lmaxm, or the CT arrays overflow.
        For n = lmin To Lmaxp
            For l = 1 To (n + 1)
                m = l - 1

                anti_sym = 1.0#


                For k = 0 To n 'En réalité 0 <= k <= n 'Cette boucle a pour fonction ywe*imr *cx1= de calculer la partie R des Cmn(k,i,j) modifiés
                    p = Math.Pow(-1.0#, (m + k))
                    q = k + 1

                    ' With CS1 holding k·phi1 and CS2 holding m·phi2, the even branch stores
                    ' PL·cos(kφ1+mφ2) and PL·sin(kφ1+mφ2). The odd branch stores −PL·sin and
                    ' PL·cos, which is the same value multiplied by i.
                    If ((k + m) Mod 2 = 0) Then 'ok mais Â attention car cos % 2 ne fait pas 0 ou 1 !!!!
                        coei = PL(n, l, q, 1)

                        CT_C1(n, l, q) = anti_sym * coei * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                        CT_C1I(n, l, q) = anti_sym * coei * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))

                    Else
                        ' Both parity branches read PL(...,1). Only the trigonometric combination
                        ' changes with the parity of k+m.
                        coei = PL(n, l, q, 1)

                        CT_C1(n, l, q) = -anti_sym * coei * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))
                        CT_C1I(n, l, q) = anti_sym * coei * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                    End If
                Next k
            Next l
        Next n


        'ICI ON DOIT CALCULER LES FONCTIONS HARMONIQUES POUR le 1° terme :

        'ATTENTION, ICI on remet les paramètres normaux (pas inversés (puisq'on inverse après) !!!
        fi1 = -Phi1_Rot_C * rad
        ' The second angle set is (−φ1, π−Φ, φ2). CT_C2 holds the terms for these mirrored angles
        ' and is only combined for q ≥ 2 below.
        fi = (Math.PI - (Phi_Rot_C * rad)) 'TEL QUÂEL JE mÂEn devais ( avec les Cn pôes inversés verticaux)
        fi2 = Phi2_Rot_C * rad


        'appel de la sub pour le calcul des valeurs de CS() ( = CosSin des m*phi2 et m*phi1 )
        'Cette sub va remplir les différentes valeurs de CS(1,sur les m max avec la fonction cos(m*phi), CS(2 avec sin(m*phi), CS(3 oublié..)
        'CS1 := m*phi1 et CS2 m*Phi2 : Attention , Ici Euler_1 comme argument d'entree, c'est Phi1 et phi2 c'est Euler_2 ( c'est du aux arguments de la sub Tripple_Convolution
        PRECALCOS_Rotation(fi1, fi, fi2)

        'Appel de la sub pour remplir la moitié des coeff PL()
        PLMN1()


        ' This pass must come after the first loop has finished. PRECALCOS_Rotation and PLMN1 have
        ' just overwritten CS1, CS2 and PL, and CT_C1 was filled from the previous values.
        For n = lmin To Lmaxp
            For l = 1 To (n + 1)
                m = l - 1

                anti_sym = 1.0#

                For k = 0 To n 'En réalité 0 <= k <= n
                    p = Math.Pow(-1.0#, (m + k))
                    q = k + 1

                    If ((k + m) Mod 2 = 0) Then 'ok mais Â attention car cos % 2 ne fait pas 0 ou 1 !!!!
                        coei = PL(n, l, q, 1)

                        CT_C2(n, l, q) = anti_sym * coei * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                        CT_C2I(n, l, q) = anti_sym * coei * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))

                    Else
                        coei = PL(n, l, q, 1)

                        CT_C2(n, l, q) = -anti_sym * coei * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))
                        CT_C2I(n, l, q) = anti_sym * coei * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                    End If
                Next k
            Next l
        Next n


        For m = 1 To Lmaxp + 1
            ' For example, Table_Signo(1) = 1, Table_Signo(2) = −1 and Table_Signo(3) = 1.
            Table_Signo(m) = Math.Pow(-1.0#, (m - 1))
        Next m

        'Calcul de la convolution ( somme à 2 termes)
        For n = 4 To Lmaxp Step 2    'Ajouté à cause des 'if reliant RES_C, et  'ValCFC. normalement for n = lmin To lmaxp

            ' p runs only up to MdL(n), so MdL(n) must not exceed Lmaxm, the size of the second
            ' dimension of Res_C.
            For p = 1 To MdL(n)

                For l = 1 To n + 1

                    som_C = 0.0#
                    som_CI = 0.0#


                    '1er terme

                    '2 boucles  1=2 1° terme , 2°=3 3terme

                    For q = 1 To 1
                        ' For q = 1 (k = 0) only the direct term enters. From k ≥ 1 the
                        ' mirrored-angle term is added as well.
                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) 'Euler_1
                    Next q


                    '2eme partie

                    For q = 2 To n + 1 'index ds Coef_* etant à partir de 1, on restreint la somme à partir de 2

                        ' The two parts are complex products. The first is (CT_C1 + i·CT_C1I)·(C +
                        ' i·CI) and the second is Table_Signo(l)·(CT_C2 + i·CT_C2I)·conj(C +
                        ' i·CI), which gives the plus sign on CT_C2I·Coef_CI in the real part and
                        ' the minus sign on CT_C2·Coef_CI in the imaginary part.
                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) + (CT_C2(n, l, q) * Table_Signo(l) * Coef_C(n, p, q)) + (CT_C2I(n, l, q) * Table_Signo(l) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) - (CT_C2(n, l, q) * Table_Signo(l) * Coef_CI(n, p, q)) + (CT_C2I(n, l, q) * Table_Signo(l) * Coef_C(n, p, q)) 'cas de n et q D'ordre Pair

                    Next q

                    ' The third output index is l (that is, m+1), not q. Each k has been summed
                    ' out, and the result is indexed by (n, p, l).
                    Res_C(n, p, l) = som_C 'Remplissage des Res_C avec les sommes obtenues
                    Res_CI(n, p, l) = som_CI

                Next l

            Next p

        Next n
        ' This loop covers odd orders and is bounded by lmaxi rather than Lmaxp. The same result
        ' arrays are shared with the even loop above.
        For n = 9 To lmaxi Step 2    'Ajouté à cause des 'if reliant RES_C, et  et 'CFC_Cub Normalement for n = lmin To lmaxi

            For p = 1 To MdL(n)

                For l = 1 To n + 1

                    som_C = 0.0#
                    som_CI = 0.0#


                    '1er terme

                    '2 boucles  1=2 1° terme , 2°=3 3terme

                    For q = 1 To 1
                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) 'Euler_1
                    Next q


                    '2eme partie

                    For q = 2 To n + 1 'index ds Coef_* etant à partir de 1, on restreint la somme à partir de 2

                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) + (CT_C2(n, l, q) * Table_Signo(l) * Coef_C(n, p, q)) + (CT_C2I(n, l, q) * Table_Signo(l) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) - (CT_C2(n, l, q) * Table_Signo(l) * Coef_CI(n, p, q)) + (CT_C2I(n, l, q) * Table_Signo(l) * Coef_C(n, p, q)) 'cas de n et q D'ordre Pair
                    Next q

                    Res_C(n, p, l) = som_C 'Remplissage des Res_C avec les sommes obtenues
                    Res_CI(n, p, l) = som_CI

                Next l

            Next p

        Next n

        ' Coef_C and Coef_CI are replaced by new arrays. Any (n, p, l) that the loops above did
        ' not reach is zero afterwards.
        Coef_C = CType(Res_C.Clone, Double(,,)) 'Récupération du résultat final
        Coef_CI = CType(Res_CI.Clone, Double(,,)) 'Partie imaginaire

    End Sub


    ''' <summary>
    ''' This follows the same steps as Rotation_Cubique. The differences are that the p count comes
    ''' from n / MulZ instead of MdL, and that PL is taken through anti_sym1 or anti_sym3 depending
    ''' on parity.
    ''' </summary>
    Private Sub Rotation_Basse_Sym() 'Merge de la sub CSYMP et Conv_Non_Cub, pour moins de souci de transfert d'arguments
        'cette sub, ajoute une rotation au d'Euler du trièdre de l'échantillon dans le trièdre cristallographique
        ' Non utilisée au moment de l'affichage des figures de pôles inverses ou directes

        'correction de none sym en ajoutant l'anti sym = (-1)^(m+n) [+ horizontale =verticale et l'inverse]
        Dim k, l, m, n, p, q, i, j As Integer

        Dim som_C, som_CI As Double
        Dim som_C1, som_C1I, som_C2, som_C2I As Double
        Dim anti_sym, anti_sym1, anti_sym2, anti_sym3 As Double
        Dim anti_sym1I, anti_sym3I As Double

        Dim CT_C1(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Réelle de la convolution (=Kn)
        Dim CT_C1I(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Imaginaire de la convolution (= Kn_Im)
        Dim CT_C2(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Réelle de la convolution (=Kn)
        Dim CT_C2I(Lmaxm, Lmaxm + 1, Lmaxm + 1) As Double 'La partie Imaginaire de la convolution (= Kn_Im)
        Dim Res_C(Lmaxm, Lmaxm, Lmaxm + 1) As Double 'La partie Réelle du résultat de la convolution
        Dim Res_CI(Lmaxm, Lmaxm, Lmaxm + 1) As Double 'La partie Imaginaire du résultat de la convolution

        Dim fi1, fi2, fi As Double

        '*****************
        'Debut de la sub
        '*****************


        'RAPPEL : Lmin est le lobw minimum et Lmax le lobw max
        ' RAPPEL 2 : C(l,m,n) = amortissement * cmlm(l,m) * Signc(l,m)


        'CAlcul des coefficients de Legendre (Qlmn)

        'En premier, il faut calculer les valeurs de Qlmn(,,)

        lmin = 2 'RAPPEL : on commence à 2 ( car les termes C2m2 et C2p2 sont toujours non nuls ds la methode de Helming !)

        Calcul_Qlmn()


        'ICI ON DOIT CALCULER LES FONCTIONS HARMONIQUES POUR le 1° terme :

        'ATTENTION, ICI on remet les paramètres normaux (pas inversés (puisq'on inverse après) !!!
        fi1 = Phi1_Rot_C * rad
        fi = (Phi_Rot_C * rad)
        fi2 = Phi2_Rot_C * rad



        'appel de la sub pour le calcul des valeurs de CS() ( = CosSin des m*phi2 et m*phi1 )
        'Cette sub va remplir les différentes valeurs de CS(1,sur les m max avec la fonction cos(m*phi), CS(2 avec sin(m*phi), CS(3 oublié..)
        'CS1 := m*phi1 et CS2 m*Phi2 : Attention , Ici Euler_1 comme argument d'entree, c'est Phi1 et phi2 c'est Euler_2 ( c'est du aux arguments de la sub Tripple_Convolution:
        PRECALCOS_Rotation(fi1, fi, fi2)

        'Appel de la sub pour remplir la moitié des coeff PL()

        i = MulZ ' parce que en fait Phi = 2Phi ....
        ' MulZ is forced to 1 only while PLMN1 runs and is restored straight after. The p limits
        ' below divide by the restored value.
        MulZ = 1
        PLMN1()
        MulZ = i




        'apres , il faut calculer les associés ds le plan de lunivers ( C(l,m,n)  => Ici en symetrique, ,
        ' mais il faut 4 tests de symétri : dans le cas d'une opl diag, on a obtenue le C(l,m,n)
        'Avec la notation Cms(l,n,m) = Cms(l,m,n) ON ne referaite pas le tco ds la subs CopyC
        'Si pas de symétrie, on calcul les 2 anti et pas de pb.

        For n = lmin To Lmaxp 'Ajouté à cause des 'if reliant RES_C, et  Lmin (et pas 2 ) si diffraction de Bragg Lmin = 0;

            For m = 0 To n
                l = m + 1

                anti_sym2 = one_d
                anti_sym = one_d

                For k = 0 To n
                    p = CInt(Math.Pow(-1.0#, (m + k)))
                    q = k + 1

                    anti_sym2 = one_d
                    If k <> 0 Then anti_sym2 = two_d

                    ' An even k+m uses anti_sym1 and sets anti_sym3 to zero. An odd k+m does the
                    ' reverse, so exactly one of them carries PL(n, l, q, 1).
                    If ((k + m) Mod 2 = 0) Then 'ok mais Â attention car cos % 2 ne fait pas 0 ou 1 !!!!
                        anti_sym1 = PL(n, l, q, 1)
                        anti_sym3 = zero_d  'cad non symétrique en n
                        anti_sym1I = PL(n, l, q, 2)
                        anti_sym3I = zero_d

                        CT_C1(n, l, q) = anti_sym * anti_sym1 * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                        CT_C1I(n, l, q) = anti_sym * anti_sym1 * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))

                    Else
                        anti_sym1 = zero_d
                        anti_sym3 = PL(n, l, q, 1)
                        anti_sym1I = zero_d
                        anti_sym3I = PL(n, l, q, 2)

                        CT_C1(n, l, q) = -anti_sym * anti_sym3 * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))
                        CT_C1I(n, l, q) = anti_sym * anti_sym3 * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))

                    End If

                Next k
            Next m
        Next n


        'ICI ON DOIT CALCULER LES FONCTIONS HARMONIQUES POUR le 2° terme :

        'ATTENTION, ICI on remet les paramètres normaux (pas inversés (puisq'on inverse après) !!!
        fi1 = -Phi1_Rot_C * rad
        fi = (Math.PI - (Phi_Rot_C * rad)) 'TEL QUÂEL JE mÂEn devais
        fi2 = Phi2_Rot_C * rad


        'appel de la sub pour le calcul des valeurs de CS() ( = CosSin des m*phi2 et m*phi1 )
        'Cette sub va remplir les différentes valeurs de CS(1,sur les m max avec la fonction cos(m*phi), CS(2 avec sin(m*phi), CS(3 oublié..)
        'CS1 := m*phi1 et CS2 m*Phi2 : Attention , Ici Euler_1 comme argument d'entree, c'est Phi1 et phi2 c'est Euler_2 ( c'est du aux arguments de la sub Tripple_Convolution
        PRECALCOS_Rotation(fi1, fi, fi2)

        'Appel de la sub pour remplir la moitié des coeff PL()
        i = MulZ ' parce que en fait Phi = 2Phi ....
        MulZ = 1
        PLMN1()
        MulZ = i
        For n = lmin To Lmaxp 'Ajouté à cause des 'if reliant RES_C, et 'L_Min = 0 si Friedel Charge 'Lmin 


            For m = 0 To n
                l = m + 1

                anti_sym2 = one_d
                anti_sym = one_d

                For k = 0 To n
                    p = CInt(Math.Pow(-1.0#, (m + k)))
                    q = k + 1

                    If k <> 0 Then anti_sym2 = two_d

                    If ((k + m) Mod 2 = 0) Then 'ok mais Â attention car cos % 2 ne fait pas 0 ou 1 !!!!
                        anti_sym1 = PL(n, l, q, 1)
                        anti_sym3 = zero_d
                        anti_sym1I = PL(n, l, q, 2)
                        anti_sym3I = zero_d

                        CT_C2(n, l, q) = anti_sym * anti_sym1 * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                        CT_C2I(n, l, q) = anti_sym * anti_sym1 * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))

                    Else
                        anti_sym1 = zero_d
                        anti_sym3 = PL(n, l, q, 1)
                        anti_sym1I = zero_d
                        anti_sym3I = PL(n, l, q, 2)

                        CT_C2(n, l, q) = -anti_sym * anti_sym3 * (CS2(l, 1) * CS1(q, 2) + CS1(q, 1) * CS2(l, 2))
                        CT_C2I(n, l, q) = anti_sym * anti_sym3 * (CS1(q, 1) * CS2(l, 1) - CS1(q, 2) * CS2(l, 2))
                    End If
                Next k
            Next m
        Next n

        'Calcul de la convolution ( somme à 2 termes)
        For n = lmin To lmaxp Step 2    'Ajouté à cause des 'if reliant RES_C, et  'ValCFC. normalement for n = lmin To lmaxp

            ' The number of p indices is Int(n / MulZ) + 1. For example, n = 4 with MulZ = 2 gives
            ' p from 1 to 3, and MulZ = 1 gives 1 to 5. If MulZ is 0, CInt overflows on the
            ' infinite quotient.
            For p = 1 To CInt(Int(n / MulZ) + 1) ' parce LeS ordreS du tenseur C vont de 1 A N, donc pour les ordres pairs , on aura pas N mais N/2
                'ElSE pour les ordres impairs on a N+1

                For l = 1 To n + 1

                    som_C = zero_d
                    som_CI = zero_d


                    '1er terme

                    '2 boucles  1=2 1° terme , 2°=3 3terme

                    For q = 1 To 1
                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) 'Euler_1
                    Next q


                    '2eme partie

                    For q = 2 To n + 1 'index ds Coef_* etant à partir de 1, on restreint la somme à partir de 2

                        ' Math.Pow(−1, l−1) gives the same sign as Table_Signo(l) in the cubic
                        ' routine.
                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) + (CT_C2(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_C(n, p, q)) + (CT_C2I(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair (attention get un poil confus la car ici, on prolonge plutôt en rajoutant le term c(l,-m,n)*pmn(l,m)*cos(m*phi)(sin(m*phi)
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) - (CT_C2(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_CI(n, p, q)) + (CT_C2I(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_C(n, p, q)) 'cas de n et q D'ordre Pair

                    Next q

                    Res_C(n, p, l) = som_C 'Remplissage des Res_C avec les sommes obtenues
                    Res_CI(n, p, l) = som_CI

                Next l

            Next p

        Next n

        'Pareil pour la deuxième somme, courant de Lmin à  lmaxi Pour les ordres impaires
        For n = 1 To lmaxi Step 2    'Ajouté à cause des 'if reliant RES_C, et 'CFC_Cub Normalement for n = lmin To lmaxi

            ' Odd orders start at n = 1. With MulZ = 2, n = 1 gives a single p.
            For p = 1 To CInt(Int(n / MulZ) + 1)

                For l = 1 To n + 1

                    som_C = zero_d
                    som_CI = zero_d
                    anti_sym = one_d


                    '1er terme

                    '2 boucles  1=2 1° terme , 2°=3 3terme

                    For q = 1 To 1
                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) 'Euler_1
                    Next q


                    '2eme partie

                    For q = 2 To n + 1 'index ds Coef_* etant à partir de 1, on restreint la somme à partir de 2

                        som_C = som_C + (CT_C1(n, l, q) * Coef_C(n, p, q)) - (CT_C1I(n, l, q) * Coef_CI(n, p, q)) + (CT_C2(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_C(n, p, q)) + (CT_C2I(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_CI(n, p, q)) 'cas de n et q D'ordre Pair
                        som_CI = som_CI + (CT_C1(n, l, q) * Coef_CI(n, p, q)) + (CT_C1I(n, l, q) * Coef_C(n, p, q)) - (CT_C2(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_CI(n, p, q)) + (CT_C2I(n, l, q) * Math.Pow(-1.0#, (l - 1)) * Coef_C(n, p, q)) 'cas de n et q D'ordre Pair
                    Next q


                    Res_C(n, p, l) = som_C 'Remplissage des Res_C avec les sommes obtenues
                    Res_CI(n, p, l) = som_CI
                Next l

            Next p

        Next n
        Coef_C = CType(Res_C.Clone, Double(,,)) 'Récupération du résultat final
        Coef_CI = CType(Res_CI.Clone, Double(,,))
    End Sub


    ''' <summary>
    ''' The parameters are ByRef but are only read. Each table is 1-based in its second index (index
    ''' = multiple + 1), so it needs room for Lmaxp + 1 entries.
    ''' </summary>
    Private Sub PRECALCOS_Rotation(ByRef FI1 As Double, ByRef FI As Double, ByRef FI2 As Double)
        'Cette sub ajoute la possibilité d'avoir des angles ds le pole figure inverse
        Dim l As Integer
        Dim i As Integer 'Sert  mettre le plus grand ordre de lobw m
        Dim j, p, k As Integer
        Dim x As Double


        For i = 0 To Lmaxp

            j = i + 1

            x = i * FI

            CS(1, j, 1) = Math.Cos(x)
            CS(1, j, 2) = Math.Sin(x)

            'idem mais avec Phi_BR = 180 - phi_BR
            x = (i * (Math.PI - FI)) Mod (2.0# * Math.PI)


            'On testera si cos ou sin = 0.0 ou 1.0 pour ne pas compliquer d'autre subs
            CS(2, j, 1) = Math.Cos(x)
            CS(2, j, 2) = Math.Sin(x)

        Next i

        'Et ensuite chercher les fonctions  une seule valeur
        'phi_Br1 pour toutes les valeurs de m

        For l = 0 To Lmaxp

            p = l + 1
            x = l * FI1

            ' CS1(p, ·) holds cos and sin of (p−1)·FI1. For example, p = 3 with FI1 = π/4 gives
            ' cos(π/2) and sin(π/2).
            CS1(p, 1) = Math.Cos(x)
            CS1(p, 2) = Math.Sin(x)


        Next l

        'Idem mais avec phi_Br2

        For k = 0 To Lmaxp

            j = k + 1
            '*** MODIF (angle negatif) 13 jan 2005
            x = k * FI2

            ' CS2(j, ·) holds cos and sin of (j−1)·FI2. The convolution loops read it through l =
            ' m + 1.
            CS2(j, 1) = Math.Cos(x)
            CS2(j, 2) = Math.Sin(x)

        Next k

    End Sub

    ''' <summary>
    ''' The routine dispatches on the Laue group number. 10 and 11 take the cubic path and 2 to 9
    ''' the low-symmetry path. Any other number matches no case, so nothing is computed and no
    ''' message is shown.
    ''' </summary>
    Private Sub Convolution()
        Dim besoinPL As Boolean = True
        Dim i As Integer
        Dim CT_C1(Lmaxm, Lmaxm, Lmaxm + 1) As Double 'The first convolution term
        Dim CT_C2(Lmaxm, Lmaxm, Lmaxm + 1) As Double 'The second convolution term


        'This sub calculates the convolution terms  'Sub appellÂa partir du programme principal,
        '
        'It would seem wise first to calculate the Legendre coefficients Plmn and the
        'trigonometric terms cos and sin.

        Select Case From_CLM
            Case 1 'lecture fichier CLM
                If Les_C_sont_lus Then
                Else
                    ' If the C(l,m,n) were not read, the message is shown and the Laue-group
                    ' Select below does not run.
                    MsgBox(" The C(l,m,n) coefficients are all almost zero, the rotation is not possible")
                    Exit Sub
                End If

            Case 2 ' calcul des coefs C(l,m,n) modif
                If besoinPL Then

                    Select Case la_Phase.SYM
                        Case "D6", "C6", "D3", "C3", "D4", "C4", "D2", "C2"
                            LecClmn()
                        Case "O"
                            LecClmn_Cub()
                        Case Else
                            MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                    End Select


                End If
        End Select

        ' csa and bsa are set before CMDEL and Calcul_Qlmn run. For cases 6 to 9, bsa keeps its
        ' earlier value.
        Select Case la_Phase.Laue_Grp


            Case 10, 11
                'cas non symétrique convolutions  2 indices (ody le moins bête)
                MdeL_Cub(MdL)
                Calcul_Qlmn()
                CSYMP(Lmaxp)
                Convolution_Cubique()
            Case 8, 9
                csa = la_Phase.latt_c / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Convolution_Basse_Sym()
            Case 6, 7
                csa = la_Phase.latt_c / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Convolution_Basse_Sym()
            Case 4, 5
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Convolution_Basse_Sym()
            Case 3 'Trigonal haute sym
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Convolution_Basse_Sym()
            Case 2
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                CMDEL()
                Calcul_Qlmn()
                Convolution_Basse_Sym()
        End Select

    End Sub

End Class

Imports System.IO
Imports System.Math

Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' For each of the NbFigure planes in IHKL, stores phi in HIR(K, 1) and beta in HIR(K, 2), in
    ''' radians, chosen by Symm_Cristal. This method never assigns csa or bsa, so they must already
    ''' hold c/a and b/a.
    ''' </summary>
    Private Sub Canghi()

        Dim K, H, L, M As Integer
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim d As Double
        Dim e As Double

        Dim f As Double
        Dim g As Double
        Dim j As Double
        Dim kb As Double

        Dim llm As Double

        Dim aux       As Double
        Dim pi2       As Double
        Dim X1        As Double
        Dim beta      As Double

        llm = 2.0#
        pi2 = llm * Math.PI


        ' Calcul du système d'angles CANGH ( \beta, \phi ) en degrés
        '  ===============================================================
        '
        '       Les angles phi et beta sont ceux utilisés dans le système de
        '       notation d'angles d'Euler de Canova Kalke Hirsch
        '
        '       Ils sont définis dans l'octant 1 par :
        '               0 < phi  < 2 pi
        '               0 < beta < pi
        '
        '   Les coordonnées cartésiennes de l'extrémité du vecteur g( hkl )
        '   sont données dans le repère (e1, e2, e3) , vecteurs unitaires le
        '    long des axes Cartésiens, par :
        '   X1 =  sin ( beta ).cos ( phi )
        '   X2 = -sin ( beta ).sin ( phi )
        '   X3 = -cos ( beta )
        '   NOTA Pour les cartes X2:E2 et X2:E3 , le repère est fixe par
        '   rapport à l'échantillon et les coordonnées s'écrivent :
        '   X1 =  sin ( beta ).cos( phi )
        '   X2 = -sin ( beta ).sin( phi )
        '   X3 =  cos ( beta )

        Select Case (Symm_Cristal)
            Case "HEXA"
                ' --- Symétrie hexagonale ---
                j = csa
                ' Boucle sur toutes les pgf qu'on veut représenter en IPF
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    H = IHKL(1, K)
                    L = IHKL(2, K)
                    M = IHKL(3, K)
                    ' e = h² + hk + k² and f = l·r3s2/csa; X1 = f/sqrt(e + f²) is cos(beta).
                    e = H * H + L * L + H * L
                    f = M * r3s2 / j
                    X1 = f / Sqrt(e + f * f)

                    ' --- Détermination de la pointe de plan et percement ---

                    If (Abs(X1) > 1) Then
                        X1 = X1 / Abs(X1) * 1.0#
                    End If

                    ' ** Calcul de beta ( 'colatitude') **

                    d = Acos(X1)
                    HIR(K, 2) = d
                    If (H = 0 And L = 0) Then
                        ' --- On avait 0/0 -> On choisit de forcer phi a 0 ---
                        aux = 0.0#
                    Else
                        ' Same bounded azimuth as in Canghi_Laue: (1 0 l) gives 0, (1 1 l) gives
                        ' 30° and (0 1 l) gives 60°.
                        aux = Acos((2 * H + L) / (llm * Sqrt(e)))
                        If (L < 0) Then
                            aux = pi2 - aux
                        End If
                    End If
                    HIR(K, 1) = aux
                Next K
            Case "QUAD", "TETR"
                ' --- Symétrie quadratique --- Pas de chgt de variables ---
                j = csa
                ' kb = 1 because a = b, so only l is rescaled by csa.
                kb = 1.0#
                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    e = IHKL(1, K)
                    f = IHKL(2, K) / kb
                    g = IHKL(3, K) / j

                    ' --- Les grands cercles de la figure ---
                    ' cos bêta = l / norme du ( hkl )
                    ' on définit :
                    '     phi = bêta   -> On a la codeclinaison de bêta
                    '                         que l'on tournera en tête de
                    '                         figure -> DONC : phi = 90 - bêta

                    X1 = g / Sqrt(e * e + f * f + g * g)
                    ' B est toujours positif
                    If (X1 >= 1.0#) Then
                        d = 0
                    ElseIf (X1 <= -1.0#) Then
                        d = PI
                    Else
                        d = Acos(X1)
                    End If
                    HIR(K, 2) = d

                    ' --- Les droites radiales ---

                    ' Les trois angles sont dans le premier octant
                    ' 0 < phi ou aux < 2 Pi
                    ' alpha debutera en tete de figure / Horizontale
                    ' Donc phi << sera en l'occurance l'azimuth

                    If (IHKL(1, K) = 0 And IHKL(2, K) = 0) Then
                        ' On avait 0 / 0
                        ' On choisit de forcer phi = 0
                        aux = 0.0#
                    Else
                        ' This is the in-plane cosine from h and the scaled k; the sign of f then
                        ' picks the half-plane.
                        X1 = (e / Sqrt(e * e + f * f))

                        ' Ne prend jamais de valeurs < -1 et > + 1
                        If (X1 >= 1.0#) Then
                            aux = 0
                        ElseIf (X1 <= -1.0#) Then
                            aux = PI
                        Else
                            aux = Acos(X1)
                        End If

                        ' En coordonnées Cartésiennes nous avons donc des
                        ' valeurs (X,Y, Z) POSITIVES
                        ' Dans le cas où Y < 0 :
                        If (f < 0.0#) Then
                            aux = pi2 - aux
                        End If
                    End If
                    HIR(K, 1) = aux
                Next K
            Case "ORTH"
                j = csa
                kb = bsa
                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    e = IHKL(1, K)
                    f = IHKL(2, K) / kb
                    g = IHKL(3, K) / j
                    ' --- Les grands cercles de la figure ---
                    ' cos bêta = l / norme du ( hkl )
                    ' on définit :
                    '     phi = bêta   -> On a la codeclinaison de bêta
                    '                         que l'on tournera en tête de
                    '                         figure -> DONC : phi = 90 - bêta
                    X1 = g / Sqrt(e * e + f * f + g * g)
                    ' B est toujours positif
                    If (X1 >= 1.0#) Then
                        d = 0
                    ElseIf (X1 <= -1.0#) Then
                        d = PI
                    Else
                        d = Acos(X1)
                    End If
                    HIR(K, 2) = d

                    ' --- Les droites radiales ---

                    ' Les trois angles sont dans le premier octant
                    ' 0 < phi ou d < 2 Pi
                    ' alpha debutera en tete de figure / Horizontale
                    ' Donc phi << sera en l'occurance l'azimuth


                    If (IHKL(1, K) = 0 And IHKL(2, K) = 0) Then
                        ' On avait 0 / 0
                        '  On choisit de forcer phi = 0
                        d = 0.0#
                    Else
                        X1 = (e / Sqrt(e * e + f * f))

                        ' Ne prend jamais de valeurs < -1 et > + 1
                        If (X1 >= 1.0#) Then
                            d = 0
                        ElseIf (X1 <= -1.0#) Then
                            d = PI
                        Else
                            d = Acos(X1)
                        End If

                        ' En coordonnées Cartésiennes nous avons donc des
                        ' valeurs (X,Y, Z) POSITIVES
                        ' Dans le cas où Y < 0 conforme aux coordonnées 
                        If (f < 0.0#) Then
                            d = pi2 - d
                        End If
                    End If
                    HIR(K, 1) = d
                Next K
            Case "MONO"
                ' --- Symétrie monoclinique (cas général) ---
                a = la_Phase.latt_a
                ' The indices are scaled by c and b in swapped order, so the b axis is the polar
                ' axis, as in Canghi_Laue.
                b = la_Phase.Latt_b
                c = la_Phase.latt_c
                beta = la_Phase.latt_be * rad

                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    e = IHKL(1, K) / a / Sin(beta)
                    f = IHKL(2, K) / c / Sin(beta)
                    g = IHKL(3, K) / b

                    ' --- Les grands cercles de la figure ---
                    ' cos bêta = l / norme du ( hkl )
                    ' on définit :
                    '     phi = bêta   -> On a la codeclinaison de bêta
                    '                         que l'on tournera en tête de
                    '                         figure -> DONC : phi = 90 - bêta
                    X1 = g / Sqrt(e * e + f * f + g * g)

                    ' B est toujours positif
                    If (X1 >= 1.0#) Then
                        d = 0
                    ElseIf (X1 <= -1.0#) Then
                        d = PI
                    Else
                        d = Acos(X1)
                    End If
                    HIR(K, 2) = d

                    ' --- Les droites radiales ---

                    ' Les trois angles sont dans le premier octant
                    ' 0 < phi ou d < 2 Pi
                    ' alpha debutera en tete de figure / Horizontale
                    ' Donc phi << sera en l'occurance l'azimuth


                    If (IHKL(1, K) = 0 And IHKL(2, K) = 0) Then
                        ' On avait 0 / 0
                        '  On choisit de forcer phi = 0
                        d = 0.0#
                    Else

                        ' Attention ICI 
                        ' nous avons besoin du cosinus !
                        X1 = (e / Sqrt(e * e + f * f))

                        ' Ne prend jamais de valeurs < -1 et > + 1
                        If (X1 >= 1.0#) Then
                            d = 0
                        ElseIf (X1 <= -1.0#) Then
                            d = PI
                        Else
                            d = Acos(X1)
                        End If

                        ' En coordonnées Cartésiennes nous avons donc des
                        ' valeurs (X,Y, Z) POSITIVES
                        ' Dans le cas où Y < 0 conforme aux coordonnées 
                        If (f < 0.0#) Then
                            d = pi2 - d
                        End If
                    End If
                    HIR(K, 1) = d
                Next K
            Case Else
                ' For an unsupported name HIR keeps its earlier contents, and the log below still
                ' prints them.
                MsgBox("*** The symmetry class: " & Symm_Cristal & " is not supported by this soft ***")
        End Select


        ' Ecriture Cangh
        '  ========================================
        '
        If (Ecriture_Log > 0) Then
            IMP.WriteLine("")
            IMP.WriteLine("")
            ' On écrit maintenant, les pgf, les angles phi et bêta
            IMP.WriteLine("   HKL:  Beta (deg)   Beta (rad)   Phi (deg)   Phi (rad) ")
            IMP.WriteLine("   === + ========== + ========== + ========= + ========= ")
            For K = 1 To NbFigure
                ' h,k,l = indices de la figure
                H = IHKL(1, K)
                L = IHKL(2, K)
                M = IHKL(3, K)
                IMP.WriteLine("(" & H.ToString & " " & L.ToString & " " & M.ToString & ")   " & (HIR(K, 1) / rad).ToString("F3") & "        " & HIR(K, 1).ToString("F3") & "        " & (HIR(K, 2) / rad).ToString("F3") & "      " & HIR(K, 2).ToString("F3"))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same output as Canghi: HIR(K, 1) = phi and HIR(K, 2) = beta in radians. The branch follows
    ''' the lattice system of la_Phase.Spatial_Grp, and csa or bsa are set as a side effect.
    ''' </summary>
    Private Sub Canghi_Laue()
        '===================================================
        'Calcul du système d'angles CANGH ( beta, phi ) en degrés
        '               0 < phi  < 2 pi
        '               0 < beta < pi

        ' Les coordonnées cartésiennes de l'extrémité du vecteur g( hkl ) en function des angles d'euler
        '   sont données dans le repère (e1, e2, e3) , vecteurs unitaires le
        '    long des axes Cartésiens, par :
        '   X1 =  sin ( beta ).cos ( phi )
        '   X2 = -sin ( beta ).sin ( phi )
        '   X3 = -cos ( beta )
        '   NOTA Pour les cartes X2:E2 et X2:E3 , le repère est fixe par
        '   rapport à l'échantillon et les coordonnées s'écrivent :
        '   X1 =  sin ( beta ).cos( phi )
        '   X2 = -sin ( beta ).sin( phi )
        '   X3 =  cos ( beta )
        '============================================================

        'Declation des varibles
        Dim K, H, L, M As Integer
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim d As Double
        Dim e As Double

        Dim f As Double
        Dim g As Double

        Dim llm As Double

        Dim pi2       As Double            'variable utilisée pour calculer les angles alpha et beta en degrés, c'est donc 360°
        Dim X1        As Double

        Dim Cga As Single
        Dim Cbe As Single
        Dim Ss      As Single


        'les angles du réseau réciproque
        Dim Hs As Single
        Dim Hf As Single
        Dim Hb As Single

        Dim norme As Double
        Dim cosa As Double
        Dim ang As Double

        llm = 2.0#
        pi2 = llm * PI                'variable utiilsée pour calculer les angles alpha et beta en degré, cest donc 2*PI =360°

        ' Calcul du système d'angles CANGH ( \beta, \phi ) en degrés
        '  ===============================================================
        '
        '       Les angles phi et beta sont ceux utilises dans le systeme de
        '       notation d'angles d'Euler de Canova Kalke Hirsch
        '
        '       Ils sont definis dans l'octant 1 par :
        '               0 < phi  < 2 pi
        '               0 < beta < pi
        '


        Dim aa As Double
        Dim bbLat As Double
        Dim cc As Double

        Dim alpha As Double
        Dim betaalpha As Double
        Dim gammaalpha As Double

        aa = la_Phase.latt_a 'donne les valeurs pour les differentes dimensions

        bbLat = la_Phase.Latt_b
        cc = la_Phase.latt_c

        alpha = la_Phase.latt_al * rad
        betaalpha = la_Phase.latt_be * rad
        gammaalpha = la_Phase.latt_ga * rad

        Dim uss As Single 'données ramenant les dimensions au repère orthonormée
        Dim vss As Single
        Dim wss As Single

        '################################################################

        Select Case (ModulepublicDeclarations.les_spaces_groupes(la_Phase.Spatial_Grp - 1).Reseau)
            Case "Cubic"
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    H = IHKL(1, K)
                    L = IHKL(2, K)
                    M = IHKL(3, K)

                    ' Beta is the angle from l/|hkl|, clamped to [-1, 1] against rounding.
                    norme = Sqrt(CDbl(H * H + L * L + M * M))
                    g = M
                    cosa = g / norme
                    If (cosa + 1.0# < 0.0#) Then
                        cosa = -1.0#
                    End If
                    If (cosa - 1.0# > 0.0#) Then
                        cosa = 1.0#
                    End If
                    c = Acos(cosa)

                    If (H * H + L * L = 0) Then
                        ' On choisit de forcer phi = 0
                        d = 0.0#
                    Else
                        e = H
                        f = L
                        norme = Sqrt(CDbl(H * H + L * L))
                        cosa = e / norme
                        Dim sina As Double = f / norme
                        If (cosa + 1.0# < 0.0#) Then
                            cosa = -1.0#
                        End If
                        If (cosa - 1.0# > 0.0#) Then
                            cosa = 1.0#
                        End If
                        ang = Acos(cosa)
                        ' The sign of k chooses between ang and 2π - ang. With k = 0, h > 0 gives
                        ' 2π rather than 0 (the same direction), and h < 0 gives π.
                        If (sina > 0.0#) Then
                            d = ang
                        Else
                            d = 2 * PI - ang
                        End If
                    End If

                    HIR(K, 1) = d
                    HIR(K, 2) = c
                Next K

            Case "Hexagonal"
                ' csa is a field, and this assignment is the value Canghi later reads for HEXA,
                ' QUAD and ORTH.
                csa = cc / aa

                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    H = IHKL(1, K)
                    L = IHKL(2, K)
                    M = IHKL(3, K)

                    ' a = h² + hk + k² and b = l·r3s2/csa, with csa = c/a stored just above. X1 =
                    ' b/sqrt(a + b²) is cos(beta).
                    a = H * H + L * L + H * L
                    b = M * r3s2 / csa

                    ' ** ATTENTION IL Y A UN CHGT DE VARIABLES **
                    ' X1 est le vrai cos(beta)
                    ' ** NOTA TRES IMPORTANT **
                    ' ** L'ANGLE BETA EST DEFINI PAR RAPPORT A Z
                    ' ** LORSQUE ON EFFECTUE UNE ROTATION
                    ' ** DE PHI ALORS CELA SE FAIT AUTOUR DE L'AXE Z.

                    X1 = b / Sqrt(a + b * b)
                    ' X1/|X1| turns a rounding overshoot into exactly ±1 before Acos.
                    If (Abs(X1) > 1) Then
                        X1 = X1 / Abs(X1) * 1.0#
                    End If

                    ' ** Calcul de beta ( 'colatitude') **

                    c = Acos(X1)
                    HIR(K, 2) = c
                    ' With h = k = 0 the sum a is 0 and the azimuth would be 0/0, so phi is set to
                    ' 0. Beta is then 0 or π according to the sign of l.
                    If ((H = 0) And (L = 0)) Then
                        ' --- On avait 0/0 -> On choisit de forcer phi a 0 ---
                        d = 0.0#
                    Else
                        ' The argument (2h+k)/(2·sqrt(h²+hk+k²)) never leaves [-1, 1], because
                        ' (2h+k)² = 4(h²+hk+k²) - 3k². So (1 0 l) gives 0°, (1 1 l) gives 30°, (0
                        ' 1 l) gives 60°, and (1 -1 l) gives 360° - 60° = 300°.
                        d = Acos((2 * H + L) / (llm * Sqrt(a)))
                        ' Acos only reaches [0, π], so a negative k folds phi into (π, 2π).
                        If (L < 0) Then
                            d = pi2 - d
                        End If
                    End If

                    HIR(K, 1) = d
                Next K

            Case "Trigonal"
                Select Case (la_Phase.Spatial_Grp)
                    ' These are the rhombohedral-lattice space groups (R3, R-3, R32, R3m, R3c,
                    ' R-3m, R-3c). Only they can reach the rhombohedral-axes path; every other
                    ' trigonal group uses the hexagonal formula.
                    Case 146, 148, 155, 160, 161, 166, 167 'On choisit le bon systeme hexagonal RHOMBO
                        For K = 1 To NbFigure
                            ' h,k,l = indices de la figure
                            H = IHKL(1, K)
                            L = IHKL(2, K)
                            M = IHKL(3, K)

                            If la_Phase.Motif = "R" Then
                                ' Reciprocal angles come from the direct ones by cos α* = (cos β
                                ' cos γ - cos α)/(sin β sin γ), taken cyclically: Hs from alpha,
                                ' Hf from betaalpha, Hb from gammaalpha.
                                Hs = CSng(Acos((Cos(gammaalpha) * Cos(betaalpha) - Cos(alpha)) / Sin(gammaalpha) / Sin(betaalpha)))
                                Hf = CSng(Acos((Cos(alpha) * Cos(gammaalpha) - Cos(betaalpha)) / Sin(alpha) / Sin(gammaalpha)))
                                Hb = CSng(Acos((Cos(betaalpha) * Cos(alpha) - Cos(gammaalpha)) / Sin(betaalpha) / Sin(alpha)))

                                ' Ss, Cga and Cbe are a* = 1/(a sin β sin γ*), b* = 1/(b sin γ sin
                                ' α*) and c* = 1/(c sin α sin β*). So uss, vss and wss are h·a*,
                                ' k·b* and l·c*, all held as Single.
                                Ss = CSng(1 / aa / Sin(betaalpha) / Sin(Hb))
                                Cga = CSng(1 / bbLat / Sin(gammaalpha) / Sin(Hs))
                                Cbe = CSng(1 / cc / Sin(alpha) / Sin(Hf))
                                uss = H * Ss
                                vss = L * Cga
                                wss = M * Cbe


                            Else

                                ' The two conventions differ in which in-plane direction is X.
                                ' "X_in_A" puts X along the first index with (2h+k)/√3 as Y;
                                ' otherwise (h+2k)/√3 is X and h is Y. wss = l·a/c in both.
                                If la_Phase.hexa_conv = "X_in_A" Then                  'cas pour lequel les vecteurs indices A doivnt etre partiouliers et align
                                    uss = H
                                    vss = CSng((2 * H + L) / Sqrt(3))

                                    wss = CSng(M * aa / cc)

                                Else

                                    uss = CSng((H + 2 * L) / Sqrt(3))                        'Ajustement de T comme nouvel axe X
                                    vss = H
                                    wss = CSng(M * aa / cc)

                                End If

                            End If

                            c = Acos(wss / Sqrt(uss * uss + vss * vss + wss * wss))

                            HIR(K, 2) = c

                            If ((IHKL(1, K) = 0) And (IHKL(2, K) = 0)) Then         'comme fait dans le premier
                                ' On avait 0 / 0
                                ' On choisit de forcer phi = 0
                                d = 0.0#
                            Else
                                d = Acos(uss / Sqrt(uss * uss + vss * vss))               'recuperer le cosinus localement

                                If (vss < 0) Then
                                    d = pi2 - d
                                End If
                            End If

                            HIR(K, 1) = d

                        Next K

                    Case Else
                        csa = cc / aa

                        ' --- Pour toutes les pgf (orientations) ---
                        For K = 1 To NbFigure
                            ' h,k,l = indices de la figure
                            H = IHKL(1, K)
                            L = IHKL(2, K)
                            M = IHKL(3, K)

                            a = H * H + L * L + H * L
                            b = M * r3s2 / csa

                            X1 = b / Sqrt(a + b * b)
                            If (Abs(X1) > 1) Then
                                X1 = X1 / Abs(X1) * 1.0#
                            End If

                            ' ** Calcul de beta ( 'colatitude') **

                            c = Acos(X1)
                            HIR(K, 2) = c
                            If ((H = 0) And (L = 0)) Then
                                ' --- On avait 0/0 -> On choisit de forcer phi a 0 ---
                                d = 0.0#
                            Else
                                d = Acos((2 * H + L) / (llm * Sqrt(a)))
                                If (L < 0) Then
                                    d = pi2 - d
                                End If
                            End If

                            HIR(K, 1) = d
                        Next K
                End Select

            Case "Tetragonal"
                csa = cc / aa

                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    e = IHKL(1, K)
                    f = IHKL(2, K)
                    ' Since a = b, only l is rescaled, by csa = c/a.
                    g = IHKL(3, K) / csa

                    X1 = g / Sqrt(e * e + f * f + g * g)
                    If (X1 >= 1.0#) Then
                        c = 0
                    ElseIf (X1 <= -1.0#) Then
                        c = PI
                    Else
                        c = Acos(X1)
                    End If
                    HIR(K, 2) = c

                    If (IHKL(1, K) = 0 And IHKL(2, K) = 0) Then
                        ' On avait 0 / 0
                        ' On choisit de forcer phi = 0
                        d = 0.0#
                    Else
                        X1 = (e / Sqrt(e * e + f * f))

                        ' Ne prend jamais de valeurs < -1 et > + 1
                        If (X1 >= 1.0#) Then
                            d = 0
                        ElseIf (X1 <= -1.0#) Then
                            d = PI
                        Else
                            d = Acos(X1)
                        End If

                        If (f < 0.0#) Then
                            d = pi2 - d
                        End If
                    End If
                    ' Phi is stored as π/2 - d, which lies in (-3π/2, π/2]. (1 0 l) gives π/2 and
                    ' (0 1 l) gives 0.
                    HIR(K, 1) = PI / 2 - d
                Next K

            Case "Orthorhombic"
                ' k is divided by b/a and l by c/a, which puts the components in units where a =
                ' 1. For a = 4, b = 5, c = 6 and (1 1 1): e = 1, f = 0.8, g ≈ 0.667, cos(beta) ≈
                ' 0.462, beta ≈ 62.5°.
                csa = cc / aa
                bsa = bbLat / aa

                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    e = IHKL(1, K)
                    f = IHKL(2, K) / bsa
                    g = IHKL(3, K) / csa

                    X1 = g / Sqrt(e * e + f * f + g * g)
                    If (X1 >= 1.0#) Then
                        c = 0
                    ElseIf (X1 <= -1.0#) Then
                        c = PI
                    Else
                        c = Acos(X1)
                    End If
                    HIR(K, 2) = c

                    If (IHKL(1, K) = 0 And IHKL(2, K) = 0) Then
                        ' On avait 0 / 0
                        ' On choisit de forcer phi = 0
                        d = 0.0#
                    Else
                        X1 = (e / Sqrt(e * e + f * f))

                        ' Ne prend jamais de valeurs < -1 et > + 1
                        If (X1 >= 1.0#) Then
                            d = 0
                        ElseIf (X1 <= -1.0#) Then
                            d = PI
                        Else
                            d = Acos(X1)
                        End If

                        If (f < 0.0#) Then
                            d = pi2 - d
                        End If
                    End If
                    HIR(K, 1) = d
                Next K

            Case "Monoclinic"
                aa = la_Phase.latt_a
                bbLat = la_Phase.Latt_b
                cc = la_Phase.latt_c
                betaalpha = la_Phase.latt_be * rad

                ' --- Pour toutes les pgf (orientations) ---
                For K = 1 To NbFigure
                    ' h,k,l = indices de la figure
                    e = IHKL(1, K) / aa / Sin(betaalpha)
                    f = IHKL(2, K) / cc / Sin(betaalpha)
                    g = IHKL(3, K) / bbLat

                    X1 = g / Sqrt(e * e + f * f + g * g)
                    If (X1 >= 1.0#) Then
                        c = 0
                    ElseIf (X1 <= -1.0#) Then
                        c = PI
                    Else
                        c = Acos(X1)
                    End If
                    HIR(K, 2) = c

                    If (IHKL(1, K) = 0 And IHKL(2, K) = 0) Then
                        ' On avait 0 / 0
                        ' On choisit de forcer phi = 0
                        d = 0.0#
                    Else
                        X1 = (e / Sqrt(e * e + f * f))

                        ' Ne prend jamais de valeurs < -1 et > + 1
                        If (X1 >= 1.0#) Then
                            d = 0
                        ElseIf (X1 <= -1.0#) Then
                            d = PI
                        Else
                            d = Acos(X1)
                        End If

                        If (f < 0.0#) Then
                            d = pi2 - d
                        End If
                    End If
                    HIR(K, 1) = d
                    ' This second assignment is the one kept: phi = π - d, in (-π, π]. (1 0 l)
                    ' gives π.
                    HIR(K, 1) = PI - d
                Next K

            Case "Triclinic"
                Dim triA As Double = la_Phase.latt_a
                Dim triB As Double = la_Phase.Latt_b
                Dim triC As Double = la_Phase.latt_c
                Dim triAl As Double = la_Phase.latt_al * rad
                Dim triBe As Double = la_Phase.latt_be * rad
                Dim triGa As Double = la_Phase.latt_ga * rad

                ' angles du réseau réciproque
                Dim recAl As Double = Acos((Cos(triGa) * Cos(triBe) - Cos(triAl)) / Sin(triGa) / Sin(triBe))
                Dim recBe As Double = Acos((Cos(triAl) * Cos(triGa) - Cos(triBe)) / Sin(triAl) / Sin(triGa))
                Dim recGa As Double = Acos((Cos(triBe) * Cos(triAl) - Cos(triGa)) / Sin(triBe) / Sin(triAl))

                For K = 1 To NbFigure
                    ' e, f and g are h·a*, k·b* and l·c*, using a* = 1/(a sin β sin γ*) and its
                    ' cyclic forms.
                    e = IHKL(1, K) / triA / Sin(triBe) / Sin(recGa)
                    f = IHKL(2, K) / triB / Sin(triGa) / Sin(recAl)
                    g = IHKL(3, K) / triC / Sin(triAl) / Sin(recBe)

                    X1 = Sqrt(e * e + f * f + g * g)
                    ' An all-zero index gives X1 = 0. The vector is replaced by (1, 0, 0), so phi
                    ' = 0 and beta = π/2 instead of a 0/0 result.
                    If (X1 = 0.0#) Then
                        e = 1.0#
                        f = 0.0#
                        g = 0.0#
                    Else
                        e = e / X1
                        f = f / X1
                        g = g / X1
                    End If

                    ' Atan2 returns phi in (-π, π], unlike the [0, 2π) range of the Acos-based
                    ' branches.
                    HIR(K, 1) = Atan2(f, e)
                    HIR(K, 2) = Acos(g)
                Next K

            Case Else
                MsgBox("*** The symmetry class: " & Symm_Cristal & " is not supported by this soft ***")
        End Select

        ' Ecriture Cangh
        '  ========================================
        '
        If (Ecriture_Log >= 1) Then
            IMP.WriteLine("")
            IMP.WriteLine("")
            IMP.WriteLine("   HKL:  Beta (deg)   Beta (rad)   Phi (deg)   Phi (rad) ")
            IMP.WriteLine("   === + ========== + ========== + ========= + ========= ")
            For K = 1 To NbFigure
                ' h,k,l = indices de la figure
                H = IHKL(1, K)
                L = IHKL(2, K)
                M = IHKL(3, K)
                IMP.WriteLine("(" & H.ToString & " " & L.ToString & " " & M.ToString & ")   " & (HIR(K, 1) / rad).ToString("F3") & "        " & HIR(K, 1).ToString("F3") & "        " & (HIR(K, 2) / rad).ToString("F3") & "      " & HIR(K, 2).ToString("F3"))
            Next
        End If

    End Sub

    'Calcul des K(l,MU,HI) - symétrie cubique

    Private Sub CKLMHi()

        ' Cubic-symmetry K(l, μ, hi) for each plane and each even l from 4 to Lmaxp, stored in
        ' XK(l/2 - 1, μ, K) for μ = 1 to MdL(l). HIR, BB and X_Qlmn must already be filled.
        Dim K As Integer
        Dim L As Integer
        Dim M As Integer
        Dim N As Integer
        Dim P As Integer
        Dim Mu As Integer
        Dim Ng As Integer
        Dim Q As Integer
        Dim R As Integer

        Dim C As Double
        Dim x As Double
        Dim xj As Double

        For K = 1 To NbFigure
            For L = 4 To Lmaxp Step 2
                ' Store index: l = 4 gives 1 and l = 6 gives 2.
                M = CInt(L / 2 - 1)
                P = MdL(L)

                ' N counts Q = 0, 4, 8 ...: l = 4 gives N = 2 and l = 8 gives N = 3. CInt sends an
                ' exact .5 to the even integer, so l = 6 gives 2.
                N = CInt(L / 4 + 1)
                xj = Sqrt(4 * L + 2)
                For Mu = 1 To P

                    C = 0.0#
                    For Ng = 1 To N
                        Q = 4 * (Ng - 1)
                        ' The R = 0 term is halved, then the cos(R·beta) series adds the even R up
                        ' to l. xj = sqrt(2(2l + 1)).
                        x = X_Qlmn(L, Q, 0) * X_Qlmn(L, 0, 0) * xj / 2.0#
                        For R = 2 To L Step 2
                            x += X_Qlmn(L, Q, R) * X_Qlmn(L, 0, R) * xj * Cos(R * HIR(K, 2))
                        Next

                        ' Each Q term is weighted by cos(Q·phi) and by BB(l, μ, Ng).
                        C += Cos(Q * HIR(K, 1)) * x * BB(L, Mu, Ng)
                    Next
                    XK(M, Mu, K) = C
                Next
            Next
        Next

        '       Ecriture

        If (Ecriture_Log >= 4) Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("           K(l,MU,HI) FUNCTIONS - CUBIC SYMMETRY")
            IMP.WriteLine("           =====================================")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")

            For K = 1 To NbFigure
                IMP.WriteLine("        hkl = (" & IHKL(1, K).ToString & " " & IHKL(2, K).ToString & " " & IHKL(3, K).ToString & ")")
                For L = 4 To Lmaxp Step 2
                    ' Only the l = 4 and l = Lmaxp rows are logged, and only when Ecriture_Log >=
                    ' 4.
                    If ((L = 4) Or (L = Lmaxp)) Then
                        M = CInt(L / 2 - 1)
                        N = MdL(L)
                        Dummy_txt = " L = " & L.ToString
                        For P = 1 To N
                            Dummy_txt = Dummy_txt & "  " & XK(M, P, K).ToString("#.000000")
                        Next
                        IMP.WriteLine(Dummy_txt)
                    End If
                Next
                IMP.WriteLine(" ")
            Next
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
        End If

        '      Fin d'ecriture

    End Sub

    ' Sous-programme appelé : Plgndr

    Private Sub CKLMHiH_NR()


        '********************************************************************
        '
        '     Implémentation de la formule pour les harmoniques sphériques 
        '     généralisées dans le cas asymetrique ou avec TiLtE
        '
        '********************************************************************

        Dim X0 As Double
        ' For each plane and degree P = 2L, splits the coefficient into XK (cos(T·phi) part) and
        ' XK_i (sin(T·phi) part), stored at first index L = P/2, unlike the l/2 - 1 index of
        ' CKLMHi. Orders step by MulZ, so MulZ must be at least 1.
        Dim N0 As Double
        Dim Plnkm As Double
        Dim fac As Double
        Dim K, L, M, T, Q, P        As Integer
        '
        '     mull= MULTIPLICITES des K(l,mu) ...
        '     ...qui seront ensuite liees de façon independante par hi
        '
        For K = 1 To NbFigure
            N0 = Cos(HIR(K, 2))
            ' Rem. le TiLtE est assure par le choix des boucles en b et F

            For L = 1 To Lmaxp \ 2

                P = L * 2
                ' Orders are T = 0, MulZ, 2·MulZ ... up to P. For MulZ = 2 and P = 4 this gives M
                ' = 1 to 3 and T = 0, 2, 4, so XK needs P\MulZ + 1 entries in its second
                ' dimension.
                For M = 1 To P \ MulZ + 1
                    ' The T = 0 term is weighted by one_d and every T > 0 term by RAC2.
                    If M = 1 Then       'Le vrai plus vite que le faux !
                        fac = one_d
                    Else
                        '                       Tout le reste l'est à racine(2)
                        fac = RAC2
                    End If

                    T = (M - 1) * MulZ
                    ' Plnkm receives Plgndr's value for degree P, order T and cos(beta).
                    Call Plgndr(P, T, N0, Plnkm)

                    X0 = 1.0#
                    ' X0 = sqrt((P+T)!/(P-T)!); for T = 0 the loop is empty and X0 = 1. P = 2 and
                    ' T = 1 give sqrt(2·3) = sqrt(6).
                    For Q = P - T + 1 To P + T
                        X0 = X0 * Sqrt(CDbl(Q))
                    Next

                    ' sqrt((2P+1)/π)/2 equals sqrt((2P+1)/(4π)), so the full factor is
                    ' sqrt((2P+1)/(4π)·(P-T)!/(P+T)!).
                    Plnkm = Plnkm / X0 * Sqrt((P * 2 + 1) / PI) / 2.0#
                    XK(L, M, K) = fac * Plnkm * Cos(T * HIR(K, 1))
                    XK_i(L, M, K) = fac * Plnkm * Sin(T * HIR(K, 1))
                Next
            Next
        Next

        If (Ecriture_Log >= 2) Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""CKLMHIH_NR"" routine : ")
            IMP.WriteLine("    - Control of k(l,mu,hi) fonctions")

            For K = 1 To NbFigure

                IMP.WriteLine("           (hkl) =  : (" & IHKL(1, K).ToString & " " & IHKL(2, K).ToString & " " & IHKL(3, K) & ")")

                L = 2
                M = CInt(L / 2)
                ' The log shows only order 0 for l = 2, then ml(M) orders for l = Lmaxp, so ml(M)
                ' must not exceed the count filled above.
                P = ml(M)

                Q = 1
                IMP.WriteLine(" L = " & L.ToString)
                IMP.WriteLine(" M = " & ((Q - 1) * MulZ).ToString & " : " & XK(M, Q, K).ToString("#.000000") & " + " & XK_i(M, Q, K).ToString("#.000000") & ".i")

                'ecriture du log L=2, M=0

                IMP.WriteLine(" ")

                L = Lmaxp
                M = CInt(L / 2)
                P = ml(M)

                Dummy_txt = " L = " & L.ToString & vbCrLf
                For Q = 1 To P
                    Dummy_txt = Dummy_txt & " M =  " & ((Q - 1) * MulZ).ToString & " : " & XK(M, Q, K).ToString("#.000000") & " + " & XK_i(M, Q, K).ToString("#.000000") & ".i" & vbCrLf
                Next
                IMP.WriteLine(Dummy_txt)

            Next

        End If

    End Sub

    ' Sous-programme appelé : Plgndr

    Private Sub CKLMHiH_NR_Cyclic()


        '********************************************************************
        '
        '     Implémentation de la formule pour les harmoniques sphériques 
        '     généralisées dans le cas asymétrique ou avec TiLtE
        '
        '********************************************************************

        Dim fac As Double = 1.0# / Sqrt(2 * PI)
        ' Same computation as CKLMHiH_NR; this one logs every even l.
        Dim X0 As Double
        Dim N0 As Double
        Dim Plnkm As Double
        Dim K, L, M, T, Q, D        As Integer

        '
        '     mull= MULTIPLICITES des K(l,mu) ...
        '     ...qui seront ensuite liees de façon independante par hi
        '

        For K = 1 To NbFigure
            N0 = Cos(HIR(K, 2))
            ' Rem. le TiLtE est assuré par le choix des boucles en b et F

            For L = 1 To Lmaxp / 2
                ' The loop bound Lmaxp / 2 is a floating division converted to Integer. For even
                ' Lmaxp it equals Lmaxp \ 2; for odd Lmaxp it rounds halves to even (9 gives 4, 11
                ' gives 6).
                Q = L * 2
                For M = 1 To Q \ MulZ + 1

                    T = (M - 1) * MulZ
                    If M = 1 Then       'Le vrai plus vite que le faux !
                        fac = one_d
                    Else
                        '                       Tout le reste l'est à racine(2)
                        fac = RAC2
                    End If
                    Call Plgndr(Q, T, N0, Plnkm)

                    X0 = 1.0#
                    For D = Q - T + 1 To Q + T
                        X0 = X0 * Sqrt(CDbl(D))
                    Next

                    Plnkm = Plnkm / X0 * Sqrt((Q * 2 + 1) / PI) / 2.0#
                    XK(L, M, K) = fac * Plnkm * Cos(T * HIR(K, 1))
                    XK_i(L, M, K) = fac * Plnkm * Sin(T * HIR(K, 1))
                Next
            Next
        Next


        If (Ecriture_Log >= 2) Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""CKLMHIH_NR_Cyclic"" routine : ")
            IMP.WriteLine("    - Control of k(l,mu,hi) fonctions")
            For K = 1 To NbFigure

                IMP.WriteLine("           (hkl) =  : (" & IHKL(1, K).ToString & " " & IHKL(2, K).ToString & " " & IHKL(3, K) & ")")
                IMP.WriteLine(" ")
                For L = 2 To Lmaxp Step 2
                    M = CInt(L / 2)
                    T = ml(M)
                    Dummy_txt = " L = " & L.ToString & vbCrLf
                    For Q = 1 To T
                        Dummy_txt = Dummy_txt & " M = " & ((Q - 1) * MulZ).ToString & " : " & XK(M, Q, K).ToString("#.000000") & " + " & XK_i(M, Q, K).ToString("#.000000") & ".i" & vbCrLf
                    Next
                    IMP.WriteLine(Dummy_txt)
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds the azimuth angles CBETA with their cos/sin tables, the ring angles CFI, and the PLNK
    ''' rows for every even L from 2 to Lmaxp and every order M from 0 to L.
    ''' </summary>
    Private Sub CalcSP_Cub()
        'SUBROUTINE CalcSP_Cub
        ' Tables des cosinus / sinus en azimuth et fonctions PLNK par couronne

        Dim IA, N2, IC, ID, Ideb, Ik, Ib, Ipos, Ilig, L, M, M1, Isgn, NbDec As Integer
        Dim Terme, XM, DemiPasAz, Angle, Arg, DemiPasDec, Signe, Coef, RacL, Spos, Sneg As Double
        Dim Fac(CInt(Lmaxm / 2 + 1)) As Double

        DemiPasAz = Pas_Azimuth_rad / 2.0#
        For IA = 1 To Nb_Case
            ' IW_Case = 1 starts the first cell at 0; IW_Case = 0 shifts every angle by half a
            ' step onto the cell centre. With a 5° step this gives 0°, 5°, 10° ... or 2.5°, 7.5°,
            ' 12.5° ...
            CBETA(IA) = (IA - 1) * Pas_Azimuth_rad + (1 - IW_Case) * DemiPasAz
        Next

        For IA = 1 To Nb_Case
            Angle = CBETA(IA)
            For M = 0 To Lmaxp
                M1 = M + 1
                XM = M
                Arg = Angle * XM
                ' Column M + 1 holds order M, so column 1 is the constant term (cos = 1, sin = 0).
                TCOS(IA, M1) = Cos(Arg)
                TSIN(IA, M1) = Sin(Arg)
            Next
        Next

        ' CInt rounds to the nearest integer and sends an exact .5 to the even one; the added
        ' 0.0001 makes an exact .5 quotient round up instead. With Pas_Decli_deg = 5 this gives 18
        ' + IW_Cour rings.
        NbDec = CInt(90.0# / Pas_Decli_deg + 0.0001) + IW_Cour
        DemiPasDec = Pas_Decli_rad / 2.0#
        For ID = 1 To Nb_Couronne
            ' Same half-step rule as the azimuth, here driven by IW_Cour.
            CFI(ID) = (ID - 1) * Pas_Decli_rad + (1 - IW_Cour) * DemiPasDec
        Next

        Ideb = 1
        Ilig = 0
        For L = 2 To Lmaxp Step 2
            RacL = Sqrt(4 * L + 2)
            Isgn = -1
            For M = 0 To L
                ' Ilig numbers the (L, M) pairs in order: L = 2 takes rows 1–3, L = 4 rows 4–8 and
                ' L = 6 rows 9–15, so PLNK needs the sum of (L + 1) over all even L rows.
                Ilig = Ilig + 1
                Isgn = -Isgn
                If Isgn > 0 Then
                    ' Isgn is +1 for even M and -1 for odd M, so each exponent is a whole number
                    ' and (-1.0)^x stays real. A fractional exponent on a negative base would give
                    ' NaN. Signe runs +1, +1, -1, -1, +1 for M = 0, 1, 2, 3, 4.
                    Signe = (-1.0#) ^ (M / 2)
                Else
                    Signe = (-1.0#) ^ ((M - 1) / 2)
                End If
                Ik = CInt(M * (M + 1) / 2)
                For N2 = 0 To L Step 2
                    IC = CInt(N2 / 2 + 1)
                    Coef = 1.0#
                    If N2 = 0 Then
                        ' The zero-order term of the cosine series is halved, as in CKLMHi.
                        Coef = 0.5
                    End If
                    Ib = CInt(N2 * (N2 + 1) / 2)
                    Ipos = Ideb + Ib
                    ' IC = N2/2 + 1 reaches Lmaxp/2 + 1, so Fac, which is sized from Lmaxm,
                    ' requires Lmaxp <= Lmaxm.
                    Fac(IC) = Signe * Coef * RacL * X_Qlmn(L, M, N2) * X_Qlmn(L, 0, N2)
                Next

                ' The bound is NbDec, but CFI was filled only up to Nb_Couronne, so both CFI and
                ' the second dimension of PLNK must hold at least NbDec entries.
                For ID = 1 To NbDec
                    Angle = CFI(ID)
                    Spos = 0.0#
                    Sneg = 0.0#
                    If Isgn > 0 Then
                        For N2 = 0 To L Step 2
                            IC = CInt(N2 / 2 + 1)
                            Arg = Angle * N2
                            Terme = Fac(IC) * Cos(Arg)
                            ' Positive and negative terms are accumulated apart and joined once
                            ' after the loop. The value is the ordinary sum; only the order of
                            ' rounding differs.
                            If Terme >= 0.0# Then
                                Spos += Terme
                            Else
                                Sneg += Terme
                            End If
                        Next
                    Else
                        ' Odd M uses a sine series. N2 = 0 is skipped because sin(0) = 0, so
                        ' Fac(1) is computed but not read here.
                        For N2 = 2 To L Step 2
                            IC = CInt(N2 / 2 + 1)
                            Arg = Angle * N2
                            Terme = Fac(IC) * Sin(Arg)
                            If Terme >= 0.0# Then
                                Spos += Terme
                            Else
                                Sneg += Terme
                            End If
                        Next
                    End If
                    PLNK(Ilig, ID) = Spos + Sneg
                Next
            Next
            Ideb = CInt(Ideb + (L ^ 2 + 3 * L + 2) / 2)
        Next

    End Sub
End Class

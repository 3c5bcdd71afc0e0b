' Builds, for every crystal phase, the list of lattice-plane families used for indexation. It
' generates signed integer (h,k,l) triples up to indice_max and removes those forbidden by the
' phase's lattice centering. It then computes each plane spacing d_hkl from the cell parameters
' and keeps planes whose spacing and normalized squared structure factor exceed the phase
' thresholds. Per-element coefficients are read once from the .ini file in mypath and interpolated
' at 1/(2·d_hkl). Survivors are sorted by decreasing structure factor, thinned of equal-value runs
' and of parallel directions, and each family then gets its symmetry matrices. The work array
' t_Indexe_hkl is filtered in place at every stage and kept index-aligned with famille.
Imports System.IO
Imports System.Math

Partial Public Module Indexation_Module


    ''' <summary>
    ''' indice_max bounds each of |h|, |k| and |l|. The number of signed candidates is 4n³+6n²+3n,
    ''' so n=1 gives 13 and n=3 gives 171 before any filtering.
    ''' </summary>
    Public Sub Generation_Familles(indice_max As Integer)

        '-------------------------------------------------------------------------------------------
        Dim ii, jj, ll, mm As Long
        Dim id, jd, kd, kj As Long
        Dim h_max, k_max, l_max As Single


        'Max((Maxval(Liste_AD.vect.x),maxval(Liste_AD.vect.y),maxval(Liste_AD.vect.z))) + epsilon_AD
        Dim epsi_AD As Single


        'pour indexation

        Dim lr As Integer
        Dim r As Integer
        Dim u As Double
        Dim a0, b0, c0, al0, be0, ga0, alr, ber, gar As Double
        Dim Facteur_angulaire, Facteur_dimensionnel As Double
        Dim cosal0, cosbe0, cosga0, sinal0, sinbe0, singa0, cosalr, cosber, cosgar As Double
        Dim V_0, V_r As Double
        Dim V_a0, V_b0, V_c0, V_ga0, V_al0, V_be0, V_gar, V_alr, V_ber, V_cag, V_alb, V_bec, V_abg As Double


        Dim a_alpha, b_alpha, c_alpha, d_alpha As Double
        Dim Diagonale_Ecran, b_max As Double

        Dim idh, idk, idl, k_code, k_maxsym, k_pgcode As Integer
        ' h, k and l are Double so they can serve as For counters and enter the d_hkl formulas
        ' without conversion.
        Dim dd, h, k, l, dh, dk, dl, hkl2 As Double
        Dim hkl_ref_struct, hkl_ref_struct_carre As Double
        Dim e, f As Long
        Dim rf, sf, Facteur_Lorenz As Double
        Dim Sum_ReF, Sum_ImF, F_hkl_Carre, max_hkl_Fact_struct As Single
        Dim ii1 As Integer
        '-------------------------------------------------------------------------------------------
        Dim Num As Integer
        Dim NumCar As Integer
        Dim buff() As String
        Dim Const_Elt_Filename As String
        Dim ecran As Integer
        Dim le_file As System.IO.StreamReader
        Dim Num_elt As String
        Dim nb_nums As Integer


        Dim this_hkl As plan_hkl
        Dim t_planhkl_l() As plan_hkl
        Dim Nb_planhkl As Integer

        For id = 0 To NbPhases - 1
            ReDim t_planhkl_l(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max)
        Next

        '-------------------------------------------------------------------------------------------

        Dim Coeff_Atome(50, 17) As Single
        ' Element table rows: a name field, an integer field and 17 tabulated values per element.
        ' These arrays hold at most 102 element lines.
        Dim Elt_nums(101) As String
        Dim Elt_coeff_num(101) As Integer
        Dim Elt_Coeff(101, 16) As Single
        ' Common 17-point abscissa grid read from the file's first line; every element's 17 values
        ' are tabulated at these points. The bracket search further down needs the grid in
        ' ascending order.
        Dim S_List_Coeff_Facteur_Cromer_1(16) As Single
        ' These defaults are overwritten per phase by seuil_dhkl and seuil_fact_struct before they
        ' are used.
        Dim S_List_S_Max_nm1 As Single = 0.01
        Dim S_List_S_Max_nm2 As Single = 0.05

        '*****************************************************************************
        ' famille de plans


        Dim t_Indexe_hkl(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max, 3) As Integer

        ' Receives the (n+1)³−1 non-negative triples, with the origin excluded; only columns 1 to
        ' 3 are used.
        Dim t_Plans_hkl((indice_max + 1) ^ 3, 3) As Integer


        Dim Facteur_Cromer_1, Facteur_Cromer_2, Facteur_Cromer_3, Sum_Facteurs, max_Facteurs As Single

        ' Two triples held as vectors and compared pairwise in the parallel-direction pass near
        ' the end.
        Dim Ha, Ha0_k As VecteurIndexation
        '-------------------------------------------------------------------------------------------



        '1. Définition des paramètres de la base de données (Cullity).
        ' facteurs de diffusion atomique:  Const_Elt_Filename contient la liste des numéros
        '                                  atomiques des éléments pris en compte (max. 102)
        '                                  Elt_Coeff(Def_Elem,1..17) contient les 17 coefficients
        '                                  spécifiques de chaque élément.

        Const_Elt_Filename = mypath & "\INI_FILE_TORVATRO_atom_scat.ini"

        ' The reader is opened outside the Try, so a missing file throws before Finally. Once the
        ' file is open, Finally closes it even when a field fails to convert.
        le_file = New StreamReader(Const_Elt_Filename)
        Try

        ' The first line carries the grid: fields 0 and 1 are passed over, and fields 2 to 18 give
        ' the 17 grid points. Comma, semicolon, space and tab all separate fields, so decimal
        ' values cannot be written with a comma.
        Num_elt = le_file.ReadLine
        buff = Num_elt.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab},
                                                StringSplitOptions.RemoveEmptyEntries)


        For ii1 = 0 To 15 'Stocke dans le tableau S_List_Coeff_Facteur_Cromer_1(0 à 15) les valeurs de a1,b1,a2,b2...
            S_List_Coeff_Facteur_Cromer_1(ii1) = CSng(buff(ii1 + 2))
        Next
        S_List_Coeff_Facteur_Cromer_1(16) = CSng(buff(18)) 'Stocke la valeur de c dans S_List_Coeff_Facteur_Cromer_1(16)
        '
        ecran = 0
        ' Each remaining line must have at least 19 fields. A blank or short line raises an index
        ' error, and more than 102 lines overflow Elt_nums.
        Do While Not le_file.EndOfStream
            Num_elt = le_file.ReadLine
            buff = Num_elt.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab},
                                                StringSplitOptions.RemoveEmptyEntries)
            ' The name is kept as text and later matched exactly against the phase's NomAtome
            ' entries.
            Elt_nums(ecran) = buff(0)                       'Numéro atomique => Elt_Nums(ecran)
            Elt_coeff_num(ecran) = CInt(buff(1))            'Valence (si non précisée = 0)=> Elt_Coeff_num(ecran) (c'est un entier)
            Elt_Coeff(ecran, 0) = CSng(buff(2))             'Recopie les valeurs des coefficients a1,a2...c à la suite de valence dans un tableau Elt_Coeff(ecran,i)
            Elt_Coeff(ecran, 1) = CSng(buff(3))
            Elt_Coeff(ecran, 2) = CSng(buff(4))
            Elt_Coeff(ecran, 3) = CSng(buff(5))
            Elt_Coeff(ecran, 4) = CSng(buff(6))
            Elt_Coeff(ecran, 5) = CSng(buff(7))
            Elt_Coeff(ecran, 6) = CSng(buff(8))
            Elt_Coeff(ecran, 7) = CSng(buff(9))
            Elt_Coeff(ecran, 8) = CSng(buff(10))
            Elt_Coeff(ecran, 9) = CSng(buff(11))
            Elt_Coeff(ecran, 10) = CSng(buff(12))
            Elt_Coeff(ecran, 11) = CSng(buff(13))
            Elt_Coeff(ecran, 12) = CSng(buff(14))
            Elt_Coeff(ecran, 13) = CSng(buff(15))
            Elt_Coeff(ecran, 14) = CSng(buff(16))
            Elt_Coeff(ecran, 15) = CSng(buff(17))
            Elt_Coeff(ecran, 16) = CSng(buff(18))
            ecran = ecran + 1
        Loop

        ' nb_nums is the number of element rows and bounds the per-atom name search.
        nb_nums = ecran
        Finally
            le_file.Close()
        End Try
        '-------------------------------------------------------------------------------------------
        'Initialisations


        ii = -1
        ' Enumerates h, k and l from 0 to indice_max in this nesting order and skips (0,0,0). For
        ' indice_max=1 this yields 001, 010, 011, 100, 101, 110 and 111.
        For h = 0 To indice_max
            For k = 0 To indice_max
                For l = 0 To indice_max
                    If (h <> 0 Or k <> 0 Or l <> 0) Then
                        ii = ii + 1
                        t_Plans_hkl(ii, 1) = h
                        t_Plans_hkl(ii, 2) = k
                        t_Plans_hkl(ii, 3) = l
                    End If
                Next
            Next
        Next

        ' NumCar is the count of non-negative triples, (n+1)³−1.
        NumCar = ii + 1

        ii = 0
        ' Adds sign variants so each plane direction appears once up to overall sign. A triple
        ' with three nonzero indices gets one copy per single negated index, four entries in
        ' total. A triple with one zero gets one copy with a nonzero index negated. A triple with
        ' two zeros stays alone. Negating two indices is never needed because it equals minus a
        ' single-flip copy, for example (−h,−k,l) = −(h,k,−l). With indice_max=1 the 7 triples
        ' become 13.
        For jj = 0 To (NumCar - 1)

            t_Indexe_hkl(ii, 1) = t_Plans_hkl(jj, 1)
            t_Indexe_hkl(ii, 2) = t_Plans_hkl(jj, 2)
            t_Indexe_hkl(ii, 3) = t_Plans_hkl(jj, 3)
            ii = ii + 1

            If t_Plans_hkl(jj, 1) <> 0 And t_Plans_hkl(jj, 2) <> 0 And t_Plans_hkl(jj, 3) <> 0 Then
                t_Indexe_hkl(ii, 1) = -t_Plans_hkl(jj, 1)
                t_Indexe_hkl(ii, 2) = t_Plans_hkl(jj, 2)
                t_Indexe_hkl(ii, 3) = t_Plans_hkl(jj, 3)
                ii = ii + 1

                t_Indexe_hkl(ii, 1) = t_Plans_hkl(jj, 1)
                t_Indexe_hkl(ii, 2) = -t_Plans_hkl(jj, 2)
                t_Indexe_hkl(ii, 3) = t_Plans_hkl(jj, 3)
                ii = ii + 1
                t_Indexe_hkl(ii, 1) = t_Plans_hkl(jj, 1)
                t_Indexe_hkl(ii, 2) = t_Plans_hkl(jj, 2)
                t_Indexe_hkl(ii, 3) = -t_Plans_hkl(jj, 3)
                ii = ii + 1
            End If
            If (t_Plans_hkl(jj, 1) = 0 And t_Plans_hkl(jj, 3) <> 0 And t_Plans_hkl(jj, 2) <> 0) Then
                t_Indexe_hkl(ii, 1) = t_Plans_hkl(jj, 1)
                t_Indexe_hkl(ii, 2) = t_Plans_hkl(jj, 2)
                t_Indexe_hkl(ii, 3) = -t_Plans_hkl(jj, 3)
                ii = ii + 1
            End If

            If (t_Plans_hkl(jj, 2) = 0 And t_Plans_hkl(jj, 1) <> 0 And t_Plans_hkl(jj, 3) <> 0) Then
                t_Indexe_hkl(ii, 1) = t_Plans_hkl(jj, 1)
                t_Indexe_hkl(ii, 2) = t_Plans_hkl(jj, 2)
                t_Indexe_hkl(ii, 3) = -t_Plans_hkl(jj, 3)
                ii = ii + 1

            End If
            If (t_Plans_hkl(jj, 3) = 0 And t_Plans_hkl(jj, 1) <> 0 And t_Plans_hkl(jj, 2) <> 0) Then
                t_Indexe_hkl(ii, 1) = t_Plans_hkl(jj, 1)
                t_Indexe_hkl(ii, 2) = -t_Plans_hkl(jj, 2)
                t_Indexe_hkl(ii, 3) = t_Plans_hkl(jj, 3)
                ii = ii + 1
            End If
        Next

        ' NumCar now counts every signed triple, at most 4n³+6n²+3n, which is the declared bound
        ' of t_Indexe_hkl.
        NumCar = ii
        '-------------------------------------------------------------------------------------------
        ' Boucle sur le nombre de phases
        For NumPhase = 0 To NbPhases - 1


            rf = 0
            sf = 0

            ' f is the write index of an in-place compaction. Passing entries move to the front,
            ' and this cannot overwrite unread rows because f never runs ahead of e.
            f = -1
            Select Case Les_Phases(NumPhase).Motif
                ' Primitive lattice: every entry is kept, and each copy lands on itself.
                Case "P"
                    For e = 0 To NumCar - 1
                        f = f + 1
                        t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                        t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                        t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)
                    Next

                Case "R" 'les conditions de réflexion pour toute réflexion d'un cristal rhomboédrique 
                    ' (rhombohedral) se résument ainsi : h - k + l = 3n (n entier)

                    For e = 0 To NumCar - 1
                        f = f + 1
                        t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                        t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                        t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)
                    Next

                Case "A"
                    For e = 0 To NumCar - 1

                        ' CInt rounds halves to even, so CInt(s/2)*2 equals s only when s is even.
                        ' For s=3, CInt(1.5)=2 and 4≠3; for s=4 the result is 4. Here A-centering
                        ' keeps entries with k+l even.
                        If CInt((t_Indexe_hkl(e, 2) + t_Indexe_hkl(e, 3)) / 2) * 2 = (t_Indexe_hkl(e, 2) + t_Indexe_hkl(e, 3)) Then
                            f = f + 1
                            t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                            t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                            t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)
                        End If
                    Next

                Case "B"
                    For e = 0 To NumCar - 1

                        ' B-centering keeps entries with h+l even, using the same parity test.
                        If CInt((t_Indexe_hkl(e, 1) + t_Indexe_hkl(e, 3)) / 2) * 2 = (t_Indexe_hkl(e, 1) + t_Indexe_hkl(e, 3)) Then
                            f = f + 1
                            t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                            t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                            t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)
                        End If
                    Next

                Case "C"
                    For e = 0 To NumCar - 1

                        ' C-centering keeps entries with h+k even, using the same parity test.
                        If CInt((t_Indexe_hkl(e, 1) + t_Indexe_hkl(e, 2)) / 2) * 2 = (t_Indexe_hkl(e, 1) + t_Indexe_hkl(e, 2)) Then
                            f = f + 1
                            t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                            t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                            t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)
                        End If

                    Next
                Case "I"
                    For e = 0 To NumCar - 1
                        ' Body centering keeps entries with h+k+l even. For example, (110) is kept
                        ' and (100) is dropped.
                        If CInt((t_Indexe_hkl(e, 1) + t_Indexe_hkl(e, 2) + t_Indexe_hkl(e, 3)) / 2) * 2 = (t_Indexe_hkl(e, 1) + t_Indexe_hkl(e, 2) + t_Indexe_hkl(e, 3)) Then
                            f = f + 1

                            t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                            t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                            t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)
                        End If
                    Next
                Case "F"

                    For e = 0 To NumCar - 1
                        ' Face centering keeps triples whose indices are all even or all odd, with
                        ' zero counting as even. Thus (111) and (200) are kept, while (110) and
                        ' (100) are dropped.
                        If (CInt(t_Indexe_hkl(e, 1) / 2) * 2 = t_Indexe_hkl(e, 1) _
                            And CInt(t_Indexe_hkl(e, 2) / 2) * 2 = t_Indexe_hkl(e, 2) _
                            And CInt(t_Indexe_hkl(e, 3) / 2) * 2 = t_Indexe_hkl(e, 3)) _
                                    Or (CInt(t_Indexe_hkl(e, 1) / 2) * 2 <> t_Indexe_hkl(e, 1) _
                                         And CInt(t_Indexe_hkl(e, 2) / 2) * 2 <> t_Indexe_hkl(e, 2) _
                                         And CInt(t_Indexe_hkl(e, 3) / 2) * 2 <> t_Indexe_hkl(e, 3)) Then
                            f = f + 1
                            t_Indexe_hkl(f, 1) = t_Indexe_hkl(e, 1)
                            t_Indexe_hkl(f, 2) = t_Indexe_hkl(e, 2)
                            t_Indexe_hkl(f, 3) = t_Indexe_hkl(e, 3)

                        End If
                    Next
            End Select
            ' If Motif matches none of the cases, f stays −1 and the phase starts with no
            ' candidate plane.
            Nb_planhkl = f + 1


            '*****************************************************************************
            ' famille de plans

            ReDim Les_Phases(NumPhase).famille(Nb_planhkl - 1)
            '-------------------------------------------------------------------------------------------
            'Calcul de la longueur d (en nm) des familles de plans

            If Les_Phases(NumPhase).SystemCrist = "Trigonal" Then

                a0 = Les_Phases(NumPhase).latt_a
                b0 = Les_Phases(NumPhase).Latt_b
                c0 = Les_Phases(NumPhase).latt_c
                al0 = Les_Phases(NumPhase).latt_al * PI / 180
                be0 = Les_Phases(NumPhase).latt_be * PI / 180 'Pas utilisé, sert pour 3 axes non orthogonaux
                ga0 = Les_Phases(NumPhase).latt_ga * PI / 180

                ' In this branch only a0 and al0 enter d_hkl. alr is derived from al0 alone, and
                ' the other cell values read just above do not enter the spacing.
                alr = 2 * Math.Acos(0.5 / Cos(al0 / 2))

                Facteur_angulaire = 1 / a0 / Sin(al0) / Sin(alr)
                V_b0 = b0 * b0
                V_c0 = c0 * c0

                V_al0 = Sin(ga0)
                V_be0 = Sin(ga0)
                V_cag = Cos(ga0)
                For Numy = 0 To Nb_planhkl - 1
                    h = t_Indexe_hkl(Numy, 1)
                    k = t_Indexe_hkl(Numy, 2)
                    l = t_Indexe_hkl(Numy, 3)

                    '               Distance r interréticulaire en angstroëms
                    '                  r      = 1 / (a * sin (ar)    * sqrt (Carré_r))
                    'Carré_r = (h² + k² + l² + 2(kl + lh + hk).cos (ar)) * (Facteur_Angulaire²)
                    'ATTENTION : la longueur d est EN NM. Il faut diviser par 10

                    Dim Carre_r As Double
                    ' The spacing is d = 10/sqrt(Carre_r), i.e.
                    ' 10·a·sin(al0)·sin(alr)/sqrt(h²+k²+l²+2(kl+lh+hk)cos(alr)). With al0=90°:
                    ' 0.5/cos(45°)=0.7071, so alr=2·45°=90°, and d reduces to 10·a/sqrt(h²+k²+l²),
                    ' the cubic value.
                    Carre_r = (h * h + k * k + l * l + 2 * (k * l + l * h + h * k) * Cos(alr)) * Facteur_angulaire * Facteur_angulaire
                    ' A near-zero sum only shows a message. d_hkl then keeps the zero left by
                    ' ReDim, and the spacing filter drops it unless seuil_dhkl is negative.
                    If Abs(Carre_r) < 0.000000000001 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        Les_Phases(NumPhase).famille(Numy).d_hkl = CSng(10 / Sqrt(Carre_r))
                    End If
                Next


            Else ' PAS TRIGONAL

                a0 = Les_Phases(NumPhase).latt_a
                b0 = Les_Phases(NumPhase).Latt_b
                c0 = Les_Phases(NumPhase).latt_c
                al0 = Les_Phases(NumPhase).latt_al * PI / 180
                be0 = Les_Phases(NumPhase).latt_be * PI / 180
                ga0 = Les_Phases(NumPhase).latt_ga * PI / 180

                ' Pour les 6 paramètres :
                V_a0 = a0 * a0
                V_b0 = b0 * b0
                V_c0 = c0 * c0

                ' Pour les 6 paramètres :
                cosal0 = Cos(al0)
                cosbe0 = Cos(be0)
                cosga0 = Cos(ga0)
                sinal0 = Sin(al0)
                sinbe0 = Sin(be0)
                singa0 = Sin(ga0)

                V_al0 = cosal0 * cosal0
                V_be0 = cosbe0 * cosbe0
                V_cag = cosga0 * cosga0
                V_alb = sinal0 * sinal0
                V_bec = sinbe0 * sinbe0
                V_abg = singa0 * singa0

                For Numy = 0 To Nb_planhkl - 1
                    h = t_Indexe_hkl(Numy, 1)
                    k = t_Indexe_hkl(Numy, 2)
                    l = t_Indexe_hkl(Numy, 3)

                    ' V_0 is 1−cos²α−cos²β−cos²γ+2cosαcosβcosγ, the squared cell volume divided by
                    ' (abc)². It is recomputed on each pass because it is divided in place just
                    ' below.
                    V_0 = 1.0# - V_al0 - V_be0 - V_cag + 2# * cosal0 * cosbe0 * cosga0

                    ' V_r is the general triclinic expression for 1/d² multiplied by that
                    ' normalized volume, so d = 10·sqrt(V_0/V_r). Cubic example with a=b=c=0.4 and
                    ' all angles at 90°: V_0=1, V_r=3/0.16 for (111), and d = 10·sqrt(0.16/3) ≈
                    ' 2.309.
                    V_r = h * h / V_a0 * V_alb + k * k / V_b0 * V_bec + l * l / V_c0 * V_abg
                    V_r -= 2.0# * k * l / b0 / c0 * (cosal0 - cosbe0 * cosga0)
                    V_r -= 2.0# * h * l / c0 / a0 * (cosbe0 - cosal0 * cosga0)
                    V_r -= 2.0# * k * h / a0 / b0 * (cosga0 - cosal0 * cosbe0)

                    V_0 /= V_r

                    ' A tiny or negative ratio, from inconsistent angles or a degenerate triple,
                    ' leaves d_hkl at zero after the message.
                    If V_0 < 0.000000000001 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        Les_Phases(NumPhase).famille(Numy).d_hkl = CSng(10 * Sqrt(V_0))
                    End If


                Next

            End If

            Facteur_Lorenz = Le_DD * param_scan.Acquisition_settings_Lambda * Largeur / param_scan.EBSD_detector_Width_mm

            S_List_S_Max_nm1 = Les_Phases(NumPhase).seuil_dhkl

            S_List_S_Max_nm2 = Les_Phases(NumPhase).seuil_fact_struct

            f = -1

            ' Keeps planes whose spacing exceeds seuil_dhkl. d_hkl and the matching triple move to
            ' the same index f, so famille and t_Indexe_hkl stay aligned for the structure-factor
            ' step.
            For Numy = 0 To Nb_planhkl - 1
                If Les_Phases(NumPhase).famille(Numy).d_hkl > S_List_S_Max_nm1 Then
                    f = f + 1
                    Les_Phases(NumPhase).famille(f).d_hkl = Les_Phases(NumPhase).famille(Numy).d_hkl
                    t_Indexe_hkl(f, 1) = t_Indexe_hkl(Numy, 1)
                    t_Indexe_hkl(f, 2) = t_Indexe_hkl(Numy, 2)
                    t_Indexe_hkl(f, 3) = t_Indexe_hkl(Numy, 3)
                End If
            Next
            Nb_planhkl = f + 1

            ' famille de plans
            '*****************************************************************************

            For Num_El = 0 To Les_Phases(NumPhase).NbAtome - 1

                ' Exact-match name search. When nothing matches, the For loop leaves ii at
                ' nb_nums, so the copy reads the first unfilled row, which is all zero while fewer
                ' than 102 elements were read. Coeff_Atome has room for 51 atoms.
                For ii = 0 To nb_nums - 1
                    If Les_Phases(NumPhase).NomAtome(Num_El) = Elt_nums(ii) Then
                        Exit For
                    End If
                Next

                ' Recopier les 17 coefficients

                For idk = 0 To 16
                    Coeff_Atome(Num_El, idk) = Elt_Coeff(ii, idk)
                Next

                ' Fin Recopier  recup des  coefficients

            Next

            For Numy = 0 To Nb_planhkl - 1

                'ATTENTION : la longueur d est EN NM
                u = 0.5 / Les_Phases(NumPhase).famille(Numy).d_hkl
                ' Finds the first grid point at or above u. lr is clamped to 1..16 so the pair
                ' (lr−1, lr) always lies on the grid; when u falls outside the grid, the end
                ' segment is extended linearly.
                For ii = 0 To 16
                    If u <= S_List_Coeff_Facteur_Cromer_1(ii) Then Exit For
                Next

                lr = ii
                If ii = 0 Then lr = 1
                If ii = 17 Then lr = 16


                Facteur_Cromer_2 = 0
                Facteur_Cromer_3 = 0

                ' IBS
                For jj = 0 To Les_Phases(NumPhase).NbAtome - 1
                    ' Linear interpolation between the bracketing grid points. For example, with
                    ' grid points 0.1 and 0.2 tabulated as 5 and 3, u=0.125 gives 5 +
                    ' (3−5)/0.1·0.025 = 4.5.
                    Facteur_Cromer_1 = Coeff_Atome(jj, lr - 1) + (Coeff_Atome(jj, lr) - Coeff_Atome(jj, lr - 1)) /
                        (S_List_Coeff_Facteur_Cromer_1(lr) - S_List_Coeff_Facteur_Cromer_1(lr - 1)) *
                        (u - S_List_Coeff_Facteur_Cromer_1(lr - 1))
                    ''------------------------------------------------------------------------------
                    Sum_ReF = 0
                    Sum_ImF = 0
                    ' Each of the NbAtome passes adds the cosine and sine of the phase
                    ' 2π(h·x+k·y+l·z), using atom jj's coordinates. The sums are then weighted by
                    ' the interpolated value and the occupancy into the real and imaginary parts.
                    For ll = 1 To Les_Phases(NumPhase).NbAtome
                        ''------------------------------------------------------------------------------------
                        Sum_ReF = Sum_ReF + Cos(2 * PI * (t_Indexe_hkl(Numy, 1) * Les_Phases(NumPhase).Coord_X(jj) +
                                           t_Indexe_hkl(Numy, 2) * Les_Phases(NumPhase).Coord_Y(jj) +
                                           t_Indexe_hkl(Numy, 3) * Les_Phases(NumPhase).Coord_Z(jj)))
                        Sum_ImF = Sum_ImF + Sin(2 * PI * (t_Indexe_hkl(Numy, 1) * Les_Phases(NumPhase).Coord_X(jj) +
                                           t_Indexe_hkl(Numy, 2) * Les_Phases(NumPhase).Coord_Y(jj) +
                                           t_Indexe_hkl(Numy, 3) * Les_Phases(NumPhase).Coord_Z(jj)))

                    Next ll
                    Facteur_Cromer_2 = Facteur_Cromer_2 +
                                Facteur_Cromer_1 * Les_Phases(NumPhase).Occupancy(jj) * Sum_ReF
                    Facteur_Cromer_3 = Facteur_Cromer_3 +
                                Facteur_Cromer_1 * Les_Phases(NumPhase).Occupancy(jj) * Sum_ImF

                Next jj

                ''------------------------------------------------------------------------------
                F_hkl_Carre = (Facteur_Cromer_2) * (Facteur_Cromer_2) + (Facteur_Cromer_3) * (Facteur_Cromer_3)
                ' |F|² is scaled by the square of (1 +
                ' 1.956934·Microscope_Accelerating_voltage/1000). The factor is the same for every
                ' plane of the phase, so it cancels in the normalization below and leaves the
                ' ordering unchanged.
                Les_Phases(NumPhase).famille(Numy).Struct_Fact =
                            CSng(F_hkl_Carre * (1.956934 * param_scan.Microscope_Accelerating_voltage / 1000 + 1) ^ 2)

            Next
            ' Finds the largest value so the strongest plane is normalized to 1. If that maximum
            ' is zero, every entry becomes NaN and the threshold below keeps none.
            max_hkl_Fact_struct = Les_Phases(NumPhase).famille(0).Struct_Fact
            For ii = 0 To Nb_planhkl - 1
                If Les_Phases(NumPhase).famille(ii).Struct_Fact > max_hkl_Fact_struct Then
                    max_hkl_Fact_struct = Les_Phases(NumPhase).famille(ii).Struct_Fact
                End If
            Next

            For ii = 0 To Nb_planhkl - 1
                Les_Phases(NumPhase).famille(ii).Struct_Fact = Les_Phases(NumPhase).famille(ii).Struct_Fact / max_hkl_Fact_struct
            Next

            ' Keeps planes whose normalized value exceeds seuil_fact_struct. This is the first
            ' point where h, k and l are written into famille, taken from the still-aligned
            ' t_Indexe_hkl rows.
            f = -1
            For Numy = 0 To Nb_planhkl - 1
                If Les_Phases(NumPhase).famille(Numy).Struct_Fact > S_List_S_Max_nm2 Then
                    f = f + 1
                    Les_Phases(NumPhase).famille(f).d_hkl = Les_Phases(NumPhase).famille(Numy).d_hkl
                    Les_Phases(NumPhase).famille(f).h = t_Indexe_hkl(Numy, 1)
                    Les_Phases(NumPhase).famille(f).k = t_Indexe_hkl(Numy, 2)
                    Les_Phases(NumPhase).famille(f).l = t_Indexe_hkl(Numy, 3)
                    t_Indexe_hkl(f, 1) = t_Indexe_hkl(Numy, 1)
                    t_Indexe_hkl(f, 2) = t_Indexe_hkl(Numy, 2)
                    t_Indexe_hkl(f, 3) = t_Indexe_hkl(Numy, 3)
                    Les_Phases(NumPhase).famille(f).Struct_Fact = Les_Phases(NumPhase).famille(Numy).Struct_Fact
                End If
            Next
            Nb_planhkl = f + 1


            ' Bubble sort by decreasing Struct_Fact, swapping h, k, l and d_hkl together. The
            ' temporary is a Single, which holds these small integer indices exactly.
            For qk = 0 To Nb_planhkl - 1
                For jj = 0 To Nb_planhkl - 2 - qk

                    If Les_Phases(NumPhase).famille(jj).Struct_Fact < Les_Phases(NumPhase).famille(jj + 1).Struct_Fact Then
                        'Struct_Fact
                        Sum_Facteurs = Les_Phases(NumPhase).famille(jj).Struct_Fact
                        Les_Phases(NumPhase).famille(jj).Struct_Fact = Les_Phases(NumPhase).famille(jj + 1).Struct_Fact
                        Les_Phases(NumPhase).famille(jj + 1).Struct_Fact = Sum_Facteurs
                        'h
                        Sum_Facteurs = Les_Phases(NumPhase).famille(jj).h
                        Les_Phases(NumPhase).famille(jj).h = Les_Phases(NumPhase).famille(jj + 1).h
                        Les_Phases(NumPhase).famille(jj + 1).h = Sum_Facteurs
                        'k
                        Sum_Facteurs = Les_Phases(NumPhase).famille(jj).k
                        Les_Phases(NumPhase).famille(jj).k = Les_Phases(NumPhase).famille(jj + 1).k
                        Les_Phases(NumPhase).famille(jj + 1).k = Sum_Facteurs
                        'l
                        Sum_Facteurs = Les_Phases(NumPhase).famille(jj).l
                        Les_Phases(NumPhase).famille(jj).l = Les_Phases(NumPhase).famille(jj + 1).l
                        Les_Phases(NumPhase).famille(jj + 1).l = Sum_Facteurs
                        'd_hkl
                        Sum_Facteurs = Les_Phases(NumPhase).famille(jj).d_hkl
                        Les_Phases(NumPhase).famille(jj).d_hkl = Les_Phases(NumPhase).famille(jj + 1).d_hkl
                        Les_Phases(NumPhase).famille(jj + 1).d_hkl = Sum_Facteurs

                    End If

                Next jj
            Next qk

            ' Collapses runs of values equal within 1e-6. An entry is kept only if it differs from
            ' its successor, so each run keeps its last member. For example, 1.0, 0.6, 0.6, 0.3
            ' keeps 1.0, the second 0.6 and 0.3.
            f = -1

            For jj = 0 To Nb_planhkl - 1 - 1
                If Abs(Les_Phases(NumPhase).famille(jj).Struct_Fact - Les_Phases(NumPhase).famille(jj + 1).Struct_Fact) > 0.000001 Then
                    f = f + 1
                    Les_Phases(NumPhase).famille(f).d_hkl = Les_Phases(NumPhase).famille(jj).d_hkl
                    Les_Phases(NumPhase).famille(f).h = Les_Phases(NumPhase).famille(jj).h
                    Les_Phases(NumPhase).famille(f).k = Les_Phases(NumPhase).famille(jj).k
                    Les_Phases(NumPhase).famille(f).l = Les_Phases(NumPhase).famille(jj).l
                    Les_Phases(NumPhase).famille(f).Struct_Fact = Les_Phases(NumPhase).famille(jj).Struct_Fact
                End If
            Next

            ' The final entry has no successor and is always appended, which requires at least one
            ' plane to have survived the thresholds.
            f = f + 1
            Les_Phases(NumPhase).famille(f).d_hkl = Les_Phases(NumPhase).famille(Nb_planhkl - 1).d_hkl
            Les_Phases(NumPhase).famille(f).h = Les_Phases(NumPhase).famille(Nb_planhkl - 1).h
            Les_Phases(NumPhase).famille(f).k = Les_Phases(NumPhase).famille(Nb_planhkl - 1).k
            Les_Phases(NumPhase).famille(f).l = Les_Phases(NumPhase).famille(Nb_planhkl - 1).l
            Les_Phases(NumPhase).famille(f).Struct_Fact = Les_Phases(NumPhase).famille(Nb_planhkl - 1).Struct_Fact
            Nb_planhkl = f + 1

            Les_Phases(NumPhase).Nb_Famille = Nb_planhkl

            ReDim Preserve Les_Phases(NumPhase).famille(Nb_planhkl - 1)

            ' Entries start as Nothing, which the late-bound comparison below treats as 0, so only
            ' entries explicitly set to 1 are dropped.
            Dim le_redondant() As Object
            ReDim le_redondant(Nb_planhkl - 1)

            For ii = 0 To Nb_planhkl - 1

                Ha.x = Les_Phases(NumPhase).famille(ii).h
                Ha.y = Les_Phases(NumPhase).famille(ii).k
                Ha.z = Les_Phases(NumPhase).famille(ii).l

                ' Marks a later entry when Prod_Scal_Norm of the two triples is within 0.001 of
                ' ±1. The earlier entry, which has the higher Struct_Fact after the sort, is the
                ' one that stays.
                For jj = ii + 1 To Nb_planhkl - 1

                    Ha0_k.x = Les_Phases(NumPhase).famille(jj).h
                    Ha0_k.y = Les_Phases(NumPhase).famille(jj).k
                    Ha0_k.z = Les_Phases(NumPhase).famille(jj).l

                    If Abs(Abs(Prod_Scal_Norm(Ha, Ha0_k)) - 1) < 0.001 Then le_redondant(jj) = 1
                Next
            Next

            ' Compacts famille, keeping only the unmarked entries in their sorted order.
            f = -1
            For jj = 0 To Nb_planhkl - 1
                If le_redondant(jj) = 0 Then
                    f = f + 1
                    Les_Phases(NumPhase).famille(f).d_hkl = Les_Phases(NumPhase).famille(jj).d_hkl
                    Les_Phases(NumPhase).famille(f).h = Les_Phases(NumPhase).famille(jj).h
                    Les_Phases(NumPhase).famille(f).k = Les_Phases(NumPhase).famille(jj).k
                    Les_Phases(NumPhase).famille(f).l = Les_Phases(NumPhase).famille(jj).l
                    Les_Phases(NumPhase).famille(f).Struct_Fact = Les_Phases(NumPhase).famille(jj).Struct_Fact

                End If
            Next
            Nb_planhkl = f + 1
            Les_Phases(NumPhase).Nb_Famille = Nb_planhkl

            ReDim Preserve Les_Phases(NumPhase).famille(Nb_planhkl - 1)

            Dim lphas As String
            lphas = ""

            For ii = 0 To Nb_planhkl - 1

                ' Each surviving family receives its equivalence code and then the symmetry
                ' matrices for that code and the phase's crystal system.
                Les_Phases(NumPhase).famille(ii).equi_code = Find_Equi_Code(Les_Phases(NumPhase).famille(ii))

                Les_Phases(NumPhase).famille(ii).LesMatSyms =
                   SymMatLoadIndexation(Les_Phases(NumPhase).SystemCrist,
                                        Les_Phases(NumPhase).famille(ii).equi_code, 0)


                ' LesMatSyms is a flat array of 3×3 matrices, so the matrix count is its length
                ' divided by 9.
                Les_Phases(NumPhase).famille(ii).nbysm =
                    CInt(Les_Phases(NumPhase).famille(ii).LesMatSyms.Length / 9)

                lphas = lphas _
                    & "Famille " & ii.ToString & "/" & (Nb_planhkl - 1).ToString _
                    & " equi_code : " & Les_Phases(NumPhase).famille(ii).equi_code.ToString _
                    & " NBysm : " & Les_Phases(NumPhase).famille(ii).nbysm.ToString _
                    & Chr(13)

            Next

        Next
    End Sub

End Module

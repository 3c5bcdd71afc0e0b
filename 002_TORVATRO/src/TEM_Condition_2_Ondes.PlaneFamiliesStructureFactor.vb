' Builds, for each crystal phase in les_phases, a list of reflecting plane families. For each
' phase it lists candidate (h,k,l) vectors, drops those the lattice centring forbids, computes
' each interplanar spacing d_hkl and a structure factor from atomic scattering factors
' interpolated in a table, and then keeps only the strong, widely spaced, non-redundant families.
' The scattering table is read once from an INI file into local arrays before the per-phase loop
' starts. Tab_Le_plan is the shared working buffer: each filtering stage compacts it in place
' together with les_phases(iPht).famille, so row i of one matches entry i of the other up to the
' sort. Each phase ends with its families sorted by decreasing normalised structure factor, each
' carrying an equi_code, symmetry matrices and their count.
Imports System.Math

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills famille, Nb_Famille and the per-family fields of every phase in les_phases. The
    ''' incoming indice_max is never read: it is overwritten below. virecolineaire only changes the
    ''' redundancy test near the end of the loop.
    ''' </summary>
    Sub Generation_Familles_newHEXA(ByVal indice_max As Integer, Optional ByVal virecolineaire As Boolean = False)

        Dim h, k, l As Double
        Dim ih, ik, il As Long
        Dim Coord_X_i, Coord_Y_i As Single
        Dim Struct_Fact_i As Double
        Dim Code As Long
        Dim partr, partj, parti, partk, partq As Integer
        Dim iat As Long
        Dim ouChercheie As Double
        Dim InIt, AtomCos, AtomSin As Single
        Dim hhr, kkr As Single
        Dim Txy, Ty0, Vi0S, Vi90S As Double
        Dim fe_dq As Long
        Dim maxSF As Single
        Dim FVAR, iPht As Integer
        Dim Min_int As Long

        Dim vecteurIndexationCh, vecteurIndexationRef As VecteurIndexation

        Dim Tab_Le_plan(,) As Single
        Dim VecteurASymetrique(,) As Integer
        'lire la table des facteur dispersion atomique

        Dim T_Ini() As String
        Dim iTi As Integer

        Dim T_dispersion_atom(101) As String
        Dim Z_dispersion_atom(101) As Integer
        Dim Tdispersion_atom(101, 17) As Single
        Dim TRxi_ray(17) As Single
        Dim Tdispersion_atom_phase(50, 17) As Single

        Dim llaarr As Double
        Dim Ri, Rim1, Rip1, Ral, Rbe, Rga As Double
        Dim Vacc, VB, AA, BB, CC As Double
        Dim CxR, VD, VF, CsinR, VE, VG As Double
        Dim VH, VK, VI, VL, VM, VN As Double
        Dim h_base, k_base, l_base As Single


        'Valeur_seuil_1
        hhr = 0.01
        kkr = 0.05


        ' The shared buffers must hold the largest family list of any phase, so indice_max becomes
        ' the highest max_indices_reflecteurs over all phases.
        indice_max = 0
        For iph = 0 To (NbPhases - 1)
            If indice_max < les_phases(iph).max_indices_reflecteurs Then indice_max = les_phases(iph).max_indices_reflecteurs
        Next

        ' 4n³+6n²+3n is exactly the number of signed vectors the non-P expansion below can emit
        ' for n = indice_max. For n=2 that is 8 all-nonzero triples × 4 + 12 one-zero triples × 2
        ' + 6 on-axis triples × 1 = 62, so rows 0..62 leave room for it.
        ReDim Tab_Le_plan(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max, 3)
        ' Holds the (n+1)³−1 non-negative triples other than the origin. Columns 1..3 store h, k
        ' and l, and column 0 is not used.
        ReDim VecteurASymetrique((indice_max + 1) ^ 3, 3)

        For iPht = 0 To NbPhases - 1
            Dim ExpBox(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max) As plan_hkl
        Next


        ' The table sits in the folder given by mypath. A missing file throws from this
        ' constructor, before the Try, so the reader is closed only once it exists.
        Dim objReader As New System.IO.StreamReader(mypath & "\INI_FILE_TORVATRO_atom_scat.ini")
        Try
        ' The header line gives the 17 abscissae of the table in fields 2..18. Fields 0 and 1 are
        ' skipped. Each field is converted by Visual Basic's implicit string-to-Single conversion.
        T_Ini = objReader.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

        TRxi_ray(0) = T_Ini(2)
        TRxi_ray(1) = T_Ini(3)
        TRxi_ray(2) = T_Ini(4)
        TRxi_ray(3) = T_Ini(5)
        TRxi_ray(4) = T_Ini(6)
        TRxi_ray(5) = T_Ini(7)
        TRxi_ray(6) = T_Ini(8)
        TRxi_ray(7) = T_Ini(9)
        TRxi_ray(8) = T_Ini(10)
        TRxi_ray(9) = T_Ini(11)
        TRxi_ray(10) = T_Ini(12)
        TRxi_ray(11) = T_Ini(13)
        TRxi_ray(12) = T_Ini(14)
        TRxi_ray(13) = T_Ini(15)
        TRxi_ray(14) = T_Ini(16)
        TRxi_ray(15) = T_Ini(17)
        TRxi_ray(16) = T_Ini(18)

        ' Each following line holds an atom name, its Z and 17 values that match TRxi_ray column
        ' by column. iTi counts these rows, and the arrays allow at most 102 of them.
        iTi = 0
        Do Until objReader.EndOfStream
            T_Ini = objReader.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            T_dispersion_atom(iTi) = T_Ini(0)
            Z_dispersion_atom(iTi) = T_Ini(1)
            Tdispersion_atom(iTi, 0) = T_Ini(2)
            Tdispersion_atom(iTi, 1) = T_Ini(3)
            Tdispersion_atom(iTi, 2) = T_Ini(4)
            Tdispersion_atom(iTi, 3) = T_Ini(5)
            Tdispersion_atom(iTi, 4) = T_Ini(6)
            Tdispersion_atom(iTi, 5) = T_Ini(7)
            Tdispersion_atom(iTi, 6) = T_Ini(8)
            Tdispersion_atom(iTi, 7) = T_Ini(9)
            Tdispersion_atom(iTi, 8) = T_Ini(10)
            Tdispersion_atom(iTi, 9) = T_Ini(11)
            Tdispersion_atom(iTi, 10) = T_Ini(12)
            Tdispersion_atom(iTi, 11) = T_Ini(13)
            Tdispersion_atom(iTi, 12) = T_Ini(14)
            Tdispersion_atom(iTi, 13) = T_Ini(15)
            Tdispersion_atom(iTi, 14) = T_Ini(16)
            Tdispersion_atom(iTi, 15) = T_Ini(17)
            Tdispersion_atom(iTi, 16) = T_Ini(18)
            iTi = iTi + 1
        Loop
        Finally
            objReader.Close()
        End Try

        ' FVAR bounds the atom-name search done later for each phase.
        FVAR = iTi

        For iPht = 0 To NbPhases - 1

            ' Phases whose Motif is not "P" get families from all index triples up to
            ' max_indices_reflecteurs. "P" phases get a fixed set of three.
            If les_phases(iPht).Motif <> "P" Then
                Min_int = -1
                For ih = 0 To les_phases(iPht).max_indices_reflecteurs
                    For ik = 0 To les_phases(iPht).max_indices_reflecteurs
                        For il = 0 To les_phases(iPht).max_indices_reflecteurs
                            ' The (0,0,0) triple is skipped because it has no plane and its
                            ' d-spacing would divide by zero.
                            If ih = 0 And ik = 0 And il = 0 Then
                            Else
                                Min_int += 1
                                VecteurASymetrique(Min_int, 1) = ih
                                VecteurASymetrique(Min_int, 2) = ik
                                VecteurASymetrique(Min_int, 3) = il
                            End If
                        Next il
                    Next ik
                Next ih

                ' Min_int is the last filled index, so the count is Min_int + 1.
                partj = Min_int + 1

                Min_int = 0
                For partr = 0 To partj - 1
                    Tab_Le_plan(Min_int, 1) = VecteurASymetrique(partr, 1)
                    Tab_Le_plan(Min_int, 2) = VecteurASymetrique(partr, 2)
                    Tab_Le_plan(Min_int, 3) = VecteurASymetrique(partr, 3)
                    Min_int += 1
                    ' A triple with all three indices nonzero also emits three single-sign flips.
                    ' For example, (1,2,1) gives (1,2,1), (−1,2,1), (1,−2,1) and (1,2,−1).
                    If VecteurASymetrique(partr, 1) <> 0 And VecteurASymetrique(partr, 2) <> 0 And VecteurASymetrique(partr, 3) <> 0 Then
                        Tab_Le_plan(Min_int, 1) = -VecteurASymetrique(partr, 1)
                        Tab_Le_plan(Min_int, 2) = VecteurASymetrique(partr, 2)
                        Tab_Le_plan(Min_int, 3) = VecteurASymetrique(partr, 3)
                        Min_int += 1
                        Tab_Le_plan(Min_int, 1) = VecteurASymetrique(partr, 1)
                        Tab_Le_plan(Min_int, 2) = -VecteurASymetrique(partr, 2)
                        Tab_Le_plan(Min_int, 3) = VecteurASymetrique(partr, 3)
                        Min_int += 1
                        Tab_Le_plan(Min_int, 1) = VecteurASymetrique(partr, 1)
                        Tab_Le_plan(Min_int, 2) = VecteurASymetrique(partr, 2)
                        Tab_Le_plan(Min_int, 3) = -VecteurASymetrique(partr, 3)
                        Min_int += 1
                    End If

                    ' With h = 0 and k, l nonzero, only the l sign is flipped, so (0,1,2) adds
                    ' (0,1,−2). Triples with two zeros are kept once, unflipped.
                    If VecteurASymetrique(partr, 1) = 0 And VecteurASymetrique(partr, 3) <> 0 And VecteurASymetrique(partr, 2) <> 0 Then
                        Tab_Le_plan(Min_int, 1) = VecteurASymetrique(partr, 1)
                        Tab_Le_plan(Min_int, 2) = VecteurASymetrique(partr, 2)
                        Tab_Le_plan(Min_int, 3) = -VecteurASymetrique(partr, 3)
                        Min_int += 1
                    End If

                    ' With k = 0, the variant with −l is added, so (1,0,2) adds (1,0,−2).
                    If VecteurASymetrique(partr, 2) = 0 And VecteurASymetrique(partr, 1) <> 0 And VecteurASymetrique(partr, 3) <> 0 Then
                        Tab_Le_plan(Min_int, 1) = VecteurASymetrique(partr, 1)
                        Tab_Le_plan(Min_int, 2) = VecteurASymetrique(partr, 2)
                        Tab_Le_plan(Min_int, 3) = -VecteurASymetrique(partr, 3)
                        Min_int += 1
                    End If

                    ' With l = 0, the variant with −k is added, so (1,2,0) adds (1,−2,0).
                    If VecteurASymetrique(partr, 3) = 0 And VecteurASymetrique(partr, 1) <> 0 And VecteurASymetrique(partr, 2) <> 0 Then
                        Tab_Le_plan(Min_int, 1) = VecteurASymetrique(partr, 1)
                        Tab_Le_plan(Min_int, 2) = -VecteurASymetrique(partr, 2)
                        Tab_Le_plan(Min_int, 3) = VecteurASymetrique(partr, 3)
                        Min_int += 1
                    End If

                Next partr

                partj = Min_int

                ' famille is sized to the full expanded list here. Later stages reuse its leading
                ' entries and only trim it with ReDim Preserve.
                ReDim les_phases(iPht).famille(0 To partj - 1)

                For partr = 0 To partj - 1
                    les_phases(iPht).famille(partr).h_i = CInt(Tab_Le_plan(partr, 1))
                    les_phases(iPht).famille(partr).k_i = CInt(Tab_Le_plan(partr, 2))
                    les_phases(iPht).famille(partr).l_i = CInt(Tab_Le_plan(partr, 3))
                Next partr

            Else


                'indexation motif PLAN
                partj = 3
                ' Each row holds four indices in columns 0..3, and h+k+col2 = 0 in every row. Only
                ' columns 0, 1 and 3 are copied into h_i, k_i and l_i.
                Dim TabBase(partj - 1, 3) As Integer
                partr = -1
                partr += 1
                TabBase(partr, 0) = 1
                TabBase(partr, 1) = 0
                TabBase(partr, 2) = -1
                TabBase(partr, 3) = 0
                partr += 1
                TabBase(partr, 0) = 0
                TabBase(partr, 1) = 0
                TabBase(partr, 2) = 0
                TabBase(partr, 3) = 2
                partr += 1
                TabBase(partr, 0) = 1
                TabBase(partr, 1) = 0
                TabBase(partr, 2) = -1
                TabBase(partr, 3) = 1

                ReDim VecteurASymetrique(partj - 1, 3)
                ReDim les_phases(iPht).famille(0 To partj - 1)

                For partr = 0 To partj - 1
                    les_phases(iPht).famille(partr).h_i = TabBase(partr, 0)
                    les_phases(iPht).famille(partr).k_i = TabBase(partr, 1)
                    les_phases(iPht).famille(partr).l_i = TabBase(partr, 3)
                Next partr

                partr = 0
                'les vecteurs de base de cet atome
                For partr = 0 To partj - 1
                    h_base = TabBase(partr, 0)
                    k_base = TabBase(partr, 1)
                    l_base = TabBase(partr, 3)

                    ' For "P" phases Tab_Le_plan gets converted coordinates, not indices, and the
                    ' RB_X_in_a radio button picks the axis convention. For row 0 (1,0,0) the
                    ' checked case gives (1, 0, 0), while the other case gives (√3/2, −1/2, 0). l
                    ' is scaled by latt_c/latt_a.
                    If RB_X_in_a.Checked Then
                        Tab_Le_plan(partr, 1) = h_base - k_base / 2
                        Tab_Le_plan(partr, 2) = k_base * Math.Sqrt(3) / 2
                        Tab_Le_plan(partr, 3) = l_base * les_phases(iPht).latt_c / les_phases(iPht).latt_a
                    Else
                        Tab_Le_plan(partr, 1) = h_base * Math.Sqrt(3) / 2
                        Tab_Le_plan(partr, 2) = k_base - h_base / 2
                        Tab_Le_plan(partr, 3) = l_base * les_phases(iPht).latt_c / les_phases(iPht).latt_a
                    End If
                Next partr

            End If


            ' Code is the write index of an in-place compaction. It never passes the read index
            ' parti, so rows still to be read are never overwritten.
            Code = -1

            Select Case les_phases(iPht).Motif
                ' "P" and "R" keep every candidate. The copy is row-to-row at the same index.
                Case "P"

                    For parti = 0 To partj - 1
                        Code = Code + 1
                        Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                        Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                        Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                    Next
                Case "R"
                    For parti = 0 To partj - 1
                        Code = Code + 1
                        Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                        Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                        Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                    Next
                Case "A"
                    For parti = 0 To partj - 1
                        ' CInt(s/2)*2 = s holds only for even integer sums. For s = 3, 1.5 rounds
                        ' to 2 and gives 4, and for s = 5, 2.5 rounds to 2 and gives 4, so both
                        ' are rejected. "A" keeps rows with k+l even.
                        If CInt((Tab_Le_plan(parti, 2) + Tab_Le_plan(parti, 3)) / 2) * 2 = Tab_Le_plan(parti, 2) + Tab_Le_plan(parti, 3) Then
                            Code = Code + 1
                            Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                            Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                            Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                        End If
                    Next
                Case "B"
                    For parti = 0 To partj - 1
                        ' "B" keeps rows with h+l even.
                        If CInt((Tab_Le_plan(parti, 1) + Tab_Le_plan(parti, 3)) / 2) * 2 = Tab_Le_plan(parti, 1) + Tab_Le_plan(parti, 3) Then
                            Code = Code + 1
                            Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                            Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                            Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                        End If
                    Next

                Case "C"
                    For parti = 0 To partj - 1
                        ' "C" keeps rows with h+k even.
                        If CInt((Tab_Le_plan(parti, 1) + Tab_Le_plan(parti, 2)) / 2) * 2 = Tab_Le_plan(parti, 1) + Tab_Le_plan(parti, 2) Then
                            Code = Code + 1
                            Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                            Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                            Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                        End If
                    Next
                Case "I"
                    For parti = 0 To partj - 1
                        ' "I" keeps rows with h+k+l even, so (1,1,0) stays and (1,0,0) is dropped.
                        If CInt((Tab_Le_plan(parti, 1) + Tab_Le_plan(parti, 2) + Tab_Le_plan(parti, 3)) / 2) * 2 = Tab_Le_plan(parti, 1) + Tab_Le_plan(parti, 2) + Tab_Le_plan(parti, 3) Then
                            Code = Code + 1
                            Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                            Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                            Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                        End If
                    Next
                Case "F"
                    For parti = 0 To partj - 1
                        ' "F" keeps rows whose three indices are all even or all odd: (1,1,1) and
                        ' (2,0,0) stay, (1,1,0) is dropped.
                        If CInt(Tab_Le_plan(parti, 1) / 2) * 2 = Tab_Le_plan(parti, 1) And CInt(Tab_Le_plan(parti, 2) / 2) * 2 = Tab_Le_plan(parti, 2) And CInt(Tab_Le_plan(parti, 3) / 2) * 2 = Tab_Le_plan(parti, 3) Or
                   CInt(Tab_Le_plan(parti, 1) / 2) * 2 <> Tab_Le_plan(parti, 1) And CInt(Tab_Le_plan(parti, 2) / 2) * 2 <> Tab_Le_plan(parti, 2) And CInt(Tab_Le_plan(parti, 3) / 2) * 2 <> Tab_Le_plan(parti, 3) Then
                            Code = Code + 1
                            Tab_Le_plan(Code, 1) = Tab_Le_plan(parti, 1)
                            Tab_Le_plan(Code, 2) = Tab_Le_plan(parti, 2)
                            Tab_Le_plan(Code, 3) = Tab_Le_plan(parti, 3)
                        End If
                    Next

            End Select

            ' The filtered count becomes partj. For non-P phases the integer indices in famille
            ' are rewritten to match the compacted rows.
            partj = Code + 1
            If les_phases(iPht).Motif <> "P" Then
                For parti = 0 To partj - 1
                    les_phases(iPht).famille(parti).h_i = CInt(Tab_Le_plan(parti, 1))
                    les_phases(iPht).famille(parti).k_i = CInt(Tab_Le_plan(parti, 2))
                    les_phases(iPht).famille(parti).l_i = CInt(Tab_Le_plan(parti, 3))
                Next
            End If

            'Calcul des distance interréticulaires
            If les_phases(iPht).SystemCrist = "Trigonal" Then
                ' This branch reads only latt_a and latt_al. The other lattice values loaded here
                ' do not enter the result.
                Ri = les_phases(iPht).latt_a
                Rim1 = les_phases(iPht).Latt_b
                Rip1 = les_phases(iPht).latt_c
                Ral = les_phases(iPht).latt_al * Math.PI / 180
                Rbe = les_phases(iPht).latt_be * Math.PI / 180
                Rga = les_phases(iPht).latt_ga * Math.PI / 180
                ' Vacc is derived from α alone. For α = 90°, cos 45° ≈ 0.7071, so 0.5/0.7071 ≈
                ' 0.7071, acos gives 45° and Vacc = 90°. VB then reduces to 1/a, the cubic case.
                Vacc = 2 * Math.Acos(0.5 / Math.Cos(Ral / 2))
                VB = 1 / Ri / Math.Sin(Ral) / Math.Sin(Vacc)
                AA = Rim1 * Rim1
                BB = Rip1 * Rip1
                CsinR = Math.Sin(Rga)
                VG = Math.Sin(Rga)
                CxR = Math.Cos(Rga)

                For partr = 0 To partj - 1                              'on sauce sur les plans de la maille elementaire
                    h = Tab_Le_plan(partr, 1)
                    k = Tab_Le_plan(partr, 2)
                    l = Tab_Le_plan(partr, 3)

                    ' Struct_Fact_i here temporarily holds a squared-reciprocal spacing term, not
                    ' a structure factor. With Vacc = 90° and (1,0,0) it equals 1/a², so d_hkl =
                    ' 10·a.
                    Struct_Fact_i = (h * h + k * k + l * l + 2 * (k * l + l * h + h * k) * Math.Cos(Vacc)) * VB * VB

                    ' A near-zero term is reported and d_hkl is left as it was, so the later d
                    ' threshold decides whether that row survives.
                    If Math.Abs(Struct_Fact_i) < 0.000000000001 Then        'division par 0
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        les_phases(iPht).famille(partr).d_hkl = 10 / (Math.Sqrt(Struct_Fact_i))    'obtention des distance interreticles D(hkl)
                    End If
                Next partr

            Else                                                    'type autre que trigonal

                Ri = les_phases(iPht).latt_a
                Rim1 = les_phases(iPht).Latt_b
                Rip1 = les_phases(iPht).latt_c
                Ral = les_phases(iPht).latt_al * Math.PI / 180         'conversion deg--> rad 
                Rbe = les_phases(iPht).latt_be * Math.PI / 180
                Rga = les_phases(iPht).latt_ga * Math.PI / 180

                AA = Ri * Ri
                BB = Rim1 * Rim1
                CC = Rip1 * Rip1

                CxR = Math.Cos(Ral)
                VD = Math.Cos(Rbe)
                VF = Math.Cos(Rga)
                CsinR = Math.Sin(Ral)
                VE = Math.Sin(Rbe)
                VG = Math.Sin(Rga)

                VH = CxR * CxR
                VK = VD * VD
                VI = VF * VF
                VL = CsinR * CsinR
                VM = VE * VE
                VN = VG * VG

                For partr = 0 To partj - 1
                    h = Tab_Le_plan(partr, 1)
                    k = Tab_Le_plan(partr, 2)
                    l = Tab_Le_plan(partr, 3)

                    ' This is the general triclinic relation. The numerator 1 − cos²α − cos²β −
                    ' cos²γ + 2cosαcosβcosγ is divided by the sum of h²sin²α/a² and the cross
                    ' terms. Subtracting Ty0, Vi0S and Vi90S gives the usual (cosβcosγ −
                    ' cosα)-type signs.
                    Struct_Fact_i = 1 - VH - VK - VI + 2 * CxR * VD * VF

                    Txy = h * h / AA * VL + k * k / BB * VM + l * l / CC * VN
                    Ty0 = 2 * k * l / Rim1 / Rip1 * (CxR - VD * VF)
                    Vi0S = 2 * h * l / Rip1 / Ri * (VD - CxR * VF)
                    Vi90S = 2 * k * h / Ri / Rim1 * (VF - CxR * VD)

                    ' For a cubic cell with a = 4 and (1,0,0), the numerator is 1 and Txy = 1/16,
                    ' so the ratio is 16 and d_hkl = 10·4 = 40.
                    Struct_Fact_i = Struct_Fact_i / (Txy - Ty0 - Vi0S - Vi90S)

                    ' Unlike the trigonal branch, negative ratios are rejected here too, because
                    ' Sqrt would otherwise return NaN.
                    If Struct_Fact_i < 0.000000000001 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        les_phases(iPht).famille(partr).d_hkl = 10 * Math.Sqrt(Struct_Fact_i)
                    End If
                Next partr

            End If
            'Calcul Seuil haute reflexion            
            llaarr = (Le_DD * param_scan.Acquisition_settings_Lambda * Largeur) / (param_scan.EBSD_detector_Width_mm)

            ' The per-phase thresholds replace the values set at the start of the method.
            hhr = les_phases(iPht).seuil_dhkl
            kkr = les_phases(iPht).seuil_fact_struct


            Code = -1

            'Seuil haute reflexion

            For partr = 0 To partj - 1

                ' Only spacings strictly above seuil_dhkl survive. Famille entries and Tab_Le_plan
                ' rows are compacted with the same write index so they stay aligned for the
                ' structure-factor step.
                If les_phases(iPht).famille(partr).d_hkl > hhr Then

                    Code = Code + 1
                    les_phases(iPht).famille(Code).d_hkl = les_phases(iPht).famille(partr).d_hkl                    'creation d'un tableau autre indice ()
                    les_phases(iPht).famille(Code).h_i = les_phases(iPht).famille(partr).h_i
                    les_phases(iPht).famille(Code).k_i = les_phases(iPht).famille(partr).k_i
                    les_phases(iPht).famille(Code).l_i = les_phases(iPht).famille(partr).l_i
                    Tab_Le_plan(Code, 1) = Tab_Le_plan(partr, 1)
                    Tab_Le_plan(Code, 2) = Tab_Le_plan(partr, 2)
                    Tab_Le_plan(Code, 3) = Tab_Le_plan(partr, 3)

                End If
            Next partr

            partj = Code + 1

            ' Copies the 17 table values of each atom in the phase into Tdispersion_atom_phase,
            ' which holds up to 51 atoms. If a name is not found, iat ends at FVAR and row FVAR is
            ' copied. The reader never filled that row, so it holds zeros while FVAR ≤ 101.
            For partr = 0 To les_phases(iPht).NbAtome - 1

                For iat = 0 To FVAR - 1
                    If (les_phases(iPht).NomAtome(partr) = T_dispersion_atom(iat)) Then

                        Exit For

                    End If
                Next

                For partk = 0 To 16
                    Tdispersion_atom_phase(partr, partk) = Tdispersion_atom(iat, partk)
                Next

            Next partr


            'Calcul des facteurs de structure
            For partq = 0 To partj - 1

                ' ouChercheie = 1/(2d). For d_hkl = 2 it is 0.25, and this is the abscissa looked
                ' up in TRxi_ray.
                ouChercheie = 0.5 / les_phases(iPht).famille(partq).d_hkl

                ' The loop stops at the first table abscissa ≥ ouChercheie. Running past the end
                ' leaves partk = 17.
                For partk = 0 To 16
                    If ouChercheie <= TRxi_ray(partk) Then Exit For            'on cherche l'indice de TRxi_ray qui est juste plus grand OuChercheli
                Next
                fe_dq = partk
                ' fe_dq is clamped to 1..16 so that indices fe_dq−1 and fe_dq always exist. Values
                ' below the first abscissa or above the last are extrapolated from the end
                ' segments.
                If partk = 0 Then
                    fe_dq = 1
                End If
                If partk = 17 Then
                    fe_dq = 16
                End If

                Coord_X_i = 0.0
                Coord_Y_i = 0.0


                For partr = 0 To les_phases(iPht).NbAtome - 1
                    ' This is linear interpolation. If ouChercheie lies between TRxi_ray(3) and
                    ' TRxi_ray(4), fe_dq = 4 and f = f3 + (f4−f3)·(s−x3)/(x4−x3).
                    InIt = Tdispersion_atom_phase(partr, fe_dq - 1) + ((Tdispersion_atom_phase(partr, fe_dq) - Tdispersion_atom_phase(partr, fe_dq - 1)) / (TRxi_ray(fe_dq) - TRxi_ray(fe_dq - 1))) * (ouChercheie - TRxi_ray(fe_dq - 1))


                    ' AtomCos and AtomSin accumulate the real and imaginary parts of
                    ' exp(2πi(hx+ky+lz)) for atom partr.
                    AtomCos = 0.0 : AtomSin = 0.0

                    For partk = 1 To les_phases(iPht).NbAtome
                        AtomCos = AtomCos + Cos(2 * PI * (Tab_Le_plan(partq, 1) * les_phases(iPht).Coord_X(partr) + Tab_Le_plan(partq, 2) * les_phases(iPht).Coord_Y(partr) + Tab_Le_plan(partq, 3) * les_phases(iPht).Coord_Z(partr)))
                        AtomSin = AtomSin + Sin(2 * PI * (Tab_Le_plan(partq, 1) * les_phases(iPht).Coord_X(partr) + Tab_Le_plan(partq, 2) * les_phases(iPht).Coord_Y(partr) + Tab_Le_plan(partq, 3) * les_phases(iPht).Coord_Z(partr)))
                    Next

                    ' Each atom's contribution is weighted by its scattering value and its
                    ' Occupancy. Coord_X_i and Coord_Y_i are reused as the running real and
                    ' imaginary totals.
                    Coord_X_i = Coord_X_i + InIt * les_phases(iPht).Occupancy(partr) * AtomCos
                    Coord_Y_i = Coord_Y_i + InIt * les_phases(iPht).Occupancy(partr) * AtomSin
                Next partr

                ' The squared modulus is kept, so a row with total phase sum zero gets 0.
                Struct_Fact_i = (Coord_X_i * Coord_X_i) + (Coord_Y_i * Coord_Y_i)

                ' This scales by (1 + 1.956934·V/1000)², where V is the NUD_tension_V value. For V
                ' = 200 the base is 1.3914 and the factor is about 1.936.
                Struct_Fact_i = Struct_Fact_i * (1.956934 * Convert.ToDouble(NUD_tension_V.Value) / 1000.0 + 1.0) ^ 2

                les_phases(iPht).famille(partq).Struct_Fact = Struct_Fact_i

            Next partq

            'calcul de la plus grosse SF
            maxSF = les_phases(iPht).famille(0).Struct_Fact
            ' The search for the maximum starts from entry 0, so maxSF is the largest value over
            ' all surviving rows.
            For partq = 0 To partj - 1
                If les_phases(iPht).famille(partq).Struct_Fact > maxSF Then maxSF = les_phases(iPht).famille(partq).Struct_Fact
            Next partq

            ' After this division the strongest family has 1. For example, raw values 8, 2 and 0.4
            ' become 1, 0.25 and 0.05.
            For partq = 0 To partj - 1
                les_phases(iPht).famille(partq).Struct_Fact = les_phases(iPht).famille(partq).Struct_Fact / maxSF
            Next

            'Seuil Structure factor 


            Code = -1

            ' This compaction keeps values strictly above seuil_fact_struct. With 0.05, the 0.05
            ' row from the example above is dropped. Here famille h, k and l get their Single
            ' values from Tab_Le_plan, which are the converted coordinates for "P" phases.
            For partq = 0 To partj - 1
                If les_phases(iPht).famille(partq).Struct_Fact > kkr Then
                    Code = Code + 1

                    les_phases(iPht).famille(Code).d_hkl = les_phases(iPht).famille(partq).d_hkl
                    les_phases(iPht).famille(Code).h = Tab_Le_plan(partq, 1)
                    les_phases(iPht).famille(Code).k = Tab_Le_plan(partq, 2)
                    les_phases(iPht).famille(Code).l = Tab_Le_plan(partq, 3)

                    Tab_Le_plan(Code, 1) = Tab_Le_plan(partq, 1)                                              'on copie kes plans retenus dans tab_le_plan()
                    Tab_Le_plan(Code, 2) = Tab_Le_plan(partq, 2)
                    Tab_Le_plan(Code, 3) = Tab_Le_plan(partq, 3)

                    les_phases(iPht).famille(Code).Struct_Fact = les_phases(iPht).famille(partq).Struct_Fact

                    les_phases(iPht).famille(Code).h_i = les_phases(iPht).famille(partq).h_i
                    les_phases(iPht).famille(Code).k_i = les_phases(iPht).famille(partq).k_i
                    les_phases(iPht).famille(Code).l_i = les_phases(iPht).famille(partq).l_i


                End If
            Next


            partj = Code + 1


            ' This is a bubble sort into descending Struct_Fact. Every famille field is swapped,
            ' but Tab_Le_plan is not, so from here on famille h, k and l are the only ordered
            ' vector data.
            For pl = 0 To partj - 1 'Trier le tableau dans l'ordre décroissant de la structure Factor tjrs elle
                For pa = 0 To partj - 2 - pl

                    If les_phases(iPht).famille(pa).Struct_Fact < les_phases(iPht).famille(pa + 1).Struct_Fact Then
                        Dim SF As Single
                        Dim SFi As Single
                        SF = les_phases(iPht).famille(pa).Struct_Fact
                        les_phases(iPht).famille(pa).Struct_Fact = les_phases(iPht).famille(pa + 1).Struct_Fact
                        les_phases(iPht).famille(pa + 1).Struct_Fact = SF

                        SF = les_phases(iPht).famille(pa).h
                        les_phases(iPht).famille(pa).h = les_phases(iPht).famille(pa + 1).h
                        les_phases(iPht).famille(pa + 1).h = SF

                        SF = les_phases(iPht).famille(pa).k
                        les_phases(iPht).famille(pa).k = les_phases(iPht).famille(pa + 1).k
                        les_phases(iPht).famille(pa + 1).k = SF

                        SF = les_phases(iPht).famille(pa).l
                        les_phases(iPht).famille(pa).l = les_phases(iPht).famille(pa + 1).l
                        les_phases(iPht).famille(pa + 1).l = SF

                        SFi = les_phases(iPht).famille(pa).d_hkl
                        les_phases(iPht).famille(pa).d_hkl = les_phases(iPht).famille(pa + 1).d_hkl
                        les_phases(iPht).famille(pa + 1).d_hkl = SFi

                        SFi = les_phases(iPht).famille(pa).h_i
                        les_phases(iPht).famille(pa).h_i = les_phases(iPht).famille(pa + 1).h_i
                        les_phases(iPht).famille(pa + 1).h_i = SFi

                        SFi = les_phases(iPht).famille(pa).k_i
                        les_phases(iPht).famille(pa).k_i = les_phases(iPht).famille(pa + 1).k_i
                        les_phases(iPht).famille(pa + 1).k_i = SFi

                        SFi = les_phases(iPht).famille(pa).l_i
                        les_phases(iPht).famille(pa).l_i = les_phases(iPht).famille(pa + 1).l_i
                        les_phases(iPht).famille(pa + 1).l_i = SFi

                    End If
                Next
            Next

            'on supprime le doublons on garde jsute l'indexation la plus evidant


            Code = -1

            ' Within a run of equal Struct_Fact values (within 1e-6), only the last entry differs
            ' from its successor, so only that one is kept. Sorted values 1, 0.5, 0.5 and 0.2 keep
            ' entries 0 and 2, and the final entry is appended below.
            For partq = 0 To partj - 1 - 1
                If Math.Abs(les_phases(iPht).famille(partq).Struct_Fact - les_phases(iPht).famille(partq + 1).Struct_Fact) > 1E-06 Then
                    Code = Code + 1
                    les_phases(iPht).famille(Code).d_hkl = les_phases(iPht).famille(partq).d_hkl
                    les_phases(iPht).famille(Code).h = les_phases(iPht).famille(partq).h
                    les_phases(iPht).famille(Code).k = les_phases(iPht).famille(partq).k
                    les_phases(iPht).famille(Code).l = les_phases(iPht).famille(partq).l
                    les_phases(iPht).famille(Code).Struct_Fact = les_phases(iPht).famille(partq).Struct_Fact
                    les_phases(iPht).famille(Code).h_i = les_phases(iPht).famille(partq).h_i
                    les_phases(iPht).famille(Code).k_i = les_phases(iPht).famille(partq).k_i
                    les_phases(iPht).famille(Code).l_i = les_phases(iPht).famille(partq).l_i
                End If
            Next

            ' The loop above never compares the last entry, so it is always appended.
            Code += 1
            les_phases(iPht).famille(Code).d_hkl = les_phases(iPht).famille(partj - 1).d_hkl
            les_phases(iPht).famille(Code).h = les_phases(iPht).famille(partj - 1).h
            les_phases(iPht).famille(Code).k = les_phases(iPht).famille(partj - 1).k
            les_phases(iPht).famille(Code).l = les_phases(iPht).famille(partj - 1).l
            les_phases(iPht).famille(Code).Struct_Fact = les_phases(iPht).famille(partj - 1).Struct_Fact
            les_phases(iPht).famille(Code).h_i = les_phases(iPht).famille(partj - 1).h_i
            les_phases(iPht).famille(Code).k_i = les_phases(iPht).famille(partj - 1).k_i
            les_phases(iPht).famille(Code).l_i = les_phases(iPht).famille(partj - 1).l_i

            partj = Code + 1

            les_phases(iPht).Nb_Famille = partj
            ' ReDim Preserve trims famille to the kept entries, and Nb_Famille records the same
            ' count.
            ReDim Preserve les_phases(iPht).famille(0 To partj - 1)

            Dim Equi_CODElaFamille() As Object
            ' Unflagged entries stay Nothing. With late-bound Object comparison, Nothing = 0 is
            ' True, so only entries set to 1 are later dropped.
            ReDim Equi_CODElaFamille(0 To partj - 1)

            Dim un As Single
            Dim trois As String

            ' Each entry is compared only with later ones, so the earlier entry, which has the
            ' higher structure factor after the sort, is the one kept. Flagged entries still act
            ' as references for those after them.
            For partr = 0 To partj - 1

                vecteurIndexationRef.x = les_phases(iPht).famille(partr).h
                vecteurIndexationRef.y = les_phases(iPht).famille(partr).k
                vecteurIndexationRef.z = les_phases(iPht).famille(partr).l

                For partq = partr + 1 To partj - 1


                    vecteurIndexationCh.x = les_phases(iPht).famille(partq).h
                    vecteurIndexationCh.y = les_phases(iPht).famille(partq).k
                    vecteurIndexationCh.z = les_phases(iPht).famille(partq).l

                    ' A later family is flagged when the absolute value of Prod_Scal_Norm is
                    ' within 0.001 of 1.
                    un = Abs(Prod_Scal_Norm(vecteurIndexationRef, vecteurIndexationCh))
                    'si on ne considère que les cristaux de même type
                    If virecolineaire = True Then

                        ' With virecolineaire, the Norm_vect values of the two vectors must also
                        ' agree within 1e-5. Only then is the later family flagged.
                        If Abs(un - 1) < 0.001 And Abs(Norm_vect(vecteurIndexationRef) - Norm_vect(vecteurIndexationCh)) < 0.00001 Then
                            Equi_CODElaFamille(partq) = 1
                        End If
                    Else
                        If Abs(un - 1) < 0.001 Then
                            Equi_CODElaFamille(partq) = 1
                        End If
                    End If
                Next
            Next


            Code = -1


            For partq = 0 To partj - 1
                ' This compaction keeps the unflagged families in their sorted order.
                If Equi_CODElaFamille(partq) = 0 Then
                    Code = Code + 1
                    les_phases(iPht).famille(Code).d_hkl = les_phases(iPht).famille(partq).d_hkl
                    les_phases(iPht).famille(Code).h = les_phases(iPht).famille(partq).h
                    les_phases(iPht).famille(Code).k = les_phases(iPht).famille(partq).k
                    les_phases(iPht).famille(Code).l = les_phases(iPht).famille(partq).l
                    les_phases(iPht).famille(Code).Struct_Fact = les_phases(iPht).famille(partq).Struct_Fact

                    les_phases(iPht).famille(Code).h_i = les_phases(iPht).famille(partq).h_i
                    les_phases(iPht).famille(Code).k_i = les_phases(iPht).famille(partq).k_i
                    les_phases(iPht).famille(Code).l_i = les_phases(iPht).famille(partq).l_i

                End If
            Next partq


            partj = Code + 1

            ' The final count is stored, and famille is trimmed again to match.
            les_phases(iPht).Nb_Famille = partj
            ReDim Preserve les_phases(iPht).famille(0 To partj - 1)

            trois = ""

            For parti = 0 To partj - 1

                ' equi_code has to be set first, because SymMatLoadIndexation uses it with
                ' SystemCrist. nbysm assumes nine values per matrix, so an array of 108 values
                ' gives 12.
                les_phases(iPht).famille(parti).equi_code = Find_Equi_Code(les_phases(iPht).famille(parti))
                les_phases(iPht).famille(parti).LesMatSyms = SymMatLoadIndexation(les_phases(iPht).SystemCrist, les_phases(iPht).famille(parti).equi_code, 0)
                les_phases(iPht).famille(parti).nbysm = les_phases(iPht).famille(parti).LesMatSyms.Length / 9

                ' A text line per family is appended to trois in the form "Famille i/last
                ' equi_code : … NBysm : …".
                trois = trois & "Famille " & parti.ToString & "/" & (partj - 1).ToString & " equi_code : " &
                les_phases(iPht).famille(parti).equi_code.ToString & " NBysm : " &
                les_phases(iPht).famille(parti).nbysm.ToString & vbCr


            Next


        Next


    End Sub


End Class

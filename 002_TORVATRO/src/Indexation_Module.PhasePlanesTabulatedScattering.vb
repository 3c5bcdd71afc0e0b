' Builds the reflecting-plane families of a crystal phase and ranks them by a normalized structure
' factor computed from tabulated atomic scattering. Generation_Plans_Phase first reads 17
' sin-theta thresholds and the per-element factors at those thresholds from an ini file. It then
' generates candidate Miller indices: sign-expanded triples from an index cube, or a fixed 49-row
' four-index table when Motif is "P". It keeps the rows allowed by the lattice centring, computes
' d_hkl from the cell and drops planes below the phase's d threshold. Each atom is expanded over
' its Wyckoff positions, interpolated factors are summed with phase terms to get the squared
' modulus per plane, and the results are normalized, filtered, sorted in descending order and
' stripped of equal-factor and collinear duplicates. Results go to La_Phase.famille and
' Nb_Famille; Liste_indices and famille stay row-aligned through every filter.
Imports System.IO

Partial Public Module Indexation_Module
    ' Generatio of the reflectors plane for a Phase

    ' a est l'indice de comptage des plans reflecteurs
    ' fw est le nombre de plans reflecteurs
    '

    Sub Generation_Plans_Phase(ByVal La_Phase As Structure_Phase, ByVal indice_max As Integer, _
                            Optional ByVal virecolineaire As Boolean = False)
        ' These Long counters are reused across steps: c, d and e act as loop indices and c as the
        ' row cursor of the primitive table, while f is the write cursor of every in-place
        ' compaction.
        Dim a, b, c, d, e, f As Long
        Dim Nb_Atom As Integer
        Dim d_initial As Double
        Dim i, j, k As Integer
        Dim a_cub, b_cub, c_cub As Double
        Dim alpha_rd, beta_rd, gamma_rd As Double
        Dim Angle_Z As Double
        Dim Angle_Y As Double
        Dim u, lambda As Double
        Dim Sinus, Sinus2, Sinus3 As Double
        Dim Cosinus, Cosinus2, Cosinus3 As Double
        Dim Sinus_carre, Sinus2_carre, Sinus3_carre As Double
        Dim Cosinus_carre, Cosinus2_carre, Cosinus3_carre As Double
        Dim h1, k2, l2 As Double
        Dim k1 As Integer
        Dim test_h_k, test_h_k_direct, test_h_k_perpend, test_h_k_perpen As Double
        Dim d2_1_h_p_k_p_l As Double
        Dim aa2, bb2, cc2, ab2_inv, ac2_inv, bc2_inv As Double
        Dim tempon As Double

        Dim De_dummy As Double

        Dim Le_Z As Integer
        Dim fw As Integer

        Dim indice_Spt As Integer
        Dim idx As Integer = 0

        Dim Matrice(,) As Integer
        Dim Matrice_Liste_ih, Matrice_Liste_ik, Matrice_Liste_il As Single

        Dim vecteur As ModulepublicDeclarations.vecteur
        Dim Vect_Ref() As Single
        Dim Mat_Transfo(,) As Single

        ' One row per atom of the phase (rows 0 to 50) and one column per scattering threshold;
        ' only columns 0 to 16 are filled, matching the 17 thresholds.
        Dim VecStructureFacteur(50, 17) As Single
        Dim VectCoord_X(,) As Object
        Dim VectCoord_Y(,) As Object
        Dim VectCoord_Z(,) As Object

        Dim factdif_atomi As Single
        Dim Cos_P_i, Sin_P_i As Single
        Dim Cos_P, Sin_P As Single
        Dim mod_S2_P As Single
        Dim Struct_fact_max As Single

        Dim Val_prod_Scal_norm As Single
        Dim k_p_iplans As Single

        Dim Is_Equi_k() As Object
        Dim Indice_k As Integer
        Dim indice_k_p As Long
        Dim vect_k As Declaration_indexation.VecteurIndexation
        Dim vect_k_p As Declaration_indexation.VecteurIndexation

        Dim Flux_lect_atomscat As StreamReader
        Dim ligne_lue As String
        Dim ligne_lue1 As String()

        ' Scattering table as read from the file, with room for 102 data lines: a name key, an
        ' integer and 17 factors per line.
        Dim Tableau_Idx_spt(101) As String
        Dim Tableau_n_spt(101) As Integer
        Dim Tableau_VecStructureFacteur(101, 17) As Single

        Dim nb_spt_lus As Integer
        ' Only slots 0 to 16 are read from the file; the threshold search below reports running
        ' past slot 16 as c = 17.
        Dim sinusseuils(17) As Single

        Dim hh As Single

        ' Default thresholds for d_hkl and for the normalized structure factor; both are
        ' overwritten by the phase's own thresholds before they are first used.
        hh = 0.01
        k_p_iplans = 0.05
        ' Determination des indices pour le plan considere 

        indice_max = La_Phase.max_indices_reflecteurs

        ' indice_max has just been replaced by La_Phase.max_indices_reflecteurs, so these sizes
        ' follow the phase. With n = indice_max, the n³ triples with three nonzero indices give 4
        ' rows each, the 3n² with two nonzero give 2 rows each and the 3n with one nonzero give 1
        ' row each, which makes exactly 4n³+6n²+3n rows (n = 2 gives 62). Column 0 is not used;
        ' columns 1 to 3 hold h, k, l.
        Dim Liste_indices(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max, 3) As Integer
        ' Holds every triple of the (n+1)³ cube except the origin.
        Dim Liste_indices_init((indice_max + 1) ^ 3, 3) As Integer
        Dim Liste_indices_init_plan(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max) As Declaration_indexation.plan_hkl

        'Fichier de definition des parametres de diffusion atomiques
        Flux_lect_atomscat = New StreamReader(mypath & "\INI_FILE_TORVATRO_atom_scat.ini")  ' Fichier des parametres diffusion
        ' The Finally closes the reader even when a line fails to parse, but a parse error is not
        ' caught here and leaves the method before any plane is built.
        Try

        'On lit la 1ere ligne pour avoir le nbr de sinus/theta seuil
        ligne_lue = Flux_lect_atomscat.ReadLine()
        ' Tokens are split on commas, semicolons, spaces or tabs, with empty entries dropped.
        ' Tokens 0 and 1 of the header are skipped and tokens 2 to 18 are the thresholds, which
        ' must be strictly increasing: the search takes the first threshold not below u, and the
        ' interpolation divides by the gap between neighbours.
        ligne_lue1 = ligne_lue.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

        sinusseuils(0) = CSng(ligne_lue1(2))
        sinusseuils(1) = CSng(ligne_lue1(3))
        sinusseuils(2) = CSng(ligne_lue1(4))
        sinusseuils(3) = CSng(ligne_lue1(5))
        sinusseuils(4) = CSng(ligne_lue1(6))
        sinusseuils(5) = CSng(ligne_lue1(7))
        sinusseuils(6) = CSng(ligne_lue1(8))
        sinusseuils(7) = CSng(ligne_lue1(9))
        sinusseuils(8) = CSng(ligne_lue1(10))
        sinusseuils(9) = CSng(ligne_lue1(11))
        sinusseuils(10) = CSng(ligne_lue1(12))
        sinusseuils(11) = CSng(ligne_lue1(13))
        sinusseuils(12) = CSng(ligne_lue1(14))
        sinusseuils(13) = CSng(ligne_lue1(15))
        sinusseuils(14) = CSng(ligne_lue1(16))
        sinusseuils(15) = CSng(ligne_lue1(17))
        sinusseuils(16) = CSng(ligne_lue1(18))
        idx = 0
        ' Each remaining line is one scattering entry: token 0 is the key matched against
        ' La_Phase.NomAtome, and tokens 2 to 18 are the factors at the 17 thresholds. A line with
        ' fewer than 19 tokens, or more than 102 data lines, throws.
        Do While Not Flux_lect_atomscat.EndOfStream
            ligne_lue = Flux_lect_atomscat.ReadLine()
            ligne_lue1 = ligne_lue.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

            Tableau_Idx_spt(idx) = ligne_lue1(0)
            Tableau_n_spt(idx) = CInt(ligne_lue1(1))
            Tableau_VecStructureFacteur(idx, 0) = CSng(ligne_lue1(2))
            Tableau_VecStructureFacteur(idx, 1) = CSng(ligne_lue1(3))
            Tableau_VecStructureFacteur(idx, 2) = CSng(ligne_lue1(4))
            Tableau_VecStructureFacteur(idx, 3) = CSng(ligne_lue1(5))
            Tableau_VecStructureFacteur(idx, 4) = CSng(ligne_lue1(6))
            Tableau_VecStructureFacteur(idx, 5) = CSng(ligne_lue1(7))
            Tableau_VecStructureFacteur(idx, 6) = CSng(ligne_lue1(8))
            Tableau_VecStructureFacteur(idx, 7) = CSng(ligne_lue1(9))
            Tableau_VecStructureFacteur(idx, 8) = CSng(ligne_lue1(10))
            Tableau_VecStructureFacteur(idx, 9) = CSng(ligne_lue1(11))
            Tableau_VecStructureFacteur(idx, 10) = CSng(ligne_lue1(12))
            Tableau_VecStructureFacteur(idx, 11) = CSng(ligne_lue1(13))
            Tableau_VecStructureFacteur(idx, 12) = CSng(ligne_lue1(14))
            Tableau_VecStructureFacteur(idx, 13) = CSng(ligne_lue1(15))
            Tableau_VecStructureFacteur(idx, 14) = CSng(ligne_lue1(16))
            Tableau_VecStructureFacteur(idx, 15) = CSng(ligne_lue1(17))
            Tableau_VecStructureFacteur(idx, 16) = CSng(ligne_lue1(18))
            idx = idx + 1
        Loop
        Finally
            Flux_lect_atomscat.Close()
        End Try
        ' Number of filled rows; the atom lookup below scans only these.
        nb_spt_lus = idx


        ' Any exception in the steps below is reported through a single message box, and the
        ' method then returns with La_Phase updated up to that point.
        Try
            ' Non-primitive motifs enumerate candidates from the index cube, while the primitive
            ' motif uses the fixed table built in the Else branch.
            If La_Phase.Motif <> "P" Then
                Le_Z = -1
                For c = 0 To indice_max
                    For d = 0 To indice_max ' Le plan generateur 
                        For e = 0 To indice_max
                            ' The origin (0,0,0) is skipped, so Le_Z ends at (n+1)³ − 2; for n = 1
                            ' that leaves 7 triples.
                            If c <> 0 Or d <> 0 Or e <> 0 Then
                                Le_Z = Le_Z + 1
                                Liste_indices_init(Le_Z, 1) = c
                                Liste_indices_init(Le_Z, 2) = d
                                Liste_indices_init(Le_Z, 3) = e
                            End If
                        Next
                    Next
                Next
                ' Nb_Atom here is the count of base triples, (n+1)³ − 1.
                Nb_Atom = Le_Z + 1

                a = 0
                ' Each triple is copied and then given sign variants, so that every sign pattern
                ' up to overall inversion appears exactly once. For (1,1,0) only (1,−1,0) is
                ' added, because (−1,−1,0) and (−1,1,0) are inverses of rows already present.
                For i = 0 To Nb_Atom - 1

                    Liste_indices(a, 1) = Liste_indices_init(i, 1)
                    Liste_indices(a, 2) = Liste_indices_init(i, 2)
                    Liste_indices(a, 3) = Liste_indices_init(i, 3)
                    a = a + 1

                    ' The four tests are mutually exclusive. When all three indices are nonzero,
                    ' each index is negated alone, giving three extra rows: (1,1,1) adds (−1,1,1),
                    ' (1,−1,1) and (1,1,−1).
                    If (Liste_indices_init(i, 1) <> 0 And Liste_indices_init(i, 2) <> 0 And Liste_indices_init(i, 3) <> 0) Then
                        Liste_indices(a, 1) = -Liste_indices_init(i, 1)
                        Liste_indices(a, 2) = Liste_indices_init(i, 2)
                        Liste_indices(a, 3) = Liste_indices_init(i, 3)
                        a = a + 1
                        Liste_indices(a, 1) = Liste_indices_init(i, 1)
                        Liste_indices(a, 2) = -Liste_indices_init(i, 2)
                        Liste_indices(a, 3) = Liste_indices_init(i, 3)
                        a = a + 1
                        Liste_indices(a, 1) = Liste_indices_init(i, 1)
                        Liste_indices(a, 2) = Liste_indices_init(i, 2)
                        Liste_indices(a, 3) = -Liste_indices_init(i, 3)
                        a = a + 1
                    End If
                    ' With two nonzero indices, only the last nonzero one is negated: (0,1,2) adds
                    ' (0,1,−2), (1,0,2) adds (1,0,−2) and (1,2,0) adds (1,−2,0). Single-index
                    ' triples add nothing.
                    If Liste_indices_init(i, 1) = 0 And Liste_indices_init(i, 3) <> 0 And Liste_indices_init(i, 2) <> 0 Then
                        Liste_indices(a, 1) = Liste_indices_init(i, 1)
                        Liste_indices(a, 2) = Liste_indices_init(i, 2)
                        Liste_indices(a, 3) = -Liste_indices_init(i, 3)
                        a = a + 1
                    End If
                    If Liste_indices_init(i, 2) = 0 And Liste_indices_init(i, 1) <> 0 And Liste_indices_init(i, 3) <> 0 Then
                        Liste_indices(a, 1) = Liste_indices_init(i, 1)
                        Liste_indices(a, 2) = Liste_indices_init(i, 2)
                        Liste_indices(a, 3) = -Liste_indices_init(i, 3)

                        a = a + 1
                    End If
                    If Liste_indices_init(i, 3) = 0 And Liste_indices_init(i, 1) <> 0 And Liste_indices_init(i, 2) <> 0 Then
                        Liste_indices(a, 1) = Liste_indices_init(i, 1)
                        Liste_indices(a, 2) = -Liste_indices_init(i, 2)
                        Liste_indices(a, 3) = Liste_indices_init(i, 3)
                        a = a + 1
                    End If

                Next i

                ' Example: n = 1 gives 7 base triples and fw = 4 + 6 + 3 = 13 rows.
                fw = a

            Else ' Cas des primitives

                ' Primitive phases use a fixed table of 49 rows in four-index form (h, k, i, l)
                ' with i = −(h+k). Row 0 is (0,0,0,2), followed by eight blocks of six rows.
                ' Liste_indices needs at least 49 rows, which holds for max_indices_reflecteurs of
                ' 2 or more (62 rows); with 1 (13 rows) the copy below throws into the outer
                ' Catch.
                fw = 49
                ReDim Matrice(fw - 1, 3)
                c = -1
                c = c + 1

                Matrice(c, 0) = 0
                Matrice(c, 1) = 0
                Matrice(c, 3) = 2

                ' The third index is set to −(h+k), here 0, so the row keeps the four-index rule.
                Matrice(c, 2) = -Matrice(c, 0) - Matrice(c, 1)

                c = c + 1

                ' Block seed. The next two rows rotate the first three indices, (1,0,−1) →
                ' (−1,1,0) → (0,−1,1), and each keeps the seed's l.
                Matrice(c, 0) = 1
                Matrice(c, 1) = 0
                Matrice(c, 2) = -1
                Matrice(c, 3) = 0

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                ' c − 3 reaches back in turn to the seed and its two rotations, so the block's
                ' last three rows are their negatives, (−1,0,1), (1,−1,0) and (0,1,−1). l is
                ' copied unchanged, so all six rows of a block share one l.
                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                ' The remaining blocks repeat the same pattern with other seeds: (1,0,−1) with l =
                ' 1, 2, 3 and 5, (1,1,−2) with l = 2 and 0, and (2,0,−2) with l = 1.
                Matrice(c, 0) = 1
                Matrice(c, 1) = 0
                Matrice(c, 2) = -1
                Matrice(c, 3) = 1

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = 1
                Matrice(c, 1) = 0
                Matrice(c, 2) = -1
                Matrice(c, 3) = 2

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = 1
                Matrice(c, 1) = 0
                Matrice(c, 2) = -1
                Matrice(c, 3) = 3

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = 1
                Matrice(c, 1) = 1
                Matrice(c, 2) = -2
                Matrice(c, 3) = 2

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = 1
                Matrice(c, 1) = 1
                Matrice(c, 2) = -2
                Matrice(c, 3) = 0

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = 2
                Matrice(c, 1) = 0
                Matrice(c, 2) = -2
                Matrice(c, 3) = 1

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = 1
                Matrice(c, 1) = 0
                Matrice(c, 2) = -1
                Matrice(c, 3) = 5

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1
                Matrice(c, 0) = Matrice(c - 1, 2)
                Matrice(c, 1) = Matrice(c - 1, 0)
                Matrice(c, 2) = Matrice(c - 1, 1)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                c = c + 1

                Matrice(c, 0) = -Matrice(c - 3, 0)
                Matrice(c, 1) = -Matrice(c - 3, 1)
                Matrice(c, 2) = -Matrice(c - 3, 2)
                Matrice(c, 3) = Matrice(c - 1, 3)

                ' The last block ends at row 48, which fills all fw = 49 rows.
                ReDim Liste_indices_init(fw - 1, 3)
                c = 0
                For c = 0 To fw - 1

                    ' M(ih, ik, il)
                    Matrice_Liste_ih = Matrice(c, 0)
                    Matrice_Liste_ik = Matrice(c, 1)
                    Matrice_Liste_il = Matrice(c, 3)

                    ' The third index is dropped: columns 0, 1 and 3 become h, k, l, so (−1,1,0,2)
                    ' becomes (−1,1,2).
                    Liste_indices(c, 1) = Matrice(c, 0)
                    Liste_indices(c, 2) = Matrice(c, 1)
                    Liste_indices(c, 3) = Matrice(c, 3)

                Next
            End If

            ' Centring filter. Rows are compacted in place with a as the write cursor; because a
            ' never passes b, no row is overwritten before it is read.
            a = -1

            Select Case La_Phase.Motif
                ' Motifs "P" and "R" keep every row, so the copy lands on itself.
                Case "P"
                    For b = 0 To fw - 1
                        a = a + 1
                        Liste_indices(a, 1) = Liste_indices(b, 1)
                        Liste_indices(a, 2) = Liste_indices(b, 2)
                        Liste_indices(a, 3) = Liste_indices(b, 3)
                    Next

                Case "R"

                    For b = 0 To fw - 1
                        a = a + 1
                        Liste_indices(a, 1) = Liste_indices(b, 1)
                        Liste_indices(a, 2) = Liste_indices(b, 2)
                        Liste_indices(a, 3) = Liste_indices(b, 3)
                    Next
                Case "A" ' "A" face centered
                    For b = 0 To fw - 1
                        ' CInt(x/2)*2 = x tests whether x is even. For odd x, x/2 ends in .5, CInt
                        ' rounds to an even integer and doubling misses x: 3 → 1.5 → 2 → 4 ≠ 3.
                        ' A-centring keeps rows with k+l even.
                        If CInt((Liste_indices(b, 2) + Liste_indices(b, 3)) / 2) * 2 = Liste_indices(b, 2) + Liste_indices(b, 3) Then
                            a = a + 1
                            Liste_indices(a, 1) = Liste_indices(b, 1)
                            Liste_indices(a, 2) = Liste_indices(b, 2)
                            Liste_indices(a, 3) = Liste_indices(b, 3)

                        End If
                    Next b

                Case "B" ' "B" face centered
                    For b = 0 To fw - 1
                        ' B-centring keeps rows with h+l even.
                        If CInt((Liste_indices(b, 1) + Liste_indices(b, 3)) / 2) * 2 = Liste_indices(b, 1) + Liste_indices(b, 3) Then
                            a = a + 1
                            Liste_indices(a, 1) = Liste_indices(b, 1)
                            Liste_indices(a, 2) = Liste_indices(b, 2)
                            Liste_indices(a, 3) = Liste_indices(b, 3)
                        End If
                    Next b
                Case "C" ' "C" face centered
                    For b = 0 To fw - 1
                        ' C-centring keeps rows with h+k even.
                        If CInt((Liste_indices(b, 1) + Liste_indices(b, 2)) / 2) * 2 = Liste_indices(b, 1) + Liste_indices(b, 2) Then
                            a = a + 1
                            Liste_indices(a, 1) = Liste_indices(b, 1)
                            Liste_indices(a, 2) = Liste_indices(b, 2)
                            Liste_indices(a, 3) = Liste_indices(b, 3)
                        End If
                    Next b
                Case "I"
                    For b = 0 To fw - 1
                        ' I-centring keeps rows with h+k+l even, so (1,1,0) passes and (1,0,0) is
                        ' removed.
                        If CInt((Liste_indices(b, 1) + Liste_indices(b, 2) + Liste_indices(b, 3)) / 2) * 2 = Liste_indices(b, 1) + Liste_indices(b, 2) + Liste_indices(b, 3) Then
                            a = a + 1
                            Liste_indices(a, 1) = Liste_indices(b, 1)
                            Liste_indices(a, 2) = Liste_indices(b, 2)
                            Liste_indices(a, 3) = Liste_indices(b, 3)
                        End If
                    Next b
                Case "F"
                    For b = 0 To fw - 1
                        ' And binds tighter than Or, so a row is kept when h, k and l are all even
                        ' or all odd: (1,1,1) and (2,0,0) pass, while (1,1,0) does not.
                        If CInt(Liste_indices(b, 1) / 2) * 2 = Liste_indices(b, 1) And CInt(Liste_indices(b, 2) / 2) * 2 = Liste_indices(b, 2) And CInt(Liste_indices(b, 3) / 2) * 2 = Liste_indices(b, 3) Or Not (CInt(Liste_indices(b, 1) / 2) * 2 = Liste_indices(b, 1)) And Not (CInt(Liste_indices(b, 2) / 2) * 2 = Liste_indices(b, 2)) And Not (CInt(Liste_indices(b, 3) / 2) * 2 = Liste_indices(b, 3)) Then
                            a = a + 1
                            Liste_indices(a, 1) = Liste_indices(b, 1)
                            Liste_indices(a, 2) = Liste_indices(b, 2)
                            Liste_indices(a, 3) = Liste_indices(b, 3)
                        End If
                    Next b

            End Select

            ' A Motif outside the listed cases keeps nothing, which leaves fw at 0 and famille
            ' empty.
            fw = a + 1
            ' famille is recreated with one entry per surviving plane. Row r of famille matches
            ' row r of Liste_indices, and every later filter moves both together to keep that
            ' match.
            ReDim La_Phase.famille(fw - 1)

            ' Determination de la distance entre deux noeuds 
            If (La_Phase.SystemCrist = "Trigonal") Then
                a_cub = La_Phase.latt_a
                b_cub = La_Phase.Latt_b
                c_cub = La_Phase.latt_c

                ' Cell angles arrive in degrees and are converted to radians.
                alpha_rd = La_Phase.latt_al * Math.PI / 180
                beta_rd = La_Phase.latt_be * Math.PI / 180
                gamma_rd = La_Phase.latt_ga * Math.PI / 180

                ' The trigonal branch uses only a and alpha. Angle_Z and Angle_Y are derived from
                ' them, and tempon is a quadratic form in h, k, l with cos(Angle_Z) weighting the
                ' cross terms; b, c, beta and gamma do not enter tempon.
                Angle_Z = 2 * Math.Acos(1 / 2 / Math.Cos(alpha_rd / 2))
                Angle_Y = 1 / a_cub / Math.Sin(alpha_rd) / Math.Sin(Angle_Z)
                bb2 = b_cub * b_cub
                cc2 = c_cub * c_cub
                ab2_inv = Math.Sin(gamma_rd)
                ac2_inv = Math.Sin(gamma_rd)
                bc2_inv = Math.Cos(gamma_rd)

                For k1 = 0 To fw - 1
                    h1 = Liste_indices(k1, 1)
                    k2 = Liste_indices(k1, 2)
                    l2 = Liste_indices(k1, 3)

                    ' d_hkl is set to 10 / sqrt(tempon). When tempon is within 1e-12 of zero, a
                    ' message is shown and d_hkl is not assigned for that row.
                    tempon = (h1 * h1 + k2 * k2 + l2 * l2 + 2 * (k2 * l2 + l2 * h1 + h1 * k2) * Math.Cos(Angle_Z)) * Angle_Y * Angle_Y

                    If Math.Abs(tempon) < 0.000000000001 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        De_dummy = Math.Sqrt(tempon)
                        d_initial = 10 / De_dummy
                        La_Phase.famille(k1).d_hkl = CSng(d_initial)
                    End If
                Next k1

            Else ' Classique (Ortho Monocl triclinic orthorhombic)
                ' Lattice parameters

                a_cub = La_Phase.latt_a
                b_cub = La_Phase.Latt_b
                c_cub = La_Phase.latt_c

                alpha_rd = La_Phase.latt_al * Math.PI / 180
                beta_rd = La_Phase.latt_be * Math.PI / 180
                gamma_rd = La_Phase.latt_ga * Math.PI / 180

                aa2 = a_cub * a_cub
                bb2 = b_cub * b_cub
                cc2 = c_cub * c_cub

                Cosinus = Math.Cos(alpha_rd)
                Cosinus2 = Math.Cos(beta_rd)
                Cosinus3 = Math.Cos(gamma_rd)

                Sinus = Math.Sin(alpha_rd)
                Sinus2 = Math.Sin(beta_rd)
                Sinus3 = Math.Sin(gamma_rd)

                Cosinus_carre = Cosinus * Cosinus
                Cosinus2_carre = Cosinus2 * Cosinus2
                Cosinus3_carre = Cosinus3 * Cosinus3

                Sinus_carre = Sinus * Sinus
                Sinus2_carre = Sinus2 * Sinus2
                Sinus3_carre = Sinus3 * Sinus3

                For k1 = 0 To fw - 1

                    h1 = Liste_indices(k1, 1)
                    k2 = Liste_indices(k1, 2)
                    l2 = Liste_indices(k1, 3)

                    ' This numerator depends only on the three cell angles, not on h, k, l.
                    d2_1_h_p_k_p_l = (1 - Cosinus_carre - Cosinus2_carre - Cosinus3_carre + 2 * Cosinus * Cosinus2 * Cosinus3)

                    ' Millers indices

                    test_h_k = (h1 * h1 / aa2 * Sinus_carre + k2 * k2 / bb2 * Sinus2_carre + l2 * l2 / cc2 * Sinus3_carre)

                    ' The three cross terms are subtracted, so the denominator equals h²sin²α/a² +
                    ' k²sin²β/b² + l²sin²γ/c² + 2kl/(bc)(cosβcosγ − cosα) + 2hl/(ca)(cosαcosγ −
                    ' cosβ) + 2hk/(ab)(cosαcosβ − cosγ).
                    test_h_k_direct = 2 * k2 * l2 / b_cub / c_cub * (Cosinus - Cosinus2 * Cosinus3)
                    test_h_k_perpend = 2 * h1 * l2 / c_cub / a_cub * (Cosinus2 - Cosinus * Cosinus3)
                    test_h_k_perpen = 2 * k2 * h1 / a_cub / b_cub * (Cosinus3 - Cosinus * Cosinus2)

                    ' Worked case: a = b = c = 4 with right angles gives a numerator of 1 and a
                    ' denominator of (h²+k²+l²)/16. For (1,1,0), d² = 8 and d_hkl = 10·√8 ≈ 28.28.
                    d2_1_h_p_k_p_l = d2_1_h_p_k_p_l / (test_h_k - test_h_k_direct - test_h_k_perpend - test_h_k_perpen)

                    ' A value under 1e-12, including a negative result from a degenerate cell,
                    ' shows a message and leaves d_hkl unassigned for the row.
                    If (d2_1_h_p_k_p_l < 0.000000000001) Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        d_initial = 10 * Math.Sqrt(d2_1_h_p_k_p_l) ' sqrt

                        La_Phase.famille(k1).d_hkl = CSng(d_initial)

                    End If
                Next k1

            End If

            Dim Distance_N = Le_DD * param_scan.Acquisition_settings_Lambda * Largeur / param_scan.EBSD_detector_Width_mm
            ' The defaults are replaced by the phase's thresholds: hh is the lower bound on d_hkl
            ' and k_p_iplans the lower bound on the normalized structure factor.
            hh = La_Phase.seuil_dhkl
            k_p_iplans = La_Phase.seuil_fact_struct


            'Elimination des plans avec d_hkl trop faible
            'Struct_fact() pas encore renseigne
            f = -1
            ' Keeps planes with d_hkl strictly above hh. famille and Liste_indices share the write
            ' cursor f so their rows stay aligned. Only d_hkl moves here, because famille's h, k,
            ' l are not written yet.
            For i = 0 To fw - 1
                If La_Phase.famille(i).d_hkl > hh Then ' filter of d_hkl

                    f = f + 1
                    La_Phase.famille(f).d_hkl = La_Phase.famille(i).d_hkl
                    Liste_indices(f, 1) = Liste_indices(i, 1)
                    Liste_indices(f, 2) = Liste_indices(i, 2)
                    Liste_indices(f, 3) = Liste_indices(i, 3)

                End If
            Next
            ' fw now counts the planes above the d threshold.
            fw = f + 1

            ' RECUPERER LES PARAMETRES POUR CALCULER LES FACTEURS DE STRUCTURE 
            'Remplir VecStructureFacteur
            For i = 0 To La_Phase.NbAtome - 1
                ' Linear search by name. When no row matches, the For loop ends with k =
                ' nb_spt_lus, and the copy below takes that row, which holds no data read from the
                ' file.
                For k = 0 To nb_spt_lus - 1
                    If (La_Phase.NomAtome(i) = Tableau_Idx_spt(k)) Then Exit For
                Next
                For b = 0 To 16
                    ' Copies the atom's 17 factors into row i. VecStructureFacteur has rows 0 to
                    ' 50, so a phase with more than 51 atoms throws here.
                    VecStructureFacteur(i, b) = Tableau_VecStructureFacteur(k, b)
                Next b

            Next i


            ' Initialisation 

            Vect_Ref = New Single(3) {}
            ' Vect_Ref(3) is set to 1 below as the homogeneous component, so the 4×4 Mat_Transfo
            ' can carry a translation as well as a rotation.
            Mat_Transfo = New Single(3, 3) {}

            '  Calcul du facteur de structure pour chaque plan reflecteur 
            ReDim VectCoord_X(La_Phase.NbAtome - 1, 198)
            ' One row per atom, with up to 199 equivalent positions per atom; column 0 holds the
            ' reference site.
            ReDim VectCoord_Y(La_Phase.NbAtome - 1, 198)
            ReDim VectCoord_Z(La_Phase.NbAtome - 1, 198)

            With La_Phase

                For i = 0 To .NbAtome - 1
                    ' x − Int(x) wraps a fractional coordinate into [0,1), because Int rounds
                    ' toward minus infinity: −0.25 gives 0.75 and 1.5 gives 0.5.
                    Vect_Ref(0) = .Coord_X(i) - Int(.Coord_X(i))
                    Vect_Ref(1) = .Coord_Y(i) - Int(.Coord_Y(i))
                    Vect_Ref(2) = .Coord_Z(i) - Int(.Coord_Z(i))
                    Vect_Ref(3) = 1
                    indice_Spt = -1
                    ' Le_Wyck is indexed by space group number minus one. A site is matched by
                    ' multiplicity and letter joined as text, so 4 and "a" compare as "4a".
                    For c = 0 To Le_Wyck(.Spatial_Grp - 1).Nb_Wyck - 1
                        If (.wyckoff_multi(i).ToString & .wyckoff_letter(i) = Le_Wyck(.Spatial_Grp - 1).Multi(c).ToString & Le_Wyck(.Spatial_Grp - 1).letter(c)) Then
                            indice_Spt = c

                            Exit For
                        End If
                    Next
                    ' An unmatched site shows a message and leaves the method directly, bypassing
                    ' the outer Catch. famille then holds the filtered d_hkl values but no
                    ' structure factors.
                    If (indice_Spt < 0) Then

                        MsgBox("Wyckoff notation not found!")
                        Exit Sub

                    End If
                    ' The multiplicity from the table overwrites the phase's stored value and sets
                    ' how many positions the phase sums below cover.
                    .wyckoff_multi(i) = Le_Wyck(.Spatial_Grp - 1).Multi(indice_Spt)
                    VectCoord_X(i, 0) = Vect_Ref(0)
                    VectCoord_Y(i, 0) = Vect_Ref(1)
                    VectCoord_Z(i, 0) = Vect_Ref(2)

                    ' Positions 1 to Multi − 1 apply the site's symmetry operations in turn, each
                    ' parsed from text by Phases_IO.Decortique_sym, and each result is wrapped
                    ' into [0,1) like the reference.
                    For a = 1 To Le_Wyck(.Spatial_Grp - 1).Multi(indice_Spt) - 1
                        Mat_Transfo = Phases_IO.Decortique_sym(Le_Wyck(.Spatial_Grp - 1).Equi(indice_Spt).Txt(a))

                        ' MatrixVECT_Sng is called once per component with the same inputs, and
                        ' one component of the result is taken each time.
                        vecteur.X = MatrixVECT_Sng(Mat_Transfo, Vect_Ref)(0)
                        vecteur.Y = MatrixVECT_Sng(Mat_Transfo, Vect_Ref)(1)
                        vecteur.Z = MatrixVECT_Sng(Mat_Transfo, Vect_Ref)(2)
                        VectCoord_X(i, a) = vecteur.X - Int(vecteur.X)
                        VectCoord_Y(i, a) = vecteur.Y - Int(vecteur.Y)
                        VectCoord_Z(i, a) = vecteur.Z - Int(vecteur.Z)

                    Next a
                Next i

            End With

            For k = 0 To fw - 1

                Dim Plan_hkl As Single
                ' For non-hexagonal phases, the phase sum uses h, k, l directly as the plane
                ' vector.
                Plan_hkl = Liste_indices(k, 1)
                Dim Plan_kl As Single
                Plan_kl = Liste_indices(k, 2)
                Dim Plan_l As Single
                Plan_l = Liste_indices(k, 3)
                If La_Phase.SystemCrist = "Hexagonal" Then

                    Dim p1 As Single = Liste_indices(k, 1)
                    Dim p2 As Single = Liste_indices(k, 2)
                    Dim p3 As Single = Liste_indices(k, 3)

                    ' Hexagonal indices are mapped to (h·√3/2, k − h/2, l·c/a) and scaled to unit
                    ' length. (1,0,0) gives (0.866, −0.5, 0), whose length is already 1, and
                    ' (0,0,1) gives (0,0,1) for any c/a.
                    Plan_hkl = p1 * Math.Sqrt(3) / 2
                    Plan_kl = p2 - p1 / 2
                    Plan_l = p3 * La_Phase.latt_c / La_Phase.latt_a

                    Dim Norme_d3 As Single = CSng(Math.Sqrt((Plan_hkl * Plan_hkl + Plan_kl * Plan_kl + Plan_l * Plan_l)))

                    Plan_hkl = Plan_hkl / Norme_d3
                    Plan_kl = Plan_kl / Norme_d3
                    Plan_l = Plan_l / Norme_d3
                End If
                ' Determination du sinus 
                u = 0.5 / La_Phase.famille(k).d_hkl

                ' Determination du facteur de structure 
                ' Recherche des 2 sinus/theta encadrants le sin/theta du spot

                For c = 0 To 16
                    ' u is 0.5/d_hkl, so d_hkl = 28.28 gives u ≈ 0.0177. The loop stops at the
                    ' first threshold not below u; if u exceeds all of them, it ends with c = 17.
                    If (u <= sinusseuils(c)) Then Exit For
                Next c

                ' Initialisation pour le calcul de l'intensite du spot
                e = c
                ' e is the upper end of the interpolation segment e−1..e. When c is 0, segment 0–1
                ' is used, and values above the last threshold are extrapolated from segment
                ' 15–16.
                If (c = 0) Then e = 1
                If (c = 17) Then e = 16


                ' Interpolation du facteur de diffusion pour chaque atome
                ' du plan

                ' Calcul du facteur de structure

                Cos_P = 0
                Sin_P = 0
                For i = 0 To La_Phase.NbAtome - 1
                    ' Linear interpolation of atom i's factor between thresholds e−1 and e,
                    ' extrapolating beyond the ends. Thresholds 0.0 and 0.1 with factors 10 and 8
                    ' and u = 0.05 give 9. Equal neighbouring thresholds would divide by zero.
                    factdif_atomi = VecStructureFacteur(i, e - 1) + (VecStructureFacteur(i, e) - VecStructureFacteur(i, e - 1)) / (sinusseuils(e) - sinusseuils(e - 1)) * (u - sinusseuils(e - 1))
                    Cos_P_i = 0
                    Sin_P_i = 0

                    For c = 0 To La_Phase.wyckoff_multi(i) - 1
                        ' Sums cos and sin of 2π(h·x + k·y + l·z) over every equivalent position
                        ' of atom i; both sums use the same phase argument.
                        Cos_P_i = Cos_P_i + Math.Cos(2 * Math.PI * (Plan_hkl * VectCoord_X(i, c) + Plan_kl * VectCoord_Y(i, c) + Plan_l * VectCoord_Z(i, c)))
                        Sin_P_i = Sin_P_i + Math.Sin(2 * Math.PI * (Plan_hkl * VectCoord_X(i, c) + Plan_kl * VectCoord_Y(i, c) + Plan_l * VectCoord_Z(i, c)))
                    Next

                    ' Each atom's sums are weighted by its interpolated factor and its occupancy,
                    ' then added to the plane's totals.
                    Cos_P = Cos_P + factdif_atomi * La_Phase.Occupancy(i) * Cos_P_i
                    Sin_P = Sin_P + factdif_atomi * La_Phase.Occupancy(i) * Sin_P_i
                Next

                ' Squared modulus of the structure factor: the real part squared plus the
                ' imaginary part squared.
                mod_S2_P = Cos_P * Cos_P + Sin_P * Sin_P

                ' Incident electron beam
                lambda = 1.956934 * param_scan.Microscope_Accelerating_voltage / 1000 + 1

                ' lambda depends only on the accelerating voltage, so lambda² is the same for
                ' every plane and cancels in the normalization below. A voltage setting of 20
                ' gives lambda = 1.03913868.
                La_Phase.famille(k).Struct_Fact = mod_S2_P * lambda ^ 2
            Next k

            ' Renormalisation pour avoir une value inf ou egal a 1
            Struct_fact_max = La_Phase.famille(0).Struct_Fact

            ' Largest factor among the surviving planes, starting from row 0, so at least one
            ' plane is required.
            For k = 0 To fw - 1
                If (La_Phase.famille(k).Struct_Fact > Struct_fact_max) Then
                    Struct_fact_max = La_Phase.famille(k).Struct_Fact
                End If
            Next k

            ' After the division, the strongest plane has a factor of 1. If every factor is 0, the
            ' division gives NaN for all rows and the filter below drops them all.
            For k = 0 To fw - 1
                La_Phase.famille(k).Struct_Fact = La_Phase.famille(k).Struct_Fact / Struct_fact_max
            Next k


            'Elimination des plans avec facteur de structure faible

            f = -1
            ' Keeps factors strictly above k_p_iplans, using the same cursor scheme. This is the
            ' first step that writes h, k, l into famille, taken from the aligned Liste_indices
            ' rows.
            For i = 0 To fw - 1
                If La_Phase.famille(i).Struct_Fact > k_p_iplans Then ' filter of the structure factor

                    f = f + 1
                    La_Phase.famille(f).d_hkl = La_Phase.famille(i).d_hkl
                    La_Phase.famille(f).h = Liste_indices(i, 1)
                    La_Phase.famille(f).k = Liste_indices(i, 2)
                    La_Phase.famille(f).l = Liste_indices(i, 3)

                    Liste_indices(f, 1) = Liste_indices(i, 1)
                    Liste_indices(f, 2) = Liste_indices(i, 2)
                    Liste_indices(f, 3) = Liste_indices(i, 3)

                    La_Phase.famille(f).Struct_Fact = La_Phase.famille(i).Struct_Fact
                End If
            Next
            ' fw now counts the planes passing both thresholds.
            fw = f + 1

            ' Tri par ordre decroissant des facteurs_struct
            For i = 0 To fw - 1
                ' Bubble sort, largest factor first. Each swap moves h, k, l and d_hkl along with
                ' the factor, through a Double temporary converted back with CSng. Tied factors
                ' keep their order, since only a strict less-than triggers a swap.
                For j = 0 To fw - 2 - i
                    If (La_Phase.famille(j).Struct_Fact < (La_Phase.famille(j + 1).Struct_Fact)) Then
                        tempon = La_Phase.famille(j).Struct_Fact
                        La_Phase.famille(j).Struct_Fact = (La_Phase.famille(j + 1).Struct_Fact)
                        La_Phase.famille(j + 1).Struct_Fact = CSng(tempon)
                        tempon = (La_Phase.famille(j).h)
                        La_Phase.famille(j).h = (La_Phase.famille(j + 1).h)
                        La_Phase.famille(j + 1).h = CSng(tempon)
                        tempon = (La_Phase.famille(j).k)
                        La_Phase.famille(j).k = (La_Phase.famille(j + 1).k)
                        La_Phase.famille(j + 1).k = CSng(tempon)
                        tempon = (La_Phase.famille(j).l)
                        La_Phase.famille(j).l = (La_Phase.famille(j + 1).l)
                        La_Phase.famille(j + 1).l = CSng(tempon)
                        tempon = (La_Phase.famille(j).d_hkl)
                        La_Phase.famille(j).d_hkl = (La_Phase.famille(j + 1).d_hkl)
                        La_Phase.famille(j + 1).d_hkl = CSng(tempon)
                    End If
                Next
            Next

            'Elimination des equivalents apres reordonnancement de la famille
            f = -1
            ' Collapses runs of factors that agree within 1e-6. Row a is kept only when it differs
            ' from row a+1, so each run is represented by its last row: factors 1.0, 1.0, 0.5 keep
            ' rows 1 and 2.
            For a = 0 To fw - 2
                If Math.Abs(La_Phase.famille(a).Struct_Fact - La_Phase.famille(a + 1).Struct_Fact) > 0.000001 Then
                    f = f + 1
                    La_Phase.famille(f).d_hkl = La_Phase.famille(a).d_hkl
                    La_Phase.famille(f).h = La_Phase.famille(a).h
                    La_Phase.famille(f).k = La_Phase.famille(a).k
                    La_Phase.famille(f).l = La_Phase.famille(a).l

                    La_Phase.famille(f).Struct_Fact = La_Phase.famille(a).Struct_Fact
                End If
            Next a
            ' The last row has no successor and is always kept. With fw = 0 this reads
            ' famille(−1), and control reaches the outer Catch.
            f = f + 1
            La_Phase.famille(f).d_hkl = La_Phase.famille(fw - 1).d_hkl
            La_Phase.famille(f).h = La_Phase.famille(fw - 1).h
            La_Phase.famille(f).k = La_Phase.famille(fw - 1).k
            La_Phase.famille(f).l = La_Phase.famille(fw - 1).l
            La_Phase.famille(f).Struct_Fact = La_Phase.famille(fw - 1).Struct_Fact

            fw = f + 1
            La_Phase.Nb_Famille = fw

            ' Shrinks famille to the kept rows and preserves their contents.
            ReDim Preserve La_Phase.famille(fw - 1)
            ' Elements start as Nothing, which compares equal to 0 in the test below, so only rows
            ' set to 1 count as equivalent.
            ReDim Is_Equi_k(fw - 1)

            ' Suppression des plans Equivalents
            For Indice_k = 0 To fw - 1

                vect_k.x = La_Phase.famille(Indice_k).h
                vect_k.y = La_Phase.famille(Indice_k).k
                vect_k.z = La_Phase.famille(Indice_k).l

                ' Each row is compared with every later row. Because the rows are sorted, the copy
                ' with the higher structure factor is the one kept.
                For indice_k_p = Indice_k + 1 To fw - 1

                    vect_k_p.x = La_Phase.famille(indice_k_p).h
                    vect_k_p.y = La_Phase.famille(indice_k_p).k
                    vect_k_p.z = La_Phase.famille(indice_k_p).l

                    ' The absolute value makes opposite directions count as collinear, along with
                    ' parallel ones.
                    Val_prod_Scal_norm = Math.Abs(Prod_Scal_Norm(vect_k, vect_k_p))
                    If virecolineaire Then
                        ' With virecolineaire set, a collinear pair is merged only if Norm_vect
                        ' gives equal lengths within 1e-5. Without it, any pair whose value is
                        ' within 0.001 of 1 is merged.
                        If (Math.Abs(Val_prod_Scal_norm - 1) < 0.001) And Math.Abs(Norm_vect(vect_k) - Norm_vect(vect_k_p)) < 0.00001 Then

                            ' On conserve le premier classe et on rejette le second 
                            Is_Equi_k(indice_k_p) = 1

                        End If

                    Else

                        If (Math.Abs(Val_prod_Scal_norm - 1) < 0.001) Then
                            Is_Equi_k(indice_k_p) = 1
                        End If

                    End If
                Next indice_k_p

            Next Indice_k

            f = -1
            ' Final compaction keeps the unmarked rows, copying d_hkl, h, k, l and the factor.
            For Indice_k = 0 To fw - 1
                If (Is_Equi_k(Indice_k) = 0) Then

                    f = f + 1

                    La_Phase.famille(f).d_hkl = La_Phase.famille(Indice_k).d_hkl
                    La_Phase.famille(f).h = La_Phase.famille(Indice_k).h
                    La_Phase.famille(f).k = La_Phase.famille(Indice_k).k
                    La_Phase.famille(f).l = La_Phase.famille(Indice_k).l

                    La_Phase.famille(f).Struct_Fact = La_Phase.famille(Indice_k).Struct_Fact

                End If
            Next Indice_k
            fw = f + 1
            ' Nb_Famille is set again after both duplicate passes and matches the new famille
            ' length.
            La_Phase.Nb_Famille = fw
            ReDim Preserve La_Phase.famille(fw - 1)


            Dim lanot As String = ""

            For i = 0 To fw - 1
                ' Each kept family gets an equivalence code and the symmetry matrices that
                ' SymMatLoadIndexation loads for that code and the crystal system.
                La_Phase.famille(i).equi_code = Find_Equi_Code(La_Phase.famille(i))
                La_Phase.famille(i).LesMatSyms = SymMatLoadIndexation(La_Phase.SystemCrist, La_Phase.famille(i).equi_code, 0)
                ' nbysm is the element count divided by 9, so 216 elements give 24 matrices.
                La_Phase.famille(i).nbysm = La_Phase.famille(i).LesMatSyms.Length / 9
                lanot &= "Famille " & i.ToString & "/" & (fw - 1).ToString & " equi_code : " & La_Phase.famille(i).equi_code.ToString & " NBysm : " & La_Phase.famille(i).nbysm.ToString & vbCr
            Next


        Catch ex As Exception
            ' Any exception after the scattering file is read ends here with a message, including
            ' index overflow in the fixed-size arrays. La_Phase keeps whatever was written before
            ' the failure.
            MsgBox("arrret inopine")
        End Try

    End Sub


End Module

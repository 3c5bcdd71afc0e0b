' Builds, for every crystal phase, the list of reflector plane families used for diffraction
' conditions. It loads an atomic scattering table from an INI file under mypath, then generates
' candidate (h,k,l) indices: a fixed 43-entry four-index list for Motif "P", otherwise every index
' triple up to the phase's maximum plus sign variants. It keeps the candidates the centring letter
' allows, computes each d_hkl from the cell parameters and derives a normalised scattering
' intensity. Entries passing the d_hkl and intensity thresholds are sorted by falling intensity,
' thinned of equal intensities and of entries Prod_Scal_Norm matches to an earlier one, and
' written to les_phases(ph).famille with their symmetry matrices. The shared indices array is
' compacted in place at every filter, so its rows must stay in step with famille.
Partial Public Class ECCI_Diffraction_Condition
    Inherits Form


    ''' <summary>
    ''' The indice_max argument is overwritten before use, so the caller's value has no effect.
    ''' virecolineaire changes only the equivalence test near the end. Results go into
    ''' les_phases(ph): famille, Nb_Famille and, for each family, equi_code, LesMatSyms and nbysm.
    ''' </summary>
    Sub Generation_Familles_newHEXA(ByVal indice_max As Integer, Optional ByVal virecolineaire As Boolean = False)

        Dim i As Long
        Dim u As Long
        Dim v As Long
        Dim w As Long
        Dim j As Long
        Dim i_max As Long
        Dim j_max As Long
        Dim ph As Integer
        Dim lstream As System.IO.StreamReader
        Dim par() As String
        Dim temp As String

        Dim r As Double
        Dim theta_bragg As Double
        Dim d_phi As Double
        Dim d_rho As Double

        Dim n_g_ang As Long

        ' Initial thresholds only; each phase replaces both with its seuil_dhkl and
        ' seuil_fact_struct before any comparison is made.
        Dim d_hkl_max As Single = 0.01
        Dim struct_fact_min As Single = 0.05
        Dim struct_fact_max As Single

        Dim nombre_electron As Single

        Dim max_nombre As Single
        Dim min_nombre As Single
        Dim s As Double
        Dim Cur_nbys As Integer
        Dim max_index As Integer
        Dim d_id As Double

        ' Takes the largest max_indices_reflecteurs over all phases, so the arrays sized below can
        ' hold every phase's enumeration.
        indice_max = 0

        'Calcul de l'indice max en fct des plans hexagonaux max

        For ph = 0 To Declaration_indexation.NbPhases - 1
            If indice_max < Declaration_indexation.les_phases(ph).max_indices_reflecteurs Then
                indice_max = Declaration_indexation.les_phases(ph).max_indices_reflecteurs
            End If
        Next

        ' The upper bound 4n³+6n²+3n equals ((2n+1)³−1)/2, which is 62 for n = 2. The sign
        ' expansion below writes at most that many rows, so it fits exactly. Column 0 is never
        ' used; columns 1 to 3 hold the three indices. The "P" branch writes 43 rows, so at least
        ' 43 rows are always allocated.
        Dim indices(Math.Max(42, CInt(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max)), 3) As Integer
        ' indices_old holds the raw enumerated triples before sign expansion; (indice_max+1)³+1
        ' rows covers the (n+1)³−1 triples of any phase.
        Dim indices_old(CInt((indice_max + 1) ^ 3), 3) As Integer
        For ph = 0 To Declaration_indexation.NbPhases - 1
            Dim prov_indices(CInt(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max)) As Declaration_indexation.plan_hkl
        Next

        Dim coeff_n As Single
        Dim Coeff_c As Single
        Dim coeff_s As Single

        Dim coeff_n_prov As Double
        Dim Coeff_c_prov As Double
        Dim coeff_s_prov As Double

        Dim sin_gamma As Double
        Dim sin_omega As Double
        Dim sin_eta As Double
        Dim cos2_gamma As Double
        Dim cos2_omega As Double
        Dim cos2_eta As Double
        Dim sin2_gamma As Double
        Dim sin2_omega As Double
        Dim sin2_eta As Double

        Dim gamma As Double
        Dim ff As Double
        Dim temp_ff As Double
        Dim temp_ff2 As Double
        Dim omega As Double
        Dim eta As Double
        Dim inu As Double
        Dim hh As Double
        Dim hd, gd As Double


        Dim b As Double
        Dim a As Double
        Dim c As Double
        ' The scattering table is read from the INI file, one row per element and at most 102 rows
        ' (0 to 101). Each row has a name, an integer number and 17 coefficients that pair with
        ' the 17 abscissae in d_asin.
        Dim Atom_Scat_Name(101) As String
        Dim Atom_Scat_Number(101) As Integer
        Dim Atom_Scat_Coef(101, 17) As Single
        Dim a_index As Double
        Dim b_term As Double
        Dim c_term As Double
        Dim loc_index As Integer
        Dim loc_liste_at(,) As Integer
        Dim d_hkl As Single
        Dim Coeff_Gauss As Single
        Dim d_asin(17) As Single
        Dim d_index As Long
        Dim coeff_asin As Single
        Dim global_index As Long
        Dim d_max As Single
        Dim d_nmax As Single
        Dim x_struct, y_struct As Single
        Dim x_temp, y_temp As Single
        Dim struc_fact As Single
        Dim struc_fact_n As Single
        Dim nbatom As Integer
        Dim counter As Long
        ' For each atom of the current phase (at most 51), A_occ holds the 17 coefficients copied
        ' from the matching table row.
        Dim A_occ(50, 17) As Single
        Dim struc_fact_temp As Single
        Dim struc_fact_top_max As Single
        Dim occupancy As Single
        Dim phi As Double
        Dim NbAtomREF As Long
        Dim atom_index As Integer
        Dim h, k, l As Single
        Dim hh_struc As Double
        Dim solution_gamma As Single
        Dim denom As Double
        Dim theta As Single
        Dim v_i As TORVATRO.Declaration_indexation.VecteurIndexation
        Dim v_j As TORVATRO.Declaration_indexation.VecteurIndexation
        Dim norme As Single
        Dim prodscal As Single
        Dim equi_code_temp As String
        Dim equiv() As Object


        'cf document "ECCI_atlas_2017.pdf"

        'Calcul des indices maximum à creuser pour les plans hexagonaux

        ' Code d'indexation des plans hexagonaux (h,k,l) = (a, b, -(a + b),c)

        'Génération des différentes combinaisons : pour 3 plans c'est (4i^3+6i^2+3i), pour 4 plans un peu plus compliqué...Combinaisons avec répétition d'ordre 3 parmi (2n+1).

        lstream = New System.IO.StreamReader(mypath & "\INI_FILE_TORVATRO_atom_scat.ini")
        ' Finally closes the reader whether or not parsing succeeds. Any exception, such as a line
        ' with fewer than 19 tokens or a non-numeric field, still reaches the caller.
        Try
        ' The header line supplies the abscissa grid: tokens 2 to 18 become d_asin(0..16), and the
        ' first two tokens are skipped. Empty tokens are dropped, so a run of separators counts as
        ' one. The lookup further down takes the first abscissa not below s, so it expects these
        ' values in increasing order.
        par = lstream.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

        d_asin(0) = CSng(par(2))
        d_asin(1) = CSng(par(3))
        d_asin(2) = CSng(par(4))
        d_asin(3) = CSng(par(5))
        d_asin(4) = CSng(par(6))
        d_asin(5) = CSng(par(7))
        d_asin(6) = CSng(par(8))
        d_asin(7) = CSng(par(9))
        d_asin(8) = CSng(par(10))
        d_asin(9) = CSng(par(11))
        d_asin(10) = CSng(par(12))
        d_asin(11) = CSng(par(13))
        d_asin(12) = CSng(par(14))
        d_asin(13) = CSng(par(15))
        d_asin(14) = CSng(par(16))
        d_asin(15) = CSng(par(17))
        d_asin(16) = CSng(par(18))



        ' global_index counts table rows here. It is reused later as a row counter for index
        ' enumeration, which is why the count is first saved in max_index.
        global_index = 0

        Do While (lstream.EndOfStream = False)
            ' Every remaining line is one element: its name, an integer number, then 17
            ' coefficients in the same column order as the header's abscissae. Every such line
            ' needs at least 19 tokens.
            par = lstream.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Atom_Scat_Name(global_index) = par(0)
            Atom_Scat_Number(global_index) = CInt(par(1))
            Atom_Scat_Coef(global_index, 0) = CSng(par(2))
            Atom_Scat_Coef(global_index, 1) = CSng(par(3))
            Atom_Scat_Coef(global_index, 2) = CSng(par(4))
            Atom_Scat_Coef(global_index, 3) = CSng(par(5))
            Atom_Scat_Coef(global_index, 4) = CSng(par(6))
            Atom_Scat_Coef(global_index, 5) = CSng(par(7))
            Atom_Scat_Coef(global_index, 6) = CSng(par(8))
            Atom_Scat_Coef(global_index, 7) = CSng(par(9))
            Atom_Scat_Coef(global_index, 8) = CSng(par(10))
            Atom_Scat_Coef(global_index, 9) = CSng(par(11))
            Atom_Scat_Coef(global_index, 10) = CSng(par(12))
            Atom_Scat_Coef(global_index, 11) = CSng(par(13))
            Atom_Scat_Coef(global_index, 12) = CSng(par(14))
            Atom_Scat_Coef(global_index, 13) = CSng(par(15))
            Atom_Scat_Coef(global_index, 14) = CSng(par(16))
            Atom_Scat_Coef(global_index, 15) = CSng(par(17))
            Atom_Scat_Coef(global_index, 16) = CSng(par(18))
            global_index += 1
        Loop
        Finally
            lstream.Close()
        End Try


        max_index = global_index

        For ph = 0 To NbPhases - 1

            ' Motif "P" takes a fixed list of four-index entries instead of an enumeration. Every
            ' other Motif, "R" included, goes through the general enumeration in the Else branch.
            If les_phases(ph).Motif = "P" Then
                ' Entry 0 plus seven groups of six rows gives 7×6+1 = 43, so the fixed list fills
                ' loc_liste_at exactly, ending at row 42.
                NbAtomREF = 43
                '               'Atomes allignés verticaement à l'atome de reférence 0,0
                ReDim loc_liste_at(NbAtomREF - 1, 3)

                ' Entry 0 is (0,0,0,2). Its third index is derived as −(h+k), which is 0 here.
                loc_index = -1

                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = 0
                loc_liste_at(loc_index, 1) = 0
                loc_liste_at(loc_index, 3) = 2
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index, 0) - loc_liste_at(loc_index, 1)
                '               Cercle rouge
                loc_index = loc_index + 1
                ' Each group of six starts from a seed. The next two rows cyclically permute its
                ' first three indices, and the last three rows negate the first three indices of
                ' the row three places back. From seed (1,0,−1,1) this gives (−1,1,0,1),
                ' (0,−1,1,1), (−1,0,1,1), (1,−1,0,1) and (0,1,−1,1).
                loc_liste_at(loc_index, 0) = 1
                loc_liste_at(loc_index, 1) = 0
                loc_liste_at(loc_index, 2) = -1
                loc_liste_at(loc_index, 3) = 1
                'Cercle vert
                loc_index = loc_index + 1
                ' In the cyclic permutation, new first = old third, new second = old first and new
                ' third = old second, so the three indices still sum to zero.
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                ' The fourth index is copied from the previous row rather than negated, so all six
                ' rows of a group share one fourth-index value.
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                '               Cercle rouge
                loc_index = loc_index + 1
                ' Same seed as the first group, with fourth index 2.
                loc_liste_at(loc_index, 0) = 1
                loc_liste_at(loc_index, 1) = 0
                loc_liste_at(loc_index, 2) = -1
                loc_liste_at(loc_index, 3) = 2
                'Cercle vert
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)

                '               Cercle rouge
                loc_index = loc_index + 1
                ' Same seed again, with fourth index 3.
                loc_liste_at(loc_index, 0) = 1
                loc_liste_at(loc_index, 1) = 0
                loc_liste_at(loc_index, 2) = -1
                loc_liste_at(loc_index, 3) = 3
                'Cercle vert
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                'Cercle rouge
                loc_index = loc_index + 1
                ' For seed (1,1,−2,2) the permutations give (−2,1,1,2) and (1,−2,1,2), followed by
                ' their three negatives.
                loc_liste_at(loc_index, 0) = 1
                loc_liste_at(loc_index, 1) = 1
                loc_liste_at(loc_index, 2) = -2
                loc_liste_at(loc_index, 3) = 2
                'Cercle vert
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                'Cercle rouge
                loc_index = loc_index + 1
                ' Same three-index seed as the previous group, with fourth index 0.
                loc_liste_at(loc_index, 0) = 1
                loc_liste_at(loc_index, 1) = 1
                loc_liste_at(loc_index, 2) = -2
                loc_liste_at(loc_index, 3) = 0
                'Cercle vert
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)

                '               Cercle rouge
                loc_index = loc_index + 1
                ' Seed (2,0,−2,1) doubles the first seed's three indices, with fourth index 1.
                loc_liste_at(loc_index, 0) = 2
                loc_liste_at(loc_index, 1) = 0
                loc_liste_at(loc_index, 2) = -2
                loc_liste_at(loc_index, 3) = 1
                'Cercle vert
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                'Cercle rouge
                loc_index = loc_index + 1
                ' Last group, with fourth index 5. It fills rows 37 to 42.
                loc_liste_at(loc_index, 0) = 1
                loc_liste_at(loc_index, 1) = 0
                loc_liste_at(loc_index, 2) = -1
                loc_liste_at(loc_index, 3) = 5
                'Cercle vert
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = loc_liste_at(loc_index - 1, 2)
                loc_liste_at(loc_index, 1) = loc_liste_at(loc_index - 1, 0)
                loc_liste_at(loc_index, 2) = loc_liste_at(loc_index - 1, 1)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)
                loc_index = loc_index + 1
                loc_liste_at(loc_index, 0) = -loc_liste_at(loc_index - 3, 0)
                loc_liste_at(loc_index, 1) = -loc_liste_at(loc_index - 3, 1)
                loc_liste_at(loc_index, 2) = -loc_liste_at(loc_index - 3, 2)
                loc_liste_at(loc_index, 3) = loc_liste_at(loc_index - 1, 3)

                ReDim indices_old(CInt((indice_max + 1) ^ 3), 3)
                'Position des atomes de la maille primitive

                loc_index = 0
                ' Only columns 0, 1 and 3 are read; column 2, −(h+k), is redundant. The first two
                ' become CInt(h − k/2) and CInt(k·√3/2). CInt rounds halves to even: (1,1,−2,2)
                ' gives 0.5 → 0 and 0.87 → 1, while (−1,1,0,1) gives −1.5 → −2.
                For loc_index = 0 To NbAtomREF - 1
                    coeff_n = loc_liste_at(loc_index, 0)
                    Coeff_c = loc_liste_at(loc_index, 1)
                    coeff_s = loc_liste_at(loc_index, 3)

                    'conversiondes coordonnées cclice en pseudo coord hexa.
                    indices(loc_index, 1) = CInt(coeff_n - Coeff_c / 2)
                    indices(loc_index, 2) = CInt(Coeff_c * Math.Sqrt(3) / 2)
                    ' The fourth index is scaled by latt_c/latt_a and rounded. With a ratio of
                    ' 1.6, a fourth index of 2 becomes CInt(3.2) = 3.
                    indices(loc_index, 3) = CInt(coeff_s * Declaration_indexation.les_phases(ph).latt_c / Declaration_indexation.les_phases(ph).latt_a)
                Next

            Else
                ' Enumerates every triple whose indices each run from 0 to this phase's own
                ' max_indices_reflecteurs, skipping (0,0,0). That is (n+1)³−1 rows, for example 26
                ' for n = 2.
                global_index = -1
                For i = 0 To les_phases(ph).max_indices_reflecteurs
                    For counter = 0 To les_phases(ph).max_indices_reflecteurs
                        For j = 0 To les_phases(ph).max_indices_reflecteurs
                            If Not (i = 0 And counter = 0 And j = 0) Then
                                global_index = global_index + 1
                                indices_old(global_index, 1) = i
                                indices_old(global_index, 2) = counter
                                indices_old(global_index, 3) = j
                            End If
                        Next
                    Next
                Next

                NbAtomREF = global_index + 1
                w = 0
                ' Sign expansion copies each triple. A triple with all indices nonzero adds three
                ' rows, each with one sign flipped (4 rows in all). A triple with exactly one zero
                ' adds one row with a nonzero index negated (2 rows). A triple with two zeros adds
                ' nothing. For n = 1 this gives 4 + 3×2 + 3 = 13 rows. Only single-sign flips
                ' occur, so (−1,−1,1) never appears.
                For m As Integer = 0 To NbAtomREF - 1
                    indices(w, 1) = indices_old(m, 1)
                    indices(w, 2) = indices_old(m, 2)
                    indices(w, 3) = indices_old(m, 3)
                    w = w + 1
                    If indices_old(m, 1) <> 0 And indices_old(m, 2) <> 0 And indices_old(m, 3) <> 0 Then
                        indices(w, 1) = -indices_old(m, 1)
                        indices(w, 2) = indices_old(m, 2)
                        indices(w, 3) = indices_old(m, 3)
                        w = w + 1
                        indices(w, 1) = indices_old(m, 1)
                        indices(w, 2) = -indices_old(m, 2)
                        indices(w, 3) = indices_old(m, 3)
                        w = w + 1
                        indices(w, 1) = indices_old(m, 1)
                        indices(w, 2) = indices_old(m, 2)
                        indices(w, 3) = -indices_old(m, 3)
                        w = w + 1
                    End If
                    If indices_old(m, 1) = 0 And indices_old(m, 3) <> 0 And indices_old(m, 2) <> 0 Then
                        indices(w, 1) = indices_old(m, 1)
                        indices(w, 2) = indices_old(m, 2)
                        indices(w, 3) = -indices_old(m, 3)
                        w = w + 1
                    End If
                    If indices_old(m, 2) = 0 And indices_old(m, 1) <> 0 And indices_old(m, 3) <> 0 Then
                        indices(w, 1) = indices_old(m, 1)
                        indices(w, 2) = indices_old(m, 2)
                        indices(w, 3) = -indices_old(m, 3)
                        w = w + 1
                    End If
                    If indices_old(m, 3) = 0 And indices_old(m, 1) <> 0 And indices_old(m, 2) <> 0 Then
                        indices(w, 1) = indices_old(m, 1)
                        indices(w, 2) = -indices_old(m, 2)
                        indices(w, 3) = indices_old(m, 3)
                        w = w + 1
                    End If
                Next
                ' NbAtomREF now counts the expanded rows, which are the input to the centring
                ' filter below.
                NbAtomREF = w

            End If

            ' The centring filter compacts indices in place. u is the write row and w the read
            ' row, and u never passes w, so no unread row is overwritten. A Motif other than the
            ' listed letters keeps nothing and leaves u at −1.
            u = -1

            Select Case Declaration_indexation.les_phases(ph).Motif
                ' P and R keep every row; each row is copied onto itself.
                Case "P"
                    For w = 0 To NbAtomREF - 1
                        u = u + 1
                        indices(u, 1) = indices(w, 1)
                        indices(u, 2) = indices(w, 2)
                        indices(u, 3) = indices(w, 3)

                    Next
                Case "R"
                    For w = 0 To NbAtomREF - 1
                        u = u + 1
                        indices(u, 1) = indices(w, 1)
                        indices(u, 2) = indices(w, 2)
                        indices(u, 3) = indices(w, 3)
                    Next
                Case "A"
                    For w = 0 To NbAtomREF - 1
                        ' Parity test: CInt(x/2)*2 equals x only for even x, since an odd x can
                        ' never equal twice an integer. With k+l = 3, CInt(1.5) = 2 and 4 ≠ 3, so
                        ' the row is dropped. With k+l = −2 the row is kept.
                        If ((CInt((indices(w, 2) + indices(w, 3)) / 2)) * 2) = (indices(w, 2) + indices(w, 3)) Then
                            u = u + 1
                            indices(u, 1) = indices(w, 1)
                            indices(u, 2) = indices(w, 2)
                            indices(u, 3) = indices(w, 3)
                        End If
                    Next

                ' B keeps rows with h+l even, and C keeps rows with h+k even.
                Case "B"
                    For w = 0 To NbAtomREF - 1
                        If ((CInt((indices(w, 1) + indices(w, 3)) / 2)) * 2) = (indices(w, 1) + indices(w, 3)) Then
                            u = u + 1
                            indices(u, 1) = indices(w, 1)
                            indices(u, 2) = indices(w, 2)
                            indices(u, 3) = indices(w, 3)
                        End If
                    Next

                Case "C"
                    For w = 0 To NbAtomREF - 1
                        If ((CInt((indices(w, 1) + indices(w, 2)) / 2)) * 2) = (indices(w, 1) + indices(w, 2)) Then
                            u = u + 1
                            indices(u, 1) = indices(w, 1)
                            indices(u, 2) = indices(w, 2)
                            indices(u, 3) = indices(w, 3)
                        End If
                    Next

                Case "I"
                    For w = 0 To NbAtomREF - 1
                        If ((CInt((indices(w, 1) + indices(w, 2) + indices(w, 3)) / 2)) * 2) = (indices(w, 1) + indices(w, 2) + indices(w, 3)) Then
                            u = u + 1
                            indices(u, 1) = indices(w, 1)
                            indices(u, 2) = indices(w, 2)
                            indices(u, 3) = indices(w, 3)
                        End If
                    Next

                Case "F"
                    For w = 0 To NbAtomREF - 1
                        ' F keeps rows whose three indices are all even or all odd. Mixed parity,
                        ' such as (1,1,0), is dropped.
                        If ((CInt(indices(w, 1) / 2) * 2 = indices(w, 1)) And (CInt(indices(w, 2) / 2) * 2 = indices(w, 2)) And (CInt(indices(w, 3) / 2) * 2 = indices(w, 3))) _
                        Or ((CInt(indices(w, 1) / 2) * 2 <> indices(w, 1)) And (CInt(indices(w, 2) / 2) * 2 <> indices(w, 2)) And (CInt(indices(w, 3) / 2) * 2 <> indices(w, 3))) Then
                            u = u + 1
                            indices(u, 1) = indices(w, 1)
                            indices(u, 2) = indices(w, 2)
                            indices(u, 3) = indices(w, 3)
                        End If
                    Next

            End Select


            ' Cur_nbys is the row count after centring. famille is allocated fresh at that size,
            ' and one of the two branches below fills its d_hkl slots.
            Cur_nbys = u + 1
            ReDim les_phases(ph).famille(0 To Cur_nbys - 1)

            ' Trigonal phases use a formula in latt_a and latt_al alone; the loop below reads no
            ' other cell value.
            If les_phases(ph).SystemCrist = "Trigonal" Then

                a = Declaration_indexation.les_phases(ph).latt_a
                b = Declaration_indexation.les_phases(ph).Latt_b
                c = Declaration_indexation.les_phases(ph).latt_c
                gamma = Declaration_indexation.les_phases(ph).latt_al * Math.PI / 180
                omega = Declaration_indexation.les_phases(ph).latt_be * Math.PI / 180
                eta = Declaration_indexation.les_phases(ph).latt_ga * Math.PI / 180

                ' hd = 2·acos(1/(2·cos(al/2))). For al = 60°: cos 30° ≈ 0.866 and acos(0.577) ≈
                ' 54.74°, so hd ≈ 109.47° and cos hd ≈ −1/3. gd = 1/(a·sin al·sin hd) ≈
                ' 1/(0.8165·a) at that angle.
                hd = 2 * Math.Acos(1 / 2 / Math.Cos(gamma / 2))
                gd = (1 / a / Math.Sin(gamma) / Math.Sin(hd))

                inu = b * b
                hh_struc = c * c

                ff = Math.Sin(eta)
                temp_ff = Math.Sin(eta)

                temp_ff2 = Math.Cos(eta)
                For i = 0 To Cur_nbys - 1

                    coeff_n_prov = indices(i, 1)
                    Coeff_c_prov = indices(i, 2)
                    coeff_s_prov = indices(i, 3)

                    ' denom = (h²+k²+l² + 2(kl+lh+hk)·cos hd)·gd², and d_hkl = 10/√denom. At al =
                    ' 60° and a = 1, (1,0,0) gives denom = gd² ≈ 1.5, so d_hkl ≈ 10·0.8165 ≈
                    ' 8.165.
                    denom = (coeff_n_prov * coeff_n_prov + Coeff_c_prov * Coeff_c_prov + coeff_s_prov * coeff_s_prov + _
                    2 * (Coeff_c_prov * coeff_s_prov + coeff_s_prov * coeff_n_prov + coeff_n_prov * Coeff_c_prov) * Math.Cos(hd)) * (gd) * gd

                    ' A near-zero denom shows a message box and leaves that entry's d_hkl at its
                    ' allocated value; the loop then continues.
                    If (Math.Abs(denom) < 1.0E-12) Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        les_phases(ph).famille(i).d_hkl = 10 / Math.Sqrt(denom)

                    End If

                Next
            Else

                ' General cell: ff, temp_ff and temp_ff2 are the cosines of latt_al, latt_be and
                ' latt_ga. hh, inu and hh_struc are the squared edges a², b² and c².
                a = Declaration_indexation.les_phases(ph).latt_a
                b = Declaration_indexation.les_phases(ph).Latt_b
                c = Declaration_indexation.les_phases(ph).latt_c
                gamma = Declaration_indexation.les_phases(ph).latt_al * Math.PI / 180
                omega = Declaration_indexation.les_phases(ph).latt_be * Math.PI / 180
                eta = Declaration_indexation.les_phases(ph).latt_ga * Math.PI / 180

                hh = a * a
                inu = b * b
                hh_struc = c * c


                ff = Math.Cos(gamma)
                temp_ff = Math.Cos(omega)
                temp_ff2 = Math.Cos(eta)

                sin_gamma = Math.Sin(gamma)
                sin_omega = Math.Sin(omega)
                sin_eta = Math.Sin(eta)

                cos2_gamma = ff * ff
                cos2_omega = temp_ff * temp_ff
                cos2_eta = temp_ff2 * temp_ff2
                sin2_gamma = sin_gamma * sin_gamma
                sin2_omega = sin_omega * sin_omega
                sin2_eta = sin_eta * sin_eta

                For w = 0 To Cur_nbys - 1
                    coeff_n_prov = indices(w, 1)
                    Coeff_c_prov = indices(w, 2)
                    coeff_s_prov = indices(w, 3)

                    ' This is the standard triclinic spacing relation. d² is the factor (1 −
                    ' cos²al − cos²be − cos²ga + 2·cos al·cos be·cos ga) divided by the index
                    ' term. That factor does not depend on the indices.
                    denom = 1 - cos2_gamma - cos2_omega - cos2_eta + 2 * ff * temp_ff * temp_ff2
                    a_index = coeff_n_prov * coeff_n_prov / hh * sin2_gamma + Coeff_c_prov * Coeff_c_prov / inu * sin2_omega + coeff_s_prov * coeff_s_prov / hh_struc * sin2_eta
                    ' Cross terms: b_term pairs k with l and cos al, c_term pairs h with l and cos
                    ' be, and phi pairs h with k and cos ga. Each term subtracts the product of
                    ' the other two cosines.
                    b_term = 2 * Coeff_c_prov * coeff_s_prov / b / c * (ff - temp_ff * temp_ff2)
                    c_term = 2 * coeff_n_prov * coeff_s_prov / c / a * (temp_ff - ff * temp_ff2)
                    phi = 2 * Coeff_c_prov * coeff_n_prov / a / b * (temp_ff2 - ff * temp_ff)

                    ' For a cubic cell with a = b = c = 4 and all angles 90°, the factor is 1 and
                    ' (1,1,0) gives a_index = 2/16. So d² = 8 and d_hkl = 10·√8 ≈ 28.28.
                    denom = denom / (a_index - b_term - c_term - phi)

                    ' The test is signed, so a negative ratio, not only a tiny one, shows the
                    ' message and leaves d_hkl at its allocated value.
                    If denom < 1.0E-12 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        les_phases(ph).famille(w).d_hkl = 10 * Math.Sqrt(denom)

                    End If
                Next
            End If

            d_id = Le_DD * param_scan.Acquisition_settings_Lambda * Largeur / param_scan.EBSD_detector_Width_mm

            ' Per-phase thresholds: d_hkl must exceed seuil_dhkl here, and the normalised
            ' intensity must exceed seuil_fact_struct further down. Both comparisons are strict.
            d_hkl_max = les_phases(ph).seuil_dhkl
            struct_fact_min = les_phases(ph).seuil_fact_struct

            'filtre sur les d_hkl trop petit
            u = -1
            ' Compaction in place keeps famille(u).d_hkl and row u of indices aligned; entries
            ' with d_hkl not above the threshold are dropped.
            For v = 0 To Cur_nbys - 1
                If (les_phases(ph).famille(v).d_hkl > d_hkl_max) Then
                    u = u + 1
                    les_phases(ph).famille(u).d_hkl = les_phases(ph).famille(v).d_hkl
                    indices(u, 1) = indices(v, 1)
                    indices(u, 2) = indices(v, 2)
                    indices(u, 3) = indices(v, 3)
                End If
            Next

            ' Cur_nbys now counts the entries that passed; rows beyond it in indices and famille
            ' are stale and are not read again.
            Cur_nbys = u + 1

            ' Each atom of the phase is matched by name to a table row with a linear search, and
            ' Exit For leaves counter on the match. With no match, counter ends at max_index, one
            ' past the last row the file filled.
            For atom_index = 0 To les_phases(ph).NbAtome - 1  ' f is the element of the Asymmetric unit

                For counter = 0 To max_index - 1
                    If les_phases(ph).NomAtome(atom_index) = Atom_Scat_Name(counter) Then
                        Exit For
                    End If
                Next
                For w = 0 To 16
                    A_occ(atom_index, w) = Atom_Scat_Coef(counter, w)  '(counter = 0 => H = 1, = 1 =>He,etc...)
                Next
            Next

            'Recherche les S_factors pour chaque plans à partir de l'a'asymetric unit en fonction des mailles pour 'toute la fenetre de sortie  mais ne stocke que le S_factor max par plan

            For v = 0 To Cur_nbys - 1
                ' s = 0.5/d_hkl is the abscissa used for the table lookup; d_hkl = 2 gives s =
                ' 0.25.
                s = 0.5 / les_phases(ph).famille(v).d_hkl
                ' Finds the first tabulated abscissa not below s. d_index is then clamped to
                ' 1..16, so the interpolation always uses a pair of neighbours. An s below
                ' d_asin(0) uses the first interval, and an s beyond d_asin(16), where the loop
                ' ends with counter = 17, uses the last, extrapolating linearly.
                For counter = 0 To 16   'Cf les asdf des atomes contenus dans le Look up table
                    If s <= d_asin(counter) Then Exit For
                Next
                d_index = counter

                If d_index = 0 Then d_index = 1
                If d_index = 17 Then d_index = 16
                x_struct = 0
                y_struct = 0
                For atom_index = 0 To les_phases(ph).NbAtome - 1
                    ' Linearly interpolates the atom's coefficient between columns d_index−1 and
                    ' d_index. If s lies halfway between the two abscissae, coeff_asin is the mean
                    ' of the two coefficients.
                    coeff_asin = A_occ(atom_index, d_index - 1) + (A_occ(atom_index, d_index) - A_occ(atom_index, d_index - 1)) / (d_asin(d_index) - d_asin(d_index - 1)) * (s - d_asin(d_index - 1))
                    struc_fact = 0
                    struc_fact_n = 0
                    For counter = 1 To les_phases(ph).NbAtome
                        ' The phase is 2π times the dot product of (h,k,l) with the atom's
                        ' Coord_X, Coord_Y and Coord_Z. Its cosine and sine give the real and
                        ' imaginary parts.
                        struc_fact = struc_fact + Math.Cos(2 * Math.PI * (indices(v, 1) * les_phases(ph).Coord_X(atom_index) + indices(v, 2) * les_phases(ph).Coord_Y(atom_index) + indices(v, 3) * les_phases(ph).Coord_Z(atom_index)))
                        struc_fact_n = struc_fact_n + Math.Sin(2 * Math.PI * (indices(v, 1) * les_phases(ph).Coord_X(atom_index) + indices(v, 2) * les_phases(ph).Coord_Y(atom_index) + indices(v, 3) * les_phases(ph).Coord_Z(atom_index)))
                    Next
                    ' Each atom's contribution is weighted by its interpolated coefficient and its
                    ' Occupancy, then summed into x_struct (real) and y_struct (imaginary).
                    x_struct = x_struct + coeff_asin * les_phases(ph).Occupancy(atom_index) * struc_fact
                    y_struct = y_struct + coeff_asin * les_phases(ph).Occupancy(atom_index) * struc_fact_n

                Next
                ' The intensity is the squared modulus x² + y², so it does not depend on the
                ' overall phase of the sum.
                struc_fact_temp = x_struct * x_struct + y_struct * y_struct
                ' The NUD_tension-dependent factor is the same for every entry of the phase, so it
                ' cancels in the normalisation by the maximum just below.
                les_phases(ph).famille(v).Struct_Fact = struc_fact_temp * (1.956934 * CDbl(NUD_tension.Value) / 1000 + 1) ^ 2
            Next

            ' Seeds the maximum from entry 0, so at least one entry must remain after the d_hkl
            ' filter.
            struc_fact_top_max = les_phases(ph).famille(0).Struct_Fact
            For u = 0 To Cur_nbys - 1
                If les_phases(ph).famille(u).Struct_Fact > struc_fact_top_max Then struc_fact_top_max = les_phases(ph).famille(u).Struct_Fact
            Next

            'normalisation
            For u = 0 To Cur_nbys - 1
                ' After this the strongest entry has Struct_Fact = 1; for example, raw values 8, 4
                ' and 2 become 1, 0.5 and 0.25.
                les_phases(ph).famille(u).Struct_Fact = les_phases(ph).famille(u).Struct_Fact / struc_fact_top_max
            Next

            'filtre sur les struct_fact trop petit
            u = -1
            ' Intensity filter. h, k and l are first written into famille here, taken from the
            ' aligned rows of indices, so famille and indices stay in step.
            For v = 0 To Cur_nbys - 1
                If les_phases(ph).famille(v).Struct_Fact > struct_fact_min Then
                    u = u + 1
                    les_phases(ph).famille(u).d_hkl = les_phases(ph).famille(v).d_hkl
                    les_phases(ph).famille(u).h = indices(v, 1)

                    les_phases(ph).famille(u).k = indices(v, 2)

                    les_phases(ph).famille(u).l = indices(v, 3)

                    indices(u, 1) = indices(v, 1)
                    indices(u, 2) = indices(v, 2)
                    indices(u, 3) = indices(v, 3)
                    les_phases(ph).famille(u).Struct_Fact = les_phases(ph).famille(v).Struct_Fact

                End If
            Next

            Cur_nbys = u + 1

            ' Bubble sort by falling Struct_Fact: each pass sinks the weakest remaining entry to
            ' the end. The strict < keeps equal intensities in their existing order. All five
            ' fields are swapped together through struc_fact_temp.
            For v = 0 To Cur_nbys - 1
                For w = 0 To Cur_nbys - 2 - v
                    If les_phases(ph).famille(w).Struct_Fact < les_phases(ph).famille(w + 1).Struct_Fact Then
                        struc_fact_temp = les_phases(ph).famille(w).Struct_Fact
                        les_phases(ph).famille(w).Struct_Fact = les_phases(ph).famille(w + 1).Struct_Fact
                        les_phases(ph).famille(w + 1).Struct_Fact = struc_fact_temp
                        struc_fact_temp = les_phases(ph).famille(w).h
                        les_phases(ph).famille(w).h = les_phases(ph).famille(w + 1).h
                        les_phases(ph).famille(w + 1).h = struc_fact_temp
                        struc_fact_temp = les_phases(ph).famille(w).k
                        les_phases(ph).famille(w).k = les_phases(ph).famille(w + 1).k
                        les_phases(ph).famille(w + 1).k = struc_fact_temp
                        struc_fact_temp = les_phases(ph).famille(w).l
                        les_phases(ph).famille(w).l = les_phases(ph).famille(w + 1).l
                        les_phases(ph).famille(w + 1).l = struc_fact_temp
                        struc_fact_temp = les_phases(ph).famille(w).d_hkl
                        les_phases(ph).famille(w).d_hkl = les_phases(ph).famille(w + 1).d_hkl
                        les_phases(ph).famille(w + 1).d_hkl = struc_fact_temp
                    End If
                Next
            Next


            'Elimination des redondances.
            u = -1
            ' Intensities equal within 1e-6 count as one family, even for different planes, and
            ' the sort has made such entries adjacent. Only the last member of each run survives.
            ' For example, values 1, 0.5, 0.5, 0.3 keep 1, the second 0.5 and 0.3.
            For v = 0 To Cur_nbys - 2
                If Math.Abs(les_phases(ph).famille(v).Struct_Fact - les_phases(ph).famille(v + 1).Struct_Fact) > 0.000001 Then
                    u = u + 1
                    les_phases(ph).famille(u).d_hkl = les_phases(ph).famille(v).d_hkl
                    les_phases(ph).famille(u).h = les_phases(ph).famille(v).h
                    les_phases(ph).famille(u).k = les_phases(ph).famille(v).k
                    les_phases(ph).famille(u).l = les_phases(ph).famille(v).l
                    les_phases(ph).famille(u).Struct_Fact = les_phases(ph).famille(v).Struct_Fact

                End If
            Next
            ' The loop stops one short, so the last entry, if any, is kept here; with a single entry
            ' it is copied onto itself.
            If Cur_nbys > 0 Then
            u = u + 1

            les_phases(ph).famille(u).d_hkl = les_phases(ph).famille(Cur_nbys - 1).d_hkl
            les_phases(ph).famille(u).h = les_phases(ph).famille(Cur_nbys - 1).h
            les_phases(ph).famille(u).k = les_phases(ph).famille(Cur_nbys - 1).k
            les_phases(ph).famille(u).l = les_phases(ph).famille(Cur_nbys - 1).l
            les_phases(ph).famille(u).Struct_Fact = les_phases(ph).famille(Cur_nbys - 1).Struct_Fact
            End If

            ' Nb_Famille and the array length are set to the deduplicated count; ReDim Preserve
            ' keeps the leading entries.
            Cur_nbys = u + 1
            les_phases(ph).Nb_Famille = Cur_nbys
            ReDim Preserve les_phases(ph).famille(0 To Cur_nbys - 1)

            ' equiv has one Object slot per family; a slot stays unset until the loop below marks
            ' it 1.
            ReDim equiv(Cur_nbys - 1)

            ' Each later entry u is compared with every earlier entry v. Because the list is
            ' ordered by falling intensity, the mark falls on the weaker or equal entry and the
            ' earlier one stays. An entry already marked still acts as v for the entries after it.
            For v = 0 To Cur_nbys - 1
                v_i.x = les_phases(ph).famille(v).h
                v_i.y = les_phases(ph).famille(v).k
                v_i.z = les_phases(ph).famille(v).l

                For u = v + 1 To Cur_nbys - 1
                    v_j.x = les_phases(ph).famille(u).h
                    v_j.y = les_phases(ph).famille(u).k
                    v_j.z = les_phases(ph).famille(u).l

                    ' Equivalence rule: |Prod_Scal_Norm(v_i, v_j)| within 0.001 of 1. With
                    ' virecolineaire set, Norm_vect of the two vectors must also agree within
                    ' 1e-5, which makes the test stricter.
                    prodscal = Math.Abs(Prod_Scal_Norm(v_i, v_j))
                    If virecolineaire Then
                        If (Math.Abs(prodscal - 1) < 0.001) And Math.Abs(Norm_vect(v_i) - Norm_vect(v_j)) < 0.00001 Then
                            equiv(u) = 1
                        End If
                    Else
                        If (Math.Abs(prodscal - 1) < 0.001) Then equiv(u) = 1
                    End If

                Next
            Next

            'filtre sur les équivalences
            u = -1
            ' Keeps the unmarked families in order, copying all five fields down.
            For v = 0 To Cur_nbys - 1
                If equiv(v) = 0 Then
                    u = u + 1
                    les_phases(ph).famille(u).d_hkl = les_phases(ph).famille(v).d_hkl
                    les_phases(ph).famille(u).h = les_phases(ph).famille(v).h
                    les_phases(ph).famille(u).k = les_phases(ph).famille(v).k
                    les_phases(ph).famille(u).l = les_phases(ph).famille(v).l
                    les_phases(ph).famille(u).Struct_Fact = les_phases(ph).famille(v).Struct_Fact
                End If
            Next

            ' Nb_Famille and famille are trimmed a second time, to the final count.
            Cur_nbys = u + 1
            les_phases(ph).Nb_Famille = Cur_nbys
            ReDim Preserve les_phases(ph).famille(0 To Cur_nbys - 1)
            equi_code_temp = ""

            'Recherche les classes d'equivalence et calcul du facteur de symétrie
            For u = 0 To Cur_nbys - 1

                ' Find_Equi_Code must run first, because its result selects the matrices that
                ' SymMatLoadIndexation loads for the phase's SystemCrist.
                les_phases(ph).famille(u).equi_code = Find_Equi_Code(les_phases(ph).famille(u))
                les_phases(ph).famille(u).LesMatSyms = SymMatLoadIndexation(les_phases(ph).SystemCrist, les_phases(ph).famille(u).equi_code, 0)
                ' nbysm counts the matrices at nine values each; a LesMatSyms of length 108 gives
                ' 12.
                les_phases(ph).famille(u).nbysm = les_phases(ph).famille(u).LesMatSyms.Length / 9

                ' equi_code_temp gathers one carriage-return-terminated line per family, giving
                ' its position out of the last index, its equi_code and its nbysm. The string is
                ' reset to empty for each phase.
                equi_code_temp = equi_code_temp & "Famille " & u.ToString & "/" & (Cur_nbys - 1).ToString & " equi_code : " & les_phases(ph).famille(u).equi_code.ToString & " NBysm : " & les_phases(ph).famille(u).nbysm.ToString & Chr(13)
            Next
        Next ph

    End Sub


End Class

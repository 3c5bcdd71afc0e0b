' Builds the list of reflector families for every phase, ending in each phase's famille array and
' Nb_Famille. An atom scattering table is read from an ini file; then, for each phase, candidate
' (h,k,l) indices are generated (sign-expanded Miller triples, or a fixed 43-row hexagonal table
' for motif "P") and filtered by the centering rule. Next come d-spacings, a d threshold,
' structure-factor intensities from interpolated form factors, normalization and an intensity
' threshold. Survivors are sorted, equal-intensity and collinear duplicates are removed, and
' equivalence codes and symmetry matrices are attached. indext is a shared working buffer that
' each stage compacts in place, in step with les_phases(iphase).famille.
Imports System.Math

Partial Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The incoming indice_max value is not used; it is recomputed from the phases. virecolineaire
    ''' only changes the collinearity test near the end: when True, two directions must also have
    ''' equal norms before the later one is dropped.
    ''' </summary>
    Public Sub Generation_Familles_newHEXA(ByVal indice_max As Integer, Optional ByVal virecolineaire As Boolean = False)
        Dim ligne As String
        Dim Mes_Lignes_Text() As String
        Dim ii, iiii, k2, jj, ij, il, ik, j As Long
        Dim MinAng_a_c, MaxAng_a_c, minatan_caxa, maxatan_caxa, abs_ang11, abs_ang22, cos_abs_ang11, cos_abs_ang22, cos_abs_ang33, phi_rot_gen, idiv_x, idiv_y As Double
        Dim ok_ajout As Boolean
        Dim ckl(50, 17) As Single
        Dim moyennecoef_x As Single
        Dim moyennecoef_y As Single
        Dim coef_x As Single
        Dim coef_y As Single
        Dim coef_distx As Single
        Dim coef_disty As Single
        Dim ih As Integer
        Dim Nb_Angle_Tilt As Integer
        Dim i_NbTypeAtomes As Integer
        Dim letype_overlap As Integer
        Dim NaAt(101) As String
        Dim Zat(101) As Integer
        Dim Val_fat(101, 17) As Single
        Dim S_eff(17) As Single
        ' These defaults are replaced by each phase's own thresholds before any filtering uses
        ' them.
        Dim seuil_dhkl As Single = 0.01
        Dim seuil_struct_fact As Single = 0.05
        ' indice_max becomes the largest max_indices_reflecteurs over all phases, so one buffer
        ' size serves every phase.
        indice_max = 0
        Dim indext(,) As Integer
        Dim Ind_tri(,) As Integer
        Dim ijk(,) As Integer
        For i = 0 To NbPhases - 1
            If indice_max < les_phases(i).max_indices_reflecteurs Then indice_max = les_phases(i).max_indices_reflecteurs
        Next
        ' This holds at least the number of sign-expanded triples made at 122-147 for n =
        ' indice_max, and at least the 43 rows of the P branch. There are 4n^3 with three non-zero indices, 6n^2 with two, and 3n with one.
        ' For n = 2: 32 + 24 + 6 = 62 entries, so indices 0 to 62 are enough.
        ReDim indext(Max(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max, 42), 3)
        ' Ind_tri has the same row count as indext, with a column 4 so it can hold the four-index
        ' form written in the P branch.
        ReDim Ind_tri(Max(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max, 42), 4)
        ' ijk must hold every non-zero triple in [0,n]^3, which is (n+1)^3 - 1 rows; for n = 2
        ' that is 26, and the 27 rows here cover it.
        ReDim ijk((indice_max + 1) ^ 3, 3)
        For i = 0 To NbPhases - 1
            Dim LesPlans_hkl(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max) As Declaration_indexation.plan_hkl
        Next
        ' The Finally block closes this reader even when a line fails to parse, and the exception
        ' still propagates.
        Dim myStreamReader As System.IO.StreamReader = New System.IO.StreamReader(mypath + "\INI_FILE_TORVATRO_atom_scat.ini")
        Dim jjj As Integer = 0
        Try

        ' Empty tokens are removed, so repeated separators are harmless. Tokens 0 and 1 of the
        ' header are skipped. The 17 values that follow are the breakpoints used by the
        ' form-factor interpolation, and they must rise for the breakpoint search to find the
        ' right segment.
        Mes_Lignes_Text = myStreamReader.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        S_eff(0) = CSng(Mes_Lignes_Text(2))
        S_eff(1) = CSng(Mes_Lignes_Text(3))
        S_eff(2) = CSng(Mes_Lignes_Text(4))
        S_eff(3) = CSng(Mes_Lignes_Text(5))
        S_eff(4) = CSng(Mes_Lignes_Text(6))
        S_eff(5) = CSng(Mes_Lignes_Text(7))
        S_eff(6) = CSng(Mes_Lignes_Text(8))
        S_eff(7) = CSng(Mes_Lignes_Text(9))
        S_eff(8) = CSng(Mes_Lignes_Text(10))
        S_eff(9) = CSng(Mes_Lignes_Text(11))
        S_eff(10) = CSng(Mes_Lignes_Text(12))
        S_eff(11) = CSng(Mes_Lignes_Text(13))
        S_eff(12) = CSng(Mes_Lignes_Text(14))
        S_eff(13) = CSng(Mes_Lignes_Text(15))
        S_eff(14) = CSng(Mes_Lignes_Text(16))
        S_eff(15) = CSng(Mes_Lignes_Text(17))
        S_eff(16) = CSng(Mes_Lignes_Text(18))

        ' Each further line gives a name, an atomic number and 17 form-factor values aligned with
        ' S_eff. The arrays take rows 0 to 101, and a line with fewer than 19 tokens raises an
        ' index error.
        While (Not myStreamReader.EndOfStream)
            Mes_Lignes_Text = myStreamReader.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            NaAt(jjj) = Mes_Lignes_Text(0)
            Zat(jjj) = CInt((Mes_Lignes_Text(1)))
            Val_fat(jjj, 0) = CSng(Mes_Lignes_Text(2))
            Val_fat(jjj, 1) = CSng(Mes_Lignes_Text(3))
            Val_fat(jjj, 2) = CSng(Mes_Lignes_Text(4))
            Val_fat(jjj, 3) = CSng(Mes_Lignes_Text(5))
            Val_fat(jjj, 4) = CSng(Mes_Lignes_Text(6))
            Val_fat(jjj, 5) = CSng(Mes_Lignes_Text(7))
            Val_fat(jjj, 6) = CSng(Mes_Lignes_Text(8))
            Val_fat(jjj, 7) = CSng(Mes_Lignes_Text(9))
            Val_fat(jjj, 8) = CSng(Mes_Lignes_Text(10))
            Val_fat(jjj, 9) = CSng(Mes_Lignes_Text(11))
            Val_fat(jjj, 10) = CSng(Mes_Lignes_Text(12))
            Val_fat(jjj, 11) = CSng(Mes_Lignes_Text(13))
            Val_fat(jjj, 12) = CSng(Mes_Lignes_Text(14))
            Val_fat(jjj, 13) = CSng(Mes_Lignes_Text(15))
            Val_fat(jjj, 14) = CSng(Mes_Lignes_Text(16))
            Val_fat(jjj, 15) = CSng(Mes_Lignes_Text(17))
            Val_fat(jjj, 16) = CSng(Mes_Lignes_Text(18))
            jjj = jjj + 1
        End While
        Finally
            myStreamReader.Close()
        End Try
        ' NbTypeAtomes is the count of atom rows actually read; Val_fat rows past it were never
        ' written and hold 0.
        Dim NbTypeAtomes As Integer = jjj

        'Calcul des indices possible
        Dim iiti As Long
        Dim iNbFam As Long
        Dim imax As Integer
        Dim j1, j2, k1, h2 As Integer
        Dim iphase As Integer
        Dim Ini(,) As Integer
        Dim is_ok As Boolean
        ' Each phase is processed independently. indext, iiti and imax are reused, so every phase
        ' overwrites what the previous one left.
        For iphase = 0 To NbPhases - 1
            Dim d, Sd, g, Sg As Single
            Dim Nb_Total As Long
            If les_phases(iphase).Motif <> "P" Then
                Dim NbVect As Integer = -1
                ' Enumerates every non-negative triple up to this phase's own maximum, excluding
                ' the origin; for a maximum of 1 this gives 7 triples.
                For h2 = 0 To les_phases(iphase).max_indices_reflecteurs
                    For k2 = 0 To les_phases(iphase).max_indices_reflecteurs
                        For l2 = 0 To les_phases(iphase).max_indices_reflecteurs
                            If Not ((h2 = 0 And k2 = 0 And l2 = 0)) Then
                                NbVect += 1
                                ijk(NbVect, 1) = h2 : ijk(NbVect, 2) = k2 : ijk(NbVect, 3) = l2
                            End If
                        Next l2
                    Next k2
                Next h2
                'mise à jour de la matrice indext
                imax = NbVect + 1
                iiti = 0

                ' Each triple is copied first, followed by its sign variants. A triple and its
                ' negative describe the same planes, so only sign patterns up to overall sign are
                ' added. Example: (1,2,1) yields (1,2,1), (-1,2,1), (1,-2,1), (1,2,-1); the four
                ' omitted patterns are their negatives.
                For h2 = 0 To imax - 1
                    indext(iiti, 1) = ijk(h2, 1) : indext(iiti, 2) = ijk(h2, 2) : indext(iiti, 3) = ijk(h2, 3)
                    iiti += 1

                    If ((ijk(h2, 1) <> 0) And (ijk(h2, 2) <> 0) And (ijk(h2, 3) <> 0)) Then
                        indext(iiti, 1) = -ijk(h2, 1) : indext(iiti, 2) = ijk(h2, 2) : indext(iiti, 3) = ijk(h2, 3)
                        iiti += 1
                        indext(iiti, 1) = ijk(h2, 1) : indext(iiti, 2) = -ijk(h2, 2) : indext(iiti, 3) = ijk(h2, 3)
                        iiti += 1
                        indext(iiti, 1) = ijk(h2, 1) : indext(iiti, 2) = ijk(h2, 2) : indext(iiti, 3) = -ijk(h2, 3)
                        iiti += 1
                    End If
                    ' With exactly one zero index there are two sign patterns up to overall sign,
                    ' so one flipped copy is added, e.g. (0,1,1) adds (0,1,-1). A triple with a
                    ' single non-zero index gets no copy.
                    If ((ijk(h2, 1) = 0) And (ijk(h2, 3) <> 0 And ijk(h2, 2) <> 0)) Then
                        indext(iiti, 1) = ijk(h2, 1) : indext(iiti, 2) = ijk(h2, 2) : indext(iiti, 3) = -ijk(h2, 3)
                        iiti += 1
                    End If
                    If ((ijk(h2, 2) = 0) And (ijk(h2, 1) <> 0 And ijk(h2, 3) <> 0)) Then
                        indext(iiti, 1) = ijk(h2, 1) : indext(iiti, 2) = ijk(h2, 2) : indext(iiti, 3) = -ijk(h2, 3)
                        iiti += 1
                    End If

                    If ((ijk(h2, 3) = 0) And (ijk(h2, 1) <> 0 And ijk(h2, 2) <> 0)) Then
                        indext(iiti, 1) = ijk(h2, 1) : indext(iiti, 2) = -ijk(h2, 2) : indext(iiti, 3) = ijk(h2, 3)
                        iiti += 1
                    End If
                Next h2
                ' imax now counts the expanded rows, and the centering filter reads exactly these
                ' rows.
                imax = iiti
            Else 'Famille P
                ' Ini has 43 rows. Columns 0 to 2 are three-index hexagonal components with column
                ' 2 = -(col0 + col1), and column 3 is a separate index carried along unchanged.
                imax = 31 + 12
                ReDim Ini(imax - 1, 3)
                Dim icur As Integer = -1
                icur += 1 'h00
                ' The first row works out to (0,0,0,2), because column 2 is derived from the two
                ' zeros.
                Ini(icur, 0) = 0 : Ini(icur, 1) = 0 : Ini(icur, 3) = 2 : Ini(icur, 2) = -Ini(icur, 0) - Ini(icur, 1)
                ' Each block of six starts from one given row. The next two rows rotate (x0,x1,x2)
                ' to (x2,x0,x1), and the last three negate the rows three places back. Example:
                ' (1,0,-1) gives (-1,1,0), (0,-1,1), then (-1,0,1), (1,-1,0), (0,1,-1).
                icur += 1 'h2h0
                Ini(icur, 0) = 1 : Ini(icur, 1) = 0 : Ini(icur, 2) = -1 : Ini(icur, 3) = 1
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                ' Negation leaves column 3 unchanged, so all six rows of a block share one
                ' column-3 value.
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1 'h2h0
                Ini(icur, 0) = 1 : Ini(icur, 1) = 0 : Ini(icur, 2) = -1 : Ini(icur, 3) = 2
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1 'h200 (02-2) (-20-2) (-2-20)
                Ini(icur, 0) = 1 : Ini(icur, 1) = 0 : Ini(icur, 2) = -1 : Ini(icur, 3) = 3
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1 'h220 (-220) (2-20) (22-2)
                Ini(icur, 0) = 1 : Ini(icur, 1) = 1 : Ini(icur, 2) = -2 : Ini(icur, 3) = 2
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1 'h2200 (2-2-0) (-2-20) (-222)
                Ini(icur, 0) = 1 : Ini(icur, 1) = 1 : Ini(icur, 2) = -2 : Ini(icur, 3) = 0
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1 'h220 (-220) (2-20) (22-2)
                Ini(icur, 0) = 2 : Ini(icur, 1) = 0 : Ini(icur, 2) = -2 : Ini(icur, 3) = 1
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1 'h200 (02-2) (-20-2) (-2-20)
                ' This block ends at row 42 = imax - 1, so the 1 + 7 × 6 rows fill Ini exactly.
                Ini(icur, 0) = 1 : Ini(icur, 1) = 0 : Ini(icur, 2) = -1 : Ini(icur, 3) = 5
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = Ini(icur - 1, 2) : Ini(icur, 1) = Ini(icur - 1, 0) : Ini(icur, 2) = Ini(icur - 1, 1) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                icur += 1
                Ini(icur, 0) = -Ini(icur - 3, 0) : Ini(icur, 1) = -Ini(icur - 3, 1) : Ini(icur, 2) = -Ini(icur - 3, 2) : Ini(icur, 3) = Ini(icur - 1, 3)
                ReDim ijk(Max(imax - 1, UBound(ijk, 1)), 3)
                Dim NbVect As Integer = -1
                icur = 0
                ' Maps the hexagonal components to integer axes with CInt, which rounds halves to
                ' even. Example: row (-1,1,0,1) gives na - nb/2 = -1.5 → -2 and nb·√3/2 ≈ 0.866 →
                ' 1. Row (1,0,-1,1) gives (1,0) in the same two columns.
                For icur = 0 To imax - 1
                    Dim na, nb, ne As Single
                    na = Ini(icur, 0) : nb = Ini(icur, 1) : ne = Ini(icur, 3)
                    indext(icur, 1) = CInt(na - nb / 2)
                    indext(icur, 2) = CInt(nb * Sqrt(3) / 2)
                    ' The last index is scaled by c/a before rounding; with c/a = 1.6 and ne = 2,
                    ' 3.2 becomes 3.
                    indext(icur, 3) = CInt(ne * les_phases(iphase).latt_c / les_phases(iphase).latt_a)

                    ' Ind_tri keeps the unrounded four-index form (na, nb, -na-nb, ne) alongside
                    ' the rounded indext row.
                    Ind_tri(icur, 1) = CInt(na) : Ind_tri(icur, 2) = CInt(nb) : Ind_tri(icur, 3) = -Ind_tri(icur, 1) - Ind_tri(icur, 2) : Ind_tri(icur, 4) = CInt(ne)
                Next
            End If
            'phase avec centrage
            iiti = -1
            ' Each case compacts indext in place. The write index iiti never passes the read index
            ' i, so no row is overwritten before it is read. A Motif value outside these cases
            ' leaves iiti at -1.
            Select Case les_phases(iphase).Motif
                Case "P" 'primitif
                    ' P and R keep every generated row; the copy writes each row onto itself.
                    For i = 0 To imax - 1
                        iiti += 1
                        indext(iiti, 1) = indext(i, 1)
                        indext(iiti, 2) = indext(i, 2)
                        indext(iiti, 3) = indext(i, 3)
                    Next
                Case "R" 'primitif et R
                    For i = 0 To imax - 1
                        iiti += 1
                        indext(iiti, 1) = indext(i, 1) : indext(iiti, 2) = indext(i, 2) : indext(iiti, 3) = indext(i, 3)

                    Next
                ' Keeps rows with k + l even. CInt rounds halves to even, so an odd sum never
                ' survives the check: 3/2 = 1.5 → 2 → 4 ≠ 3, and -1/2 → 0 → 0 ≠ -1.
                Case "A" 'Face A centered
                    For i = 0 To imax - 1
                        Dim t(1) As Integer
                        t(0) = indext(i, 2) + indext(i, 3)
                        t(1) = CInt(((indext(i, 2) + indext(i, 3)) / 2))
                        If t(1) * 2 = t(0) Then
                            iiti += 1
                            indext(iiti, 1) = indext(i, 1) : indext(iiti, 2) = indext(i, 2) : indext(iiti, 3) = indext(i, 3)
                        End If
                    Next
                ' Same parity test on h + l.
                Case "B" 'Face B centered
                    For i = 0 To imax - 1
                        Dim t(1) As Integer
                        t(0) = indext(i, 1) + indext(i, 3)
                        t(1) = CInt(((indext(i, 1) + indext(i, 3)) / 2))
                        If t(1) * 2 = t(0) Then
                            iiti += 1
                            indext(iiti, 1) = indext(i, 1) : indext(iiti, 2) = indext(i, 2) : indext(iiti, 3) = indext(i, 3)
                        End If
                    Next
                ' Same parity test on h + k.
                Case "C"
                    For i = 0 To imax - 1
                        Dim t(1) As Integer
                        t(0) = indext(i, 1) + indext(i, 2)
                        t(1) = CInt(((indext(i, 1) + indext(i, 2)) / 2))
                        If t(1) * 2 = t(0) Then
                            iiti += 1
                            indext(iiti, 1) = indext(i, 1) : indext(iiti, 2) = indext(i, 2) : indext(iiti, 3) = indext(i, 3)
                        End If
                    Next
                ' Same parity test on h + k + l.
                Case "I"
                    For i = 0 To imax - 1
                        Dim t(1) As Integer
                        t(0) = indext(i, 1) + indext(i, 2) + indext(i, 3)
                        t(1) = CInt(((indext(i, 1) + indext(i, 2) + indext(i, 3)) / 2))
                        If t(1) * 2 = t(0) Then
                            iiti += 1
                            indext(iiti, 1) = indext(i, 1) : indext(iiti, 2) = indext(i, 2) : indext(iiti, 3) = indext(i, 3)
                        End If
                    Next
                ' Keeps rows whose three indices are all even or all odd, using CInt(x/2)·2 = x as
                ' the evenness test. (1,1,1) and (2,0,0) pass, while (1,1,0) is dropped.
                Case "F"
                    For i = 0 To imax - 1
                        Dim t(2) As Integer
                        t(0) = CInt(indext(i, 1) / 2) * 2
                        t(1) = CInt(indext(i, 2) / 2) * 2
                        t(2) = CInt(indext(i, 3) / 2) * 2
                        If ((t(0) = indext(i, 1) And t(1) = indext(i, 2) And t(2) = indext(i, 3)) Or (t(0) <> indext(i, 1) And t(1) <> indext(i, 2) And t(2) <> indext(i, 3))) Then
                            iiti += 1
                            indext(iiti, 1) = indext(i, 1) : indext(iiti, 2) = indext(i, 2) : indext(iiti, 3) = indext(i, 3)
                        End If
                    Next
            End Select
            Nb_Total = iiti + 1
            ' The array is redimensioned without Preserve, so every d_hkl starts at 0. A d
            ' calculation that fails below leaves that 0 in place.
            ReDim les_phases(iphase).famille(Nb_Total - 1)

            ' Trigonal phases use a single-angle formula built only from a and alpha.
            If les_phases(iphase).SystemCrist = "Trigonal" Then
                Dim a, b, C, alpha, beta, gamma, cosa, sina, cos_TtH, sin_TtH As Double

                Dim h, k, l, hkl2, aa, bb, cc, d1 As Double
                a = les_phases(iphase).latt_a : b = les_phases(iphase).Latt_b : C = les_phases(iphase).latt_c
                alpha = les_phases(iphase).latt_al * PI / 180 : beta = les_phases(iphase).latt_be * PI / 180 : gamma = les_phases(iphase).latt_ga * PI / 180

                ' Despite its name, cos_TtH holds an angle derived from alpha. For alpha = 60°:
                ' 1/(2·cos30°) ≈ 0.577, Acos gives ≈ 54.74°, and doubling gives ≈ 109.47°.
                cos_TtH = 2 * (Acos((1) / (2 * Cos(alpha / 2))))
                hkl2 = 1.0 / a / Sin(alpha) / Sin(cos_TtH)
                aa = b * b : bb = C * C : cc = Sin(gamma) : cc = Sin(gamma) : cc = Cos(gamma)
                For i = 0 To Nb_Total - 1

                    h = indext(i, 1) : k = indext(i, 2) : l = indext(i, 3)

                    ' d1 is the squared reciprocal spacing for this formula, so d = 10/√d1.
                    d1 = ((h * h + k * k + l * l + 2 * (k * l + l * h + h * k) * Cos(cos_TtH)) * hkl2 * hkl2)
                    ' A near-zero d1 shows a message and keeps d_hkl at 0; the d threshold later
                    ' drops such entries when the threshold is not negative.
                    If Math.Abs(d1) < 1.0E-12 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        les_phases(iphase).famille(i).d_hkl = CSng(10.0 / Sqrt(d1))
                    End If
                Next
            Else
                Dim a, b, C, alpha, beta, gamma, cosa, sina, cosb, sinb, cosg, sing, aa, bb, cc, cos2a, cos2b, cos2g, sin2a, sin2b, sin2g As Double

                Dim h, k, l, hkl As Double
                a = les_phases(iphase).latt_a : b = les_phases(iphase).Latt_b : C = les_phases(iphase).latt_c
                alpha = les_phases(iphase).latt_al * PI / 180 : beta = les_phases(iphase).latt_be * PI / 180 : gamma = les_phases(iphase).latt_ga * PI / 180

                aa = a * a : bb = b * b : cc = C * C
                cosa = Cos(alpha) : cosb = Cos(beta) : cosg = Cos(gamma)
                sina = Sin(alpha) : sinb = Sin(beta) : sing = Sin(gamma)
                cos2a = cosa * cosa : cos2b = cosb * cosb : cos2g = cosg * cosg
                sin2a = sina * sina : sin2b = sinb * sinb : sin2g = sing * sing
                Dim ab, bb2, cc2, dd2, ee2, ff2 As Double
                Dim pise As Double
                For i = 0 To Nb_Total - 1

                    h = indext(i, 1) : k = indext(i, 2) : l = indext(i, 3)

                    ' The numerator equals (V/abc)² of the cell. It is reset on every pass because
                    ' the division below overwrites pise.
                    pise = 1.0 - cos2a - cos2b - cos2g + 2 * cosa * cosb * cosg
                    ab = h * h / aa * sin2a + k * k / bb * sin2b + l * l / cc * sin2g

                    bb2 = 2 * k * l / b / C * (cosa - cosb * cosg)
                    cc2 = 2 * h * l / C / a * (cosb - cosa * cosg)
                    dd2 = 2 * k * h / a / b * (cosg - cosa * cosb)

                    ' Dividing by the bracketed sum turns pise into d² in lattice-parameter units.
                    pise = pise / (ab - bb2 - cc2 - dd2)

                    ' The check also catches negative results, so a non-positive bracket never
                    ' reaches Sqrt.
                    If pise < 1.0E-12 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        ' Cubic check: with a = b = c = 4 and all angles 90°, (1,0,0) gives pise =
                        ' 16 and d_hkl = 40, while (1,1,0) gives pise = 8 and d_hkl ≈ 28.28.
                        les_phases(iphase).famille(i).d_hkl = CSng(10.0 * Sqrt(pise))
                    End If
                Next
            End If

            Dim R0 As Double = Le_DD * param_scan.Acquisition_settings_Lambda * Largeur / param_scan.EBSD_detector_Width_mm

            ' Each phase supplies its own thresholds for d and for the normalized structure
            ' factor.
            seuil_dhkl = les_phases(iphase).seuil_dhkl
            seuil_struct_fact = les_phases(iphase).seuil_fact_struct
            iNbFam = -1 : Dim ll As Long
            'Enlever les distances dhkl trop courtes
            '2.  faire le filtre en (d,h,k,l) - distance et indices de Miller
            For l = 0 To Nb_Total - 1

                ' Keeps families with d above the threshold and compacts famille and indext
                ' together. Only d_hkl moves into famille here; the indices stay in indext until
                ' the intensity filter.
                If les_phases(iphase).famille(l).d_hkl > seuil_dhkl Then
                    iNbFam += 1
                    les_phases(iphase).famille(iNbFam).d_hkl = les_phases(iphase).famille(l).d_hkl
                    indext(iNbFam, 1) = indext(l, 1) : indext(iNbFam, 2) = indext(l, 2) : indext(iNbFam, 3) = indext(l, 3)
                End If
            Next l
            Nb_Total = iNbFam + 1

            ' Matches each atom name against the table. Exit For leaves ii at the match. An
            ' unmatched name leaves ii = NbTypeAtomes, which is a row the file loop never filled,
            ' so its coefficients are 0 when fewer than 102 rows were read.
            For ih = 0 To les_phases(iphase).NbAtome - 1
                For ii = 0 To NbTypeAtomes - 1
                    If les_phases(iphase).NomAtome(ih) = NaAt(ii) Then
                        Exit For
                    End If
                Next ii
                ' ckl row ih receives the 17 coefficients of atom ih, with room for 51 atoms.
                For j = 0 To 16
                    ckl(ih, j) = Val_fat(ii, j)
                Next j
            Next ih

            For l = 0 To Nb_Total - 1

                ' This half-inverse spacing is the value placed on the S_eff axis.
                Dim inv_dhkl As Double = 0.5 / les_phases(iphase).famille(l).d_hkl  'inverse de d(en nm) au lieu de 0.5 S_eff pour essai
                ii = 0
                ' Finds the first breakpoint not below inv_dhkl. ii ends between 0 and 17, and 17
                ' means inv_dhkl exceeds every breakpoint.
                Do
                    If inv_dhkl <= S_eff(ii) Then Exit Do
                    ii = ii + 1
                Loop While (ii <= 16)

                ' Clamping k2 to 1..16 keeps both k2-1 and k2 valid. Values beyond either end are
                ' extrapolated along the first or last segment.
                k2 = ii
                If ii = 0 Then k2 = 1
                If ii = 17 Then k2 = 16
                Dim SommeFat As Single = 0
                Dim SommeCos As Single = 0
                Dim SommeSin As Single = 0
                For ih = 0 To les_phases(iphase).NbAtome - 1
                    ' Linear interpolation: if S_eff(2) = 0.2, S_eff(3) = 0.3 and inv_dhkl = 0.25,
                    ' then k2 = 3 and a_atff lies halfway between the coefficients in columns 2
                    ' and 3.
                    Dim a_atff As Single = ckl(ih, k2 - 1) + (ckl(ih, k2) - ckl(ih, k2 - 1)) / (S_eff(k2) - S_eff(k2 - 1)) * (inv_dhkl - S_eff(k2 - 1))
                    Dim ReSum As Single = 0
                    Dim ImSum As Single = 0
                    For ii = 1 To les_phases(iphase).NbAtome
                        ' The phase argument is 2π(h·x + k·y + l·z) for atom ih's fractional
                        ' coordinates.
                        ReSum += Math.Cos(2 * PI * (indext(l, 1) * les_phases(iphase).Coord_X(ih) + indext(l, 2) * les_phases(iphase).Coord_Y(ih) + indext(l, 3) * les_phases(iphase).Coord_Z(ih)))
                        ImSum += Math.Sin(2 * PI * (indext(l, 1) * les_phases(iphase).Coord_X(ih) + indext(l, 2) * les_phases(iphase).Coord_Y(ih) + indext(l, 3) * les_phases(iphase).Coord_Z(ih)))
                    Next ii
                    ' Real and imaginary parts are weighted by the interpolated form factor and
                    ' the site occupancy.
                    SommeCos += a_atff * les_phases(iphase).Occupancy(ih) * ReSum
                    SommeSin += a_atff * les_phases(iphase).Occupancy(ih) * ImSum

                Next ih

                Dim fact_struct As Single = SommeCos * SommeCos + SommeSin * SommeSin
                ' |F|² is multiplied by a factor that depends only on NUD_tension. That factor is
                ' the same for every family of the phase, so it cancels in the normalization that
                ' follows.
                les_phases(iphase).famille(l).Struct_Fact = (fact_struct) * (1.0 + 1.956934 * Convert.ToDouble(NUD_tension.Value) / 1000.0) ^ 2
            Next l

            ' Dividing by the largest value puts the strongest family at exactly 1.
            Dim ampli_max As Single = les_phases(iphase).famille(0).Struct_Fact
            For ll = 0 To Nb_Total - 1
                If les_phases(iphase).famille(ll).Struct_Fact > ampli_max Then ampli_max = les_phases(iphase).famille(ll).Struct_Fact
            Next ll
            For ll = 0 To Nb_Total - 1
                les_phases(iphase).famille(ll).Struct_Fact = les_phases(iphase).famille(ll).Struct_Fact / ampli_max
            Next ll

            iNbFam = -1
            For l = 0 To Nb_Total - 1

                ' Keeps families above the intensity threshold. From here on, famille carries its
                ' own h, k, l, taken from indext.
                If les_phases(iphase).famille(l).Struct_Fact > seuil_struct_fact Then
                    iNbFam += 1
                    les_phases(iphase).famille(iNbFam).d_hkl = les_phases(iphase).famille(l).d_hkl
                    les_phases(iphase).famille(iNbFam).h = indext(l, 1)
                    les_phases(iphase).famille(iNbFam).k = indext(l, 2)
                    les_phases(iphase).famille(iNbFam).l = indext(l, 3)
                    indext(iNbFam, 1) = indext(l, 1) : indext(iNbFam, 2) = indext(l, 2) : indext(iNbFam, 3) = indext(l, 3) : les_phases(iphase).famille(iNbFam).Struct_Fact = les_phases(iphase).famille(l).Struct_Fact
                End If
            Next l
            Nb_Total = iNbFam + 1
            'Trier dans l'ordre strictement décroissant
            Dim a_swap As Double
            ' Bubble sort into descending Struct_Fact. Because only a strict < triggers a swap,
            ' ties keep their order. h, k, l and d_hkl travel with the key through the Double
            ' a_swap.
            For j1 = 0 To Nb_Total - 1
                For j = 0 To Nb_Total - 2 - j1
                    If les_phases(iphase).famille(j).Struct_Fact < les_phases(iphase).famille(j + 1).Struct_Fact Then
                        a_swap = les_phases(iphase).famille(j).Struct_Fact : les_phases(iphase).famille(j).Struct_Fact = les_phases(iphase).famille(j + 1).Struct_Fact : les_phases(iphase).famille(j + 1).Struct_Fact = a_swap
                        a_swap = les_phases(iphase).famille(j).h : les_phases(iphase).famille(j).h = les_phases(iphase).famille(j + 1).h : les_phases(iphase).famille(j + 1).h = a_swap
                        a_swap = les_phases(iphase).famille(j).k : les_phases(iphase).famille(j).k = les_phases(iphase).famille(j + 1).k : les_phases(iphase).famille(j + 1).k = a_swap
                        a_swap = les_phases(iphase).famille(j).l : les_phases(iphase).famille(j).l = les_phases(iphase).famille(j + 1).l : les_phases(iphase).famille(j + 1).l = a_swap
                        a_swap = les_phases(iphase).famille(j).d_hkl : les_phases(iphase).famille(j).d_hkl = les_phases(iphase).famille(j + 1).d_hkl : les_phases(iphase).famille(j + 1).d_hkl = a_swap
                    End If
                Next j
            Next j1

            iNbFam = -1

            For l = 0 To Nb_Total - 1 - 1
                ' A family is kept only if its value differs from the next one by more than 1e-6,
                ' so each run of equal intensities keeps its last member. Example: 1.0, 0.5, 0.5,
                ' 0.2 keeps 1.0 and the second 0.5 here, and the final 0.2 is added below.
                If Math.Abs(les_phases(iphase).famille(l).Struct_Fact - les_phases(iphase).famille(l + 1).Struct_Fact) > 1.0E-06 Then
                    iNbFam += 1
                    les_phases(iphase).famille(iNbFam).d_hkl = les_phases(iphase).famille(l).d_hkl
                    les_phases(iphase).famille(iNbFam).h = les_phases(iphase).famille(l).h
                    les_phases(iphase).famille(iNbFam).k = les_phases(iphase).famille(l).k
                    les_phases(iphase).famille(iNbFam).l = les_phases(iphase).famille(l).l
                    les_phases(iphase).famille(iNbFam).Struct_Fact = les_phases(iphase).famille(l).Struct_Fact
                End If
            Next l

            'on ajoute la dernière 
            iNbFam += 1
            ' The loop above never tests the last entry, so it is appended unconditionally.
            les_phases(iphase).famille(iNbFam).d_hkl = les_phases(iphase).famille(Nb_Total - 1).d_hkl
            les_phases(iphase).famille(iNbFam).h = les_phases(iphase).famille(Nb_Total - 1).h
            les_phases(iphase).famille(iNbFam).k = les_phases(iphase).famille(Nb_Total - 1).k
            les_phases(iphase).famille(iNbFam).l = les_phases(iphase).famille(Nb_Total - 1).l
            les_phases(iphase).famille(iNbFam).Struct_Fact = les_phases(iphase).famille(Nb_Total - 1).Struct_Fact
            Nb_Total = iNbFam + 1
            les_phases(iphase).Nb_Famille = Nb_Total
            ' Preserve trims the array to the survivors without losing their data.
            ReDim Preserve les_phases(iphase).famille(Nb_Total - 1)

            Dim vecteuraxe As VecteurIndexation
            Dim ll_axe As VecteurIndexation
            ' The untyped array holds Object elements. Elements never marked stay Nothing, and
            ' Nothing compares equal to 0 in the test below.
            Dim indices_colineaire(Nb_Total - 1)
            For ih = 0 To Nb_Total - 1
                vecteuraxe.x = les_phases(iphase).famille(ih).h
                vecteuraxe.y = les_phases(iphase).famille(ih).k
                vecteuraxe.z = les_phases(iphase).famille(ih).l

                ' Each pair is tested once, and only the later entry is marked. Since the list is
                ' in strictly descending intensity, the stronger member of a collinear pair is the
                ' one kept.
                For jj = ih + 1 To Nb_Total - 1
                    ll_axe.x = les_phases(iphase).famille(jj).h
                    ll_axe.y = les_phases(iphase).famille(jj).k
                    ll_axe.z = les_phases(iphase).famille(jj).l

                    'intercolinéarité
                    Dim presc As Single
                    presc = Math.Abs(Prod_Scal_Norm(vecteuraxe, ll_axe))
                    If virecolineaire = True Then
                        ' With virecolineaire set, parallel directions are dropped only when their
                        ' norms also match within 1e-5.
                        If Math.Abs(presc - 1) < 0.001 And Math.Abs(Norm_vect(vecteuraxe) - Norm_vect(ll_axe)) < 1.0E-05 Then
                            indices_colineaire(jj) = 1
                        End If
                    Else
                        ' Without it, any pair whose |presc| lies within 0.001 of 1 marks the
                        ' later entry.
                        If Math.Abs(presc - 1) < 0.001 Then
                            indices_colineaire(jj) = 1
                        End If
                    End If
                Next jj
            Next ih
            iNbFam = -1
            For ih = 0 To Nb_Total - 1
                If indices_colineaire(ih) = 0 Then
                    iNbFam += 1
                    les_phases(iphase).famille(iNbFam).d_hkl = les_phases(iphase).famille(ih).d_hkl
                    les_phases(iphase).famille(iNbFam).h = les_phases(iphase).famille(ih).h
                    les_phases(iphase).famille(iNbFam).k = les_phases(iphase).famille(ih).k
                    les_phases(iphase).famille(iNbFam).l = les_phases(iphase).famille(ih).l
                    les_phases(iphase).famille(iNbFam).Struct_Fact = les_phases(iphase).famille(ih).Struct_Fact
                End If
            Next ih
            Nb_Total = iNbFam + 1
            les_phases(iphase).Nb_Famille = Nb_Total
            ReDim Preserve les_phases(iphase).famille(Nb_Total - 1)

            Dim saveequi As String
            saveequi = ""
            For i = 0 To Nb_Total - 1
                ' Each remaining family gets its equivalence code first; that code and the crystal
                ' system then select its symmetry matrices.
                les_phases(iphase).famille(i).equi_code = Find_Equi_Code(les_phases(iphase).famille(i))
                les_phases(iphase).famille(i).LesMatSyms = SymMatLoadIndexation(les_phases(iphase).SystemCrist, les_phases(iphase).famille(i).equi_code, 0)

                ' nbysm counts 9-element blocks in LesMatSyms, rounded by CInt.
                les_phases(iphase).famille(i).nbysm = CInt(les_phases(iphase).famille(i).LesMatSyms.Length / 9.0)
                saveequi = saveequi & "Famille " & i.ToString & "/" & (Nb_Total - 1).ToString & " equi_code : " & les_phases(iphase).famille(i).equi_code.ToString & " NBysm : " & les_phases(iphase).famille(i).nbysm.ToString & vbCr
            Next i

        Next iphase

    End Sub

End Class

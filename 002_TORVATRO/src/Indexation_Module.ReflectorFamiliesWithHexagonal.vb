' Builds the list of reflector families (h, k, l, d-spacing, normalised structure factor) used for
' indexation, for every phase in Declaration_indexation.les_phases. Candidate vectors go into the
' shared scratch table Gesthkl. They come either from integer triples up to the phase's
' max_indices_reflecteurs or, when Motif is "P", from a fixed list of 43 four-index hexagonal
' vectors converted to Cartesian form, and a Motif-dependent parity rule then filters them. Each
' survivor gets a d-spacing from the lattice parameters and a structure factor interpolated from
' per-element tables read from an INI file under mypath. Families are then dropped by d threshold,
' structure-factor threshold, equal structure factor and collinearity, with Gesthkl and famille
' compacted in step so one index names the same reflector in both. The INI file is read before any
' phase is processed, and each final family gets its symmetry matrices from SymMatLoadIndexation.
Imports System.Math

Partial Module Indexation_Module

    ''' <summary>
    ''' indice_max is recomputed below as the largest max_indices_reflecteurs over all phases, so
    ''' the value passed in is not used. When virecolineaire is True, a family counts as collinear
    ''' with an earlier one only if their vector norms also match; otherwise direction alone
    ''' decides.
    ''' </summary>
    Public Sub Generation_Familles_newHEXA(ByVal indice_max As Integer, Optional ByVal virecolineaire As Boolean = False)

        ' Scratch table of candidate vectors: row r holds one reflector in columns 1, 2 and 3 (h,
        ' k, l, or their Cartesian form for the hexagonal list); column 0 is never written. It is
        ' reused for each phase and compacted in place by every filter.
        Dim Gesthkl(,) As Double
        Dim Gesthklpoint As Long

        ' Integer triples (g, h, j) with each component from 0 to the phase's
        ' max_indices_reflecteurs, excluding (0,0,0); rows are filled from 0 and columns 1 to 3
        ' are used.
        Dim GestVectpoint(,) As Integer

        Dim tmp As Long
        Dim tmpreal As Double
        Dim tmpchar As Long

        Dim tempplan() As Declaration_indexation.plan_hkl ' indices pour 1 phase

        Dim tmpfamillehauteur As Long

        Dim u, v, tmpreal1 As Double

        Dim acte, bcte, ccte, alphacte, betacte, gammacte, Norivecmini, Norivec As Double
        Dim acte2, bcte2, ccte2, tethat As Double
        Dim ques, s20, s30, s40, s50 As Double
        Dim term_diag As Double
        Dim cosalpha, cosbeta, cosgamma, sinalpha, sinbeta, singamma As Double
        Dim cosalpha2, cosbeta2, cosgamma2, sinalpha2, sinbeta2, singamma2 As Double

        Dim tampon9 As String

        ' Per-element rows read from the INI file: element name, an integer field and 17 values
        ' aligned with the grid in tmptab; up to 102 rows fit.
        Dim Rechercheelem(101) As String
        Dim Rechercheante(101) As Integer
        Dim Rechercheomegafi(101, 17) As Single
        ' Row a holds the 17 tabulated values for atom a of the current phase, copied from
        ' Rechercheomegafi; 51 atom rows fit.
        Dim RechercheFd(50, 17) As Single
        ' Grid of 17 abscissas taken from the first INI line; the extra slot at index 17 is read
        ' by the grid search when it runs past the last point.
        Dim tmptab(17) As Single
        Dim interv, interii As Integer
        Dim S_Theta_sin_Lambda As Double
        Dim F_d As Single
        Dim Somme_Real, Somme_Imag, Struct_Fact, Max_Struct_Fact As Single
        Dim interix As Integer
        ' Default thresholds; both are replaced by the phase's own seuil_dhkl and
        ' seuil_fact_struct before they are used.
        Dim seuil_d_hkl As Single = 0.01
        Dim seuil_gene As Single = 0.05

        ' The largest limit over all phases sizes the shared tables once so that every phase fits;
        ' each phase still enumerates only up to its own limit.
        indice_max = 0
        For i = 0 To Declaration_indexation.NbPhases - 1
            If indice_max < Declaration_indexation.les_phases(i).max_indices_reflecteurs Then
                indice_max = Declaration_indexation.les_phases(i).max_indices_reflecteurs
            End If
        Next i
        ' 4n³+6n²+3n is exactly the number of rows the integer branch writes for limit n. For
        ' example, n = 1 gives 13: 7 triples, plus 3 sign variants for (1,1,1) and 1 for each of
        ' the three triples with one zero. The Max with 42 guarantees the 43 rows the hexagonal
        ' list needs.
        ReDim Gesthkl(Max(4 * indice_max ^ 3 + 6 * (indice_max ^ 2) + 3 * indice_max, 42), 3)
        ' (n+1)³ − 1 triples are stored, so this upper index of (n+1)³ leaves spare rows.
        ReDim GestVectpoint((indice_max + 1) ^ 3, 3)

        For j = 0 To Declaration_indexation.NbPhases - 1
            ReDim tempplan(4 * indice_max ^ 3 + 6 * (indice_max ^ 2) + 3 * indice_max)
        Next j


        'Ouverture fichier des parametres de calculs Fourier/Born
        Dim FileStream_Parameters As New System.IO.StreamReader(mypath + "\INI_FILE_TORVATRO_atom_scat.ini")
        Dim File_Data As String     ' Read line
        Dim Data_Params() As String  'Holds names and values of parameters
        ' The Finally closes the reader even when a short line or a non-numeric token makes the
        ' parsing throw; the exception still reaches the caller.
        Try

        File_Data = FileStream_Parameters.ReadLine
        ' Separators are comma, semicolon, space and tab; RemoveEmptyEntries makes a run of
        ' separators count as one, so columns are found by token position only.
        Data_Params = File_Data.Split(New Char() {","c, ";", " ", ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        ' The first line's first two tokens are skipped; tokens 2 to 18 become the 17 grid values,
        ' converted implicitly from String to Single.
        For i = 0 To 16
            tmptab(i) = Data_Params(i + 2)
        Next i
        interix = 0
        ' Every following line describes one element: name in token 0, an integer in token 1, then
        ' 17 values matching the grid. interix ends as the number of element rows read.
        While Not FileStream_Parameters.EndOfStream
            File_Data = FileStream_Parameters.ReadLine
            Data_Params = File_Data.Split(New Char() {","c, ";", " ", ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Rechercheelem(interix) = Data_Params(0)
            Rechercheante(interix) = CInt((Data_Params(1)))
            For i = 0 To 16
                Rechercheomegafi(interix, i) = CSng(Data_Params(i + 2))
            Next i
            interix += 1
        End While

        Finally
            FileStream_Parameters.Close()
        End Try

        ' interv keeps the element count because interix is reused as a loop variable below.
        interv = interix

        ' The rest runs once per phase; Gesthkl and GestVectpoint are shared, so each phase
        ' overwrites what the previous one left.
        For i = 0 To Declaration_indexation.NbPhases - 1
            ' Any Motif other than "P" uses the integer enumeration; "P" uses the fixed hexagonal
            ' list in the Else branch.
            If Declaration_indexation.les_phases(i).Motif <> "P" Then
                interix = -1
                For g = 0 To Declaration_indexation.les_phases(i).max_indices_reflecteurs
                    For h = 0 To Declaration_indexation.les_phases(i).max_indices_reflecteurs
                        For j = 0 To Declaration_indexation.les_phases(i).max_indices_reflecteurs
                            If g = 0 And h = 0 And j = 0 Then
                                ' ne rien faire on neveut pas le plan 0,0,0 que ce soit h,k,l ou h,-k,-l
                            Else
                                interix += 1
                                GestVectpoint(interix, 1) = g
                                GestVectpoint(interix, 2) = h
                                GestVectpoint(interix, 3) = j
                            End If

                        Next j
                    Next h
                Next g

                ' Number of triples stored: (n+1)³ − 1, e.g. 26 for n = 2.
                Dim indice_max_GestVectpoint = interix + 1

                Gesthklpoint = 0
                ' Gesthklpoint is the next free row. Each triple is written as is, then sign
                ' variants are appended so that every sign pattern appears once, counting a vector
                ' and its negative as one.
                For g = 0 To indice_max_GestVectpoint - 1
                    Gesthkl(Gesthklpoint, 1) = GestVectpoint(g, 1)
                    Gesthkl(Gesthklpoint, 2) = GestVectpoint(g, 2)
                    Gesthkl(Gesthklpoint, 3) = GestVectpoint(g, 3)
                    Gesthklpoint += 1
                    ' With no zero component there are four sign patterns up to overall negation:
                    ' (+,+,+), (−,+,+), (+,−,+), (+,+,−). For example, (1,2,1) also yields
                    ' (−1,2,1), (1,−2,1) and (1,2,−1).
                    If GestVectpoint(g, 1) <> 0 And GestVectpoint(g, 2) <> 0 And GestVectpoint(g, 3) <> 0 Then
                        Gesthkl(Gesthklpoint, 1) = -GestVectpoint(g, 1)
                        Gesthkl(Gesthklpoint, 2) = GestVectpoint(g, 2)
                        Gesthkl(Gesthklpoint, 3) = GestVectpoint(g, 3)
                        Gesthklpoint += 1
                        Gesthkl(Gesthklpoint, 1) = GestVectpoint(g, 1)
                        Gesthkl(Gesthklpoint, 2) = -GestVectpoint(g, 2)
                        Gesthkl(Gesthklpoint, 3) = GestVectpoint(g, 3)
                        Gesthklpoint += 1
                        Gesthkl(Gesthklpoint, 1) = GestVectpoint(g, 1)
                        Gesthkl(Gesthklpoint, 2) = GestVectpoint(g, 2)
                        Gesthkl(Gesthklpoint, 3) = -GestVectpoint(g, 3)
                        Gesthklpoint += 1
                    End If

                    ' With exactly one zero component only two patterns remain up to negation, so
                    ' one variant is added with one nonzero component negated; for example,
                    ' (0,1,2) adds (0,1,−2). Triples with two zeros get no variant.
                    If GestVectpoint(g, 1) = 0 And GestVectpoint(g, 3) <> 0 And GestVectpoint(g, 2) <> 0 Then
                        Gesthkl(Gesthklpoint, 1) = GestVectpoint(g, 1)
                        Gesthkl(Gesthklpoint, 2) = GestVectpoint(g, 2)
                        Gesthkl(Gesthklpoint, 3) = -GestVectpoint(g, 3)
                        Gesthklpoint += 1
                    End If
                    If GestVectpoint(g, 2) = 0 And GestVectpoint(g, 1) <> 0 And GestVectpoint(g, 3) <> 0 Then
                        Gesthkl(Gesthklpoint, 1) = GestVectpoint(g, 1)
                        Gesthkl(Gesthklpoint, 2) = GestVectpoint(g, 2)
                        Gesthkl(Gesthklpoint, 3) = -GestVectpoint(g, 3)
                        Gesthklpoint += 1
                    End If
                    If GestVectpoint(g, 3) = 0 And GestVectpoint(g, 1) <> 0 And GestVectpoint(g, 2) <> 0 Then
                        Gesthkl(Gesthklpoint, 1) = GestVectpoint(g, 1)
                        Gesthkl(Gesthklpoint, 2) = -GestVectpoint(g, 2)
                        Gesthkl(Gesthklpoint, 3) = GestVectpoint(g, 3)
                        Gesthklpoint += 1
                    End If
                Next g

                ' tmpfamillehauteur now equals 4n³+6n²+3n, the row count Gesthkl was sized for.
                tmpfamillehauteur = Gesthklpoint
            Else
                'calculs pour le motif hexagonal
                Dim condfull As Integer
                Dim hexah As Single
                Dim hexak As Single
                Dim hexal As Single
                ' The hexagonal list always has 43 rows, whatever max_indices_reflecteurs is.
                ' Gesthkl is sized above to hold at least 43 rows.
                tmpfamillehauteur = 43
                ' veckn holds four-index vectors in columns h, k, i, l, where i = −(h+k); only h,
                ' k and l enter the conversion below.
                Dim veckn(tmpfamillehauteur - 1, 3) As Integer
                condfull = -1
                condfull += 1
                veckn(condfull, 0) = 0
                veckn(condfull, 1) = 0
                ' Row 0 is (0,0,0,2), the only vector with h = k = 0; its i is computed from h and
                ' k.
                veckn(condfull, 3) = 2
                veckn(condfull, 2) = -veckn(condfull, 0) - veckn(condfull, 1)
                ' From here rows come in groups of six: a seed with a given l, two rotations of
                ' (h,k,i), then the negations of those three with the same l. Seven groups plus
                ' row 0 give the 43 rows.
                condfull += 1
                veckn(condfull, 0) = 1
                veckn(condfull, 1) = 0
                veckn(condfull, 2) = -1
                veckn(condfull, 3) = 1
                ' A rotation turns the previous row's (h,k,i) into (i,h,k) and copies l, e.g.
                ' (1,0,−1) becomes (−1,1,0), then (0,−1,1).
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                ' The next three rows negate h, k and i of the row three places back, that is, of
                ' the seed and its two rotations, and copy l. Seed (1,0,−1,1) thus gives
                ' (−1,0,1,1), (1,−1,0,1) and (0,1,−1,1).
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                ' Seeds (1,0,−1,1), (1,0,−1,2) and (1,0,−1,3) differ only in l, so their six rows
                ' share the same x and y after conversion.
                condfull += 1
                veckn(condfull, 0) = 1
                veckn(condfull, 1) = 0
                veckn(condfull, 2) = -1
                veckn(condfull, 3) = 2
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = 1
                veckn(condfull, 1) = 0
                veckn(condfull, 2) = -1
                veckn(condfull, 3) = 3
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                ' Seed (1,1,−2,2) and its rotations (−2,1,1,2) and (1,−2,1,2) convert to x = 0.5,
                ' −2.5 and 2, with y = 0.866, 0.866 and −1.732.
                veckn(condfull, 0) = 1
                veckn(condfull, 1) = 1
                veckn(condfull, 2) = -2
                veckn(condfull, 3) = 2
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                ' With l = 0, each of the three negated rows of this group is the exact negative
                ' of one of the first three rows, and all six are kept.
                veckn(condfull, 0) = 1
                veckn(condfull, 1) = 1
                veckn(condfull, 2) = -2
                veckn(condfull, 3) = 0
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                ' Seed (2,0,−2,1) has twice the h, k, i of (1,0,−1) but l = 1.
                veckn(condfull, 0) = 2
                veckn(condfull, 1) = 0
                veckn(condfull, 2) = -2
                veckn(condfull, 3) = 1
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                ' Last seed, (1,0,−1,5); its last negated row lands at index 42, completing rows 0
                ' to 42.
                veckn(condfull, 0) = 1
                veckn(condfull, 1) = 0
                veckn(condfull, 2) = -1
                veckn(condfull, 3) = 5
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = veckn(condfull - 1, 2)
                veckn(condfull, 1) = veckn(condfull - 1, 0)
                veckn(condfull, 2) = veckn(condfull - 1, 1)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull += 1
                veckn(condfull, 0) = -veckn(condfull - 3, 0)
                veckn(condfull, 1) = -veckn(condfull - 3, 1)
                veckn(condfull, 2) = -veckn(condfull - 3, 2)
                veckn(condfull, 3) = veckn(condfull - 1, 3)
                condfull = 0
                ' Conversion to Cartesian form: x = h − k/2, y = k·√3/2, z = l·c/a. For example,
                ' (1,0,−1,1) gives (1, 0, c/a) and (−1,1,0,1) gives (−1.5, 0.866, c/a).
                For condfull = 0 To tmpfamillehauteur - 1
                    hexah = veckn(condfull, 0)
                    hexak = veckn(condfull, 1)
                    hexal = veckn(condfull, 3)
                    Gesthkl(condfull, 1) = hexah - (hexak / 2)
                    Gesthkl(condfull, 2) = hexak * Math.Sqrt(3.0) / 2.0
                    Gesthkl(condfull, 3) = hexal * Declaration_indexation.les_phases_lues(i).latt_c / Declaration_indexation.les_phases_lues(i).latt_a

                    ' These assignments replace the ones just made in the same row, so the stored
                    ' z uses the c/a ratio of les_phases(i).
                    Gesthkl(condfull, 1) = hexah - (hexak / 2)
                    Gesthkl(condfull, 2) = hexak * Math.Sqrt(3.0) / 2.0
                    Gesthkl(condfull, 3) = hexal * Declaration_indexation.les_phases(i).latt_c / Declaration_indexation.les_phases(i).latt_a
                Next condfull
            End If


            ' Centering filter: rows that pass are copied forward into Gesthkl from index 0. tmp
            ' never exceeds tmpchar, so a row is overwritten only after it has been read.
            tmp = -1
            Select Case Declaration_indexation.les_phases(i).Motif
                ' Motif "P" (the hexagonal list) keeps every row, as does "R" below.
                Case "P"
                    For tmpchar = 0 To tmpfamillehauteur - 1
                        tmp += 1
                        Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                        Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                        Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                    Next tmpchar

                Case "R"
                    For tmpchar = 0 To tmpfamillehauteur - 1
                        tmp += 1
                        Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                        Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                        Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                    Next tmpchar

                Case "A"

                    For tmpchar = 0 To tmpfamillehauteur - 1
                        ' Keeps rows with k + l even. CInt(x / 2) * 2 = x holds only for even
                        ' integers: for 3, CInt(1.5) is 2 and 4 ≠ 3. The comparison is done in
                        ' Double.
                        If CInt((Gesthkl(tmpchar, 2) + Gesthkl(tmpchar, 3)) / 2) * 2 = Gesthkl(tmpchar, 2) + Gesthkl(tmpchar, 3) Then
                            tmp = tmp + 1
                            Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                            Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                            Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                        End If
                    Next tmpchar
                Case "B"
                    For tmpchar = 0 To tmpfamillehauteur - 1
                        ' Keeps rows with h + l even, using the same parity test.
                        If CInt((Gesthkl(tmpchar, 1) + Gesthkl(tmpchar, 3)) / 2) * 2 = Gesthkl(tmpchar, 1) + Gesthkl(tmpchar, 3) Then
                            tmp = tmp + 1
                            Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                            Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                            Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                        End If
                    Next tmpchar
                Case "C"
                    For tmpchar = 0 To tmpfamillehauteur - 1
                        ' Keeps rows with h + k even.
                        If CInt((Gesthkl(tmpchar, 1) + Gesthkl(tmpchar, 2)) / 2) * 2 = Gesthkl(tmpchar, 1) + Gesthkl(tmpchar, 2) Then
                            tmp = tmp + 1
                            Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                            Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                            Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                        End If
                    Next tmpchar

                Case "I"
                    For tmpchar = 0 To tmpfamillehauteur - 1
                        ' Keeps rows with h + k + l even: (1,1,0) is kept, and (1,0,0) is dropped
                        ' because CInt(0.5) is 0.
                        If CInt((Gesthkl(tmpchar, 1) + Gesthkl(tmpchar, 2) + Gesthkl(tmpchar, 3)) / 2) * 2 = Gesthkl(tmpchar, 1) + Gesthkl(tmpchar, 2) + Gesthkl(tmpchar, 3) Then
                            tmp = tmp + 1
                            Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                            Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                            Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                        End If
                    Next tmpchar
                Case "F"

                    For tmpchar = 0 To tmpfamillehauteur - 1
                        ' Keeps rows whose three indices are all even or all odd: (2,0,0) and
                        ' (1,1,1) are kept, (1,1,0) is dropped.
                        If (CInt(Gesthkl(tmpchar, 1) / 2) * 2 = Gesthkl(tmpchar, 1)) And (CInt(Gesthkl(tmpchar, 2) / 2) * 2 = Gesthkl(tmpchar, 2)) And (CInt(Gesthkl(tmpchar, 3) / 2) * 2 = Gesthkl(tmpchar, 3)) _
                            Or ((CInt(Gesthkl(tmpchar, 1) / 2) * 2 = Gesthkl(tmpchar, 1)) = False And (CInt(Gesthkl(tmpchar, 2) / 2) * 2 = Gesthkl(tmpchar, 2)) = False And (CInt(Gesthkl(tmpchar, 3) / 2) * 2 = Gesthkl(tmpchar, 3)) = False) Then
                            tmp = tmp + 1
                            Gesthkl(tmp, 1) = Gesthkl(tmpchar, 1)
                            Gesthkl(tmp, 2) = Gesthkl(tmpchar, 2)
                            Gesthkl(tmp, 3) = Gesthkl(tmpchar, 3)
                        End If
                    Next tmpchar

            End Select

            ' Number of rows that passed the centering filter. famille is recreated without
            ' Preserve, so entries from an earlier call are discarded. A Motif outside the cases
            ' above keeps no row.
            Dim tmpfamillehauteur2 = tmp + 1
            ReDim Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1)
            ' In the trigonal branch only latt_a and latt_al enter the d formula.
            If Declaration_indexation.les_phases(i).SystemCrist = "Trigonal" Then
                acte = Declaration_indexation.les_phases(i).latt_a
                bcte = Declaration_indexation.les_phases(i).Latt_b
                ccte = Declaration_indexation.les_phases(i).latt_c
                alphacte = Declaration_indexation.les_phases(i).latt_al * PI / 180.0
                betacte = Declaration_indexation.les_phases(i).latt_be * PI / 180.0
                gammacte = Declaration_indexation.les_phases(i).latt_ga * PI / 180.0

                ' tethat is derived from alpha as 2·acos(0.5 / cos(alpha/2)). For alpha = 90° this
                ' gives 90°, and for alpha = 60° about 109.47°.
                tethat = 2 * Math.Acos(0.5 / Math.Cos(alphacte / 2))

                term_diag = 1 / acte / Math.Sin(alphacte) / Math.Sin(tethat)

                For condfull As Integer = 0 To tmpfamillehauteur2 - 1
                    u = Gesthkl(condfull, 1)
                    v = Gesthkl(condfull, 2)
                    tmpreal1 = Gesthkl(condfull, 3)


                    ' ques is 1/d² for axes of length a separated by tethat. With alpha = tethat =
                    ' 90° it reduces to (u²+v²+w²)/a², so a = 0.3 and (1,0,0) give ques ≈ 11.11
                    ' and d_hkl = 10/√ques = 3.
                    ques = (u * u + v * v + tmpreal1 * tmpreal1 + 2 * (v * tmpreal1 + tmpreal1 * u + u * v) * Math.Cos(tethat)) * term_diag * term_diag
                    ' A near-zero ques shows a message box and leaves d_hkl at its default, so the
                    ' row's fate is left to the d threshold below.
                    If Abs(ques) < 0.000000000001 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        Declaration_indexation.les_phases(i).famille(condfull).d_hkl = CSng(10 / Math.Sqrt(ques))
                    End If
                Next condfull
            Else


                acte = Declaration_indexation.les_phases(i).latt_a
                bcte = Declaration_indexation.les_phases(i).Latt_b
                ccte = Declaration_indexation.les_phases(i).latt_c
                alphacte = Declaration_indexation.les_phases(i).latt_al * PI / 180.0
                betacte = Declaration_indexation.les_phases(i).latt_be * PI / 180.0
                gammacte = Declaration_indexation.les_phases(i).latt_ga * PI / 180.0

                ' General cell: d² = (1 − cos²α − cos²β − cos²γ + 2cosαcosβcosγ) divided by s20 −
                ' s30 − s40 − s50, with s20 holding the squared terms and the others the cross
                ' terms.
                acte2 = acte * acte
                bcte2 = bcte * bcte
                ccte2 = ccte * ccte

                cosalpha = Math.Cos(alphacte)
                cosbeta = Math.Cos(betacte)
                cosgamma = Math.Cos(gammacte)
                sinalpha = Math.Sin(alphacte)
                sinbeta = Math.Sin(betacte)
                singamma = Math.Sin(gammacte)

                cosalpha2 = cosalpha * cosalpha
                cosbeta2 = cosbeta * cosbeta
                cosgamma2 = cosgamma * cosgamma
                sinalpha2 = sinalpha * sinalpha
                sinbeta2 = sinbeta * sinbeta
                singamma2 = singamma * singamma

                For condfull = 0 To tmpfamillehauteur2 - 1

                    u = Gesthkl(condfull, 1)
                    v = Gesthkl(condfull, 2)
                    tmpreal1 = Gesthkl(condfull, 3)


                    Norivecmini = 1.0 - cosalpha2 - cosbeta2 - cosgamma2 + 2.0 * cosalpha * cosbeta * cosgamma

                    s20 = u * u / acte2 * sinalpha2 + v * v / bcte2 * sinbeta2 + tmpreal1 * tmpreal1 / ccte2 * singamma2
                    s30 = (2 * v * tmpreal1 / bcte / ccte) * (cosalpha - cosbeta * cosgamma)
                    s40 = (2 * u * tmpreal1 / ccte / acte) * (cosbeta - cosalpha * cosgamma)
                    s50 = (2 * v * u / acte / bcte) * (cosgamma - cosalpha * cosbeta)
                    ' Norivec is d². For a cubic cell all cosines are 0, so Norivec =
                    ' a²/(u²+v²+w²); for example, a = 0.3 and (1,1,1) give d_hkl = 10·0.3/√3 ≈
                    ' 1.732.
                    Norivec = Norivecmini / (s20 - s30 - s40 - s50)
                    ' A negative or tiny Norivec shows a message box and leaves d_hkl at its
                    ' default.
                    If Norivec < 0.000000000001 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                    Else
                        Declaration_indexation.les_phases(i).famille(condfull).d_hkl = CSng(10.0 * Math.Sqrt(Norivec))
                    End If

                Next condfull
            End If

            seuil_d_hkl = Declaration_indexation.les_phases(i).seuil_dhkl     '  0.045 pour Cu Et Ti

            seuil_gene = Declaration_indexation.les_phases(i).seuil_fact_struct

            tmp = -1
            ' Keeps rows with d_hkl strictly above the threshold, compacting famille's d_hkl and
            ' Gesthkl in step so the same index still names the same reflector in both.
            For condfull = 0 To tmpfamillehauteur2 - 1
                If Declaration_indexation.les_phases(i).famille(condfull).d_hkl > seuil_d_hkl Then
                    tmp = tmp + 1
                    Declaration_indexation.les_phases(i).famille(tmp).d_hkl = Declaration_indexation.les_phases(i).famille(condfull).d_hkl
                    Gesthkl(tmp, 1) = Gesthkl(condfull, 1)
                    Gesthkl(tmp, 2) = Gesthkl(condfull, 2)
                    Gesthkl(tmp, 3) = Gesthkl(condfull, 3)
                End If
            Next condfull
            tmpfamillehauteur2 = tmp + 1

            ' definition of a new seuil for Fd coefficient of Omega * exp(i fi) * d(hkl) values above which a reflector is considered as "visible"

            For condful2 = 0 To Declaration_indexation.les_phases(i).NbAtome - 1

                ' Linear search of the element names; Exit For leaves interix on the match. If no
                ' name matches, interix ends at interv, and the row just past the last one read is
                ' copied; that row is still all zeros when fewer than 102 rows were read.
                For interix = 0 To interv - 1
                    If Declaration_indexation.les_phases(i).NomAtome(condful2) = Rechercheelem(interix) Then Exit For
                Next interix
                tmpchar = 0
                While tmpchar <= 16
                    RechercheFd(condful2, tmpchar) = Rechercheomegafi(interix, tmpchar)
                    tmpchar += 1
                End While

            Next condful2

            For condfull = 0 To tmpfamillehauteur2 - 1 ' condfull concerne les familles de plans

                ' The lookup abscissa is 0.5/d, e.g. d = 2 gives 0.25.
                S_Theta_sin_Lambda = 0.5 / (Declaration_indexation.les_phases(i).famille(condfull).d_hkl)
                tmpchar = 0
                ' Finds the first grid point not below the abscissa; tmpchar reaches 17 when the
                ' abscissa exceeds every point. Because And evaluates both operands, tmptab(17) is
                ' read at that moment, which the extra slot allows.
                While (tmpchar <= 16) And (S_Theta_sin_Lambda > tmptab(tmpchar))
                    tmpchar += 1
                End While

                ' interii is clamped to 1..16 so the segment from interii−1 to interii always lies
                ' on the grid; abscissas before the first point or past the last are extrapolated
                ' from the end segments.
                interii = tmpchar
                If tmpchar = 0 Then interii = 1
                If tmpchar = 17 Then interii = 16


                Somme_Real = 0
                Somme_Imag = 0

                For interix = 0 To Declaration_indexation.les_phases(i).NbAtome - 1
                    ' Linear interpolation on that segment. For example, points 0.2 and 0.3 with
                    ' values 5 and 3 give 4 at 0.25.
                    F_d = RechercheFd(interix, interii - 1) + (RechercheFd(interix, interii) - RechercheFd(interix, interii - 1)) / (tmptab(interii) - tmptab(interii - 1)) * (S_Theta_sin_Lambda - tmptab(interii - 1))

                    Dim Real_part As Single = 0
                    Dim Imaginary_part As Single = 0
                    ' The cosine and sine of 2π(h·x + k·y + l·z) for atom interix are accumulated
                    ' here; each atom's contribution is then weighted by F_d and its Occupancy.
                    For tmpchar = 1 To Declaration_indexation.les_phases(i).NbAtome
                        Real_part += Cos(2 * PI * (Gesthkl(condfull, 1) * Declaration_indexation.les_phases(i).Coord_X(interix) + Gesthkl(condfull, 2) * Declaration_indexation.les_phases(i).Coord_Y(interix) + Gesthkl(condfull, 3) * Declaration_indexation.les_phases(i).Coord_Z(interix)))
                        Imaginary_part += Sin(2 * PI * (Gesthkl(condfull, 1) * Declaration_indexation.les_phases(i).Coord_X(interix) + Gesthkl(condfull, 2) * Declaration_indexation.les_phases(i).Coord_Y(interix) + Gesthkl(condfull, 3) * Declaration_indexation.les_phases(i).Coord_Z(interix)))
                    Next tmpchar
                    Somme_Real += F_d * Declaration_indexation.les_phases(i).Occupancy(interix) * Real_part
                    Somme_Imag += F_d * Declaration_indexation.les_phases(i).Occupancy(interix) * Imaginary_part
                Next interix
                ' Struct_Fact is the squared modulus of the complex sum, so it is never negative.
                Struct_Fact = Somme_Real * Somme_Real + Somme_Imag * Somme_Imag
                ' The extra factor depends only on Microscope_Accelerating_voltage, so it is the
                ' same for every family of the phase and cancels in the normalisation below.
                Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact = Struct_Fact * (1.956934 * Declaration_indexation.param_scan.Microscope_Accelerating_voltage / 1000 + 1) ^ 2

            Next condfull

            ' After division by the largest value (when that value is positive), the strongest
            ' family has 1 and all others lie between 0 and 1.
            Max_Struct_Fact = Declaration_indexation.les_phases(i).famille(0).Struct_Fact
            For condfull = 0 To tmpfamillehauteur2 - 1
                If Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact > Max_Struct_Fact Then
                    Max_Struct_Fact = Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact
                End If
            Next condfull
            For condfull = 0 To tmpfamillehauteur2 - 1
                Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact = Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact / Max_Struct_Fact
            Next condfull
            tmp = -1
            For condfull = 0 To tmpfamillehauteur2 - 1
                ' Keeps families above seuil_gene; at 0.05 a value of 0.03 is dropped. h, k and l
                ' are copied into famille here for the first time, from the matching Gesthkl row.
                If Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact > seuil_gene Then
                    tmp = tmp + 1
                    Declaration_indexation.les_phases(i).famille(tmp).d_hkl = Declaration_indexation.les_phases(i).famille(condfull).d_hkl
                    Declaration_indexation.les_phases(i).famille(tmp).h = Gesthkl(condfull, 1)
                    Declaration_indexation.les_phases(i).famille(tmp).k = Gesthkl(condfull, 2)
                    Declaration_indexation.les_phases(i).famille(tmp).l = Gesthkl(condfull, 3)
                    Gesthkl(tmp, 1) = Gesthkl(condfull, 1)
                    Gesthkl(tmp, 2) = Gesthkl(condfull, 2)
                    Gesthkl(tmp, 3) = Gesthkl(condfull, 3)
                    Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact = Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact
                End If
            Next condfull
            tmpfamillehauteur2 = tmp + 1

            ' Bubble sort by descending Struct_Fact; h, k, l and d_hkl are swapped along with it
            ' so each record stays together.
            For interix = 0 To tmpfamillehauteur2 - 1
                For tmp = 0 To tmpfamillehauteur2 - 2 - interix
                    If Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact < Declaration_indexation.les_phases(i).famille(tmp + 1).Struct_Fact Then

                        tmpreal = Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact
                        Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact = Declaration_indexation.les_phases(i).famille(tmp + 1).Struct_Fact
                        Declaration_indexation.les_phases(i).famille(tmp + 1).Struct_Fact = CSng(tmpreal)
                        tmpreal = Declaration_indexation.les_phases(i).famille(tmp).h
                        Declaration_indexation.les_phases(i).famille(tmp).h = Declaration_indexation.les_phases(i).famille(tmp + 1).h
                        Declaration_indexation.les_phases(i).famille(tmp + 1).h = CSng(tmpreal)
                        tmpreal = Declaration_indexation.les_phases(i).famille(tmp).k
                        Declaration_indexation.les_phases(i).famille(tmp).k = Declaration_indexation.les_phases(i).famille(tmp + 1).k
                        Declaration_indexation.les_phases(i).famille(tmp + 1).k = CSng(tmpreal)
                        tmpreal = Declaration_indexation.les_phases(i).famille(tmp).l
                        Declaration_indexation.les_phases(i).famille(tmp).l = Declaration_indexation.les_phases(i).famille(tmp + 1).l
                        Declaration_indexation.les_phases(i).famille(tmp + 1).l = CSng(tmpreal)
                        tmpreal = Declaration_indexation.les_phases(i).famille(tmp).d_hkl
                        Declaration_indexation.les_phases(i).famille(tmp).d_hkl = Declaration_indexation.les_phases(i).famille(tmp + 1).d_hkl
                        Declaration_indexation.les_phases(i).famille(tmp + 1).d_hkl = CSng(tmpreal)
                    End If

                Next tmp

            Next interix
            tmp = -1
            For interix = 0 To tmpfamillehauteur2 - 2

                ' After sorting, equal values are adjacent. An entry is kept only when it differs
                ' from the next by more than 1e-6, so the last entry of each run of equal values
                ' survives. For example, 1, 1, 0.5 keeps the second 1, and 0.5 is appended below.
                If Abs(Declaration_indexation.les_phases(i).famille(interix).Struct_Fact - Declaration_indexation.les_phases(i).famille(interix + 1).Struct_Fact) > 0.000001 Then
                    tmp = tmp + 1
                    Declaration_indexation.les_phases(i).famille(tmp).d_hkl = Declaration_indexation.les_phases(i).famille(interix).d_hkl
                    Declaration_indexation.les_phases(i).famille(tmp).h = Declaration_indexation.les_phases(i).famille(interix).h
                    Declaration_indexation.les_phases(i).famille(tmp).k = Declaration_indexation.les_phases(i).famille(interix).k
                    Declaration_indexation.les_phases(i).famille(tmp).l = Declaration_indexation.les_phases(i).famille(interix).l
                    Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact = Declaration_indexation.les_phases(i).famille(interix).Struct_Fact
                End If

            Next interix

            ' The last entry has no successor to compare with, so it is appended unconditionally;
            ' it always ends its own run.
            tmp = tmp + 1
            Declaration_indexation.les_phases(i).famille(tmp).d_hkl = Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1).d_hkl
            Declaration_indexation.les_phases(i).famille(tmp).h = Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1).h
            Declaration_indexation.les_phases(i).famille(tmp).k = Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1).k
            Declaration_indexation.les_phases(i).famille(tmp).l = Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1).l
            Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact = Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1).Struct_Fact

            tmpfamillehauteur2 = tmp + 1
            ' Nb_Famille and the array length are set here and set again after the collinearity
            ' pass.
            Declaration_indexation.les_phases(i).Nb_Famille = tmpfamillehauteur2
            ReDim Preserve Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1)
            ' TMP_TAB elements start as Nothing; an element is set to 1 when its family repeats
            ' the direction of an earlier one.
            Dim TMP_TAB(tmpfamillehauteur2 - 1) As Object
            Dim KVEC As Declaration_indexation.VecteurIndexation
            Dim Hkl_pointer As Declaration_indexation.VecteurIndexation
            Dim prodscalaire As Single

            For condfull = 0 To tmpfamillehauteur2 - 1
                KVEC.x = Declaration_indexation.les_phases(i).famille(condfull).h
                KVEC.y = Declaration_indexation.les_phases(i).famille(condfull).k
                KVEC.z = Declaration_indexation.les_phases(i).famille(condfull).l
                ' Each later entry is compared with every earlier one, including entries already
                ' marked. Because the list is sorted, the entry kept from a matching pair is the
                ' one with the larger Struct_Fact.
                For tmp = condfull + 1 To tmpfamillehauteur2 - 1
                    Hkl_pointer.x = Declaration_indexation.les_phases(i).famille(tmp).h
                    Hkl_pointer.y = Declaration_indexation.les_phases(i).famille(tmp).k
                    Hkl_pointer.z = Declaration_indexation.les_phases(i).famille(tmp).l
                    prodscalaire = Math.Abs(Prod_Scal_Norm(KVEC, Hkl_pointer))
                    ' With virecolineaire, a match also needs the two Norm_vect values within 1e-5
                    ' of each other; without it, an absolute Prod_Scal_Norm within 0.001 of 1 is
                    ' enough.
                    If virecolineaire Then
                        If Abs(prodscalaire - 1) < 0.001 And Abs(Norm_vect(KVEC) - Norm_vect(Hkl_pointer)) < 0.00001 Then
                            TMP_TAB(tmp) = 1
                        End If
                    Else
                        If Abs(prodscalaire - 1) < 0.001 Then
                            TMP_TAB(tmp) = 1
                        End If
                    End If
                Next tmp
            Next condfull


            tmp = -1
            For condfull = 0 To tmpfamillehauteur2 - 1
                ' An unmarked element is Nothing, which compares equal to 0 under late-bound
                ' comparison, so unmarked entries are kept and moved to the front.
                If TMP_TAB(condfull) = 0 Then
                    tmp = tmp + 1
                    Declaration_indexation.les_phases(i).famille(tmp).d_hkl = Declaration_indexation.les_phases(i).famille(condfull).d_hkl
                    Declaration_indexation.les_phases(i).famille(tmp).h = Declaration_indexation.les_phases(i).famille(condfull).h
                    Declaration_indexation.les_phases(i).famille(tmp).k = Declaration_indexation.les_phases(i).famille(condfull).k
                    Declaration_indexation.les_phases(i).famille(tmp).l = Declaration_indexation.les_phases(i).famille(condfull).l
                    Declaration_indexation.les_phases(i).famille(tmp).Struct_Fact = Declaration_indexation.les_phases(i).famille(condfull).Struct_Fact
                End If
            Next condfull
            tmpfamillehauteur2 = tmp + 1
            Declaration_indexation.les_phases(i).Nb_Famille = tmpfamillehauteur2
            ReDim Preserve Declaration_indexation.les_phases(i).famille(tmpfamillehauteur2 - 1)


            tampon9 = ""
            For tmp = 0 To tmpfamillehauteur2 - 1
                ' equi_code, together with SystemCrist, selects the symmetry matrices loaded for
                ' each remaining family.
                Declaration_indexation.les_phases(i).famille(tmp).equi_code = Find_Equi_Code(Declaration_indexation.les_phases(i).famille(tmp))
                Declaration_indexation.les_phases(i).famille(tmp).LesMatSyms = SymMatLoadIndexation(Declaration_indexation.les_phases(i).SystemCrist, Declaration_indexation.les_phases(i).famille(tmp).equi_code, 0) ' la 0 pour dire famille de plans
                ' nbysm is the number of nine-value blocks in LesMatSyms, e.g. 108 values give 12.
                Declaration_indexation.les_phases(i).famille(tmp).nbysm = Declaration_indexation.les_phases(i).famille(tmp).LesMatSyms.Length / 9

                ' tampon9 gathers one line per family, holding its index, the last index,
                ' equi_code and nbysm, each ended by a carriage return; it starts empty for each
                ' phase.
                tampon9 = tampon9 & "Famille " & tmp.ToString & "/" & (tmpfamillehauteur2 - 1).ToString & " equi_code : " & Declaration_indexation.les_phases(i).famille(tmp).equi_code.ToString & " NBysm : " & Declaration_indexation.les_phases(i).famille(tmp).nbysm.ToString & ControlChars.Cr
            Next tmp


        Next i

    End Sub
End Module

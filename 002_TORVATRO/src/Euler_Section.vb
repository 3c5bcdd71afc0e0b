' Turns a three-dimensional grid of density values into a list of two-dimensional sections, each
' cut at one fixed value of a chosen Euler angle, and adds one section holding the mean over that
' angle. The Calcul methods configure and run a Texturex_Fortran computation, load its grids into
' fgt and fgtdg, and locate the largest and smallest values of fgt. They then call
' Prepare_Sections, which slices fgt according to Type. The stability and rate-of-change variants
' fill the per-slice matrices from a VPSC object, and the direct-projection variant sets only
' section geometry. The Prepare methods append to Les_Sections without clearing it, while the
' Calcul methods empty it before computing, so Type and the step, limit and count fields must
' describe the current grid before any Prepare call.
Partial Public Class Euler_Section
    Inherits XIPF

    ''' <summary>
    ''' Chooses the angle held fixed in each section: 0 fixes Phi0 and spans Phi1 by Phi2, 1 fixes
    ''' Phi1 and spans Phi2 by Phi0, and 2 fixes Phi2 and spans Phi1 by Phi0. Any other value makes
    ''' every Prepare method add nothing.
    ''' </summary>
    Public Type As Integer
    ''' <summary>
    ''' Angular steps per axis. Both Calcul methods overwrite all three with the single step the
    ''' computation reports, so after a successful run they are equal.
    ''' </summary>
    Public Pas_Phi1 As Single
    Public Pas_Phi0 As Single
    Public Pas_Phi2 As Single
    ''' <summary>
    ''' Upper angles used to size sections. A section's point count along an axis is Int(limit /
    ''' step) + 1, so a limit of 90 with a step of 5 gives 19 points. That count must not exceed the
    ''' grid count along the matching axis, or the copy loops read past the end of fgt.
    ''' </summary>
    Public Phi1_Limit As Single
    Public Phi0_Limit As Single
    Public Phi2_Limit As Single
    ''' <summary>
    ''' Grid point counts per axis, as returned by the computation. For the chosen Type they also
    ''' set how many fixed-angle sections a Prepare call creates before the averaged one.
    ''' </summary>
    Public Nb_Phi1 As Integer
    Public Nb_Phi0 As Integer
    Public Nb_Phi2 As Integer
    ''' <summary>
    ''' Extremes of fgt found after a computation. Each prepared section gets these same two values
    ''' as Fdg_Max and Fdg_Min, so all sections of one call share a single scale.
    ''' </summary>
    Public ODF_Max As Single
    Public ODF_Min As Single
    ''' <summary>
    ''' Angles of the first grid point holding the maximum of fgt, with the minimum counterparts
    ''' below. Before being recomputed, the Max triple is handed to the computation as its three
    ''' limits, so each run receives the position left by the previous run.
    ''' </summary>
    Public Phi1MaxVal As Single
    Public Phi0MaxVal As Single
    Public Phi2MaxVal As Single
    Public Phi1MinVal As Single
    Public Phi0MinVal As Single
    Public Phi2MinVal As Single
    ''' <summary>
    ''' Density grid indexed (phi1, phi0, phi2). It is redimensioned 0 To count on each axis but
    ''' filled from index 1, so index 0 of every axis stays zero, and the Prepare methods read it
    ''' with 1-based indices.
    ''' </summary>
    Public fgt(,,) As Single


    ''' <summary>
    ''' Companion grid with the same shape and 1-based filling as fgt, loaded from the computation's
    ''' fg_dg output.
    ''' </summary>
    Public fgtdg(,,) As Single


    Public phi1point(,,) As Single


    Public phi0point(,,) As Single


    Public phi2point(,,) As Single
    Public stability(,,) As Single
    Public rateofchange(,,) As Single
    Public phi1point_min As Single
    Public phi1point_max As Single
    Public phi0point_min As Single
    Public phi0point_max As Single
    Public phi2point_min As Single
    Public phi2point_max As Single
    Public stability_min As Single
    Public stability_max As Single
    Public rateofchange_min As Single
    Public rateofchange_max As Single

    ''' <summary>
    ''' Sections in creation order: one per grid value of the fixed angle, followed by the averaged
    ''' section wherever the method builds one.
    ''' </summary>
    Public Les_Sections As New List(Of Une_Euler_Section)


    ''' <summary>
    ''' Builds one section per grid value of the fixed angle by copying a slice of fgt, then appends
    ''' one section averaged over all slices. It expects fgt and the step, limit and count fields to
    ''' be consistent, as a successful Calcul method leaves them.
    ''' </summary>
    Public Sub Prepare_Sections()
        ' Number of slices along the fixed axis. It bounds the per-slice loop and is also the
        ' divisor for the averaged section.
        Dim Nb_Tmp As Integer
        Select Case Type
            Case 0
                Nb_Tmp = Nb_Phi0
                Dim Une_Section_Etude As Une_Euler_Section

                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi2_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi2
                        .Pas_Ang0 = Pas_Phi0
                        ' Slice i sits at (i - 1) times the fixed-axis step, so with a step of 5
                        ' the first slice is at 0 and the third at 10.
                        .Val_Ang0 = (i - 1) * Pas_Phi0
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        ' Each section takes whatever phase l_ODF holds at the moment of the call.
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ' ReDim gives bounds 0 To size, so row and column 0 stay zero and the copy
                        ' runs 1 To size to match fgt's 1-based storage.
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' With Phi0 fixed, the section keeps fgt's first index as rows
                                ' (Phi1) and its third index as columns (Phi2), and the middle
                                ' index is pinned at i.
                                .F_de_G(j, k) = fgt(j, i, k)
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                ' Extra section marked by Pas_Ang0 = -1 and Val_Ang0 = 0. It holds the
                ' cell-by-cell mean of all slices instead of a single cut.
                Une_Section_Etude = New Une_Euler_Section
                With Une_Section_Etude
                    .Ang1_Limit = Phi1_Limit
                    .Ang2_Limit = Phi2_Limit
                    .Pas_Ang1 = Pas_Phi1
                    .Pas_Ang2 = Pas_Phi2
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ' A fresh ReDim zero-fills the matrix, which the += accumulation below depends
                    ' on.
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    ' Sums every slice cell by cell. If three slices hold 2, 4 and 6 at one cell,
                    ' the sum is 12 and the division below turns it into a mean of 4.
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                .F_de_G(j, k) += fgt(j, nb, k)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            ' The division runs once, after all sums. With Nb_Tmp = 0 nothing is
                            ' summed and 0 / 0 puts NaN in every cell rather than raising an
                            ' error.
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                ' Appended after the loop, so for each Type handled here the averaged section is
                ' the last entry added.
                Les_Sections.Add(Une_Section_Etude)

            Case 1
                ' With Phi1 fixed, section rows run over Phi2 and columns over Phi0, so limits and
                ' steps are taken crosswise compared with case 0.
                Nb_Tmp = Nb_Phi1
                Dim Une_Section_Etude As Une_Euler_Section

                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi2_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi2
                        .Pas_Ang2 = Pas_Phi0
                        .Pas_Ang0 = Pas_Phi1
                        .Val_Ang0 = (i - 1) * Pas_Phi1
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Reads fgt(phi1 = i, phi0 = k, phi2 = j), transposing so that
                                ' section row j follows Phi2 and column k follows Phi0.
                                .F_de_G(j, k) = fgt(i, k, j)
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                Une_Section_Etude = New Une_Euler_Section
                With Une_Section_Etude
                    .Ang1_Limit = Phi2_Limit
                    .Ang2_Limit = Phi0_Limit
                    .Pas_Ang1 = Pas_Phi2
                    .Pas_Ang2 = Pas_Phi0
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Uses the same transposed read as the slices above, summed over
                                ' every Phi1 value.
                                .F_de_G(j, k) += fgt(nb, k, j)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)
            Case 2
                ' With Phi2 fixed, section rows run over Phi1 and columns over Phi0.
                Nb_Tmp = Nb_Phi2
                Dim Une_Section_Etude As Une_Euler_Section
                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi0
                        .Pas_Ang0 = Pas_Phi2
                        .Val_Ang0 = (i - 1) * Pas_Phi2
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Reads fgt(phi1 = j, phi0 = k, phi2 = i), so the last index is
                                ' the one pinned to the slice.
                                .F_de_G(j, k) = fgt(j, k, i)
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                Une_Section_Etude = New Une_Euler_Section

                With Une_Section_Etude
                    .Ang1_Limit = Phi1_Limit
                    .Ang2_Limit = Phi0_Limit
                    .Pas_Ang1 = Pas_Phi1
                    .Pas_Ang2 = Pas_Phi0
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Sums over every Phi2 value with the slice loop's index order,
                                ' keeping the mean aligned with the per-slice sections.
                                .F_de_G(j, k) += fgt(j, k, nb)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same section layout as Prepare_Sections. Each per-slice matrix comes from
    ''' lovpsc.stability_param, and each slice also receives two direction arrays from lovpsc's
    ''' point arrays. lovpsc's arrays must cover at least Nb_Ang1 by slice count by Nb_Ang2 in its
    ''' index order.
    ''' </summary>
    Public Sub Prepare_Sections_stability(ByVal lovpsc As VPSC)
        Dim Nb_Tmp As Integer
        Select Case Type
            Case 0
                Nb_Tmp = Nb_Phi0
                Dim Une_Section_Etude As Une_Euler_Section

                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi2_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi2
                        .Pas_Ang0 = Pas_Phi0
                        .Val_Ang0 = (i - 1) * Pas_Phi0
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        ' The direction arrays are sized like F_de_G even when lovpsc has no point
                        ' data, and they then keep their zero fill.
                        ReDim .phi_point_X(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_Y(Taille_dim1, Taille_dim2)

                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' The VPSC arrays are 0-based, hence the j - 1, i - 1, k - 1 shift
                                ' against the 1-based section matrices. Their index order (phi1,
                                ' phi0, phi2) matches fgt.
                                .F_de_G(j, k) = lovpsc.stability_param(j - 1, i - 1, k - 1)
                                ' Both direction arrays are filled only when lovpsc.phi1point
                                ' exists.
                                If lovpsc.phi1point IsNot Nothing Then
                                    ' With Phi0 fixed, X follows the section rows (phi1point) and
                                    ' Y follows the columns (phi2point).
                                    .phi_point_X(j, k) = lovpsc.phi1point(j - 1, i - 1, k - 1)
                                    .phi_point_Y(j, k) = lovpsc.phi2point(j - 1, i - 1, k - 1)
                                End If

                            Next
                        Next

                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                ' This averaged section is built from fgt, exactly as in Prepare_Sections, and
                ' gets no direction arrays.
                Une_Section_Etude = New Une_Euler_Section
                With Une_Section_Etude
                    .Ang1_Limit = Phi1_Limit
                    .Ang2_Limit = Phi2_Limit
                    .Pas_Ang1 = Pas_Phi1
                    .Pas_Ang2 = Pas_Phi2
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                .F_de_G(j, k) += fgt(j, nb, k)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)

            Case 1
                Nb_Tmp = Nb_Phi1
                Dim Une_Section_Etude As Une_Euler_Section

                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi2_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi2
                        .Pas_Ang2 = Pas_Phi0
                        .Pas_Ang0 = Pas_Phi1
                        .Val_Ang0 = (i - 1) * Pas_Phi1
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_X(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_Y(Taille_dim1, Taille_dim2)
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Reads stability_param at (phi1 = i - 1, phi0 = k - 1, phi2 = j -
                                ' 1), so rows follow Phi2 and columns Phi0, matching the
                                ' transposed fgt read of Prepare_Sections.
                                .F_de_G(j, k) = lovpsc.stability_param(i - 1, k - 1, j - 1)
                                If lovpsc.phi1point IsNot Nothing Then
                                    ' X takes phi2point and Y takes phi0point, the arrays for this
                                    ' section's row and column axes.
                                    .phi_point_X(j, k) = lovpsc.phi2point(i - 1, k - 1, j - 1)
                                    .phi_point_Y(j, k) = lovpsc.phi0point(i - 1, k - 1, j - 1)
                                End If
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                Une_Section_Etude = New Une_Euler_Section
                With Une_Section_Etude
                    .Ang1_Limit = Phi2_Limit
                    .Ang2_Limit = Phi0_Limit
                    .Pas_Ang1 = Pas_Phi2
                    .Pas_Ang2 = Pas_Phi0
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Averages fgt over all Phi1 slices, with the same transposed
                                ' indexing as Prepare_Sections.
                                .F_de_G(j, k) += fgt(nb, k, j)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)
            Case 2
                Nb_Tmp = Nb_Phi2
                Dim Une_Section_Etude As Une_Euler_Section
                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi0
                        .Pas_Ang0 = Pas_Phi2
                        .Val_Ang0 = (i - 1) * Pas_Phi2
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_X(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_Y(Taille_dim1, Taille_dim2)

                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Reads stability_param at (phi1 = j - 1, phi0 = k - 1, phi2 = i -
                                ' 1), so the pinned slice index is last.
                                .F_de_G(j, k) = lovpsc.stability_param(j - 1, k - 1, i - 1)
                                If lovpsc.phi1point IsNot Nothing Then
                                    ' X takes phi1point for rows and Y takes phi0point for
                                    ' columns.
                                    .phi_point_X(j, k) = lovpsc.phi1point(j - 1, k - 1, i - 1)
                                    .phi_point_Y(j, k) = lovpsc.phi0point(j - 1, k - 1, i - 1)
                                End If
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                Une_Section_Etude = New Une_Euler_Section

                With Une_Section_Etude
                    .Ang1_Limit = Phi1_Limit
                    .Ang2_Limit = Phi0_Limit
                    .Pas_Ang1 = Pas_Phi1
                    .Pas_Ang2 = Pas_Phi0
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                .F_de_G(j, k) += fgt(j, k, nb)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors Prepare_Sections_stability step for step, except that per-slice matrices come from
    ''' lovpsc.rate_of_change. A change to slicing or indexing in one of the two methods needs the
    ''' same change in the other, or their sections stop lining up.
    ''' </summary>
    Public Sub Prepare_Sections_rate_of_change(ByVal lovpsc As VPSC)
        Dim Nb_Tmp As Integer
        Select Case Type
            Case 0
                Nb_Tmp = Nb_Phi0
                Dim Une_Section_Etude As Une_Euler_Section

                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi2_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi2
                        .Pas_Ang0 = Pas_Phi0
                        .Val_Ang0 = (i - 1) * Pas_Phi0
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_X(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_Y(Taille_dim1, Taille_dim2)

                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' Uses the same 0-based shift and (phi1, phi0, phi2) order as the
                                ' stability version.
                                .F_de_G(j, k) = lovpsc.rate_of_change(j - 1, i - 1, k - 1)
                                If lovpsc.phi1point IsNot Nothing Then
                                    .phi_point_X(j, k) = lovpsc.phi1point(j - 1, i - 1, k - 1)
                                    .phi_point_Y(j, k) = lovpsc.phi2point(j - 1, i - 1, k - 1)
                                End If
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                ' As in the stability variant, the closing mean section averages fgt rather than
                ' rate_of_change.
                Une_Section_Etude = New Une_Euler_Section
                With Une_Section_Etude
                    .Ang1_Limit = Phi1_Limit
                    .Ang2_Limit = Phi2_Limit
                    .Pas_Ang1 = Pas_Phi1
                    .Pas_Ang2 = Pas_Phi2
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                .F_de_G(j, k) += fgt(j, nb, k)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)

            Case 1
                Nb_Tmp = Nb_Phi1
                Dim Une_Section_Etude As Une_Euler_Section

                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi2_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi2
                        .Pas_Ang2 = Pas_Phi0
                        .Pas_Ang0 = Pas_Phi1
                        .Val_Ang0 = (i - 1) * Pas_Phi1
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_X(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_Y(Taille_dim1, Taille_dim2)

                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' With Phi1 fixed, the read is transposed so that section rows
                                ' follow Phi2 and columns follow Phi0.
                                .F_de_G(j, k) = lovpsc.rate_of_change(i - 1, k - 1, j - 1)
                                If lovpsc.phi1point IsNot Nothing Then
                                    .phi_point_X(j, k) = lovpsc.phi2point(i - 1, k - 1, j - 1)
                                    .phi_point_Y(j, k) = lovpsc.phi0point(i - 1, k - 1, j - 1)
                                End If
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                Une_Section_Etude = New Une_Euler_Section
                With Une_Section_Etude
                    .Ang1_Limit = Phi2_Limit
                    .Ang2_Limit = Phi0_Limit
                    .Pas_Ang1 = Pas_Phi2
                    .Pas_Ang2 = Pas_Phi0
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                .F_de_G(j, k) += fgt(nb, k, j)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)
            Case 2
                Nb_Tmp = Nb_Phi2
                Dim Une_Section_Etude As Une_Euler_Section
                For i = 1 To Nb_Tmp
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi0
                        .Pas_Ang0 = Pas_Phi2
                        .Val_Ang0 = (i - 1) * Pas_Phi2
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                        'recopie la matrice
                        Dim Taille_dim1 As Integer = .Nb_Ang1
                        Dim Taille_dim2 As Integer = .Nb_Ang2
                        ReDim .F_de_G(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_X(Taille_dim1, Taille_dim2)
                        ReDim .phi_point_Y(Taille_dim1, Taille_dim2)

                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                ' With Phi2 fixed, the slice index goes into the third position of
                                ' rate_of_change.
                                .F_de_G(j, k) = lovpsc.rate_of_change(j - 1, k - 1, i - 1)
                                If lovpsc.phi1point IsNot Nothing Then
                                    .phi_point_X(j, k) = lovpsc.phi1point(j - 1, k - 1, i - 1)
                                    .phi_point_Y(j, k) = lovpsc.phi0point(j - 1, k - 1, i - 1)
                                End If
                            Next
                        Next
                        .Fdg_Max = ODF_Max
                        .Fdg_Min = ODF_Min
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

                Une_Section_Etude = New Une_Euler_Section

                With Une_Section_Etude
                    .Ang1_Limit = Phi1_Limit
                    .Ang2_Limit = Phi0_Limit
                    .Pas_Ang1 = Pas_Phi1
                    .Pas_Ang2 = Pas_Phi0
                    .Pas_Ang0 = -1
                    .Val_Ang0 = 0
                    .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                    .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                    .La_Phase = l_ODF.la_phase
                    'recopie la matrice
                    Dim Taille_dim1 As Integer = .Nb_Ang1
                    Dim Taille_dim2 As Integer = .Nb_Ang2
                    ReDim .F_de_G(Taille_dim1, Taille_dim2)
                    For nb = 1 To Nb_Tmp
                        For j = 1 To Taille_dim1
                            For k = 1 To Taille_dim2
                                .F_de_G(j, k) += fgt(j, k, nb)
                            Next
                        Next
                    Next
                    For j = 1 To Taille_dim1
                        For k = 1 To Taille_dim2
                            .F_de_G(j, k) = .F_de_G(j, k) / Nb_Tmp
                        Next
                    Next
                    .Fdg_Max = ODF_Max
                    .Fdg_Min = ODF_Min

                End With
                Les_Sections.Add(Une_Section_Etude)
        End Select
    End Sub

    ''' <summary>
    ''' Creates only the geometry of the fixed-angle sections. It sets no F_de_G, Pas_Ang0 or Fdg
    ''' scale and adds no averaged section, so the list holds exactly one entry per grid value of
    ''' the fixed angle.
    ''' </summary>
    Public Sub Prepare_Sections_Direct_Proj()
        Dim Une_Section_Etude As Une_Euler_Section
        Select Case Type
            Case 0
                For i = 1 To Nb_Phi0
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi2_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi2
                        ' The fixed angle for slice i is (i - 1) * Pas_Phi0, the same placement as
                        ' in the other Prepare methods.
                        .Val_Ang0 = (i - 1) * Pas_Phi0
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next
            Case 1
                For i = 1 To Nb_Phi1
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi2_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi2
                        .Pas_Ang2 = Pas_Phi0
                        ' Axis pairing matches case 1 of Prepare_Sections: rows over Phi2, columns
                        ' over Phi0.
                        .Val_Ang0 = (i - 1) * Pas_Phi1
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next
            Case 2
                For i = 1 To Nb_Phi2
                    Une_Section_Etude = New Une_Euler_Section
                    With Une_Section_Etude
                        .Ang1_Limit = Phi1_Limit
                        .Ang2_Limit = Phi0_Limit
                        .Pas_Ang1 = Pas_Phi1
                        .Pas_Ang2 = Pas_Phi0
                        ' Axis pairing matches case 2 of Prepare_Sections: rows over Phi1, columns
                        ' over Phi0.
                        .Val_Ang0 = (i - 1) * Pas_Phi2
                        .Nb_Ang1 = Int(.Ang1_Limit / .Pas_Ang1) + 1
                        .Nb_Ang2 = Int(.Ang2_Limit / .Pas_Ang2) + 1
                        .La_Phase = l_ODF.la_phase
                    End With
                    Les_Sections.Add(Une_Section_Etude)
                Next

        End Select

    End Sub


    ''' <summary>
    ''' Runs a texture computation from the stored orientation list and weights, and copies the
    ''' resulting coefficient blocks, texture index and extremes into l_ODF. It then reloads fgt and
    ''' fgtdg, rescans the extremes and rebuilds the sections with Prepare_Sections. Les_Sections is
    ''' emptied before the computation, so if the run fails the list stays empty.
    ''' </summary>
    Public Sub Calcul_Sections_VB(Nom_Repertoire_Exe As String, Nom_Repertoire_Data As String)
        Dim oTextureCalc_Fortran As New Texturex_Fortran
        Dim i As Integer
        Dim nb As Integer
        Dim Offset As Long
        ' Settings come from l_ODF and the sample. Boxing becomes 1 or 0 from the flag, while
        ' Box_Size is passed in both cases.
        With oTextureCalc_Fortran
            .Ecriture_Log = 4
            .From_CLM = 1
            If l_ODF.Boxing Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If
            ' Only Pas_Phi1 is sent as the step, and the step read back afterwards is applied to
            ' all three axes.
            .Angular_Step = Pas_Phi1
            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi
            ' The match is on exact strings, so a symmetry name in another letter case or spelling
            ' falls to Case Else and is sent as "TRIC".
            Select Case Lo_Sample.Sample_Symmetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select


            .Code_FDP_ODF = 0
            .NbFigure = 0
            ' These limits are the maximum's position from the previous run, or whatever the
            ' fields held before the first one.
            .Phi1_limite = Phi1MaxVal
            .Phi_limite = Phi0MaxVal
            .Phi2_limite = Phi2MaxVal

            ' Copies the orientations into 1-based arrays. ReDim(num) gives num + 1 slots, slot i
            ' takes source entry i - 1, and slot 0 stays zero. Euler_Phi, Euler_Phi2 and Poids
            ' must be at least as long as Euler_Phi1.
            Dim num As Integer = Euler_Phi1.Length
            ReDim .Phi1_Phase(num)
            ReDim .Phi_Phase(num)
            ReDim .Phi2_Phase(num)
            ReDim .POIDS(num)
            For i = 1 To num
                .Phi1_Phase(i) = Euler_Phi1(i - 1)
                .Phi_Phase(i) = Euler_Phi(i - 1)
                .Phi2_Phase(i) = Euler_Phi2(i - 1)
                .POIDS(i) = Poids(i - 1)
            Next
            .la_Phase = l_ODF.la_phase
            .i_phase = 1
        End With
        ' Removing at nb - 1 while counting down always hits the current last entry, so the list
        ' ends empty before Calcul_Texture runs.
        For nb = Les_Sections.Count To 1 Step -1
            Les_Sections.RemoveAt(nb - 1)
        Next

        ' The results below are read only if Texturex_Succes is True afterwards. Otherwise fgt,
        ' the extremes and l_ODF are left as they were.
        oTextureCalc_Fortran.Calcul_Texture()

        If Texturex_Succes Then
            'la symétrie et le module sont congrus
            Offset = -1
            ' Flattens the 46 × 46 × 47 coefficient blocks into l_ODF's linear arrays with i
            ' varying fastest. Offset = (i - 1) + 46 * (j - 1) + 2116 * (k - 1), so (1, 1, 1)
            ' lands at 0 and (1, 1, 2) at 2116, and 99452 slots are written.
            ' Calcul_Sections_CLMN_VB reads them back in the same order.
            For k = 1 To 47
                For j = 1 To 46
                    For i = 1 To 46
                        Offset = Offset + 1
                        l_ODF.CLMN_R(Offset) = CType(oTextureCalc_Fortran.Coef_C(i, j, k), Single)
                        l_ODF.CLMN_I(Offset) = CType(oTextureCalc_Fortran.Coef_CI(i, j, k), Single)
                    Next i
                Next j
            Next k
            ' Here l_ODF takes the computation's own extremes, while the fields ODF_Max and
            ' ODF_Min are recomputed from fgt further down.
            l_ODF.Texture_Index = oTextureCalc_Fortran.TIndex
            l_ODF.Fdeg_Max = oTextureCalc_Fortran.fgt_Max
            l_ODF.Fdeg_Min = oTextureCalc_Fortran.fgt_Min

            Dim Rien(3) As Byte
            Dim Notmp(255) As Byte
            ' Counts and step replace the fields, so the later Prepare_Sections call sizes its
            ' slices on this grid.
            Nb_Phi1 = oTextureCalc_Fortran.nb_phi1
            Nb_Phi0 = oTextureCalc_Fortran.nb_phi
            Nb_Phi2 = oTextureCalc_Fortran.nb_phi2
            Pas_Phi1 = oTextureCalc_Fortran.Angular_Step
            Pas_Phi0 = oTextureCalc_Fortran.Angular_Step
            Pas_Phi2 = oTextureCalc_Fortran.Angular_Step
            ' A negative count shows a message and exits after the coefficients and l_ODF values
            ' are already written but before fgt is replaced. A count of zero passes this check
            ' and gives empty grids and loops.
            If Nb_Phi1 < 0 Or Nb_Phi0 < 0 Or Nb_Phi2 < 0 Then
                MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", vbOKOnly + MsgBoxStyle.Exclamation, "A T E X")
                Exit Sub
            End If
            ' Bounds 0 To count with filling from 1 keep the 1-based layout that every Prepare
            ' method relies on.
            ReDim fgt(0 To Nb_Phi1, 0 To Nb_Phi0, 0 To Nb_Phi2)
            ReDim fgtdg(0 To Nb_Phi1, 0 To Nb_Phi0, 0 To Nb_Phi2)

            For k = 1 To Nb_Phi2
                For j = 1 To Nb_Phi0
                    For i = 1 To Nb_Phi1
                        fgt(i, j, k) = oTextureCalc_Fortran.fgt(i, j, k)
                    Next
                Next
            Next
            For k = 1 To Nb_Phi2
                For j = 1 To Nb_Phi0
                    For i = 1 To Nb_Phi1
                        fgtdg(i, j, k) = oTextureCalc_Fortran.fg_dg(i, j, k)
                    Next
                Next
            Next
            ' The maximum starts at 0, so if no value exceeds 0, ODF_Max stays 0 and the Max
            ' angles keep their previous values. The minimum starts at 1e8, so it stays there if
            ' every value is larger.
            ODF_Max = 0.0F
            ODF_Min = 100000000.0F
            For k = 1 To Nb_Phi2
                For j = 1 To Nb_Phi0
                    For i = 1 To Nb_Phi1
                        ' Strict comparisons keep the first hit in scan order (k outermost, i
                        ' fastest). The angle is (index - 1) * step, so i = 3 with a step of 5
                        ' gives Phi1MaxVal = 10.
                        If fgt(i, j, k) > ODF_Max Then
                            ODF_Max = fgt(i, j, k)
                            Phi1MaxVal = (i - 1) * Pas_Phi1
                            Phi0MaxVal = (j - 1) * Pas_Phi0
                            Phi2MaxVal = (k - 1) * Pas_Phi2
                        End If
                        If fgt(i, j, k) < ODF_Min Then
                            ODF_Min = fgt(i, j, k)
                            Phi1MinVal = (i - 1) * Pas_Phi1
                            Phi0MinVal = (j - 1) * Pas_Phi0
                            Phi2MinVal = (k - 1) * Pas_Phi2
                        End If
                    Next
                Next
            Next

            ' Rebuilds the sections from the new fgt using the current Type, with ODF_Max and
            ' ODF_Min as the shared scale.
            Prepare_Sections()
        End If
    End Sub

    ''' <summary>
    ''' Follows Calcul_Sections_VB, but starts the computation from the coefficient blocks already
    ''' stored in l_ODF instead of the orientation list. It writes back only the texture index and
    ''' the extremes scanned from fgt.
    ''' </summary>
    Public Sub Calcul_Sections_CLMN_VB(Nom_Repertoire_Exe As String, Nom_Repertoire_Data As String)
        Dim oTextureCalc_Fortran As New Texturex_Fortran
        Dim i As Integer
        Dim nb As Integer
        Dim Offset As Long
        ' These locals hide the fields of the same name, so the scan works on the locals and the
        ' fields change only at the copy near the end. On an early exit the fields keep their old
        ' values.
        Dim ODF_Max As Single
        Dim ODF_Min As Single
        With oTextureCalc_Fortran
            .Ecriture_Log = 4
            ' Uses a different From_CLM value from Calcul_Sections_VB, which sends 1.
            .From_CLM = 21
            If l_ODF.Boxing Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If
            .Angular_Step = Pas_Phi1
            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi
            Select Case Lo_Sample.Sample_Symmetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select
            .Code_FDP_ODF = 0
            .NbFigure = 0
            .Phi1_limite = Phi1MaxVal
            .Phi_limite = Phi0MaxVal
            .Phi2_limite = Phi2MaxVal

            'On récupère les partiels
            Offset = -1
            ' Reverses the flattening done in Calcul_Sections_VB, with the same offset formula.
            ' l_ODF's arrays must already hold the 99452 values that method stores.
            For k = 1 To 47
                For j = 1 To 46
                    For i = 1 To 46
                        Offset = Offset + 1
                        .Coef_C(i, j, k) = l_ODF.CLMN_R(Offset)
                        .Coef_CI(i, j, k) = l_ODF.CLMN_I(Offset)
                    Next i
                Next j
            Next k

            .la_Phase = l_ODF.la_phase

            .i_phase = 1
        End With
        ' Clears the list from the end, as in Calcul_Sections_VB, so a failed run leaves no
        ' sections.
        For nb = Les_Sections.Count To 1 Step -1
            Les_Sections.RemoveAt(nb - 1)
        Next

        oTextureCalc_Fortran.Calcul_Texture()
        ' fin_PGB is called right after the computation, whether or not it succeeded.
        fin_PGB()

        If Texturex_Succes Then
            'la symétrie et le module sont congrus
            Dim Rien(3) As Byte
            Dim Notmp(255) As Byte
            Nb_Phi1 = oTextureCalc_Fortran.nb_phi1
            Nb_Phi0 = oTextureCalc_Fortran.nb_phi
            Nb_Phi2 = oTextureCalc_Fortran.nb_phi2
            Pas_Phi1 = oTextureCalc_Fortran.Angular_Step
            Pas_Phi0 = oTextureCalc_Fortran.Angular_Step
            Pas_Phi2 = oTextureCalc_Fortran.Angular_Step
            ' The same negative-count check as in Calcul_Sections_VB applies. Exiting here leaves
            ' l_ODF untouched, because nothing has been written back yet.
            If Nb_Phi1 < 0 Or Nb_Phi0 < 0 Or Nb_Phi2 < 0 Then
                MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", vbOKOnly + MsgBoxStyle.Exclamation, "A T E X")
                Exit Sub
            End If
            ReDim fgt(0 To Nb_Phi1, 0 To Nb_Phi0, 0 To Nb_Phi2)
            ReDim fgtdg(0 To Nb_Phi1, 0 To Nb_Phi0, 0 To Nb_Phi2)

            For k = 1 To Nb_Phi2
                For j = 1 To Nb_Phi0
                    For i = 1 To Nb_Phi1
                        fgt(i, j, k) = oTextureCalc_Fortran.fgt(i, j, k)
                    Next
                Next
            Next
            For k = 1 To Nb_Phi2
                For j = 1 To Nb_Phi0
                    For i = 1 To Nb_Phi1
                        fgtdg(i, j, k) = oTextureCalc_Fortran.fg_dg(i, j, k)
                    Next
                Next
            Next
            ODF_Max = 0.0F
            ODF_Min = 100000000.0F
            For k = 1 To Nb_Phi2
                For j = 1 To Nb_Phi0
                    For i = 1 To Nb_Phi1
                        ' The strict-comparison scan is the same as in Calcul_Sections_VB but
                        ' fills the locals, while the angle fields are updated directly.
                        If fgt(i, j, k) > ODF_Max Then
                            ODF_Max = fgt(i, j, k)
                            Phi1MaxVal = (i - 1) * Pas_Phi1
                            Phi0MaxVal = (j - 1) * Pas_Phi0
                            Phi2MaxVal = (k - 1) * Pas_Phi2
                        End If
                        If fgt(i, j, k) < ODF_Min Then
                            ODF_Min = fgt(i, j, k)
                            Phi1MinVal = (i - 1) * Pas_Phi1
                            Phi0MinVal = (j - 1) * Pas_Phi0
                            Phi2MinVal = (k - 1) * Pas_Phi2
                        End If
                    Next
                Next
            Next
            ' Publishes the scanned extremes so that Prepare_Sections copies them into every
            ' section as Fdg_Max and Fdg_Min.
            Me.ODF_Max = ODF_Max
            Me.ODF_Min = ODF_Min

            l_ODF.Texture_Index = oTextureCalc_Fortran.TIndex
            ' Unlike Calcul_Sections_VB, l_ODF's extremes here come from the fgt scan rather than
            ' from the computation's own fgt_Max and fgt_Min.
            l_ODF.Fdeg_Max = ODF_Max
            l_ODF.Fdeg_Min = ODF_Min
            Prepare_Sections()
        End If
    End Sub

End Class

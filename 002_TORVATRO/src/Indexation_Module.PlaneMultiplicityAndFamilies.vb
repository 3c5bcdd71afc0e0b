' Gives each reflection family of a phase a plane multiplicity (nbysm), based on the crystal
' system and the Miller indices, and trims each global phase's family list down to the selected
' families. Multiplicite_plans loops over La_Phase.famille and tests index patterns in a fixed
' order; the first test that matches sets the count. read_famille filters
' Declaration_indexation.les_phases in place, so afterwards the famille arrays and Nb_Famille hold
' only the entries whose fam_selected flag was set.
Imports Accord.Math
Imports System.Math
Imports Accord.Statistics.Models.Regression
Imports Accord.Statistics
Imports Accord
Imports Accord.MachineLearning
Imports Accord.Imaging
Imports System.Windows.Media.Media3D
Imports VB = Microsoft.VisualBasic
Imports TORVATRO.Declaration_indexation
Imports System.Speech
Imports System.Windows
Partial Public Module Indexation_Module
    ''' <summary>
    ''' Writes into the elements of La_Phase.famille. If SystemCrist matches none of the Case names,
    ''' every nbysm keeps its old value.
    ''' </summary>
    Sub Multiplicite_plans(ByVal La_Phase As Structure_Phase)

        Select Case La_Phase.SystemCrist
            Case "Cubic"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            ' This is the default for the general case. Each test below overrides
                            ' it, and Continue For skips the remaining tests, so test order
                            ' decides the result. And binds tighter than Or, so each clause is a
                            ' pair of conditions. For example, (1,1,1) fails the two-zero test and
                            ' gets 4, (1,1,0) gets 6, (1,1,2) and (0,1,2) get 12, and (1,2,3)
                            ' keeps 24.
                            .nbysm = 24
                            If .h = 0 And .k = 0 Or .l = 0 And .k = 0 Or .h = 0 And .l = 0 Then .nbysm = 3 : Continue For
                            If .h = .k And .h = .l Then .nbysm = 4 : Continue For
                            If .h = .k And .l = 0 Or .h = .l And .k = 0 Or .k = .l And .h = 0 Then .nbysm = 6 : Continue For
                            If .h = .k Or .h = .l Or .k = .l Then .nbysm = 12 : Continue For
                            If .h = 0 Or .k = 0 Or .l = 0 Then .nbysm = 12 : Continue For
                        End With
                    Next
                End With

            Case "Hexagonal"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            ' For example, (0,0,1) gives 1, (1,0,0) and (1,1,0) give 3, (1,0,1),
                            ' (1,1,1) and (1,2,0) give 6, and (1,2,3) keeps 12.
                            .nbysm = 12
                            If .h = 0 And .k = 0 Then .nbysm = 1 : Continue For
                            If .k = 0 And .l = 0 Then .nbysm = 3 : Continue For
                            If .h = .k And .l = 0 Then .nbysm = 3 : Continue For
                            If .k = 0 Then .nbysm = 6 : Continue For
                            If .h = .k Then .nbysm = 6 : Continue For
                            If .l = 0 Then .nbysm = 6 : Continue For
                        End With
                    Next
                End With

            Case "Trigonal"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            ' Uses the same tests, order and counts as the hexagonal case.
                            .nbysm = 12
                            If .h = 0 And .k = 0 Then .nbysm = 1 : Continue For
                            If .k = 0 And .l = 0 Then .nbysm = 3 : Continue For
                            If .h = .k And .l = 0 Then .nbysm = 3 : Continue For
                            If .k = 0 Then .nbysm = 6 : Continue For
                            If .h = .k Then .nbysm = 6 : Continue For
                            If .l = 0 Then .nbysm = 6 : Continue For

                        End With
                    Next
                End With

            Case "Orthorhombic"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            ' Two zero indices give 1, one zero gives 2, and none keeps 4. For
                            ' example, (0,0,2) gives 1, (1,0,2) gives 2 and (1,2,3) gives 4.
                            .nbysm = 4
                            If .h = 0 And .k = 0 Or .h = 0 And .l = 0 Or .k = 0 And .l = 0 Then .nbysm = 1 : Continue For
                            If .h = 0 Or .k = 0 Or .l = 0 Then .nbysm = 2 : Continue For


                        End With
                    Next
                End With

            Case "Tetragonal"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            ' For example, (0,0,1) gives 1, (1,0,0) and (1,1,0) give 2, (1,0,1),
                            ' (1,1,1) and (1,2,0) give 4, and (1,2,3) keeps 8.
                            .nbysm = 8
                            If .h = 0 And .k = 0 Then .nbysm = 1 : Continue For
                            If .k = 0 And .l = 0 Then .nbysm = 2 : Continue For
                            If .h = .k And .l = 0 Then .nbysm = 2 : Continue For
                            If .k = 0 Then .nbysm = 4 : Continue For
                            If .h = .k Then .nbysm = 4 : Continue For
                            If .l = 0 Then .nbysm = 4 : Continue For


                        End With
                    Next
                End With

            Case "Monoclinic"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            ' (0,k,0) and any family with k equal to 0 get 1; every other family
                            ' keeps 2.
                            .nbysm = 2
                            If .h = 0 And .l = 0 Then .nbysm = 1 : Continue For

                            If .k = 0 Then .nbysm = 1 : Continue For

                        End With
                    Next
                End With

            Case "Triclinic"
                With La_Phase
                    For j As Integer = 0 To .famille.Length - 1
                        With .famille(j)

                            .nbysm = 1

                        End With
                    Next
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Replaces each phase's family list with only its selected families, keeping their original
    ''' order.
    ''' </summary>
    Sub read_famille()
        ' A local scratch array that collects the selected families for each phase before they are
        ' copied back into the global one.
        Dim les_phases(Declaration_indexation.NbPhases - 1) As Structure_Phase
        Dim m As Integer
        Dim compte As Integer
        For p As Integer = 0 To Declaration_indexation.NbPhases - 1
            les_phases(p) = New Structure_Phase
            ' Index of the last kept family; it starts at -1 so the first selected family lands at
            ' slot 0.
            compte = -1
            With Declaration_indexation.les_phases(p)
                For m = 0 To .famille.Length - 1
                    If .famille(m).fam_selected = True Then
                        compte = compte + 1
                        ' Grows the scratch array by one slot for each selected family.
                        ReDim Preserve les_phases(p).famille(compte)
                        les_phases(p).famille(compte) = New plan_famille

                        les_phases(p).famille(compte) = Declaration_indexation.les_phases(p).famille(m)

                    End If
                Next

                ' Shrinks the global array to the selected count before copying back. If nothing
                ' was selected, compte stays -1, this gives an empty array, the copy loop does not
                ' run and Nb_Famille becomes 0.
                ReDim Preserve Declaration_indexation.les_phases(p).famille(compte)

                For m = 0 To compte
                    Declaration_indexation.les_phases(p).famille(m) = les_phases(p).famille(m)
                Next
                Declaration_indexation.les_phases(p).Nb_Famille = compte + 1
            End With

        Next

    End Sub
End Module

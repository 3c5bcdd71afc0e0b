Partial Public Class TEM_Condition_2_Ondes
    Inherits Form

    Public Function GetUniquePlanes(h As Single, k As Single, l As Single, pointGroup As String) As List(Of plan)
        ' Raw entries may repeat; repeats are removed only after the Select, so each case can add
        ' freely.
        Dim result As New List(Of plan)
        Dim signs As Single() = {1, -1}

        Select Case pointGroup
            Case "1 (C1)", "-1 (CI)", "1", "-1"
                ' Pas de symétrie : une seule solution possible (identique)
                result.Add(New plan With {.H = h, .K = k, .L = l})

            Case "2 (C2)", "M (CS)", "2/M (C2H)", "2", "m", "2/m"
                ' Deux solutions
                result.Add(New plan With {.H = h, .K = k, .L = l})
                ' A twofold rotation about K sends (h,k,l) to (-h,k,-l); K is unchanged.
                result.Add(New plan With {.H = -h, .K = k, .L = -l})

            Case "222 (D2)", "222"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                result.Add(New plan With {.H = -h, .K = k, .L = l})
                result.Add(New plan With {.H = h, .K = -k, .L = l})

            Case "MM2 (C2V)", "mm2"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                result.Add(New plan With {.H = -h, .K = k, .L = l})
                result.Add(New plan With {.H = h, .K = -k, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})

            Case "MMM (D2H)", "mmm"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                result.Add(New plan With {.H = -h, .K = k, .L = l})
                result.Add(New plan With {.H = h, .K = -k, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})
                result.Add(New plan With {.H = h, .K = k, .L = -l})
                result.Add(New plan With {.H = -h, .K = k, .L = -l})

            Case "4 (C4)", "-4 (S4)", "4/M (C4H)", "4", "-4", "4/m"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                ' Fourfold rotation about L, applied repeatedly: (1,2,l) gives (-2,1,l), (-1,-2,l)
                ' and (2,-1,l).
                result.Add(New plan With {.H = -k, .K = h, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})
                result.Add(New plan With {.H = k, .K = -h, .L = l})

            Case "422 (D4)", "4MM (C4V)", "-42M (D2D)", "422", "4mm", "-42m"
                ' Four sign pairs, each with H and K in both orders: eight entries before
                ' duplicates are removed.
                For Each sign As Single In signs
                    For Each sign2 As Single In signs
                        ' Second case: permute H and K
                        result.Add(New plan With {.H = sign * h, .K = sign2 * k, .L = l})
                        result.Add(New plan With {.H = sign * k, .K = sign2 * h, .L = l})
                    Next
                Next

            Case "4/MMM (D4H)", "4/mmm"
                ' As the tetragonal case above, with L also negated: sixteen entries before
                ' duplicates are removed.
                For Each sign As Single In signs
                    For Each sign2 As Single In signs
                        result.Add(New plan With {.H = sign * h, .K = sign2 * k, .L = l})
                        result.Add(New plan With {.H = sign * k, .K = sign2 * h, .L = l})
                        result.Add(New plan With {.H = sign * h, .K = sign2 * k, .L = -l})
                        result.Add(New plan With {.H = sign * k, .K = sign2 * h, .L = -l})
                    Next
                Next

            Case "3 (C3)", "-3 (S6)", "3", "-3"
                ' Fourth Miller-Bravais index, so that h + k + i = 0. Only positions 0, 1 and 3
                ' become H, K, L, so i itself is dropped. Example: h=1, k=0 gives i=-1, and the
                ' row (k, i, h, l) yields the plane (0,-1,l).
                Dim i As Single = -(h + k)
                ' Three cyclic orders of (h, k, i) and their full inversions, six rows in all.
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "32 (D3)", "3M (C3V)", "32", "3m"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "-3M (D3D)", "-3m"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {h, k, i, -l},
                    New Single() {k, i, h, -l},
                    New Single() {i, h, k, -l},
                    New Single() {-h, -k, -i, l},
                    New Single() {-k, -i, -h, l},
                    New Single() {-i, -h, -k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "6 (C6)", "-6 (C3H)", "6/M (C6H)", "6", "-6", "6/m"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "622 (D6)", "6MM (C6V)", "-6M2 (D3H)", "622", "6mm", "-6m2"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "6/MMM (D6H)", "6/mmm"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {h, k, i, -l},
                    New Single() {k, i, h, -l},
                    New Single() {i, h, k, -l},
                    New Single() {-h, -k, -i, l},
                    New Single() {-k, -i, -h, l},
                    New Single() {-i, -h, -k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "23 (T)", "M-3 (TH)", "432 (O)", "-43M (TD)", "M-3M (OH)", "23", "m3", "432", "-43m", "m3m"
                ' Eight sign combinations times six orderings of (h, k, l) give 48 entries. Zero
                ' indices and the any-order duplicate rule below collapse many of them.
                For Each sign As Single In signs
                    For Each sign2 As Single In signs
                        For Each sign3 As Single In signs
                            Dim permutations = New Single()() {
                                New Single() {h, k, l},
                                New Single() {h, l, k},
                                New Single() {k, h, l},
                                New Single() {k, l, h},
                                New Single() {l, h, k},
                                New Single() {l, k, h}
                            }
                            For Each perm In permutations
                                result.Add(New plan With {.H = sign * perm(0), .K = sign2 * perm(1), .L = sign3 * perm(2)})
                            Next
                        Next
                    Next
                Next

            ' An unrecognized symbol returns only the input plane.
            Case Else
                result.Add(New plan With {.H = h, .K = k, .L = l})
        End Select

        ' Élimination des doublons
        Dim uniquePlanes As New List(Of plan)

        ' A plane is skipped when its three indices, taken in any order, equal a plane already
        ' kept; signs must still match. Example: (1,2,3) is kept, a later (2,1,3) is dropped, and
        ' (-1,2,3) is kept. The first occurrence wins, so the input plane always comes first in
        ' the returned list.
        For Each plane In result
            ' Comparaison dans un ordre spécifique
            If Not uniquePlanes.Any(Function(existing) (plane.H = existing.H AndAlso plane.K = existing.K AndAlso plane.L = existing.L) OrElse
                                        (plane.H = existing.H AndAlso plane.K = existing.L AndAlso plane.L = existing.K) OrElse
                                        (plane.H = existing.K AndAlso plane.K = existing.L AndAlso plane.L = existing.H) OrElse
                                        (plane.H = existing.K AndAlso plane.K = existing.H AndAlso plane.L = existing.L) OrElse
                                        (plane.H = existing.L AndAlso plane.K = existing.H AndAlso plane.L = existing.K) OrElse
                                        (plane.H = existing.L AndAlso plane.K = existing.K AndAlso plane.L = existing.H)) Then
                uniquePlanes.Add(plane)
            End If
        Next

        Return uniquePlanes
    End Function

    Public Function GeneratePlaneFamilies(maxIndex As Integer) As List(Of vecteur)
        ' Génération des vecteurs uniques
        Dim planesList As New List(Of vecteur)
        Dim uniqueKeys As New HashSet(Of String)

        ' Yields (maxIndex+1)^3 - 1 entries, e.g. 26 for maxIndex 2. Zero gives an empty list, and
        ' a negative value skips the loops and also gives an empty list.
        For i As Integer = 0 To maxIndex
            For j As Integer = 0 To maxIndex
                For k As Integer = 0 To maxIndex
                    ' The all-zero triple is excluded because it is not a plane.
                    If Not (i = 0 AndAlso j = 0 AndAlso k = 0) Then
                        ' Ordering a one-element list returns (i, j, k) as is, so every key is
                        ' distinct and every non-zero triple is kept. (1,0,0) and (0,1,0) are both
                        ' listed.
                        Dim comb = {(i, j, k)}.ToList().OrderBy(Function(x) x.Item1).ThenBy(Function(x) x.Item2).ThenBy(Function(x) x.Item3).First()
                        Dim key = $"{comb.Item1},{comb.Item2},{comb.Item3}"

                        If Not uniqueKeys.Contains(key) Then
                            uniqueKeys.Add(key)
                            planesList.Add(New vecteur With {
                                .X = comb.Item1,
                                .Y = comb.Item2,
                                .Z = comb.Item3
                            })
                        End If
                    End If
                Next
            Next
        Next

        ' Order is i outermost and k innermost: (0,0,1), (0,0,2), ..., (0,1,0), and so on.
        Return planesList
    End Function

End Class

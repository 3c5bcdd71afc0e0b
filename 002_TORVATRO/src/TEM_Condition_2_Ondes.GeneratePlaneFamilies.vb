' Builds a list of vecteur objects from index triples in the range 0 to maxIndex, skipping the
' zero triple, with components stored in loop order.
Partial Public Class TEM_Condition_2_Ondes
    Inherits Form

    ''' <summary>
    ''' For maxIndex = 1 the result holds 2^3 - 1 = 7 vectors with k varying fastest: (0,0,1),
    ''' (0,1,0), (0,1,1) … (1,1,1). A negative maxIndex gives an empty list.
    ''' </summary>
    Public Function GeneratePlaneFamilies(maxIndex As Integer) As List(Of vecteur)
        ' Génération des vecteurs uniques
        Dim planesList As New List(Of vecteur)
        Dim uniqueKeys As New HashSet(Of String)

        For i As Integer = 0 To maxIndex
            For j As Integer = 0 To maxIndex
                For k As Integer = 0 To maxIndex
                    ' The zero triple is excluded so that no null vector is returned.
                    If Not (i = 0 AndAlso j = 0 AndAlso k = 0) Then
                        Dim comb = {(i, j, k)}.ToList().OrderBy(Function(x) x.Item1).ThenBy(Function(x) x.Item2).ThenBy(Function(x) x.Item3).First()
                        ' The key is text such as "1,0,2", so the set compares triples by their
                        ' component values.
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

        Return planesList
    End Function

End Class

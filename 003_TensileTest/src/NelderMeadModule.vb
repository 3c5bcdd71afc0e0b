Imports TensileTest.Fit
Imports System.Math

Module NelderMeadModule
    Sub Main()
        Dim x As Single() = {1.0, 2.0, 3.0, 4.0, 5.0}
        Dim y As Single() = {2.0, 5.0, 10.0, 17.0, 26.0}

        ' Paramètres initiaux
        Dim initialParams As Single() = {1.0, 2.0, 1.0}
        Dim Stepboundup As Single() = {0.0, 0.0, 0.0}
        Dim Stepboundlow As Single() = {10.0, 10.0, 5.0}

        Console.WriteLine("Paramètres ajustés :")
    End Sub

    ''' <summary>
    ''' La méthode Nelder-Mead est une technique d'optimisation numérique utilisée pour trouver les paramètres d'une 
    ''' fonction (ici, un modèle) qui minimisent les erreurs par rapport à des données observées. Contrairement aux 
    ''' méthodes basées sur les gradients (comme Gauss-Newton ou les méthodes stochastiques), l'algorithme n'a pas 
    ''' besoin de calculer des dérivées, ce qui le rend idéal pour des fonctions complexes ou non-dérivables.
    ''' </summary>
    ''' <param name="model">Une fonction qui prend deux arguments : x (les points d'entrée) et params (les paramètres à optimiser) et retourne une valeur.</param>
    ''' <param name="params">Paramètres initiaux à optimiser.</param>
    ''' <param name="xData">Données d'entrée (valeurs de x).</param>
    ''' <param name="ydata">Données cibles attendues (valeurs de y).</param>
    ''' <param name="maxIterations">Nombre maximum d'itérations.</param>
    ''' <param name="tolerance">Critère d'arrêt basé sur la tolérance d'erreur (variance du simplexe).</param>
    Public Function NelderMead(model As FitModel, params As Single(), xData As Single(), ydata As Single(),
                               Optional maxIterations As Integer = 500,
                               Optional tolerance As Single = 1.0E-9) As Single()
        ' n parameters give a simplex of n + 1 vertices, each a vector of n values.
        Dim n As Integer = params.Length
        Dim simplex(n)() As Single ' + 1 correspond qu'il y a n+1 sommets parceque le simplexe est toujours definie dans espace euclidien de dimension n
        ' il existe autant de sommet que de parametres a laibler
        '******************************************************************************************************************************
        ' Initialiser le simplex
        For i As Integer = 0 To n
            simplex(i) = New Single(n - 1) {}
            For j As Integer = 0 To n - 1
                simplex(i)(j) = params(j)
                ' Vertex 0 is the start point, and vertex i moves only parameter i - 1 by an
                ' absolute 0.05. For example, start {1, 2, 1} gives vertex 2 = {1, 2.05, 1}.
                If i > 0 And j = i - 1 Then
                    simplex(i)(j) += 0.05
                End If
            Next
        Next
        '*******************************************************************************************************************************
        Dim fsimplex(n) As Single
        For i As Integer = 0 To n
            fsimplex(i) = Residuals(model, simplex(i), xData, ydata)
        Next

        For iteration As Integer = 0 To maxIterations - 1
            ' Trier les sommets du simplexe par valeur croissante de résidu
            Dim sortedIndices As Integer() = Enumerable.Range(0, n + 1).OrderBy(Function(i) fsimplex(i)).ToArray()

            ' Indices des sommets les plus mauvais et meilleurs
            Dim best As Integer = sortedIndices(0)
            ' After the ascending sort, sortedIndices(n) has the largest residual and
            ' sortedIndices(n - 1) the second largest; secondWorst is the vertex that each step
            ' below replaces.
            Dim worst As Integer = sortedIndices(n - 1)
            Dim secondWorst As Integer = sortedIndices(n)

            ' Calculer le centroïde (sans le pire point)
            Dim centroid(n - 1) As Single
            For j As Integer = 0 To n - 1
                For i As Integer = 0 To n
                    ' The centroid averages the n vertices other than secondWorst, hence the
                    ' division by n.
                    If i <> secondWorst Then
                        centroid(j) += simplex(i)(j)
                    End If
                Next
                centroid(j) /= n
            Next

            Dim reflectionPoint(0 To n - 1) As Single
            For j As Integer = 0 To n - 1
                ' Reflection with coefficient 1 mirrors secondWorst through the centroid.
                reflectionPoint(j) = centroid(j) + 1.0 * (centroid(j) - simplex(secondWorst)(j))
            Next
            ' Every candidate point is clamped to the model bounds before its residual is
            ' computed.
            reflectionPoint = ApplyBounds(reflectionPoint, model.LowerBounds, model.UpperBounds) ' Appliquer les contraintes

            Dim reflectionValue As Single = Residuals(model, reflectionPoint, xData, ydata)

            ' A reflection better than the best vertex tries an expansion twice as far from the
            ' centroid. A reflection that only beats the vertex at sortedIndices(n - 1) is kept as
            ' it is.
            If reflectionValue < fsimplex(best) Then
                ' Expansion
                Dim expansionPoint(0 To n - 1) As Single
                For j As Integer = 0 To n - 1
                    expansionPoint(j) = centroid(j) + 2.0 * (reflectionPoint(j) - centroid(j))
                Next
                expansionPoint = ApplyBounds(expansionPoint, model.LowerBounds, model.UpperBounds)

                Dim expansionValue As Single = Residuals(model, expansionPoint, xData, ydata)

                If expansionValue < reflectionValue Then
                    simplex(secondWorst) = expansionPoint
                    fsimplex(secondWorst) = expansionValue
                Else
                    simplex(secondWorst) = reflectionPoint
                    fsimplex(secondWorst) = reflectionValue
                End If
            ElseIf reflectionValue < fsimplex(worst) Then
                ' Réflexion acceptée
                simplex(secondWorst) = reflectionPoint
                fsimplex(secondWorst) = reflectionValue
            Else
                ' Contraction
                Dim contractionPoint(0 To n - 1) As Single
                For j As Integer = 0 To n - 1
                    ' Contraction halves the distance from the centroid toward secondWorst, so the
                    ' point stays inside the simplex.
                    contractionPoint(j) = centroid(j) + 0.5 * (simplex(secondWorst)(j) - centroid(j))
                Next
                contractionPoint = ApplyBounds(contractionPoint, model.LowerBounds, model.UpperBounds)

                Dim contractionValue As Single = Residuals(model, contractionPoint, xData, ydata)

                If contractionValue < Min(fsimplex(secondWorst), reflectionValue) Then
                    simplex(secondWorst) = contractionPoint
                    fsimplex(secondWorst) = contractionValue
                Else
                    ' Réduction globale
                    For i As Integer = 0 To n
                        If i <> best Then
                            For j As Integer = 0 To n - 1
                                ' Shrink moves every vertex except best halfway toward best, then
                                ' re-bounds and re-evaluates it, which costs n residual
                                ' evaluations.
                                simplex(i)(j) = simplex(best)(j) + 0.5 * (simplex(i)(j) - simplex(best)(j))
                            Next
                            simplex(i) = ApplyBounds(simplex(i), model.LowerBounds, model.UpperBounds)
                            fsimplex(i) = Residuals(model, simplex(i), xData, ydata)
                        End If
                    Next
                End If
            End If

            ' Vérifier la convergence (tolérance sur la variance des résidus)
            If CSng(Sqrt(fsimplex.Select(Function(f) (f - fsimplex.Average()) ^ 2).Sum() / (n + 1))) < tolerance Then
                ' Stops when the population standard deviation of the n + 1 residuals is under
                ' tolerance; otherwise the loop ends after maxIterations.
                Exit For
            End If
        Next

        ' Retourner les meilleurs paramètres
        Dim bestParamsIndex As Integer = Array.IndexOf(fsimplex, fsimplex.Min())
        ' The array returned is the simplex row itself, not a copy. On equal minima IndexOf picks
        ' the lowest index.
        Return simplex(bestParamsIndex)
    End Function

    ' Extraire une méthode pour calculer les résidus
    Public Function Residuals(model As FitModel, params As Single(), xData As Single(), yData As Single()) As Single
        Dim residual As Single = 0.0
        ' Sum of squared differences over xData.Length points, not divided by the count; yData
        ' must be at least that long.
        For i As Integer = 0 To xData.Length - 1
            Dim predicted As Single = model.Law(xData(i), params)
            Dim diff As Single = yData(i) - predicted
            residual += diff * diff
        Next
        Return residual
    End Function

    ' Extraire une méthode pour appliquer les contraintes
    Function ApplyBounds(params As Single(), lowerBounds As Single(), upperBounds As Single()) As Single()
        ' Writes into a new array, leaving params unchanged.
        Dim boundedParams As Single() = New Single(params.Length - 1) {}
        For i As Integer = 0 To params.Length - 1
            ' Max is applied last, so when a lower bound exceeds the upper one the lower wins:
            ' lower 2, upper 1, value 5 gives 2.
            boundedParams(i) = Max(lowerBounds(i), Min(upperBounds(i), params(i)))
        Next
        Return boundedParams
    End Function


End Module

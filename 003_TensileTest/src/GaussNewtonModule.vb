Imports TensileTest.Fit

Module GaussNewtonModule

    Sub Main()
        ' Données d'exemple
        Dim x As Single() = {1.0F, 2.0F, 3.0F, 4.0F, 5.0F}
        Dim y As Single() = {2.1F, 3.9F, 6.1F, 7.8F, 10.2F}

        ' Paramètres initiaux
        Dim initialParams As Single() = {1.0F, 1.0F}
        Dim Stepboundup As Single() = {0.0F, 0.0F}
        Dim Stepboundlow As Single() = {10.0F, 10.0F}

        Console.WriteLine("Paramètres optimisés :")
    End Sub

    ' Méthode Gauss-Newton
    Public Function GaussNewton(ByVal model As FitModel, ByVal params() As Single, ByVal xData() As Single, ByVal yData() As Single, Optional ByVal maxIterations As Integer = 500, Optional ByVal tolerance As Single = 0.000001) As Single()
        ' Works on a clone so the caller's params array is left unchanged.
        Dim paramsCopy() As Single = DirectCast(params.Clone(), Single())
        Dim numParams As Integer = paramsCopy.Length
        Dim numPoints As Integer = xData.Length

        For iter As Integer = 1 To maxIterations
            ' Calcul de la Jacobienne
            Dim jacobian(numPoints - 1, numParams - 1) As Single
            For i As Integer = 0 To numPoints - 1
                ' Partial derivatives of the given model, one per parameter.
                Dim derivatives() As Single = model.Derivative(xData(i), paramsCopy)
                For j As Integer = 0 To numParams - 1
                    jacobian(i, j) = derivatives(j)
                    If Single.IsNaN(jacobian(i, j)) OrElse Single.IsInfinity(jacobian(i, j)) Then
                        Console.WriteLine("Erreur dans la Jacobienne à l'indice (" & i & ", " & j & ")")
                        ' Exit For leaves only the innermost For, so after the message the outer
                        ' loops and the iteration carry on.
                        Exit For
                    End If
                Next
            Next

            ' Calcul des résidus
            Dim residuals(numPoints - 1) As Single
            For i As Integer = 0 To numPoints - 1
                residuals(i) = CSng(yData(i) - model.Law(xData(i), paramsCopy))
                If Single.IsNaN(residuals(i)) OrElse Single.IsInfinity(residuals(i)) Then
                    Console.WriteLine("Erreur dans les résidus à l'indice " & i)
                    Exit For
                End If
            Next

            ' Approximation Hessienne (Jacobienne transposée multipliée par la Jacobienne)
            Dim jtj(,) As Single = MatrixMultiply(MatrixTranspose(jacobian), jacobian)
            Dim jtr() As Single = MatrixVectorMultiply(MatrixTranspose(jacobian), residuals)

            ' Ajouter une petite valeur à la diagonale pour assurer la définition positive
            Dim smallValue As Double = 0.000001
            For i As Integer = 0 To numParams - 1
                ' JᵀJ built this way has non-negative diagonal entries; adding 1e-6 keeps Cholesky
                ' defined for a zero column. For example, a parameter the model ignores gets diagonal
                ' 1e-6, a zero right-hand side and a zero step.
                jtj(i, i) += smallValue
            Next

            ' Vérifier si la matrice JTJ est définie positive avant de résoudre le système
            For i As Integer = 0 To numParams - 1
                If jtj(i, i) <= 0 Then
                    Console.WriteLine("Erreur : la matrice JTJ n'est pas définie positive.")
                    Exit For
                End If
            Next

            ' Résolution du système linéaire avec décomposition de Cholesky
            Dim delta() As Single = SolveLinearSystem(jtj, jtr)

            ' Mise à jour des paramètres
            For i As Integer = 0 To numParams - 1
                ' The step is added and then clamped to the bounds. The convergence test below
                ' uses the unclamped delta: {0.0005, 0.0005} gives 5e-7, under the default 1e-6,
                ' so it stops.
                paramsCopy(i) = Math.Max(model.LowerBounds(i), Math.Min(model.UpperBounds(i), paramsCopy(i) + delta(i))) ' Assurez-vous que les paramètres restent dans les bornes
                If Single.IsNaN(paramsCopy(i)) OrElse Single.IsInfinity(paramsCopy(i)) Then
                    Console.WriteLine("Erreur dans les paramètres à l'indice " & i)
                    Exit For
                End If
            Next

            ' Vérification de la convergence
            If delta.Sum(Function(dp) dp * dp) < tolerance Then Exit For
        Next

        Return paramsCopy
    End Function

    ' Calcul des éléments de la Jacobienne : dérivée partielle de la fonction du modèle par rapport à chaque paramètre
    Public Function JacobianElement(ByVal x As Single, ByVal params() As Single, ByVal paramIndex As Integer) As Single
        ' Exemple de dérivée par rapport à un paramètre pour un modèle simple : f(x) = a * x + b
        ' Ici, on considère la dérivée par rapport à chaque paramètre
        If paramIndex = 0 Then
            Return x ' Dérivée par rapport à 'a'
        ElseIf paramIndex = 1 Then
            Return 1 ' Dérivée par rapport à 'b'
        End If

        Return 0 ' Valeur par défaut (ne devrait pas se produire normalement)
    End Function

    ' Fonction de transposée d'une matrice
    Public Function MatrixTranspose(ByVal matrix As Single(,)) As Single(,)
        Dim numRows As Integer = matrix.GetLength(0)
        Dim numCols As Integer = matrix.GetLength(1)
        Dim transposed(numCols - 1, numRows - 1) As Single

        For i As Integer = 0 To numRows - 1
            For j As Integer = 0 To numCols - 1
                transposed(j, i) = matrix(i, j)
            Next
        Next

        Return transposed
    End Function

    ' Fonction de multiplication de matrices
    Public Function MatrixMultiply(ByVal A As Single(,), ByVal B As Single(,)) As Single(,)
        Dim numRowsA As Integer = A.GetLength(0)
        Dim numColsA As Integer = A.GetLength(1)
        Dim numColsB As Integer = B.GetLength(1)
        ' New arrays start at zero, so result accumulates directly. The column count of A must
        ' equal the row count of B.
        Dim result(numRowsA - 1, numColsB - 1) As Single

        For i As Integer = 0 To numRowsA - 1
            For j As Integer = 0 To numColsB - 1
                For k As Integer = 0 To numColsA - 1
                    result(i, j) += A(i, k) * B(k, j)
                Next
            Next
        Next

        Return result
    End Function

    ' Fonction de multiplication matrice-vecteur
    Public Function MatrixVectorMultiply(ByVal A As Single(,), ByVal v As Single()) As Single()
        Dim numRows As Integer = A.GetLength(0)
        Dim numCols As Integer = A.GetLength(1)
        Dim result(numRows - 1) As Single

        For i As Integer = 0 To numRows - 1
            For j As Integer = 0 To numCols - 1
                ' v needs at least as many entries as A has columns.
                result(i) += A(i, j) * v(j)
            Next
        Next

        Return result
    End Function

    ' Résolution d'un système linéaire avec décomposition de Cholesky
    Public Function SolveLinearSystem(ByVal A(,) As Single, ByVal b() As Single) As Single()
        Dim n As Integer = A.GetLength(0)

        ' Décomposition de Cholesky de la matrice A
        Dim L(n - 1, n - 1) As Single
        ' Cholesky factors A = L·Lᵀ for a symmetric positive definite A, reading only its lower
        ' triangle. Rows are filled in order, so every L(j, k) used is already known. For example,
        ' A = {{4, 2}, {2, 3}} gives L = {{2, 0}, {1, √2}}.
        For i As Integer = 0 To n - 1
            For j As Integer = 0 To i
                Dim sum As Single = 0
                If i = j Then
                    ' Calcul des éléments diagonaux de L
                    For k As Integer = 0 To j - 1
                        sum += L(j, k) * L(j, k)
                    Next
                    ' A non-positive pivot makes Math.Sqrt return NaN or zero. That value then
                    ' spreads through every later division instead of raising an error.
                    L(j, j) = Math.Sqrt(A(j, j) - sum)
                Else
                    ' Calcul des éléments hors-diagonaux de L
                    For k As Integer = 0 To j - 1
                        sum += L(i, k) * L(j, k)
                    Next
                    L(i, j) = (A(i, j) - sum) / L(j, j)
                End If
            Next
        Next

        ' Résolution du système L * y = b (substitution avant)
        Dim y(n - 1) As Single
        For i As Integer = 0 To n - 1
            Dim sum As Single = 0
            For j As Integer = 0 To i - 1
                sum += L(i, j) * y(j)
            Next
            y(i) = (b(i) - sum) / L(i, i)
        Next

        ' Résolution du système L^T * x = y (substitution arrière)
        Dim x(n - 1) As Single
        For i As Integer = n - 1 To 0 Step -1
            Dim sum As Single = 0
            For j As Integer = i + 1 To n - 1
                sum += L(j, i) * x(j)
            Next
            ' Reads L(j, i), that is Lᵀ, without forming the transpose.
            x(i) = (y(i) - sum) / L(i, i)
        Next

        Return x
    End Function

End Module

Imports TensileTest.Fit

Module SimpleLoopFitModule
    ' Exemple d'utilisation
    Sub Main()
        Dim lowerBounds As Single() = {1, 2}
        Dim upperBounds As Single() = {3, 4}
        Dim steps As Single() = {0.5F, 0.5F}
        Dim combinations As List(Of Single()) = GenerateCombinations(lowerBounds, upperBounds, steps)

        Console.WriteLine("Combinaisons de paramètres :")
        For Each combination In combinations
            Console.WriteLine("(" & String.Join(", ", combination) & ")")
        Next
    End Sub

    ''' <summary>
    ''' Cette fonction évalue une fonction modèle sur une plage de paramètres pour minimiser l'erreur entre le modèle et les données réelles.
    ''' L'algorithme explore toutes les combinaisons possibles de paramètres à partir des bornes et des pas spécifiés, puis choisit les valeurs 
    ''' qui minimisent la somme des carrés des résidus.
    ''' </summary>
    ''' <param name="xData">Données d'entrée (variable indépendante).</param>
    ''' <param name="yData">Données de sortie (variable dépendante).</param>
    ''' <returns>Vecteur des paramètres optimaux.</returns>
    Public Function SimpleLoopFit(ByVal model As FitModel, ByVal xData() As Single, ByVal yData() As Single, Optional params() As Single = Nothing, Optional ByVal curvePoint As Integer = 0) As Single()
        ' Générer toutes les combinaisons possibles de paramètres
        If curvePoint <= 0 OrElse curvePoint > xData.Count Then curvePoint = xData.Count
        ' The grid holds the product of the per-parameter counts. For example, Main's bounds {1,
        ' 2} to {3, 4} with step 0.5 give 5 × 5 = 25 vectors, each evaluated once.
        Dim combinations As List(Of Single()) = GenerateCombinations(model.LowerBounds, model.UpperBounds, model.StepBounds)

        ' Paramètres optimaux
        Dim optimalParams(model.ParamsNb - 1) As Single
        Dim residue As Single
        Dim minResidu As Single = Single.MaxValue

        ' Parcourir toutes les combinaisons pour trouver les paramètres optimaux
        For Each combination In combinations
            ' Calculer l'erreur pour une combinaison de paramètres donnée

            residue = 0

            ' curvePoint outside 1..xData.Count falls back to all points. The stride uses integer
            ' division, so 100 points with curvePoint 30 give stride 3 and 34 scored points.
            For i As Integer = 0 To xData.Count - 1 Step xData.Count \ curvePoint
                residue += (yData(i) - model.ModelValue(xData(i), combination)) ^ 2
            Next
            If Single.IsNaN(residue) Then
                ' NaN becomes MaxValue, which never passes the strict test below. If no
                ' combination scores under MaxValue, the zero-filled optimalParams is returned.
                residue = Single.MaxValue
            End If
            ' Mettre à jour les paramètres optimaux si une meilleure combinaison est trouvée
            If residue < minResidu Then
                minResidu = residue
                ' Keeps a reference to the list entry; the strict comparison keeps the first of
                ' equal minima.
                optimalParams = combination
            End If
        Next

        ' Retourner les paramètres optimaux
        Return optimalParams
    End Function

    ''' <summary>
    ''' Génère toutes les combinaisons possibles de paramètres à partir des bornes inférieure et supérieure, avec des pas donnés.
    ''' </summary>
    ''' <param name="lowerBounds">Bornes inférieures pour chaque paramètre.</param>
    ''' <param name="upperBounds">Bornes supérieures pour chaque paramètre.</param>
    ''' <param name="steps">Pas d'incrémentation pour chaque paramètre.</param>
    ''' <returns>Liste de tous les vecteurs de paramètres possibles.</returns>
    Public Function GenerateCombinations(ByVal lowerBounds() As Single, ByVal upperBounds() As Single, ByVal steps() As Single) As List(Of Single())
        ' Créer une liste pour stocker les combinaisons
        Dim combinations As New List(Of Single())

        ' Initialiser un vecteur pour les paramètres courants
        Dim currentCombination(-1) As Single

        ' Appel récursif pour générer les combinaisons
        GenerateCombinationsRecursive(combinations, lowerBounds, upperBounds, steps, currentCombination, 0)

        Return combinations
    End Function

    Public Sub GenerateCombinationsRecursive(ByVal combinations As List(Of Single()), ByVal lowerBounds() As Single, ByVal upperBounds() As Single, ByVal steps() As Single, ByVal currentCombination() As Single, ByVal index As Integer)
        ' Si tous les paramètres ont été définis, ajouter la combinaison à la liste
        If index = lowerBounds.Length Then
            ' With no parameters the list holds a single empty vector.
            combinations.Add(currentCombination.ToArray())
            Return
        End If

        ' Parcours des valeurs possibles pour le paramètre actuel
        Dim value As Single = lowerBounds(index)
        ' Each step must be above zero or this loop never ends. A lower bound above its upper
        ' bound yields no values and so an empty list.
        Do While value <= upperBounds(index)
            ' Ajouter la valeur actuelle au vecteur des paramètres
            Dim newCombination = currentCombination.Concat({value}).ToArray()

            ' Appeler récursivement pour les paramètres suivants
            GenerateCombinationsRecursive(combinations, lowerBounds, upperBounds, steps, newCombination, index + 1)

            ' Incrémenter la valeur par le pas
            value += steps(index)
        Loop
    End Sub


End Module

Partial Module Phases_IO

    ''' <summary>
    ''' Construit la matrice des vecteurs de maille directe à partir des 6 paramètres (a,b,c,alpha,beta,gamma) en degrés.
    ''' Retour : tableau 3x3 (colonnes = vecteurs de maille dans l'espace cartésien).
    ''' </summary>
    Public Function DirectLatticeVectors(a As Double, b As Double, c As Double,
                                         alphaDeg As Double, betaDeg As Double, gammaDeg As Double) As Double(,)
        'Degrés -> radians
        Dim alpha = alphaDeg * Math.PI / 180.0
        Dim beta = betaDeg * Math.PI / 180.0
        Dim gamma = gammaDeg * Math.PI / 180.0

        'Base directe canonique (Busing & Levy 1967)
        Dim ax(2) As Double, bx(2) As Double, cx(2) As Double

        'ax aligné en x
        ax(0) = a
        ax(1) = 0.0
        ax(2) = 0.0

        ' bx dans le plan xy
        bx(0) = b * Math.Cos(gamma)
        bx(1) = b * Math.Sin(gamma)
        bx(2) = 0.0

        ' cx
        Dim cx_x = c * Math.Cos(beta)
        ' The y component comes from b·c = b·c·cos(alpha). When gamma is 0 or 180 degrees,
        ' Sin(gamma) is zero and this gives Infinity or NaN. A NaN csq fails both checks below, so
        ' no exception is thrown and Sqrt returns NaN.
        Dim cx_y = c * (Math.Cos(alpha) - Math.Cos(beta) * Math.Cos(gamma)) / Math.Sin(gamma)
        'Calcul du carré du terme selon z, en tenant compte des erreurs d'arrondi
        Dim csq = c * c - cx_x * cx_x - cx_y * cx_y

        'If c² < 0, then angles are supposed to be incorrect but to be more permissive, arithmetical roundoffs are taken into account
        If (csq < 0) And (csq > -0.000000000001) Then
            'Interpreting tiny negative values as roundoff errors: clamp to zero
            csq = 0.0
        End If
        ' The 1e-12 tolerance is absolute, in units of c squared, so it does not scale with the
        ' cell size. Only values below it reach this throw.
        If csq < 0 Then
            'csq<0 even with roundoffs : angles obviously are not compatible with cell params -> abort
            Throw New ArgumentException("Paramètres de maille impossibles (cz^2 < 0).")
        End If

        cx(0) = cx_x
        cx(1) = cx_y
        ' Example: a=b=3, c=5, gamma=120, alpha=beta=90 gives b = (-1.5, 2.598, 0) and c = (0, 0,
        ' 5), up to roundoff around 1e-16.
        cx(2) = Math.Sqrt(csq)

        'Regroupe dans une matrice 3x3 (colonnes : a -> b -> c)
        Dim M(2, 2) As Double
        ' Each row of M holds one lattice vector: row 0 is a, row 1 is b, row 2 is c. The columns
        ' are the Cartesian x, y, z components.
        For i As Integer = 0 To 2
            M(0, i) = ax(i)
            M(1, i) = bx(i)
            M(2, i) = cx(i)
        Next

        Return M
    End Function

    ''' <summary>
    ''' Only non-negative triples are used as keys, formatted "(h,k,l)". maxIndex N gives (N+1)^3 -
    ''' 1 entries, and a negative maxIndex gives an empty dictionary. Families overlap between keys;
    ''' in Cubic, (1,0,0) and (0,1,0) each hold the same six planes in separate lists.
    ''' </summary>
    Public Function GetAllPlaneFamilies(maxIndex As Integer, system As String) _
    As Dictionary(Of String, List(Of vecteur))

        Dim all As New Dictionary(Of String, List(Of vecteur))

        For h As Integer = 0 To maxIndex
            For k As Integer = 0 To maxIndex
                For l As Integer = 0 To maxIndex

                    If h = 0 AndAlso k = 0 AndAlso l = 0 Then Continue For

                    Dim key = $"({h},{k},{l})"
                    Dim fam = GetPlaneFamily(h, k, l, system)

                    all(key) = fam

                Next
            Next
        Next

        Return all
    End Function

    Public Function GetPlaneFamily(h As Integer, k As Integer, l As Integer, system As String) As List(Of vecteur)

        ' An unrecognised system name returns an empty list instead of throwing, so every key in
        ' the callers still gets an entry.
        Select Case system
            Case "Cubic"
                Return GetFamily_Cubic(h, k, l)
            Case "Hexagonal"
                Return GetFamily_Hexagonal(h, k, l)
            Case "Trigonal"
                Return GetFamily_Trigonal(h, k, l)
            Case "Tetragonal"
                Return GetFamily_Tetragonal(h, k, l)
            Case "Orthorhombic"
                Return GetFamily_Orthorhombic(h, k, l)
            Case "Monoclinic"
                Return GetFamily_Monoclinic(h, k, l)
            Case "Triclinic"
                Return GetFamily_Triclinic(h, k, l)
            Case Else
                'system non reconnu
                Return New List(Of vecteur)()  'liste vide
        End Select

    End Function

    Private Function GetFamily_Cubic(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'Permutations (6 total mais pour h=0 par exemple, certaines permutations identiques existent déjà)
        Dim permsHK As Integer()() = {
        New Integer() {h, k, l},
        New Integer() {h, l, k},
        New Integer() {k, h, l},
        New Integer() {k, l, h},
        New Integer() {l, h, k},
        New Integer() {l, k, h}
    }

        'Signes possibles : {1, -1}
        Dim signs = {1, -1}

        ' This builds 6 permutations times 8 sign choices, so 48 candidates. AddUnique collapses
        ' repeats caused by zeros or equal indices: (1,2,3) gives 48, (1,1,1) gives 8, (1,0,0)
        ' gives 6.
        For Each perm In permsHK
            For Each sA In signs
                For Each sB In signs
                    For Each sC In signs
                        Dim indicesFinaux = {sA * perm(0), sB * perm(1), sC * perm(2)}
                        Dim v As New vecteur With {.X = indicesFinaux(0), .Y = indicesFinaux(1), .Z = indicesFinaux(2)}

                        'Ajoute seulement si c'est un plan unique (pas de doublon)
                        AddUnique(fam, v)
                    Next
                Next
            Next
        Next

        Return fam
    End Function

    Private Function GetFamily_Hexagonal(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'En général on travaille plutôt avec l'indice 'i' = -(h + k)
        'tels que h + k + i = 0.

        Dim i As Integer = -(h + k)

        'Rotation 3 termes, puis leurs opposés :
        Dim permsHK As Integer()() = {
        New Integer() {h, k, i},
        New Integer() {k, i, h},
        New Integer() {i, h, k},
        New Integer() {-h, -k, -i},
        New Integer() {-k, -i, -h},
        New Integer() {-i, -h, -k}
    }

        'l prend les deux signes.
        For Each perm In permsHK
            For Each sL In {1, -1}
                'Le 3ème de la permutation est i, il n'est pas stocké dans le vecteur.
                Dim v As New vecteur With {.X = perm(0), .Y = perm(1), .Z = sL * l}

                ' Only the three cyclic rotations and their full negation are used, and l takes
                ' both signs. Example: (1,0,l) with i=-1 gives (1,0), (0,-1), (-1,1), (-1,0),
                ' (0,1), (1,-1), each with l and -l.
                AddUnique(fam, v)
            Next
        Next

        Return fam
    End Function

    Private Function GetFamily_Trigonal(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'Comme en hexagonal:
        Dim i As Integer = -(h + k)

        'Rotation 3 termes :
        Dim permsHK As Integer()() = {
        New Integer() {h, k, i},
        New Integer() {k, i, h},
        New Integer() {i, h, k}
    }

        'Chaque équivalent est (h, k, i, l).

        'On "réfléchit" aussi l : (h,k,i,l) -> (-h,-k,-i,-l).
        'Ici, on applique le même signe de bloc.
        Dim signs = {1, -1}

        ' One sign flips h, k and l together, so at most 6 planes. Example: (1,0,1) gives (1,0,1),
        ' (0,-1,1), (-1,1,1), (-1,0,-1), (0,1,-1), (1,-1,-1).
        For Each s In signs
            For Each perm In permsHK
                Dim hh = s * perm(0)
                Dim kk = s * perm(1)
                'Le 3ème de la permutation est i, il n'est pas stocké dans le vecteur.
                Dim ll = s * l

                Dim v As New vecteur With {.X = hh, .Y = kk, .Z = ll}

                AddUnique(fam, v)
            Next
        Next

        Return fam
    End Function

    Private Function GetFamily_Tetragonal(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'Deux permutations : (h,k,l) et (k,h,l)
        Dim permsHK As Integer()() = {
            New Integer() {h, k, l},
            New Integer() {k, h, l}
        }

        'signes classiques (1, -1)
        Dim signs = {1, -1}

        ' This gives up to 16 planes, and the sign of l varies independently. Example: (1,0,0)
        ' gives 4 planes, ±(1,0,0) and ±(0,1,0).
        For Each perm In permsHK
            For Each sA In signs
                For Each sB In signs
                    For Each sC In signs
                        Dim v As New vecteur With {
                        .X = sA * perm(0),
                        .Y = sB * perm(1),
                        .Z = sC * perm(2)
                    }
                        AddUnique(fam, v)
                    Next
                Next
            Next
        Next

        Return fam
    End Function

    Private Function GetFamily_Orthorhombic(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'Pas de permutations
        Dim signs = {1, -1}

        ' This gives sign changes only, up to 8 planes, and a zero index halves the count: (1,0,0)
        ' gives 2. Monoclinic and triclinic below keep only some of these sign changes.
        For Each sA In signs
            For Each sB In signs
                For Each sC In signs
                    Dim v As New vecteur With {
                        .X = sA * h,
                        .Y = sB * k,
                        .Z = sC * l
                    }
                    AddUnique(fam, v)
                Next
            Next
        Next

        Return fam
    End Function
    Private Function GetFamily_Monoclinic(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'Pas de permutations
        Dim signs = {1, -1}

        ' 2/m with b unique: h and l change sign together, k on its own, so up to 4 planes.
        For Each sA In signs
            For Each sB In signs
                For Each sC In signs
                    Dim v As New vecteur With {
                        .X = sA * h,
                        .Y = sB * k,
                        .Z = sC * l
                    }
                    If sA = sC Then AddUnique(fam, v)
                Next
            Next
        Next


        Return fam
    End Function
    Private Function GetFamily_Triclinic(h As Integer, k As Integer, l As Integer) As List(Of vecteur)
        Dim fam As New List(Of vecteur)

        'Pas de permutations
        Dim signs = {1, -1}

        ' Only the plane and its full negation are equivalent, so the three signs change together.
        For Each sA In signs
            For Each sB In signs
                For Each sC In signs
                    Dim v As New vecteur With {
                        .X = sA * h,
                        .Y = sB * k,
                        .Z = sC * l
                    }
                    If sA = sB AndAlso sB = sC Then AddUnique(fam, v)
                Next
            Next
        Next


        Return fam

    End Function
    ''' <summary>
    ''' A linear search on exact X, Y, Z keeps the first-insertion order. The family lists hold at
    ''' most 48 items.
    ''' </summary>
    Private Sub AddUnique(list As List(Of vecteur), v As vecteur)
        'Vérifie si un vecteur identique est déjà dans la liste
        If Not list.Any(Function(x) x.X = v.X AndAlso x.Y = v.Y AndAlso x.Z = v.Z) Then
            list.Add(v)
        End If
    End Sub
    ''' <summary>
    ''' Same loop as GetAllPlaneFamilies; only the key format "(hkl)" has no separators while maxH is below 10.
    ''' </summary>
    Public Function GetAllPlanes(maxH As Integer, system As String) As Dictionary(Of String, List(Of vecteur))

        Dim allFamilies As New Dictionary(Of String, List(Of vecteur))

        ' Parcours de h, k, l de 0 jusqu’à maxH
        ' (on évite (0,0,0) car ce n’est pas un plan valide)
        For h As Integer = 0 To maxH
            For k As Integer = 0 To maxH
                For l As Integer = 0 To maxH
                    If h = 0 AndAlso k = 0 AndAlso l = 0 Then Continue For

                    Dim key As String = If(maxH < 10, $"({h}{k}{l})", $"({h},{k},{l})")
                    Dim family = GetPlaneFamily(h, k, l, system)
                    allFamilies(key) = family
                Next
            Next
        Next

        Return allFamilies
    End Function
    ' Forme canonique pour un cube : (|h|_|k|_|l| triés)
    Private Function Canonical_Cubic(h As Integer, k As Integer, l As Integer) As String
        ' on prend les valeurs absolues, et on trie croissant
        Dim arr = New Integer() {Math.Abs(h), Math.Abs(k), Math.Abs(l)}
        ' Example: (-2,1,0) gives "0_1_2", so every signed permutation of a cubic triple maps to
        ' the same key.
        Array.Sort(arr)  ' trie en place
        ' on renvoie une chaîne : "arr0_arr1_arr2"
        Return $"{arr(0)}_{arr(1)}_{arr(2)}"
    End Function
    ' Forme canonique pour la maille tétragonale
    ' On prend ( |h|,|k| triés => h2,k2 )
    ' et ( |l| => l2 )
    Private Function Canonical_Tetragonal(h As Integer, k As Integer, l As Integer) As String
        ' Only h and k may swap; l stays last. Example: (3,-1,2) gives "1_3_2".
        Dim arr = New Integer() {Math.Abs(h), Math.Abs(k)}
        Array.Sort(arr)
        ' on remet l positif
        Return $"{arr(0)}_{arr(1)}_{Math.Abs(l)}"
    End Function
    ' Forme canonique pour la maille orthorhombique
    ' On prend ( |h|, |k|, |l| ) sans trier entre eux
    Private Function Canonical_Orthorhombic(h As Integer, k As Integer, l As Integer) As String
        ' Without sorting, (1,0,0) and (0,1,0) keep distinct keys.
        Return $"{Math.Abs(h)}_{Math.Abs(k)}_{Math.Abs(l)}"
    End Function
    ' Forme canonique pour la maille monoclinique
    ' On retourne (h,|k|,l), h et l changés de signe ensemble pour que h, ou sinon l, soit positif
    Private Function Canonical_Monoclinic(h As Integer, k As Integer, l As Integer) As String
        Dim s As Integer = If(h < 0 OrElse h = 0 AndAlso l < 0, -1, 1)
        Return $"{s * h}_{Math.Abs(k)}_{s * l}"
    End Function
    ' Forme canonique pour la maille triclinique : 
    ' Aucune permutation n'est équivalente
    ' => only the triple and its negation share a key, the one whose first non-zero index is
    ' positive, so a non-negative triple is its own key.
    Private Function Canonical_Triclinic(h As Integer, k As Integer, l As Integer) As String
        Dim s As Integer = If(h < 0 OrElse h = 0 AndAlso (k < 0 OrElse k = 0 AndAlso l < 0), -1, 1)
        Return $"{s * h}_{s * k}_{s * l}"
    End Function
    ' Forme canonique pour la maille hexagonale / trigonale :
    ' On prend (h,k) et l'indice i = -(h+k),
    ' Et on remet l positif.
    ' Rotation 3 termes => (h,k,i), (k,i,h), (i,h,k).
    Private Function Canonical_Hexagonal(h As Integer, k As Integer, l As Integer) As String
        ' i = -(h+k)
        Dim i As Integer = -(h + k)
        ' Absolute values are taken before rotating. Example: (1,-2) gives i=1 and the sets
        ' (1,2,1), (2,1,1), (1,1,2); the smallest is (1,1,2), so the key is "1_1_2_l".
        Dim arrSets As Integer()() = {
            New Integer() {Math.Abs(h), Math.Abs(k), Math.Abs(i)},
            New Integer() {Math.Abs(k), Math.Abs(i), Math.Abs(h)},
            New Integer() {Math.Abs(i), Math.Abs(h), Math.Abs(k)}
        }
        ' Pour être certain de la plus petite représentation, 
        ' on trie ces 3 ensembles et on prend le plus petit.
        Array.Sort(arrSets, Function(a, b)
                                ' Lexicographic order over the three entries; equal sets return 0.
                                For x As Integer = 0 To 2
                                    If a(x) <> b(x) Then
                                        Return a(x).CompareTo(b(x))
                                    End If
                                Next
                                Return 0
                            End Function)


        ' on prend arrSets(0), qui sera l'ensemble minimal,
        Dim minSet = arrSets(0)

        'minSet est (h com, k com, i com)
        Dim h2 As Integer = minSet(0)
        Dim k2 As Integer = minSet(1)
        Dim i2 As Integer = minSet(2)

        ' l positif
        Dim l2 As Integer = Math.Abs(l)

        Return $"{h2}_{k2}_{i2}_{l2}"
    End Function


    ''' <summary>
    ''' Triples are scanned from -maxIndex upward, h outermost. The first uncovered triple starts a
    ''' new family, and each plane ends up in at most one family. Every lookup scans allPlanes
    ''' linearly, so for maxIndex 5 each check walks up to 1330 entries.
    ''' </summary>
    Public Function GetPlaneFamiliesArray(maxIndex As Integer, pointGroup As String) As List(Of vecteur)()
        'Contiendra tous les plans (de toutes les familles) sans répétition
        Dim allPlanes As New List(Of vecteur)

        'Chaque élément i de listOfFamilies sera la famille i de l’array résultat
        Dim listOfFamilies As New List(Of List(Of vecteur))

        'On boucle sur tous les (h,k,l) non nuls dont les indices absolus ≤ maxIndex
        For h As Integer = -maxIndex To maxIndex
            For k As Integer = -maxIndex To maxIndex
                For l As Integer = -maxIndex To maxIndex
                    If h = 0 AndAlso k = 0 AndAlso l = 0 Then Continue For

                    Dim v As New vecteur
                    v.X = h : v.Y = k : v.Z = l

                    'Si le plan (h,k,l) est déjà couvert par une autre famille, on passe
                    If allPlanes.Any(Function(pl) pl.X = v.X AndAlso pl.Y = v.Y AndAlso pl.Z = v.Z) Then
                        Continue For
                    End If

                    'Famille "brute" selon le groupe ponctuel
                    Dim rawFamily = Public_Functions.GetUniquePlanes(h, k, l, pointGroup)

                    'On ne retient dans cette famille que les plans pas encore rencontrés.
                    'Pour éviter de doubler dans l’array, on stocke ici les éléments "retenus".
                    Dim selectedInThisFamily As New List(Of vecteur)()

                    For Each plan In rawFamily
                        Dim planVec As New vecteur With {.X = plan.H, .Y = plan.K, .Z = plan.L}

                        'Déjà ajouté en global -> on skip
                        If allPlanes.Any(Function(pl) pl.X = planVec.X AndAlso
                                                    pl.Y = planVec.Y AndAlso
                                                    pl.Z = planVec.Z) Then
                            Continue For
                        End If


                        ' Adding here before checking the next plan also drops repeats inside
                        ' rawFamily itself.
                        allPlanes.Add(planVec)
                        selectedInThisFamily.Add(planVec)
                    Next

                    'Si la famille retenue (selectedInThisFamily) n'est pas vide, on la conserve
                    If selectedInThisFamily.Count > 0 Then
                        ' A family whose planes were all taken by earlier families is dropped, so
                        ' no element of the result is empty.
                        listOfFamilies.Add(selectedInThisFamily)
                    End If
                Next
            Next
        Next

        ' With no families (maxIndex below 1), result(-1) makes a zero-length array, never
        ' Nothing.
        Dim result(listOfFamilies.Count - 1) As List(Of vecteur)
        For i As Integer = 0 To listOfFamilies.Count - 1
            result(i) = listOfFamilies(i)
        Next
        Return result

    End Function

End Module

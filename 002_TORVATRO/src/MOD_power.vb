Imports System.Math

Module MOD_Power
    '--------------------
    '---  Determiner la plus grande puissance de 10 contenue dans la gamme de la valeur du parametre entrée
    '---  En entree							Value (Single)
    '---  La subroutine retourne en sortie	la puissance de10

    '---  Exemple		unit  = 47865
    '---				Puissance de 10 = 4
    Public Function Pow10___Sng(ByVal value As Single) As Integer

        Pow10___Sng = 0 'on initialise

        ' Zero returns 0 without calling Log, whose result for 0 is negative infinity.
        If value <> 0 Then
            Dim pow As Single
            pow = System.Math.Log(System.Math.Abs(value)) / System.Math.Log(10)
            ' Int floors, e.g. 47865 gives pow 4.68 and
            ' result 4.
            Pow10___Sng = Int(pow)
        End If

    End Function

    '-------------------------------------------------------------------------------
    '---  Trouver la puissance de 2 la plus proche de la valeur entrée
    '---  Rend -1 si aucun puissance de 2 n'existe
    '---  Table des puissance de deux
    '		(0,1,2,4,8,16,32,..,512,..,1024,...2048,..4096,.., (16384)).
    '-------------------------------------------------------------------------------
    Public Function Pow2___Find_Nearest(ByVal value As Integer) As Integer
        'determination de la puissance de deux la plus proche

        Pow2___Find_Nearest = -1
        Dim Sup, inf As Integer

        'on teste le cas ou pow2<<value
        If value <= 0 Then
            '--- pas de puissance de 2 pour une valeur nulle ou negative
        ElseIf Pow2___Is_a_Power_of_2(value) = True Then
            '--- la valeur entre est deja une puissance 2
            Pow2___Find_Nearest = value
        Else
            ' Ties go to the lower power: 6 gives 4 and 8, both 2 away, so 4. 100 gives 64 and
            ' 128, so 128.
            Inf = Pow2___Find_Nearest_Lower(value)
            Sup = Pow2___Find_Nearest_Upper(value)
            'cas le plus courant Inferieur< value <superieur
            If Abs(Inf - value) <= Abs(Sup - value) Then
                Pow2___Find_Nearest = Inf
            Else
                Pow2___Find_Nearest = Sup
            End If
        End If

    End Function

    '---  On verifie si la valeur en entree est une puissance de 2
    Public Function Pow2___Is_a_Power_of_2(ByVal value As Single) As Boolean
        Dim pow As Single
        Pow2___Is_a_Power_of_2 = False

        ' value must be positive. The Double ratio is stored in a Single, which rounds away tiny
        ' Log errors so exact powers such as 8 compare equal to an integer.
        pow = System.Math.Log(value) / System.Math.Log(2)
        If CInt(Int(pow)) = pow Then
            Pow2___Is_a_Power_of_2 = True
        End If
    End Function

    '---  On recupere la puissance de 2 de la valeur en entree, attention le resultat sera different de 1
    '---  On si la puissance existe retourne la puissance de 2, si non -1
    Public Function Pow2___Get_the_Power_of_2(ByVal value As Single) As Integer
        'calcul de la puissance  
        Dim Pow As Single
        Dim pow_entiere As Integer
        Pow = System.Math.Log(value) / System.Math.Log(2)
        'determination de la puissance  
        pow_entiere = Int(Pow)

        ' E.g. 1024 gives 10, 1 gives 0 and 1000 gives -1.
        If pow_entiere = Pow Then
            'la valeur considérée est une puissance de deux
            Pow2___Get_the_Power_of_2 = pow_entiere
        Else
            'pas de puissance de deux
            Pow2___Get_the_Power_of_2 = -1
        End If
    End Function

    '--- retourne la valeur de 2^n tq 2^n<=value<2^{n+1}
    Public Function Pow2___Find_Nearest_Lower(ByVal value As Integer) As Integer
        Dim pow As Integer
        'calcul et determination de la puissance  
        pow = Int(CSng(Log(value) / Log(2)))
        'calcul des extrema inf et sup  
        Pow2___Find_Nearest_Lower = CDbl(2 ^ pow)
    End Function
    Public Function Pow2___Find_Nearest_Upper(ByVal value As Integer) As Integer
        Dim Pow_Single As Single
        Dim pow As Integer
        'calcul de la puissance  
        Pow_Single = Log(value) / Log(2)
        'determination de la puissance  
        pow = Int(Pow_Single)
        ' An exact power keeps its own exponent, e.g. 64 gives 64, while 100 rounds 6.64 up to 7
        ' and gives 128.
        If pow <> Pow_Single Then
            pow = pow + 1
        End If
        'calcul des extrema inf et sup  
        Pow2___Find_Nearest_Upper = CDbl(2 ^ (pow))
    End Function


End Module

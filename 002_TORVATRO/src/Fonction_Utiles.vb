Public Class Fonction_Utiles
    'Cette fonction est une alternative aux formules  reccurentes proposee dans la routine EBSDIndexFractionFilePlanReseaux.
    'Le but est simplement d'eviter un appel recursif et son empilement successif  de l'espace meoire lors de l'execution.

    Public Function mdl_cub(ByVal L As Integer) As Integer
        Dim tab(46) As Integer
        tab(1) = 0
        tab(2) = 0
        tab(3) = 0
        tab(4) = 1
        tab(5) = 0
        tab(6) = 1
        tab(7) = 0
        tab(8) = 1
        tab(9) = 1
        tab(10) = 1
        tab(11) = 0
        tab(12) = 2
        ' Each entry is the one twelve places earlier plus one, so tab(13) = tab(1) + 1 = 1 and
        ' tab(24) = tab(12) + 1 = 3.
        For i = 13 To 46
            tab(i) = tab(i - 12) + 1
        Next
        ' L must lie in 0..46, otherwise an IndexOutOfRangeException is raised; tab(0) is never
        ' set and returns 0.
        Return tab(L)
    End Function

    'Cette fonction est recuerante de la routine LA_convert_CellPara de l'EBSD Lab
    Public Function Crystal_to_Cartesian(ByVal Une_Phase As Structure_Phase) As Single(,)
        ' Cette fonction prend en parametre UNE_PHASE de type Structure_Phase
        ' et retourne une matrice de valeurs à virgule simple précision de taille 3x3.

        Dim crystal_Cartesian(2, 2) As Single
        Dim alpha_rad, beta_rad, gamma_rad, J As Double


        With Une_Phase
            alpha_rad = .latt_al * Math.PI / 180
            beta_rad = .latt_be * Math.PI / 180
            gamma_rad = .latt_ga * Math.PI / 180
            ' If the three angles cannot form a cell, the root argument goes negative and J
            ' becomes NaN. With all angles at 90°, J = 1.
            J = Math.Sqrt(1 - Math.Pow(Math.Cos(alpha_rad), 2) - Math.Pow(Math.Cos(beta_rad), 2) - Math.Pow(Math.Cos(gamma_rad), 2) + 2 * Math.Cos(alpha_rad) * Math.Cos(beta_rad) * Math.Cos(gamma_rad))


            ' With 90° angles the matrix reduces to the diagonal a, b, c.
            crystal_Cartesian(0, 0) = .latt_a * J / Math.Sin(alpha_rad)
            crystal_Cartesian(0, 1) = 0
            crystal_Cartesian(0, 2) = 0

            crystal_Cartesian(1, 0) = .latt_a / Math.Sin(alpha_rad) * (Math.Cos(gamma_rad) - Math.Cos(alpha_rad) * Math.Cos(beta_rad))
            crystal_Cartesian(1, 1) = .Latt_b * Math.Sin(alpha_rad)
            crystal_Cartesian(1, 2) = 0

            crystal_Cartesian(2, 0) = .latt_a * Math.Cos(beta_rad)
            crystal_Cartesian(2, 1) = .Latt_b * Math.Cos(alpha_rad)
            crystal_Cartesian(2, 2) = .latt_c
        End With

        Return crystal_Cartesian
    End Function


End Class

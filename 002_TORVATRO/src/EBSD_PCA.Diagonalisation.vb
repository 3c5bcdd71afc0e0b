Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Principal axes of the correlation matrix: eigenvalues largest first, eigenvectors as rows
    ''' of Matrice_vec_pro (component, variable) and each component's share of the inertia.
    ''' </summary>
    Private Sub DIAGONALISATION()
        diagonalise_symetrique(corr_matrix, Valeurs_propres, Matrice_vec_pro, Pourcentage)
    End Sub

End Class

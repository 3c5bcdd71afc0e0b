''' <summary>
''' Holds the data and results for one strain measurement: per-angle peak arrays (Dtheta, FWHM,
''' Intens, alpha, theta, epsilon_1, epsilon_2 and the fit residuals), a 3 by 3 Sigma result,
''' linear-regression coefficients, and sin2 grids indexed over Nb_Phi and Nb_Khi. Write_bin and
''' Read_bin move only the scalar setup values (elastic constants, geometry, four calibration
''' coefficients, phase, plane, alpha range, spiral correction) to and from an open file, so they
''' must keep one field order. Clone copies the per-angle arrays and most scalars into another
''' existing instance.
''' </summary>
Public Class Strain
    Public Dtheta() As Single
    Public FWHM() As Single
    Public Intens() As Single
    Public epsilon_alpha() As Single
    Public Rwp() As Single
    Public Rp() As Single
    Public alpha() As Single
    Public cos_alpha() As Single
    Public sin_alpha() As Single
    Public theta() As Single
    Public epsilon_1() As Single
    Public epsilon_2() As Single
    Public Quelle_Phase As Integer
    Public Quel_Plan As Integer

    Public Elas_Isotrop_Nu As Single
    Public Elas_Isotrop_E As Single
    Public Incidence_Angle As Single
    Public Distance_Detec_Sample As Single

    ''' <summary>
    ''' Declared with upper bound 3, so it has four elements, 0 to 3, which the loops in Write_bin,
    ''' Read_bin and Clone each cover; Sigma(2, 2) likewise gives a 3 by 3 grid.
    ''' </summary>
    Public Coeff_Calibration_Pulstec(3) As Double
    Public Sigma(2, 2) As Single
    Public Sigma_Diff As Single

    Public Alpha_deb As Single
    Public Alpha_fin As Single
    Public Alpha_Offset As Single
    Public Corr_Spirale As Integer
    Public Theta_Moyen As Single
    Public Theta_lu As Single
    Public Theta_0 As Single
    Public Quel_Theta_0 As Integer

    Public Regress_Lin_Eps1_a As Single
    Public Regress_Lin_Eps1_b As Single
    Public Regress_Lin_Eps1_corr As Single

    Public Regress_Lin_Eps2_a As Single
    Public Regress_Lin_Eps2_b As Single
    Public Regress_Lin_Eps2_corr As Single

    Public Nb_Phi As Integer
    Public Nb_Khi As Integer
    Public Regress_Lin_a() As Single
    Public Regress_Lin_b() As Single
    Public Regress_Lin_corr() As Single
    Public Epsilon(,) As Single
    Public Phi() As Single
    Public Khi(,) As Single
    Public Dtheta_sin2(,) As Single
    Public FWHM_sin2(,) As Single
    Public Intens_sin2(,) As Single
    Public Rwp_sin2(,) As Single
    Public Rp_sin2(,) As Single
    Public theta_sin2(,) As Single
    Public sigma_sin2() As Single
    ''' <summary>
    ''' Num_Fichier must be a file number already opened with FileOpen. Each FilePut without a
    ''' record number writes at the current position, so the values land back to back: four Singles
    ''' (16 bytes), four Doubles (32), two Integers (8), two Singles (8) and one Integer (4), 68
    ''' bytes in all.
    ''' </summary>
    Public Sub Write_bin(ByVal Num_Fichier As Integer)
        FilePut(Num_Fichier, Elas_Isotrop_Nu)

        FilePut(Num_Fichier, Elas_Isotrop_E)
        FilePut(Num_Fichier, Incidence_Angle)
        FilePut(Num_Fichier, Distance_Detec_Sample)
        For i1 = 0 To 3
            FilePut(Num_Fichier, Coeff_Calibration_Pulstec(i1))
        Next
        FilePut(Num_Fichier, Quelle_Phase)
        FilePut(Num_Fichier, Quel_Plan)
        FilePut(Num_Fichier, Alpha_deb)
        FilePut(Num_Fichier, Alpha_fin)
        FilePut(Num_Fichier, Corr_Spirale)
    End Sub
    ''' <summary>
    ''' Must read the same fields, with the same types, in the same order as Write_bin; changing one
    ''' side alone shifts every later value read.
    ''' </summary>
    Public Sub Read_bin(ByVal Num_Fichier As Integer)

        FileGet(Num_Fichier, Elas_Isotrop_Nu)
        FileGet(Num_Fichier, Elas_Isotrop_E)
        FileGet(Num_Fichier, Incidence_Angle)
        FileGet(Num_Fichier, Distance_Detec_Sample)
        For i1 = 0 To 3
            FileGet(Num_Fichier, Coeff_Calibration_Pulstec(i1))
        Next

        FileGet(Num_Fichier, Quelle_Phase)
        FileGet(Num_Fichier, Quel_Plan)
        FileGet(Num_Fichier, Alpha_deb)
        FileGet(Num_Fichier, Alpha_fin)
        FileGet(Num_Fichier, Corr_Spirale)

    End Sub
    ''' <summary>
    ''' un_Strain must be an existing instance, and each of the twelve source arrays must be
    ''' allocated or its .Clone call fails. Alpha_Offset, Nb_Phi, Nb_Khi, the per-Phi regression
    ''' arrays and the sin2 grids are not copied, so the target keeps its own.
    ''' </summary>
    Sub Clone(ByRef un_Strain As Strain)
        With un_Strain
            .Dtheta = Dtheta.Clone
            .FWHM = FWHM.Clone
            .Intens = Intens.Clone
            .epsilon_alpha = epsilon_alpha.Clone
            .Rwp = Rwp.Clone
            .Rp = Rp.Clone
            .alpha = alpha.Clone
            .cos_alpha = cos_alpha.Clone
            .sin_alpha = sin_alpha.Clone
            .theta = theta.Clone
            .epsilon_1 = epsilon_1.Clone
            .epsilon_2 = epsilon_2.Clone
            .Quelle_Phase = Quelle_Phase
            .Quel_Plan = Quel_Plan

            .Elas_Isotrop_Nu = Elas_Isotrop_Nu
            .Elas_Isotrop_E = Elas_Isotrop_E
            .Incidence_Angle = Incidence_Angle
            .Distance_Detec_Sample = Distance_Detec_Sample
            ' Copied element by element into the target's own array instead of assigning the
            ' reference, so later edits to one instance do not show in the other.
            For i1 = 0 To 3
                .Coeff_Calibration_Pulstec(i1) = Coeff_Calibration_Pulstec(i1)
            Next
            For i1 = 0 To 2
                For i2 = 0 To 2
                    .Sigma(i1, i2) = Sigma(i1, i2)
                Next
            Next
            .Sigma_Diff = Sigma_Diff
            .Alpha_deb = Alpha_deb
            .Alpha_fin = Alpha_fin
            .Corr_Spirale = Corr_Spirale
            .Theta_Moyen = Theta_Moyen
            .Theta_lu = Theta_lu
            .Theta_0 = Theta_0
            .Quel_Theta_0 = Quel_Theta_0

            .Regress_Lin_Eps1_a = Regress_Lin_Eps1_a
            .Regress_Lin_Eps1_b = Regress_Lin_Eps1_b
            .Regress_Lin_Eps1_corr = Regress_Lin_Eps1_corr

            .Regress_Lin_Eps2_a = Regress_Lin_Eps2_a
            .Regress_Lin_Eps2_b = Regress_Lin_Eps2_b
            .Regress_Lin_Eps2_corr = Regress_Lin_Eps2_corr
        End With
    End Sub
End Class

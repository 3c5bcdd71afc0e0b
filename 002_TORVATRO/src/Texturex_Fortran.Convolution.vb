Option Strict Off
Option Explicit On

Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Best rotation between the two cubic coefficient sets: Coef_C/Coef_CI rotated by every
    ''' (Phi1, Phi, Phi2) of the Phi*_Conv_ini..fin..pas grid (Rotation_Cubique) and compared with
    ''' Coef_C_Simu/Coef_CI_Simu. The rotation giving the largest overlap is left in
    ''' Phi1_Rot_C, Phi_Rot_C, Phi2_Rot_C; the coefficients are given back unrotated.
    ''' </summary>
    Private Sub Convolution_Cubique()
        Call Convolution_Meilleure_Rotation(True)
    End Sub

    ''' <summary>
    ''' Same search as Convolution_Cubique for the lower symmetries, through Rotation_Basse_Sym.
    ''' </summary>
    Private Sub Convolution_Basse_Sym()
        Call Convolution_Meilleure_Rotation(False)
    End Sub

    Private Sub Convolution_Meilleure_Rotation(ByVal cubique As Boolean)
        Dim C_ini As Double(,,) = CType(Coef_C.Clone, Double(,,))
        Dim CI_ini As Double(,,) = CType(Coef_CI.Clone, Double(,,))
        Dim f1, f0, f2, recouvre, meilleur As Double
        Dim best1, best0, best2 As Single
        meilleur = Double.NegativeInfinity

        f1 = Phi1_Conv_ini
        Do While f1 <= Phi1_Conv_fin + 0.0001
            f0 = Phi0_Conv_ini
            Do While f0 <= Phi0_Conv_fin + 0.0001
                f2 = Phi2_Conv_ini
                Do While f2 <= Phi2_Conv_fin + 0.0001
                    Coef_C = CType(C_ini.Clone, Double(,,))
                    Coef_CI = CType(CI_ini.Clone, Double(,,))
                    Phi1_Rot_C = f1
                    Phi_Rot_C = f0
                    Phi2_Rot_C = f2
                    If cubique Then Rotation_Cubique() Else Rotation_Basse_Sym()
                    recouvre = Recouvrement_Simu(cubique)
                    If recouvre > meilleur Then
                        meilleur = recouvre
                        best1 = f1 : best0 = f0 : best2 = f2
                    End If
                    If Phi2_Conv_pas <= 0 Then Exit Do
                    f2 += Phi2_Conv_pas
                Loop
                If Phi0_Conv_pas <= 0 Then Exit Do
                f0 += Phi0_Conv_pas
            Loop
            If Phi1_Conv_pas <= 0 Then Exit Do
            f1 += Phi1_Conv_pas
        Loop

        Coef_C = C_ini
        Coef_CI = CI_ini
        Phi1_Rot_C = best1
        Phi_Rot_C = best0
        Phi2_Rot_C = best2
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("  ---> Best rotation: Phi1= " & best1.ToString & " Phi= " & best0.ToString & " Phi2= " & best2.ToString & "  overlap= " & meilleur.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Overlap of the ODFs of Coef_C/Coef_CI and Coef_C_Simu/Coef_CI_Simu (integral of their
    ''' product less 1): sum over the even degrees of (C·Cs + CI·CIs)/(2l+1), the orders other than
    ''' 0 counted twice as they stand for their conjugates too, as in NECRICT.
    ''' </summary>
    Private Function Recouvrement_Simu(ByVal cubique As Boolean) As Double
        Dim n, p, l, nbp As Integer
        Dim somme, facteur As Double
        For n = If(cubique, 4, 2) To Lmaxp Step 2
            nbp = If(cubique, MdL(n), CInt(Int(n / MulZ) + 1))
            For p = 1 To nbp
                For l = 1 To n + 1
                    facteur = If(l = 1, 1.0, 2.0)
                    somme += facteur * (Coef_C(n, p, l) * Coef_C_Simu(n, p, l) + Coef_CI(n, p, l) * Coef_CI_Simu(n, p, l)) / (2 * n + 1)
                Next
            Next
        Next
        Return somme
    End Function

End Class

Imports Accord.Imaging
Imports Accord.Math


Partial Public Class TEM_Condition_2_Ondes
    Inherits Form

    ''' <summary>
    ''' Calcul de l'angle de Bragg θ (°) d'une famille de plans (H K L) donnés.
    ''' </summary>
    ''' <param name="H"></param>
    ''' <param name="K"></param>
    ''' <param name="L"></param>
    ''' <param name="a">Paramètre de maille en Ångström</param>
    ''' <param name="b">Paramètre de maille en Ångström</param>
    ''' <param name="c">Paramètre de maille en Ångström</param>
    ''' <param name="alpha">Angle en degrés entre les axes b et c</param>
    ''' <param name="beta">Angle en degrés entre les axes a et c</param>
    ''' <param name="gamma">Angle en degrés entre les axes a et b</param>
    ''' <param name="lambda">Longueur d'onde</param>
    ''' <param name="systeme">
    ''' Type de système cristallin : 
    ''' "cubic", "tetragonal", "orthorhombic", "hexagonal",
    ''' "trigonal", "monoclinic" ou "triclinic"
    ''' </param>
    ''' <returns>Angle de Bragg en degrés</returns>
    Public Function BraggAngle(H As Integer, K As Integer, L As Integer,
                           a As Double, b As Double, c As Double,
                           alpha As Double, beta As Double, gamma As Double,
                           lambda As Double, systeme As String) As Double

        ' The squares and cross products are computed in Double so large indices cannot overflow
        ' Integer.
        Dim hD As Double = H
        Dim kD As Double = K
        Dim lD As Double = L

        Dim dSpacing As Double = 0

        ' ToLower makes the match case-insensitive. A Nothing systeme throws here, before any case
        ' is checked.
        Select Case systeme.ToLower()

            Case "cubic"
                dSpacing = a / Math.Sqrt(hD * hD + kD * kD + lD * lD)

            Case "tetragonal"
                dSpacing = 1 / Math.Sqrt((hD * hD + kD * kD) / (a * a) + lD * lD / (c * c))

            Case "orthorhombic"
                dSpacing = 1 / Math.Sqrt(hD * hD / (a * a) + kD * kD / (b * b) + lD * lD / (c * c))

            Case "hexagonal"
                dSpacing = 1 / Math.Sqrt((4 / 3) * (hD * hD + hD * kD + kD * kD) / (a * a) + lD * lD / (c * c))

            Case "trigonal"
                ' This uses the same formula as hexagonal, so a and c must be given on hexagonal
                ' axes.
                dSpacing = 1 / Math.Sqrt((4 / 3) * (hD * hD + hD * kD + kD * kD) / (a * a) + lD * lD / (c * c))

            Case "monoclinic"
                Dim b_rad As Double = beta * Math.PI / 180
                ' Only beta is used here; alpha and gamma are ignored.
                dSpacing = 1 / Math.Sqrt((hD * hD / (a * a) + kD * kD * Math.Sin(b_rad) ^ 2 / (b * b) + lD * lD / (c * c) - 2 * hD * lD * Math.Cos(b_rad) / (a * c)) / Math.Sin(b_rad) ^ 2)

            Case "triclinic"
                ' Conversion des angles en radians
                Dim alpha_rad As Double = alpha * Math.PI / 180
                Dim beta_rad As Double = beta * Math.PI / 180
                Dim gamma_rad As Double = gamma * Math.PI / 180

                Dim cos_alpha As Double = Math.Cos(alpha_rad)
                Dim cos_beta As Double = Math.Cos(beta_rad)
                Dim cos_gamma As Double = Math.Cos(gamma_rad)

                ' Formule de d_hkl pour le système triclinique
                dSpacing = a * b * c * Math.Sqrt(1 - cos_alpha * cos_alpha - cos_beta * cos_beta - cos_gamma * cos_gamma + 2 * cos_alpha * cos_beta * cos_gamma) /
                                Math.Sqrt(hD * hD * b * b * c * c * Math.Sin(alpha_rad) ^ 2 +
                                          kD * kD * a * a * c * c * Math.Sin(beta_rad) ^ 2 +
                                          lD * lD * a * a * b * b * Math.Sin(gamma_rad) ^ 2 +
                                          2 * hD * kD * a * b * c * c * (cos_alpha * cos_beta - cos_gamma) +
                                          2 * hD * lD * a * b * b * c * (cos_alpha * cos_gamma - cos_beta) +
                                          2 * kD * lD * a * a * b * c * (cos_beta * cos_gamma - cos_alpha))
            Case Else
                Throw New Exception("Système cristallin inconnu : " & systeme)
        End Select

        ' Calcul de l'angle de Bragg θ (en radians), puis conversion en degrés
        Dim theta_rad As Double = Math.Asin(lambda / (2 * dSpacing))
        Dim theta_deg As Double = theta_rad * 180 / Math.PI

        Return theta_deg

    End Function

End Class

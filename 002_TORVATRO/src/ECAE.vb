''' <summary>
''' Equal Channel Angular Extrusion: equivalent strain given to the billet by N passes through a
''' die of channel angle Phi and outer corner angle Psi (Iwahashi et al., 1996):
''' eps = N / sqrt(3) * (2 cot((Phi + Psi) / 2) + Psi cosec((Phi + Psi) / 2)).
''' </summary>
Public Class ECAE

    Public Shared Function deformation_equivalente(ByVal phi_deg As Double, ByVal psi_deg As Double, ByVal passes As Integer) As Double
        Dim demi As Double = (phi_deg + psi_deg) / 2 * PI / 180
        Return passes / Sqrt(3) * (2 / Tan(demi) + psi_deg * PI / 180 / Sin(demi))
    End Function

    Private Sub btn_compute_Click(sender As Object, e As EventArgs) Handles btn_compute.Click
        lbl_strain.Text = "Equivalent strain: " & deformation_equivalente(NUD_Phi.Value, NUD_Psi.Value, NUD_passes.Value).ToString("0.000")
    End Sub

End Class

Partial Public Class triangle_standart

    ' Developers' test button ("bouton test wij") of the second tab: its routine is not part of this
    ' version, so the button only says so.
    Private Sub tourne_omega_K()
        MsgBox("Routine ""tourne_omega_K"" not ready")
    End Sub

End Class

''' <summary>
''' Toggles the form between two views from a pair of buttons: each click handler calls a helper
''' that restyles both buttons and swaps the illustration picture box's background image.
''' </summary>
Public Class Machine_TOOL

    Private Sub btn_FRAISAGE_Click(sender As Object, e As EventArgs) Handles btn_FRAISAGE.Click
        active_FRAISAGE_view()
    End Sub
    Private Sub btn_TOURNAGE_Click(sender As Object, e As EventArgs) Handles btn_TOURNAGE.Click
        active_TOURNAGE_view()
    End Sub
    ''' <summary>
    ''' Sets the colors on both buttons, not just the clicked one, so the button that was active
    ''' before loses its GreenYellow highlight.
    ''' </summary>
    Private Sub active_FRAISAGE_view()
        btn_FRAISAGE.ForeColor = Color.GreenYellow
        btn_FRAISAGE.FlatAppearance.BorderColor = Color.GreenYellow
        btn_TOURNAGE.ForeColor = Color.DodgerBlue
        btn_TOURNAGE.FlatAppearance.BorderColor = Color.DodgerBlue
        PB_Illustration.BackgroundImage = My.Resources.fraisage_TEST
    End Sub
    Private Sub active_TOURNAGE_view()
        btn_TOURNAGE.ForeColor = Color.GreenYellow
        btn_TOURNAGE.FlatAppearance.BorderColor = Color.GreenYellow
        btn_FRAISAGE.ForeColor = Color.DodgerBlue
        btn_FRAISAGE.FlatAppearance.BorderColor = Color.DodgerBlue
        PB_Illustration.BackgroundImage = My.Resources.tournage_TEST
    End Sub

End Class

' Calls actualise_colorbars when the form's Load event fires, before it is first shown.
Partial Class Colorbars
    Inherits System.Windows.Forms.Form

    Private Sub Colorbars_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        actualise_colorbars()
    End Sub
End Class

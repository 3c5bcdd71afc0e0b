''' <summary>
''' Sealed class handling its base type's Load event with an empty handler.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class

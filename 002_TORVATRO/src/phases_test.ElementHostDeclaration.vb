' Gives the form a WithEvents ElementHost field for hosting WPF content.
Partial Class phases_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods with Handles ElementHost1 receive its events.
    ''' </summary>
    Public WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
End Class

''' <summary>
''' Form whose load handler points its embedded browser at a fixed help page.
''' </summary>
Public Class Help
    Private Sub Help_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WebBrowser_help.Url = New Uri("http://www.helpdocs.example/help.html")
    End Sub
End Class

' Handles the form's activation by processing pending window messages before the handler returns.
Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form

    Private Sub projstereo_EBSD_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Interactive_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' Queued paint and input messages run here, inside the Activated handler.
        Application.DoEvents()
    End Sub
End Class

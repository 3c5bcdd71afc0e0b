' Reruns update_cb_csl every time the CB_CSL combo box selection changes.
Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form

    Private Sub CB_CSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_CSL.SelectedIndexChanged
        update_cb_csl()


    End Sub

End Class

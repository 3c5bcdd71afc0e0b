Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

End Class

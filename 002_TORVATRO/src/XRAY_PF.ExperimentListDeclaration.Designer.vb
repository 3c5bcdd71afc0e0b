Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    Public WithEvents ListView_xray_exp As ListView
End Class

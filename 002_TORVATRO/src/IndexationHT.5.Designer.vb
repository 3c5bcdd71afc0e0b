Partial Class IndexationHT
    Inherits System.Windows.Forms.Form

End Class

Partial Class properties_ebsd
    Inherits System.Windows.Forms.Form

End Class

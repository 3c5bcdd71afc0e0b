Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

End Class

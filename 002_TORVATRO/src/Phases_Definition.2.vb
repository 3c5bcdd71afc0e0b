Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

End Class

Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form


End Class

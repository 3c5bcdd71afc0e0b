''' <summary>
''' Declares a class whose body adds no fields, methods or handlers.
''' </summary>
Public Class ProgressBar_Indet

End Class

''' <summary>
''' Reuses every member of Bruker_RAW_4 unchanged, adding or overriding nothing itself.
''' </summary>
Public Class Bruker_BRML
    Inherits Bruker_RAW_4

End Class

Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    ' result of the last Lucam call that reports one (negative on failure)
    Dim LUCAM_Statut As Integer
    ' flags returned with a camera property read through GetProperty
    Dim LUCAM_Drapeaux_Prop As Lumenera.USB.dll.LucamPropertyFlag
    ' the DMD image is also written as a raw TIFF when set
    Dim Sauver_Raw_Data As Boolean

End Class

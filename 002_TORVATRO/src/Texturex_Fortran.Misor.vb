Option Strict Off
Option Explicit On

Partial Friend Class Texturex_Fortran

    ' Misorientation distributions: like the reading of ATEX files they rest on
    ' (Read_data_from_ATEXfiles), not ready in this version; the calculation stops with a message.
    Private Sub Misorientation()
        MsgBox("Routine ""Misorientation"" not ready")
        Texturex_Succes = False
    End Sub

    Private Sub Misor_Theta()
        MsgBox("Routine ""Misor_Theta"" not ready")
    End Sub

End Class

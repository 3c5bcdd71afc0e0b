''' <summary>
''' Groups text fields with Single matrices. Visual Basic array bounds are inclusive, so Cijkl is
''' 6×6, piez_elec is 3×6 and the others are 3×3.
''' </summary>
Public Class Structure_properties
    Public Nom As String
    Public Comment As String
    Public source As String
    Public temperature As String
    Public Cijkl(5, 5) As Single
    Public Mech_loss(2, 2) As Single
    Public Therm_Exp(2, 2) As Single
    Public Therm_Con(2, 2) As Single
    Public Elec_Resi(2, 2) As Single
    Public piez_elec(2, 5) As Single
End Class

''' <summary>
''' Holds data only: public string fields, an integer count, a Structure_Phase created with each
''' instance, and a Pole_Figure list that stays Nothing until assigned.
''' </summary>
Public Class EXPF
    Public Sample, User, Comment As String
    Public Datte, Heure As String
    Public Origine_Data, Type_Gonio, Type_Optics, Type_Detector As String
    Public Nb_Pole_Fig As Integer
    Public la_phase As New Structure_Phase
    Public List_PF As List(Of Pole_Figure)
End Class

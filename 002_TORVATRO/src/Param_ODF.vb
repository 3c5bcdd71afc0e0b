''' <summary>
''' Holds a group of settings as public fields with no behaviour; la_phase refers to a Phases object
''' and is not a copy of it.
''' </summary>
Public Class Param_ODF
	Public Lmaxp As Integer
	Public lmaxpp As Integer
	Public lmaxi As Integer
	Public la_phase As Phases
	Public Sample_Symetry As String
	Public Boxing As Boolean
	Public Box_Size As Single
	Public Gauss_Phi_0 As Single
End Class

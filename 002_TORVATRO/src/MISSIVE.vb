''' <summary>
''' Bundles a text string with an integer size, a colour and a floating-point position, and has no
''' behaviour.
''' </summary>
Public Class Missive
	Public Texte As String
	Public Taille As Integer
	Public Couleur As Color
	Public Position As PointF

End Class

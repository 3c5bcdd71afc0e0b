''' <summary>
''' Adds no members to CLMN and only gives that base class a second type name.
''' </summary>
Public Class ODF
	Inherits CLMN

End Class

''' <summary>
''' Holds a sample's name, a Structure_Phase, its dimensions, absorption, Z rotation and a symmetry
''' label, and stores them in a file opened by number. The name goes first as a length followed by
''' single characters, then the phase writes itself, then five Singles follow in the same order on
''' both sides.
''' </summary>
Public Class Sample
	Public Nom As String
	Public la_Phase As Structure_Phase
	Public Width As Single
	Public Height As Single
	Public Thickness As Single
	Public Coef_Abs As Single
	Public Rotation_Z As Single
    Public Sample_Symmetry As String

	''' <summary>
	''' The phase is created here so that read_bin can call la_Phase.Read on an existing object.
	''' </summary>
	Public Sub New()
		la_Phase = New Structure_Phase
	End Sub

	Public Sub write_bin(ByVal Num_Fichier As Integer)
		' Nom must not be Nothing here, because Nom.Length is read.
		FilePut(Num_Fichier, Nom.Length)
		For i = 1 To Nom.Length
			FilePut(Num_Fichier, Mid(Nom, i, 1), -1, False)
		Next i
		la_Phase.Write(Num_Fichier)
		FilePut(Num_Fichier, Width)
		FilePut(Num_Fichier, Height)
		FilePut(Num_Fichier, Thickness)
		FilePut(Num_Fichier, Coef_Abs)
		FilePut(Num_Fichier, Rotation_Z)
	End Sub

	Public Sub read_bin(ByVal Num_Fichier As Integer)
		Dim car As Char
		Dim dim_string As Integer
		FileGet(Num_Fichier, dim_string)
		Nom = ""
		For i = 1 To dim_string
			FileGet(Num_Fichier, car)
			Nom = Nom & car
		Next i
		la_Phase.Read(Num_Fichier)
		FileGet(Num_Fichier, Width)
		FileGet(Num_Fichier, Height)
		FileGet(Num_Fichier, Thickness)
		FileGet(Num_Fichier, Coef_Abs)
		FileGet(Num_Fichier, Rotation_Z)
        ' Sample_Symmetry is not part of the binary record, so every read resets it to "None".
        Sample_Symmetry = "None"
	End Sub


End Class

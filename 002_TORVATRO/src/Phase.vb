' Defines two data holders for crystal phases. Phase_CIF gathers bibliographic, chemical,
' space-group, cell and atom data as public fields. Phases keeps six cell values, crystal system,
' Laue class, space group and hexagonal convention. Its write_bin and read_bin move eight of those
' fields through a file opened by number, and they must use the same field order. DeepClone
' returns a new Phases with every field copied.
Imports System
Imports System.Math
Imports System.Windows.Media.Media3D

'*************************************************************************************
'                          CLASS Phase_CIF
'************************************************************************************* 

Public Class Phase_CIF
	Public Comment As String
	Public Auteur As String
	Public Journal_nom As String
	Public Journal_Page_debut As Integer
	Public Journal_Page_Fin As Integer
	Public Journal_Volume As Integer
	Public Journal_Annee As Integer
	Public Chimie_Formule As String
	Public Chimie_Nom As String
	Public Groupe_Spatial_Hall As String
	Public Groupe_Spatial_HM As String
	Public Maille_a, Maille_b, Maille_c As Single
	Public Maille_alpha, Maille_beta, Maille_gamma As Single
	Public Maille_Volume As Single
	Public Code_database As Long
	Public code_database_AMCSD As String
	''' <summary>
	''' These three arrays are declared without bounds, so they are Nothing until something assigns
	''' them.
	''' </summary>
	Public Atome_position_equi() As Vector3D
	Public Atome_Nom() As String
	Public Atome_Site() As Vector3D
	
	
Public Function Read(ByVal Nom_Fichier As String) As Phase_CIF
	End Function
	'----------------------------------------------------------------------------------------
	Public Function save(ByVal Nom_Fichier As String) As Boolean
		Return True
	End Function
End Class

'*************************************************************************************
'                           CLASS Phases
'************************************************************************************* 
Public Class Phases
    Public syma, symb, symc, symal, symbe, symga As Single 'Phase parameters
    Public System_Cristallin As String
    Public Classe_Laue As Integer
    Public Groupe_Spatial As Integer
    Public Hexa_Convention As Integer '=1 axial-direction alignment is along one of the three diagonals
    '                                 =2 axial-direction alignment is along one of the c axes]

	Public Sub write_bin(ByVal Num_Fichier As Integer)
		' FilePut writes raw values at the file's current position with no field tags, so this
		' order is the record layout that read_bin expects.
		FilePut(Num_Fichier, syma)
		FilePut(Num_Fichier, symb)
		FilePut(Num_Fichier, symc)
		FilePut(Num_Fichier, symal)
		FilePut(Num_Fichier, symbe)
		FilePut(Num_Fichier, symga)
		FilePut(Num_Fichier, Groupe_Spatial)
		FilePut(Num_Fichier, Hexa_Convention)
	End Sub

	''' <summary>
	''' This mirrors write_bin field for field, and a change to either order shifts every later
	''' value. Classe_Laue and System_Cristallin are not in the record, so they keep their previous
	''' values.
	''' </summary>
	Public Sub read_bin(ByVal Num_Fichier As Integer)
		FileGet(Num_Fichier, syma)
		FileGet(Num_Fichier, symb)
		FileGet(Num_Fichier, symc)
		FileGet(Num_Fichier, symal)
		FileGet(Num_Fichier, symbe)
		FileGet(Num_Fichier, symga)
		FileGet(Num_Fichier, Groupe_Spatial)
		FileGet(Num_Fichier, Hexa_Convention)
	End Sub
	'--------------------------------------------------------------------------------------------
	Function DeepClone() As Phases
		' Every field is a value type or an immutable String, so this member-by-member copy gives
		' an independent object.
		Return New Phases With {.syma = syma,
								.symb = symb,
								.symc = symc,
								.symal = symal,
								.symbe = symbe,
								.symga = symga,
								.Groupe_Spatial = Groupe_Spatial,
								.Classe_Laue = Classe_Laue,
								.Hexa_Convention = Hexa_Convention,
								.System_Cristallin = System_Cristallin}
	End Function

End Class

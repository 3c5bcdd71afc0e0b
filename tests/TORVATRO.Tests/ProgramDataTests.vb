Imports System.IO
Imports System.Reflection

' The data files shipped in the program folder (002_TORVATRO/src/ProgramData, copied next to the
' program and its tests), read by the program's own readers.
Public Class ProgramDataTests

    Private Shared ReadOnly Dossier As String = AppDomain.CurrentDomain.BaseDirectory

    Private Shared Function Proprietes(fichier As String) As Object
        Dim m = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Public_Functions", True).GetMethod("properties_from_fichier_material")
        Return m.Invoke(Nothing, New Object() {Path.Combine(Dossier, "phases", fichier)})
    End Function

    ' Physical-property maps (properties_ebsd) take the stiffness of ferrite from its phase file:
    ' C11 = 231.4, C12 = 134.7, C44 = 116.4 GPa in Voigt order, thermal expansion 11.8 ustrain/C.
    <Fact>
    Public Sub FerritePhaseFileGivesItsCubicStiffnessAndExpansion()
        Dim p = Proprietes("TORVATRO_Fe_alpha.xml")
        Assert.Equal(231.4F, CSng(p.Cijkl(0, 0)))
        Assert.Equal(134.7F, CSng(p.Cijkl(1, 2)))
        Assert.Equal(116.4F, CSng(p.Cijkl(5, 5)))
        Assert.Equal(0F, CSng(p.Cijkl(0, 3)))
        Assert.Equal(11.8F, CSng(p.Therm_Exp(2, 2)))
    End Sub

    ' A phase file without a properties block (austenite) gives no properties rather than zeros.
    <Fact>
    Public Sub PhaseFileWithoutPropertiesGivesNothing()
        Assert.Null(Proprietes("TORVATRO_Fe_gamma.xml"))
    End Sub

End Class

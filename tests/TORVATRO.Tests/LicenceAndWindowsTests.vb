Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' The start-up licence check and the windows MAIN opens, through the program's own code. Here no
' dongle is plugged and the vendor's server can't be reached.
Public Class LicenceAndWindowsTests

    Private Shared Function Programme(name As String) As Type
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & name, True)
    End Function

    ' MAIN's routines that touch no control, on a MAIN whose window is never built.
    Private Shared Function AppelMain(methode As String, ParamArray args() As Object) As Object
        Dim main = Programme("MAIN")
        Return main.GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormatterServices.GetUninitializedObject(main), args)
    End Function

    Private Shared Function Globale(nom As String) As Object
        Return Programme("ModulepublicDeclarations").GetField(nom).GetValue(Nothing)
    End Function

    <Fact>
    Public Sub NoDongleAndNoServerGiveNoLicence()
        AppelMain("detect_USB_plug")
        Dim dongle = Globale("usernamedongle")
        Assert.True(String.IsNullOrEmpty(CStr(dongle.GetType.GetField("nom").GetValue(dongle))))
        Assert.False(CBool(AppelMain("check_USER_INFO_MODULE_ACTIVATED", "PC_UL")))
        Assert.False(CBool(AppelMain("checklicence", "http://www.vendor.example/papers/LICENCES_LIST.txt")))
        Assert.False(CBool(AppelMain("checklicence_old", "http://www.vendor.example/papers/LICENCES_LIST.txt")))
    End Sub

    ' The mask of the unlicensed edition covers twice the export resolution and holds letters (0)
    ' on a background (1).
    <Fact>
    Public Sub UnlicensedMaskCoversExportedMaps()
        AppelMain("faislemask")
        Dim masque As Integer(,) = Globale("lemask_mapEBSD")
        Assert.True(masque.GetLength(0) >= 2 * CInt(Globale("Resol_Export_EBSD")))
        Dim valeurs = masque.Cast(Of Integer).Distinct.OrderBy(Function(v) v).ToArray
        Assert.Equal({0, 1}, valeurs)
    End Sub

    ' les_atomes(Z - 1) is element Z, as the lattice and phase windows read it; noble gases have no
    ' radius (the callers draw them only when it is above 0).
    <Fact>
    Public Sub PeriodicTableHoldsEachElementAtItsAtomicNumber()
        Dim tableau = Activator.CreateInstance(Programme("Tableau_periodique"))
        tableau.read_atome()
        Assert.Equal(118, CInt(tableau.les_atomes.Count))
        Assert.Equal({"H", "Fe", "U", "Og"}, {1, 26, 92, 118}.Select(Function(z) CStr(tableau.les_atomes(z - 1).Symbol)).ToArray)
        Assert.Equal(140.0F, CSng(tableau.les_atomes(25).Atomic_Radius))
        Assert.Equal(0.0F, CSng(tableau.les_atomes(17).Atomic_Radius))
        tableau.Dispose()
    End Sub

    ' Two 2 x 1 sections of a cubic phase stack into a 2 x 1 x 2 volume, Euler angles in radians.
    <Fact>
    Public Sub SerialSectionsStackIntoA3DMap()
        Dim entete = "XCells" & vbTab & "2" & vbCrLf & "YCells" & vbTab & "1" & vbCrLf & "XStep" & vbTab & "0.5" & vbCrLf & "YStep" & vbTab & "0.5" & vbCrLf &
            "Phases" & vbTab & "1" & vbCrLf & "3.6;3.6;3.6" & vbTab & "90;90;90" & vbTab & "Ni" & vbCrLf &
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS" & vbCrLf
        Dim f1 = Path.GetTempFileName, f2 = Path.GetTempFileName
        File.WriteAllText(f1, entete & "1	0	0	8	0	90	45	0	0.3	120	130" & vbCrLf & "0	0.5	0	0	3	0	0	0	0	10	10" & vbCrLf)
        File.WriteAllText(f2, entete & "1	0	0	8	0	180	0	30	0.4	121	131" & vbCrLf & "1	0.5	0	8	0	10	20	30	0.5	122	132" & vbCrLf)
        Dim e3 = Programme("import_EB3D").GetMethod("lire_sections").Invoke(Nothing, New Object() {New List(Of String) From {f1, f2}, 2.0F})
        File.Delete(f1) : File.Delete(f2)
        Assert.Equal({2, 1, 2}, {CInt(e3.NbpixX), CInt(e3.NbpixY), CInt(e3.NbpixZ)})
        Assert.Equal(0.0F, CSng(e3.lepixEuler(1, 0, 0).PH))
        Assert.Equal(Math.PI, CDbl(e3.lepixEuler(0, 0, 1).F1), 5)
        Assert.Equal(Math.PI / 6, CDbl(e3.lepixEuler(1, 0, 1).F2), 5)
        Assert.Equal(122.0F, CSng(e3.lepixBCBSMA(1, 0, 1).BC))
    End Sub

    ' One pass through a 90° die with a sharp corner gives 2 / sqrt(3) (Iwahashi).
    <Fact>
    Public Sub EcaeStrainOfOnePassThroughA90DegreeDie()
        Dim eps = Programme("ECAE").GetMethod("deformation_equivalente").Invoke(Nothing, New Object() {90.0, 0.0, 4})
        Assert.Equal(4 * 2 / Math.Sqrt(3), CDbl(eps), 6)
    End Sub

    ' A 12.5 Hz oscillation sampled every 4 ms over one second.
    <Fact>
    Public Sub PendulumFrequencyFromTheAcquisition()
        Dim temps = Enumerable.Range(0, 251).Select(Function(i) i * 4.0).ToArray
        Dim dist = temps.Select(Function(t) 100 + 20 * Math.Sin(2 * Math.PI * 12.5 * t / 1000 + 0.3)).ToArray
        Dim f = Programme("Pendule_exploitation").GetMethod("frequence").Invoke(Nothing, New Object() {temps, dist})
        Assert.Equal(12.5, CDbl(f), 1)
    End Sub

End Class

Imports System.Reflection
Imports System.Windows.Forms

' Controls whose events had no handler: the event, raised as the control raises it, reaches the
' window's code.
Public Class EventsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Membre(form As Form, name As String) As Object
        Dim p = form.GetType().GetProperty(name, Tous)
        If p IsNot Nothing Then Return p.GetValue(form)
        Return form.GetType().GetField(name, Tous).GetValue(form)
    End Function

    Private Shared Sub Raise(target As Object, evenement As String)
        target.GetType().GetMethod("On" & evenement, Tous).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    ' The pattern import window, opened on a map as the map window opens it, has no constructor
    ' chosen and its events on; the SELBEVEL button then offers that constructor's pattern files
    ' (BMP first) with its options.
    <Fact>
    Public Sub PatternImportLoadsThenTheSelbevelButtonOffersItsFileTypes()
        TORVATRO.ModulepublicDeclarations.lo_EBSD = New TORVATRO.EBSD With {.NbpixX = 4, .NbpixY = 3, .stepX = 1}
        Dim form = CType(Activator.CreateInstance(Assembly.Load("TORVATRO").GetType("TORVATRO.import_patterns", True)), Form)
        Try
            Raise(form, "Load")
            Assert.True(CBool(Membre(form, "EventsOn")))
            Assert.Equal("EBSD__", Membre(form, "SEM_Config"))

            Raise(Membre(form, "Btn_SELBEVEL"), "Click")

            Assert.Equal("SELBEVEL__", Membre(form, "ConstructorCode"))
            Assert.Equal({"BMP", "RAW", "TIF", "TIFF"}, CType(Membre(form, "CBox_FileType"), ComboBox).Items.Cast(Of String)().ToArray())
            Assert.Equal(".BMP", Membre(form, "Allowed_Extension"))
        Finally
            form.Dispose()
        End Try
    End Sub

End Class

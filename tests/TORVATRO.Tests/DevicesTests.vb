Imports System.Drawing
Imports System.IO
Imports System.Reflection

' The program's Office exports, run against the Office stand-ins in stubs/ (which write what they
' are given as plain text).
Public Class DevicesTests

    Private Shared Function ProgramModule(name As String) As Type
        Return Assembly.Load("TORVATRO").GetType("TORVATRO." & name, True)
    End Function

    ' 640 x 320 px at 96 dpi is 480 x 240 pt: on a 960 x 540 slide the width limits the scale to 2,
    ' so the picture is 960 x 480 and centred 30 pt from the top. 80 x 160 px (60 x 120 pt) is
    ' limited by the height to 4.5, so 270 x 540 centred 345 pt from the left.
    <Fact>
    Public Sub PowerPointExportFitsAndCentresEachBitmapOnItsOwnSlide()
        Dim path = IO.Path.GetTempFileName()
        Dim images As New List(Of Bitmap) From {New Bitmap(640, 320), New Bitmap(80, 160)}

        ProgramModule("To_powerpoint").GetMethod("ExportBitmapsToPowerPoint").Invoke(Nothing, New Object() {images, path})

        Dim lines = File.ReadAllLines(path)
        File.Delete(path)
        Assert.Equal({"[Slide 1]", "[Slide 2]"}, lines.Where(Function(l) l.StartsWith("[Slide")).ToArray())
        Assert.EndsWith(" at 0, 30, 960 x 480 pt", lines(2))
        Assert.EndsWith(" at 345, 0, 270 x 540 pt", lines(4))
    End Sub

End Class

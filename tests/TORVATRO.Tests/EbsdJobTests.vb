Imports System.IO

' Job 20: an Oxford .ctf map read by the import window's own header and data routines.
Public Class EbsdJobTests

    ' A 4 x 3 map of Iron bcc: the first two columns one grain, the rest another.
    Private Shared Function WriteCtf(path As String) As String
        Dim lines As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "test.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "4", "YCells" & vbTab & "3", "XStep" & vbTab & "1", "YStep" & vbTab & "1",
            "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20",
            "Phases" & vbTab & "1", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 2
            For x = 0 To 3
                Dim eul = If(x < 2, "10" & vbTab & "20" & vbTab & "30", "120" & vbTab & "45" & vbTab & "60")
                lines.Add(String.Join(vbTab, "1", x, y, "8", "0", eul, "0.5", "150", "200"))
            Next
        Next
        File.WriteAllLines(path, lines)
        Return path
    End Function

    <Fact>
    Public Sub CtfMapIsReadIntoAnEbsdMap()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "grains___")
            Dim map As TORVATRO.EBSD = import.read_CTF_file_to_EBSD(ctf)

            Assert.Equal(4, map.NbpixX)
            Assert.Equal(3, map.NbpixY)
            Assert.Equal(1.0F, map.Phase(3, 2))
            Assert.Equal(CSng(120 * Math.PI / 180), map.Phi1(3, 2), 4)
            Assert.Equal(CSng(20 * Math.PI / 180), map.Phi0(0, 1), 4)
            Assert.Equal("Iron bcc", map.les_phases(0).Nom.Trim())
            Assert.Equal(229, map.les_phases(0).Spatial_Grp)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class

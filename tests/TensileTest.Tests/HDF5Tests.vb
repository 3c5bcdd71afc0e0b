' Round-trips tensile data through the .h5atex file format at two levels. One test saves a project
' holding a single Metal test with ToH5atex, reads it back with FromH5atex and compares its
' fields. The other writes a 2-D table, a one-element array and a Boolean array straight through
' H5File and reads each back by its dataset name. Each test uses its own temporary file and
' deletes it in a Finally block.
Imports System.IO
Imports Metal = TensileTest.TensileTest.Metal

Public Class HDF5Tests

    <Fact>
    Public Sub TensileProjectIsSavedToH5atexAndReadBack()
        ' A GUID in "N" format is 32 hex digits with no dashes, so each run gets a fresh file that
        ' no earlier run can have left behind.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim test As New Metal With {.Name = "Steel 1", .DataFileName = "steel1.csv", .DataCount = 3}
            test.Sample.Length = 50
            test.Sample.Section = 10
            test.Acquisition.Displacement.Value = {0, 1, 2}
            test.Acquisition.Force.Value = {0, 500, 800}
            Dim project As New Global.TensileTest.TENS With {.H5FilePath = path, .Name = "Project A", .Comment = "one test"}
            project.TensileTestList.Add(test)
            project.ToH5atex()

            Dim loaded As New Global.TensileTest.TENS
            ' FromH5atex returns whether the read succeeded, and the field checks only make sense
            ' once it is True.
            Assert.True(loaded.FromH5atex(path, "1_TENS"))
            Assert.Equal("Project A", loaded.Name)
            Assert.Equal("one test", loaded.Comment)
            ' Assert.IsType returns the item already cast, so the test fails unless the derived
            ' Metal type, not just the base test, survives the round trip.
            Dim back As Metal = Assert.IsType(Of Metal)(loaded.TensileTestList.Single())
            Assert.Equal("Steel 1", back.Name)
            Assert.Equal(3, back.DataCount)
            Assert.Equal(New Double() {0, 500, 800}, back.Acquisition.Force.Value)
            Assert.Equal(50.0F, back.Sample.Length)
            ' The true strain is rebuilt from the stored displacement and length: ln(1 + 2 / 50).
            Assert.Equal(Math.Log(1.04), back.Acquisition.TrueStrain.Value(2), 6)
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub TablesAndOneElementArraysAreReadBackAsWritten()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim h5 As New Global.TensileTest.H5File(path)
            ' A 2 by 3 table, so a result that came back flattened or with rows and columns
            ' swapped would not compare equal.
            Dim table(,) As Double = {{1, 2, 3}, {4, 5, 6}}
            h5.WriteData("Table", table)
            ' A single-element array must come back as a Double() of length 1.
            h5.WriteData("One", New Double() {42})
            h5.WriteData("Flags", New Boolean() {True, False, True})
            Assert.Equal(table, h5.ReadData(Of Double(,))("Table"))
            Assert.Equal(New Double() {42}, h5.ReadData(Of Double())("One"))
            Assert.Equal(New Boolean() {True, False, True}, h5.ReadData(Of Boolean())("Flags"))
        Finally
            File.Delete(path)
        End Try
    End Sub

End Class

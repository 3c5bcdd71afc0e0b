Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' Jobs 20, 57, 72 and 73: EBSD maps read from the import window's other text formats, and the map
' window's statistics and exports.
Public Class EbsdImportsExportsJobTests

    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormatterServices.GetUninitializedObject(main), Nothing)
    End Sub

    Private Shared Function Run(moduleName As String, method As String, ParamArray args() As Object) As Object
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & moduleName, True).GetMethod(method).Invoke(Nothing, args)
    End Function

    ' A 4 x 3 EDAX map of iron: the first two columns one grain (10, 20, 30 degrees), the rest another.
    Private Shared Function WriteAng(path As String) As String
        Dim lines As New List(Of String) From {"# TEM_PIXperUM          1.000000", "# x-star                0.500000", "# WorkingDistance       15.000000", "#",
            "# Phase 1", "# MaterialName  	Iron", "# Formula     	Fe", "# Symmetry              43",
            "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#",
            "# GRID: SqrGrid", "# XSTEP: 1.000000", "# YSTEP: 1.000000", "# NCOLS_ODD: 4", "# NCOLS_EVEN: 4", "# NROWS: 3", "#", "# OPERATOR: 	x", "#"}
        For y = 0 To 2
            For x = 0 To 3
                Dim eul = If(x < 2, "0.17453 0.34907 0.52360", "2.09440 0.78540 1.04720")
                lines.Add("  " & eul & "  " & x & ".00000  " & y & ".00000  150.0  0.900  0  1  0.500")
            Next
        Next
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ' Job 20: an EDAX .ang map read by the import window, saved as .h5atex and opened again.
    <Fact>
    Public Sub AngMapIsImportedSavedAndReopened()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ang = WriteAng(IO.Path.Combine(dir, "grains.ang"))
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Dim import As New TORVATRO.EBSD_Imports
            import.read_ANG_header(ang, dir, "grains__")
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_ANG_file_to_EBSD(ang), False)
            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")

            Assert.Equal(4, map.NbpixX)
            Assert.Equal(3, map.NbpixY)
            Assert.Equal(1.0F, map.Phase(3, 2))
            Assert.Equal(2.0944F, map.Phi1(3, 2), 4)
            Assert.Equal(0.34907F, map.Phi0(0, 1), 4)
            Assert.Equal("Iron", map.les_phases(0).Nom.Trim())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class

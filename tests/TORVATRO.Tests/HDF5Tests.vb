' Writes the program's EBSD maps, orientation lists, profiles, 2-D detector images and XIPF
' measurements into .h5atex files, then reads them back, calling the program's modules by
' reflection through Run. NewH5atex creates a file with its header group and leaves it open. Each
' test writes its dataset into that file and closes everything through H5_CloseAllObjects. It then
' reads the dataset back either by path and group name such as "1_EBSD", or by reopening the file
' and reading single datasets by absolute path. The Bruker and h5oina tests instead build
' vendor-style files from raw HDF.PInvoke groups and datasets. Every test works on a fresh
' GUID-named temporary path and deletes it in its Finally block.
Imports System.IO

' The program's .h5atex writers, readers and dataset manager, run through the HDF5 stand-ins in
' stubs/ over Debian's HDF5 library.
Public Class HDF5Tests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so mypath is set again before every test.
    ''' </summary>
    Public Sub New()
        ' The phase routines read the program's data files from mypath, which MAIN sets at start.
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
    End Sub

    ''' <summary>
    ''' Looks up the module type in the TORVATRO assembly and throws if it is absent. GetMethod with
    ''' only a name finds public methods, and throws when the name is overloaded. The method is
    ''' invoked as a shared member with no target. A fault inside it arrives wrapped in a
    ''' TargetInvocationException, and the caller casts the returned Object.
    ''' </summary>
    Private Shared Function Run(moduleName As String, method As String, ParamArray args() As Object) As Object
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & moduleName, True).GetMethod(method).Invoke(Nothing, args)
    End Function

    ' A new .h5atex file with its "0_FILE HEADER" group, left open; the id is returned.
    Private Shared Function NewH5atex(path As String) As Long
        ' In HDF5's flags, 2 truncates any existing file; the two zeros are the default creation
        ' and access property lists.
        Dim fileId As Long = CLng(Run("HDF5Compat", "H5FCreateUTF8", path, 2UL, 0L, 0L))
        ' The header is written first, so it becomes group 0. Datasets written afterwards with
        ' index -1 are then numbered from 1.
        Run("TORVATRO_HDF5", "write_enetete_dans_H5atex", fileId)
        Return fileId
    End Function

    ''' <summary>
    ''' A fresh cubic phase on each call: space group 229, a = b = c = 2.866 and all angles 90.
    ''' Tests compare its name, space group and lattice parameter after a round trip.
    ''' </summary>
    Private Shared Function Ferrite() As TORVATRO.Structure_Phase
        Return New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .formule = "Fe", .temperature = "20", .Spatial_Grp = 229,
            .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90,
            .couleur = Drawing.Color.FromArgb(255, 10, 20, 30)}
    End Function

    ''' <summary>
    ''' Two orientation points: every per-point array has two entries to match nbpoint_orli, and the
    ''' volume fractions 0.25 and 0.75 are distinct so a reordering would show.
    ''' </summary>
    Private Shared Function Orientations() As TORVATRO.ORLI
        Return New TORVATRO.ORLI With {.nbpoint_orli = 2, .Origine = "test", .phi1 = {10, 20}, .phi0 = {30, 40}, .phi2 = {50, 60},
            .volfrac = {0.25F, 0.75F}, .C1 = {1, 2}, .C2 = {0, 0}, .C3 = {0, 0}, .C4 = {0, 0}, .C5 = {0, 0}, .laphase = Ferrite()}
    End Function

    <Fact>
    Public Sub EbsdMapWithItsPhaseRoundTripsThroughH5atex()
        ' A GUID name keeps concurrent or repeated runs from sharing a file.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            ' The arrays are indexed (x, y) with sizes 3 by 2, matching NbpixX and NbpixY. The odd
            ' values Phase(1,1) = 0 and Phi1(2,0) = 0.4 are the ones checked after the read.
            Dim map As New TORVATRO.EBSD With {.NbpixX = 3, .NbpixY = 2, .stepX = 0.5F, .stepY = 0.5F, .Nbphase = 1, .les_phases = {Ferrite()},
                .Phase = New Single(,) {{1, 1}, {1, 0}, {1, 1}}, .Phi1 = New Single(,) {{0, 0.1F}, {0.2F, 0.3F}, {0.4F, 0.5F}},
                .Phi0 = New Single(,) {{1, 1}, {1, 1}, {1, 1}}, .Phi2 = New Single(,) {{1, 2}, {3, 4}, {5, 6}}}
            ' With index -1 the map becomes the first group after the header, "1_EBSD", which is
            ' the name read at 192.
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_EBSD", fileId, map, -1)
            ' Every open object of the file is closed before the reader reopens it by path.
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            Dim back As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", path, "1_EBSD")
            Assert.Equal(3, back.NbpixX)
            Assert.Equal(2, back.NbpixY)
            ' Phi1's third row is {0.4, 0.5}, so element (2, 0) is 0.4. A transposed write would
            ' read back a different value.
            Assert.Equal(0.4F, back.Phi1(2, 0))
            Assert.Equal(0.0F, back.Phase(1, 1))
            Assert.Equal("Ferrite", back.les_phases(0).Nom)
            Assert.Equal(229, back.les_phases(0).Spatial_Grp)
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub OrientationListRoundTripsThroughH5atex()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            ' As with the EBSD map, index -1 yields the group "1_ORLI".
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_ORLI", fileId, Orientations(), -1)
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            Dim back As TORVATRO.ORLI = Run("TORVATRO_HDF5", "read_torvatro_hdf5_ORLI", path, "1_ORLI", False)
            Assert.Equal(2, back.nbpoint_orli)
            ' phi0 is checked because its values {30, 40} differ from phi1 and phi2, so a mix-up
            ' between the angle arrays would fail here.
            Assert.Equal(New Single() {30, 40}, back.phi0)
            Assert.Equal(New Single() {0.25F, 0.75F}, back.volfrac)
            Assert.Equal("Ferrite", back.laphase.Nom)
            ' The phase's lattice parameter must survive as a Single, not only its name.
            Assert.Equal(2.866F, back.laphase.latt_a)
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub SavedDatasetGoesToTheWorkingFolderUnderItsCleanedName()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' Save_un_dataset_h5 takes its folder from DirName_TORVATRO and its file name from
            ' FileSansExt. Both globals are set here before the call.
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "my sample"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", Orientations(), False)

            ' The space in "my sample" becomes an underscore, which gives "my_sample.h5atex".
            Dim saved = IO.Path.Combine(dir, "my_sample.h5atex")
            Assert.True(File.Exists(saved))
            Dim back As TORVATRO.ORLI = Run("TORVATRO_HDF5", "read_torvatro_hdf5_ORLI", saved, "1_ORLI", False)
            Assert.Equal(New Single() {0.25F, 0.75F}, back.volfrac)
        Finally
            ' The folder is deleted recursively, which removes the saved file with it.
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub DatasetManagerListsAndDeletesTheDatasetsOfAFile()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            ' A negative index numbers each new dataset after the groups already at the root.
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_ORLI", fileId, Orientations(), -1)
            ' The second write with -1 follows the first, so the root now holds groups 0, 1 and 2.
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_ORLI", fileId, Orientations(), -1)
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)
            ' The names come back in root order, header first.
            Assert.Equal({"0_FILE HEADER", "1_ORLI", "2_ORLI"}, Run("TORVATRO_HDF5", "ListRootGroups", path, True))

            ' delete_un_group works on a path, so the file id was closed at 249 beforehand.
            Run("h5_function_viewer", "delete_un_group", path, "1_ORLI")
            ' After the delete, "2_ORLI" keeps its number; the remaining groups are not
            ' renumbered.
            Assert.Equal({"0_FILE HEADER", "2_ORLI"}, Run("TORVATRO_HDF5", "ListRootGroups", path, True))
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' ---- EBSD_Imports.ReadHdf5File.vb ----
    ' A Bruker .h5 whose only scan is "Scan 2" (a 2 x 1 map): the import reads that scan, not the
    ' absent "Scan 1", and the map keeps "Scan 2" as the path of its patterns.
    <Fact>
    Public Sub BrukerFileWithOnlyScan2IsImportedFromScan2()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5")
        Try
            Dim fileId As Long = CLng(Run("HDF5Compat", "H5FCreateUTF8", path, 2UL, 0L, 0L))
            ' Loads HDF.PInvoke's H5G class by its assembly-qualified name, throwing if it cannot
            ' be found.
            Dim h5g = Type.GetType("HDF.PInvoke.H5G, HDF.PInvoke", True)
            ' Parents are created before children, because H5G.create with default property lists
            ' does not create missing intermediate groups. Each new group id is closed at once.
            For Each g In {"/Scan 2", "/Scan 2/EBSD", "/Scan 2/EBSD/Header", "/Scan 2/EBSD/Data"}
                h5g.GetMethod("close").Invoke(Nothing, {h5g.GetMethod("create").Invoke(Nothing, {fileId, g, 0L, 0L, 0L})})
            Next
            Run("TORVATRO_HDF5", "hdf5_write_single_H5T_NATIVE_FLOAT", fileId, "/Scan 2/EBSD/Header/Magnification", 100.0F)
            ' NCOLS 2 and NROWS 1 make the 2 x 1 map checked below.
            Run("TORVATRO_HDF5", "hdf5_write_integer_H5T_NATIVE_INT32", fileId, "/Scan 2/EBSD/Header/NCOLS", 2)
            Run("TORVATRO_HDF5", "hdf5_write_integer_H5T_NATIVE_INT32", fileId, "/Scan 2/EBSD/Header/NROWS", 1)
            For Each angle In {"phi1", "PHI", "phi2"}
                ' Each angle array holds one value per pixel: 10 for the first pixel and 30 for
                ' the second.
                Run("TORVATRO_HDF5", "hdf5_write_single_H5T_NATIVE_FLOAT_1Darray", fileId, "/Scan 2/EBSD/Data/" & angle, New Single() {10, 30})
            Next
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            Dim map As TORVATRO.EBSD = New TORVATRO.EBSD_Imports().Read_HDF5_to_EBSD(path, IO.Path.GetTempPath(), "scan2___")
            Assert.Equal(2, map.NbpixX)
            ' The second pixel's 30 degrees comes back in radians, 30·π/180 ≈ 0.5236, compared to
            ' 4 decimals.
            Assert.Equal(CSng(30 * Math.PI / 180), map.Phi1(1, 0), 4)
            Assert.Equal("Scan 2", map.Project_File)
        Finally
            File.Delete(path)
        End Try
    End Sub
    ' ---- end (EBSD_Imports.ReadHdf5File.vb) ----

    ' ---- EBSD_imports_H5oina.vb ----
    ' An .h5oina whose only project is group "2" (a 2 x 1 map): the import reads group 2, not the
    ' absent group 1, and the three specimen orientation angles go to their own fields (all three
    ' went to the first).
    <Fact>
    Public Sub H5oinaWithOnlyProject2IsImportedFromProject2()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5oina")
        Try
            Dim fileId As Long = CLng(Run("HDF5Compat", "H5FCreateUTF8", path, 2UL, 0L, 0L))
            Dim h5g = Type.GetType("HDF.PInvoke.H5G, HDF.PInvoke", True)
            For Each g In {"/2", "/2/EBSD", "/2/EBSD/Header", "/2/EBSD/Data"}
                h5g.GetMethod("close").Invoke(Nothing, {h5g.GetMethod("create").Invoke(Nothing, {fileId, g, 0L, 0L, 0L})})
            Next
            Run("TORVATRO_HDF5", "hdf5_write_single_H5T_NATIVE_FLOAT", fileId, "/2/EBSD/Header/Magnification", 100.0F)
            ' X Cells 2 and Y Cells 1 give the map's 2 x 1 size.
            Run("TORVATRO_HDF5", "hdf5_write_integer_H5T_NATIVE_INT32", fileId, "/2/EBSD/Header/X Cells", 2)
            Run("TORVATRO_HDF5", "hdf5_write_integer_H5T_NATIVE_INT32", fileId, "/2/EBSD/Header/Y Cells", 1)
            ' π/18, π/9 and π/6 radians are 10, 20 and 30 degrees, expected in degrees in three
            ' separate fields at 312 to 314.
            Run("TORVATRO_HDF5", "hdf5_write_single_H5T_NATIVE_FLOAT_1Darray", fileId, "/2/EBSD/Header/Specimen Orientation Euler", New Single() {CSng(Math.PI / 18), CSng(Math.PI / 9), CSng(Math.PI / 6)})
            ' Six values make three Euler angles for each of the two pixels.
            Run("TORVATRO_HDF5", "hdf5_write_single_H5T_NATIVE_FLOAT_1Darray", fileId, "/2/EBSD/Data/Euler", New Single() {0.1F, 0.2F, 0.3F, 0.4F, 0.5F, 0.6F})
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            Dim map As TORVATRO.EBSD = New TORVATRO.EBSD_Imports().Read_H5oina_to_EBSD(path, IO.Path.GetTempPath(), "proj2___")
            Assert.Equal(2, map.NbpixX)
            Assert.Equal(1, map.NbpixY)
            Assert.Equal(10.0, CDbl(map.DataRotation_EUL1), 3)
            Assert.Equal(20.0, CDbl(map.DataRotation_EUL2), 3)
            Assert.Equal(30.0, CDbl(map.DataRotation_EUL3), 3)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' ---- TORVATRO_HDF5_Functions.vb and TORVATRO_HDF5.ProfileScanReadWrite.vb ----
    ' A profile of one scan taken at 40 kV and 30 mA, with its sum scan at khi 12.5, saved to an
    ' .h5atex file and read back: the scan keeps its tube voltage and current, and the profile
    ' keeps its sum scan.
    <Fact>
    Public Sub ProfileReadBackKeepsTubeVoltageAndSumScan()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            ' Nb_Scans matches the single scan added to les_scans.
            Dim prof As New TORVATRO.PROF With {.Nb_Scans = 1}
            prof.les_scans.Add(New TORVATRO.Scan With {.kV = 40, .mA = 30, .Khi = 5})
            ' The sum scan's Khi of 12.5 differs from the scan's Khi of 5, so each is checked on
            ' its own.
            prof.La_Somme.Khi = 12.5F
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_PROF", fileId, prof, -1)
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            Dim back As TORVATRO.PROF = Run("TORVATRO_HDF5", "read_torvatro_hdf5_PROF", path, "1_PROF")
            Assert.Equal(5.0F, back.les_scans(0).Khi)
            Assert.Equal(40, back.les_scans(0).kV)
            Assert.Equal(30, back.les_scans(0).mA)
            Assert.Equal(12.5F, back.La_Somme.Khi)
        Finally
            File.Delete(path)
        End Try
    End Sub
    ' A 2-D detector image set whose binned detector is 4 x 2 pixels, saved to an .h5atex file and
    ' read back: the detector keeps its 2 binned rows.
    <Fact>
    Public Sub DetectorImageSetReadBackKeepsItsBinnedRowCount()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            Dim images As New TORVATRO.X_2D
            ' The binned sizes 4 and 2 differ, so reading the row count from the column count
            ' would fail the check at 358.
            images.le_Detecteur.NbpixX_bin = 4
            images.le_Detecteur.NbpixY_bin = 2
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_X_2D", fileId, images, -1)
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            Dim back As TORVATRO.X_2D = Run("TORVATRO_HDF5", "read_torvatro_hdf5_X_2D", path, "1_X_2D")
            Assert.Equal(2, back.le_Detecteur.NbpixY_bin)
        Finally
            File.Delete(path)
        End Try
    End Sub
    ' ---- end ----

    ' ---- TORVATRO_HDF5.XipfAndPhaseWrite.vb ----
    ' An XIPF measurement whose ODF has Lmaxp 34 and lmaxi 22: the ODF group keeps both values.
    <Fact>
    Public Sub XipfOdfKeepsItsLmaxpAndLmaxi()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            Dim mesure As New TORVATRO.XIPF
            mesure.Lo_Sample.Nom = "sample"
            mesure.Lo_Sample.Sample_Symmetry = "Triclinic"
            mesure.Lo_Sample.la_Phase = Ferrite()
            mesure.l_ODF.Lmaxp = 34
            mesure.l_ODF.lmaxi = 22
            ' An explicit index of 1 names the group "1_XIPF" directly.
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_XIPF", fileId, mesure, 1)
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            ' Flag 0 opens the file read-only, so single datasets can be read by absolute path.
            fileId = CLng(Run("HDF5Compat", "H5FOpenUTF8", path, 0UL, 0L))
            ' Lmaxp 34 and lmaxi 22 differ, so storing one under the other's name would fail.
            Assert.Equal(34, CInt(Run("TORVATRO_HDF5", "hdf5_read_integer_H5T_NATIVE_INT", fileId, "/1_XIPF/ODF/Lmaxp")))
            Assert.Equal(22, CInt(Run("TORVATRO_HDF5", "hdf5_read_integer_H5T_NATIVE_INT", fileId, "/1_XIPF/ODF/lmaxi")))
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' A measurement of two experimental figures, 19 and 17 rings, with an ODF fitted on both: the
    ' second figure and its ODF scale are kept next to the first.
    <Fact>
    Public Sub XipfWithTwoMeasuredFiguresKeepsTheSecond()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Try
            Dim fileId = NewH5atex(path)
            Dim mesure As New TORVATRO.XIPF
            mesure.Lo_Sample.Nom = "sample"
            mesure.Lo_Sample.Sample_Symmetry = "Triclinic"
            mesure.Lo_Sample.la_Phase = Ferrite()
            For Each anneaux In {19, 17}
                ' Both figures have 72 cells but different ring counts, 19 and 17, so the second
                ' figure can be told from the first.
                mesure.Les_figure_pole.Add(New TORVATRO.Pole_Figure With {.PF_Type = "EXP", .Regular_Grid = True, .Nbe_Cour = anneaux, .Nbe_Cases = 72})
            Next
            mesure.NBpolefigure = 2
            ' Every per-figure array has two entries to match Nb_Fig_Exp, and Exp_Max's second
            ' value of 5 is read back at 412.
            mesure.l_ODF = New TORVATRO.CLMN With {.Nb_Fig_Exp = 2, .hkl = {"110", "200"}, .Exp_Max = {3, 5}, .Exp_Min = {0, 0},
                .Rec_Max = {3, 5}, .Rec_Min = {0, 0}, .Rp = {1, 1}, .RP1 = {1, 1}}
            Run("TORVATRO_HDF5", "write_torvatro_hdf5_XIPF", fileId, mesure, 1)
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            fileId = CLng(Run("HDF5Compat", "H5FOpenUTF8", path, 0UL, 0L))
            ' Figures are stored under one-based names, so the 17-ring figure is "_2", and its ODF
            ' maximum is "Exp_Max_2".
            Assert.Equal(17, CInt(Run("TORVATRO_HDF5", "hdf5_read_integer_H5T_NATIVE_INT", fileId, "/1_XIPF/POLE FIGURES/_2/Nbe_Cour")))
            Assert.Equal(5.0F, CSng(Run("TORVATRO_HDF5", "hdf5_read_single_H5T_NATIVE_FLOAT", fileId, "/1_XIPF/ODF/Exp_Max_2")))
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' ---- TORVATRO_HDF5.ArrayWritesGroupListing.vb ----
    ' A variable-length string dataset of 64 labels: the first label is read, and the read stays
    ' inside the buffer it is given.
    <Fact>
    Public Sub FirstOfManyVariableLengthStringsIsRead()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5")
        Dim Hdf = Function(classe As String, methode As String, args() As Object) Type.GetType("HDF.PInvoke." & classe & ", HDF.PInvoke", True).GetMethod(methode).Invoke(Nothing, args)
        ' Each label is copied into unmanaged memory as an ANSI string, giving the char* pointers
        ' that a variable-length string write expects.
        Dim labels = Enumerable.Range(1, 64).Select(Function(n) Runtime.InteropServices.Marshal.StringToHGlobalAnsi("label " & n)).ToArray()
        ' The pointer array is pinned so that its address stays valid while it is passed to
        ' H5D.write.
        Dim pin = Runtime.InteropServices.GCHandle.Alloc(labels, Runtime.InteropServices.GCHandleType.Pinned)
        Try
            Dim fileId As Long = CLng(Run("HDF5Compat", "H5FCreateUTF8", path, 2UL, 0L, 0L))
            Dim typeId As Long = Hdf("H5T", "copy", {Type.GetType("HDF.PInvoke.H5T, HDF.PInvoke", True).GetProperty("C_S1").GetValue(Nothing)})
            ' A size of -1 is HDF5's variable-length marker, making the copied C string type
            ' variable-length.
            Hdf("H5T", "set_size", {typeId, New IntPtr(-1)})
            ' A one-dimensional space of 64 elements with no maximum size.
            Dim spaceId As Long = Hdf("H5S", "create_simple", {1, New ULong() {64}, Nothing})
            Dim dataId As Long = Hdf("H5D", "create", {fileId, "Labels", typeId, spaceId, 0L, 0L, 0L})
            ' The zeros select the whole dataset in memory and in the file and use the default
            ' transfer list, so all 64 pointers are written.
            Hdf("H5D", "write", {dataId, typeId, 0L, 0L, 0L, pin.AddrOfPinnedObject()})
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)

            fileId = CLng(Run("HDF5Compat", "H5FOpenUTF8", path, 0UL, 0L))
            ' The reader returns the first element, "label 1", from a dataset that holds 64.
            Assert.Equal("label 1", Run("TORVATRO_HDF5", "ReadStringFromDataset", fileId, "/Labels"))
            Run("h5_function_viewer", "H5_CloseAllObjects", fileId)
        Finally
            ' The array is unpinned first, then each unmanaged string is freed, and the file is
            ' removed last.
            pin.Free()
            For Each p In labels
                Runtime.InteropServices.Marshal.FreeHGlobal(p)
            Next
            File.Delete(path)
        End Try
    End Sub

End Class

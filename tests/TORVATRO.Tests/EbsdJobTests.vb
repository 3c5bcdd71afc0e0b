Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' An Oxford .ctf map read by the import window's own header and data routines.
Public Class EbsdJobTests

    ' What MAIN's start-up sets: the data folder, the phase colours and, in the unlicensed
    ' edition, the mask the maps are drawn over.
    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormatterServices.GetUninitializedObject(main), Nothing)
    End Sub

    ' A 4 x 3 map of Iron bcc: the first two columns one grain, the rest another.
    Private Shared Function WriteCtf(path As String, Optional gradient As Boolean = False) As String
        Dim lines As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "test.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "4", "YCells" & vbTab & "3", "XStep" & vbTab & "1", "YStep" & vbTab & "1",
            "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20",
            "Phases" & vbTab & "1", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 2
            For x = 0 To 3
                Dim eul = If(gradient, (10 + x + y / 2) & vbTab & "20" & vbTab & "30", If(x < 2, "10" & vbTab & "20" & vbTab & "30", "120" & vbTab & "45" & vbTab & "60"))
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

            ' The phase map, one image pixel per map point.
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            map.findminmax()
            Dim phases As New TORVATRO.MAP
            phases.faitunemap_phase(map.Phase, "phasemap", Drawing.Color.White, map.PhaseMin, map.PhaseMax, 1, dir & "\PHASES    grains__.png", False)
            Assert.Equal(4, phases.limage.Width)
            Assert.Equal(3, phases.limage.Height)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
    ' A map read by the XML map reader (100 x 75 points): MAD takes the MADMap values, not the
    ' IPF ones.
    <Fact>
    Public Sub XmlMapReaderTakesMadFromTheMadMap()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim carte = Function(f As Func(Of Integer, Single)) Convert.ToBase64String(Enumerable.Range(0, 7500).SelectMany(Function(k) BitConverter.GetBytes(f(k))).ToArray())
            Dim xml = IO.Path.Combine(dir, "carte.xml")
            File.WriteAllText(xml, "<Map><TRTREMHeader>" & carte(Function(k) 200) & "</TRTREMHeader><PhaseMap>" & carte(Function(k) 1) & "</PhaseMap><PQMap>" &
                carte(Function(k) 150) & "</PQMap><NIndexedMap>" & carte(Function(k) 8) & "</NIndexedMap><MADMap>" & carte(Function(k) k / 1000.0F) &
                "</MADMap><ipfx>" & Convert.ToBase64String(Enumerable.Repeat(CByte(77), 7500).ToArray()) & "</ipfx></Map>")
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = xml
            Dim map As New TORVATRO.EBSD With {.les_phases = {New TORVATRO.Structure_Phase With {.SYM = "O"}}}
            map.Read_EBSD_BCF(0)
            Assert.Equal(203 / 1000.0F, map.MAD(3, 2))
            Assert.Equal(1.0F, map.Phase(3, 2))
            Assert.Equal(150.0F, map.BC(3, 2))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    Private Shared Function Run(moduleName As String, method As String, ParamArray args() As Object) As Object
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & moduleName, True).GetMethod(method).Invoke(Nothing, args)
    End Function

    ' The imported map saved as .h5atex, opened again, and its IPF map drawn.
    <Fact>
    Public Sub SavedCtfMapReopensAndDrawsItsIpfMap()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "grains___")
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)

            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            map.IPF_EBSD(0, 0, 1, 1, False)
            Dim ipf = TORVATRO.ModulepublicDeclarations.map_IPF.limage
            Assert.Equal(4 * map.ifois, ipf.Width)
            Assert.Equal(3 * map.ifois, ipf.Height)
            ' The two grains get different colours.
            Assert.NotEqual(ipf.GetPixel(0, 0), ipf.GetPixel(ipf.Width - 1, 0))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
    ' Grain detection finds the two grains of the map (its per-grain pixel counts
    ' had shared a name with the pixel list), and the cell detection reads back the pixel lists it
    ' wrote (PixInCell2.Bin, named alike by writer and reader on a case-sensitive disk).
    <Fact>
    Public Sub GrainsAndCellsAreDetectedOnTheMap()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "grains___")
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
            Run("Public_Functions", "read_space_groupe")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            TORVATRO.ModulepublicDeclarations.mypath = dir
            ' The map window's grain reference, which its saved options set when it loads.
            Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            Dim carte = CType(formes.GetType().GetProperty("EBSD_Interface").GetValue(formes), Windows.Forms.Form)
            CType(carte.Controls.Find("CB_Reference_Grain_Int", True)(0), Windows.Forms.ComboBox).SelectedIndex = 0
            Dim detection As New TORVATRO.Grain_Detection
            detection.detectgr(False, False, False, False)
            Assert.Equal(2, TORVATRO.ModulepublicDeclarations.nbgrain)
            Assert.Equal(6, TORVATRO.ModulepublicDeclarations.NbPixInGrain(1))
            detection.detectcell(False, False, False)
            Assert.Equal(2, TORVATRO.ModulepublicDeclarations.nbcell)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' GND densities of a map whose orientation turns by a degree a pixel. The 33 term stays
    ' the sum of the 11 and 22 terms once they are scaled to the step.
    <Fact>
    Public Sub GndThirtyThreeTermIsTheSumOfElevenAndTwentyTwo()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "gradient.ctf"), True)
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "gradient_")
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "gradient"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
            Run("Public_Functions", "read_space_groupe")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "gradient.h5atex"), "1_EBSD")
            ' The sample frame that the map window's first frame button sets.
            TORVATRO.ModulepublicDeclarations.mat_rot_frame = {1, 0, 0, 0, 1, 0, 0, 0, 1}
            Dim gnd As New TORVATRO.gnddcl
            gnd.plotGND(0, CSng(5 * Math.PI / 180), False)
            Dim g = TORVATRO.ModulepublicDeclarations.gnd11
            Assert.Contains(g, Function(v) v <> 0)
            For i = 0 To g.Length - 1
                Assert.Equal(g(i) + TORVATRO.ModulepublicDeclarations.gnd22(i), TORVATRO.ModulepublicDeclarations.gnd33(i), 3)
            Next
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Piezoelectric map (properties_ebsd.PiezoelectricMaps) of a file with a short name. On the first grain
    ' (orientation 0, 0, 0) the chosen component PE12 is the entered coefficient (TB_PE10), and the
    ' label of that component shows the map's mean, not the last pixel.
    <Fact>
    Public Sub PiezoMapShowsTheChosenComponentAndTheLabelShowsItsMean()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "grains___")
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            For y = 0 To 2
                For x = 0 To 1
                    map.Phi1(x, y) = 0 : map.Phi0(x, y) = 0 : map.Phi2(x, y) = 0
                Next
            Next
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            TORVATRO.ModulepublicDeclarations.FileSansExt = "abc"
            Dim f As New TORVATRO.properties_ebsd
            f.Show()
            Try
                Dim c = Function(n As String) f.Controls.Find(n, True)(0)
                c("TB_PE10").Text = "5"
                c("TB_PE23").Text = "2"
                CType(c("NUD_prop_PE1"), Windows.Forms.NumericUpDown).Value = 1
                CType(c("NUD_prop_PE2"), Windows.Forms.NumericUpDown).Value = 2
                f.vazycalculPE()
                Dim carte = CType(GetType(TORVATRO.properties_ebsd).GetField("LA_PROP_MAP", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), Single(,))
                Assert.Equal(5.0F, carte(0, 0), 4)
                Dim moyenne = carte.Cast(Of Single)().Average()
                Assert.NotEqual(Math.Round(carte(3, 2), 2), Math.Round(moyenne, 2))
                Assert.True(Math.Abs(CDbl(c("lbl_PE_10").Text) - moyenne) < 0.01, c("lbl_PE_10").Text & " <> " & moyenne)
            Finally
                f.Close()
            End Try
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Elastic maps (properties_ebsd.ElasticStiffnessMaps) of a file with a short name, Young's modulus and Poisson's
    ' ratio ticked, no grain boundaries drawn: the progress counts the two passes over the pixels
    ' and the two maps, and ends at its last step.
    <Fact>
    Public Sub ElasticMapsProgressEndsAtItsLastStep()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "grains___")
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
            Run("Public_Functions", "read_space_groupe")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            TORVATRO.ModulepublicDeclarations.FileSansExt = "abc"
            Dim f As New TORVATRO.properties_ebsd
            f.Show()
            Try
                Dim c = Function(n As String) f.Controls.Find(n, True)(0)
                ' Iron: C11 = 230, C12 = 135, C44 = 117 GPa.
                For i = 0 To 5
                    For k = 0 To 5
                        c("TB_vel" & i & k).Text = If(i = k, If(i < 3, "230", "117"), If(i < 3 AndAlso k < 3, "135", "0"))
                    Next
                Next
                CType(c("CB_Prop_Map_Poisson_Ratio"), Windows.Forms.CheckBox).Checked = True
                CType(c("CB_GB_PROP"), Windows.Forms.CheckBox).Checked = False
                f.vazycalculE()
                Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Dim barre = CType(formes.GetType().GetProperty("ProgressBar").GetValue(formes), Windows.Forms.Form)
                Assert.Equal("Current step: 4/4", barre.Controls.Find("lbl_decompte", True)(0).Text)
            Finally
                f.Close()
            End Try
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The 4 x 3 map of WriteCtf saved and reopened, as the map window holds it.
    Private Shared Function Grains(dir As String) As TORVATRO.EBSD
        Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
        Dim import As New TORVATRO.EBSD_Imports
        import.read_CTF_header(ctf, dir, "grains___")
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
        Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
        Run("Public_Functions", "read_space_groupe")
        Return Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
    End Function

    ' Noise corrections (EBSD_Corrections_noise.SpikeRemoval and EBSD_Corrections_noise.NoiseReductionPass) at the left edge of the map. The pixel
    ' left of column 0 is not the last pixel of the row before: an unindexed pixel of the left
    ' grain is filled from that grain, not from the grain on the right edge, and a pixel of the
    ' left edge has five neighbours, too few to reach the spike count of 7.
    <Fact>
    Public Sub NoiseCorrectionsAtTheLeftEdgeUseOnlyTheNeighboursInTheMap()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim map = Grains(dir)
            map.Phase(0, 2) = 0
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            Dim champ = Function(f As Object, n As String) GetType(TORVATRO.EBSD_Corrections_noise).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
            Dim noise As New TORVATRO.EBSD_Corrections_noise
            Try
                noise.init_noise()
                CType(noise.Controls.Find("CB_Zero_Full", True)(0), Windows.Forms.CheckBox).Checked = False
                CType(noise.Controls.Find("NUD_Zero_Neigh", True)(0), Windows.Forms.NumericUpDown).Value = 3
                CType(noise.Controls.Find("NUD_Zero_Tolang", True)(0), Windows.Forms.NumericUpDown).Value = 5
                noise.vazy_zero_solution()
                Assert.Equal(1.0F, CType(champ(noise, "Phase_NR"), Single())(8))
                Assert.Equal(CSng(10 * Math.PI / 180), CType(champ(noise, "Phi1_NR"), Single())(8), 3)
            Finally
                noise.Close()
            End Try

            ' The whole map one grain but the left pixel of the middle row (init_noise set mypath
            ' to the test host's folder).
            TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
            map = Grains(dir)
            For y = 0 To 2
                For x = 0 To 3
                    map.Phi1(x, y) = map.Phi1(0, 0) : map.Phi0(x, y) = map.Phi0(0, 0) : map.Phi2(x, y) = map.Phi2(0, 0)
                Next
            Next
            map.Phi1(0, 1) = CSng(120 * Math.PI / 180) : map.Phi0(0, 1) = CSng(45 * Math.PI / 180) : map.Phi2(0, 1) = CSng(60 * Math.PI / 180)
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            noise = New TORVATRO.EBSD_Corrections_noise
            Try
                noise.init_noise()
                CType(noise.Controls.Find("CB_spike_Full", True)(0), Windows.Forms.CheckBox).Checked = False
                CType(noise.Controls.Find("NUD_Spike_Neigh", True)(0), Windows.Forms.NumericUpDown).Value = 6
                CType(noise.Controls.Find("NUD_Spike_TolAng", True)(0), Windows.Forms.NumericUpDown).Value = 5
                noise.vazy_spikes()
                Assert.Equal(CSng(120 * Math.PI / 180), CType(champ(noise, "Phi1_NR"), Single())(4), 3)
            Finally
                noise.Close()
            End Try
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Line intercepts (EBSD_Image_Processing) of the map with a 4 degree boundary in each row
    ' before the high-angle one, and one unindexed pixel: its two pairs (marked 999) are not
    ' high-angle boundaries, so the shares are 50 / 50, and a second run gives the same
    ' grain-size numbers as the first.
    <Fact>
    Public Sub InterceptsSkipUnindexedPairsAndGiveTheSameResultTwice()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim map = Grains(dir)
            For y = 0 To 2
                map.Phi1(2, y) = CSng(14 * Math.PI / 180) : map.Phi0(2, y) = map.Phi0(0, 0) : map.Phi2(2, y) = map.Phi2(0, 0)
            Next
            map.Phase(0, 2) = 0
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            map.intercepts(False)
            Assert.Equal(50.0F, TORVATRO.ModulepublicDeclarations.bound15, 3)
            Assert.Equal(50.0F, TORVATRO.ModulepublicDeclarations.bound35, 3)
            Dim premier = {TORVATRO.ModulepublicDeclarations.G_3X, TORVATRO.ModulepublicDeclarations.G_5X, TORVATRO.ModulepublicDeclarations.G_15X}
            map.intercepts(False)
            Assert.Equal(premier, {TORVATRO.ModulepublicDeclarations.G_3X, TORVATRO.ModulepublicDeclarations.G_5X, TORVATRO.ModulepublicDeclarations.G_15X})
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An old TORVATRO map of 2 x 2 pixels of phase 1, laid out as MAIN's "EBSD", "EBS3" and
    ' "EBSD_old" types are read: one phase of the given cell with space group 0 (so the group comes
    ' from the cell), named "Iron", its colour stored as red 200, green 100, blue 50, opacity 255.
    Private Shared Sub WriteOldMap(path As String, kind As String, cell As Single())
        Using w As New BinaryWriter(File.Create(path))
            Dim texte = Sub(t As String, n As Integer) w.Write(Text.Encoding.ASCII.GetBytes(t.PadRight(n)))
            If kind = "EBSD_old" Then
                w.Write(2) : w.Write(2) : w.Write(1.0F) : w.Write(1.0F) : w.Write(1)
                For Each v In cell : w.Write(v) : Next
            Else
                w.Write(0.0F) : w.Write(2) : w.Write(2) : w.Write(1.0F) : w.Write(1.0F) : w.Write(1)
                For k = 1 To 14 : w.Write(0.0F) : Next
                If kind = "EBS3" Then
                    For k = 1 To 28 : w.Write(0) : Next
                    For k = 1 To 13 : texte("", 512) : Next
                End If
                texte("Phases", 23)
                For Each v In cell : w.Write(v) : Next
                w.Write(0) : texte("Iron", 30)
                For Each v In {200, 100, 50, 255, 0} : w.Write(v) : Next
                texte("", 23) : texte("", 23)
            End If
            For Each v In {1.0F, 0.1F, 0.2F, 0.3F, 0.5F, 100.0F, 200.0F}.Concat(Enumerable.Repeat(0.0F, If(kind = "EBS3", 9, 0)))
                For k = 1 To 4 : w.Write(v) : Next
            Next
            If kind <> "EBSD_old" Then texte("", 23)
        End Using
    End Sub

    ' FileOpen keeps its file numbers per assembly: the test's open file number is handed to the
    ' program's table (f), or taken out of it again (Nothing).
    Friend Shared Sub CanalDuProgramme(numero As Integer, f As String)
        Dim vb = GetType(FileSystem).Assembly
        Dim cache = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim projet = vb.GetType("Microsoft.VisualBasic.CompilerServices.ProjectData").GetMethod("GetProjectData", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Dim donnees = Function(a As Assembly) projet.GetType().GetMethod("GetAssemblyData", cache).Invoke(projet, {a})
        Dim table = vb.GetType("Microsoft.VisualBasic.CompilerServices.AssemblyData")
        Dim canal = If(f Is Nothing, Nothing, table.GetMethod("GetChannelObj", cache).Invoke(donnees(GetType(EbsdJobTests).Assembly), {numero}))
        table.GetMethod("SetChannelObj", cache).Invoke(donnees(GetType(TORVATRO.EBSD).Assembly), {numero, canal})
    End Sub

    ' Old TORVATRO maps read under a file number other than 66 give back the map they filled; the
    ' phase keeps its stored colour, and a cell of space group 0 takes the group of its own system
    ' (a cubic cell had read past the end of the group table, a hexagonal one took group 195, cubic).
    <Fact>
    Public Sub OldTorvatroMapsKeepTheirPhaseColourAndCrystalSystem()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Run("Public_Functions", "read_space_groupe")
        Try
            For Each kind In {"EBSD", "EBS3", "EBSD_old"}
                For Each cas In {({2.866F, 2.866F, 2.866F, 90, 90, 90}, 230, "CUBIC"), ({3.21F, 3.21F, 5.21F, 90, 90, 120}, 194, "HEXAGONAL")}
                    Dim f = IO.Path.Combine(dir, kind & cas.Item2 & ".torvatro")
                    WriteOldMap(f, kind, cas.Item1)
                    Dim map As New TORVATRO.EBSD
                    TORVATRO.ModulepublicDeclarations.lo_EBSD = map
                    FileOpen(77, f, OpenMode.Binary, OpenAccess.Read)
                    Try
                        CanalDuProgramme(77, f)
                        Dim lu = If(kind = "EBSD", map.Read_EBSD2(77, False), If(kind = "EBS3", map.Read_EBSD3(77, False), map.Read_EBSD(77)))
                        Assert.Same(map, lu)
                    Finally
                        CanalDuProgramme(77, Nothing)
                        FileClose(77)
                    End Try
                    Assert.Equal(2, map.NbpixX)
                    Assert.Equal(cas.Item2, map.les_phases(0).Spatial_Grp)
                    Assert.Equal(cas.Item3, map.LesSyms(0))
                    If kind <> "EBSD_old" Then
                        Assert.Equal("Iron", map.les_phases(0).Nom)
                        Assert.Equal(Drawing.Color.FromArgb(255, 200, 100, 50).ToArgb(), map.les_phases(0).couleur.ToArgb())
                    End If
                Next
            Next
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
    ' The IPF map drawn for all phases without band contrast is titled for all phases (the
    ' title named phase 1 whatever the option).
    <Fact>
    Public Sub IpfMapWithoutBandContrastIsTitledForAllPhases()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim carte = CType(formes.GetType().GetProperty("EBSD_Interface").GetValue(formes), Windows.Forms.Form)
        Dim bc = CType(carte.Controls.Find("CB_BC_IPF", True)(0), Windows.Forms.CheckBox)
        Try
            Dim ctf = WriteCtf(IO.Path.Combine(dir, "grains.ctf"))
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "grains___")
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            bc.Checked = False
            map.IPF_EBSD(0, 0, 1, 1, False)
            Assert.Equal("I.P.F. Map Z (all phases)", TORVATRO.ModulepublicDeclarations.map_IPF.titre)
        Finally
            bc.Checked = True
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' A timer answering No to the program's modal boxes, and MAIN opening the old TORVATRO file f.
    Private Shared Sub OuvreAncien(f As String)
        Dim t As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each w In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(x) x.Modal).ToArray()
                                   w.DialogResult = Windows.Forms.DialogResult.No
                               Next
                           End Sub
        t.Start()
        Try
            Call New TORVATRO.MAIN().OPEN_TORVATRO_FILE(f)
        Finally
            t.Stop()
            For Each w In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                w.Close()
            Next
        End Try
    End Sub

    ' An "EBSD" section the new reader can't read is read again by MAIN's old reader: the map must
    ' then get its map-sized arrays as an "EBSD" map does (the type stayed "EBSD_old", none were made).
    <Fact>
    Public Sub EbsdSectionReadAgainByTheOldReaderGetsItsMapArrays()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim f = IO.Path.Combine(dir, "carte.ebsd.torvatro")
            WriteOldMap(f, "EBSD_old", {2.866F, 2.866F, 2.866F, 90, 90, 90})
            File.WriteAllBytes(f, Text.Encoding.ASCII.GetBytes("ATEXFILE" & Space(18) & "EBSD").Concat(File.ReadAllBytes(f)).Concat(Text.Encoding.ASCII.GetBytes(Space(22) & "ENDOFFILE")).ToArray())
            OuvreAncien(f)
            Assert.Equal(2, TORVATRO.ModulepublicDeclarations.lo_EBSD.NbpixX)
            Assert.NotNull(TORVATRO.ModulepublicDeclarations.lo_EBSD.PCX)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An orientation list that fails to read, opened after an EBSD map, is not read again as an
    ' old EBSD map (the map in memory was thrown away for an empty one).
    <Fact>
    Public Sub UnreadableOrientationListLeavesTheLoadedMap()
        Dim f = IO.Path.GetTempFileName()
        File.WriteAllBytes(f, Text.Encoding.ASCII.GetBytes("ATEXFILE" & Space(18) & "ORLI").Concat(BitConverter.GetBytes(1000)).ToArray())
        Dim map As New TORVATRO.EBSD
        TORVATRO.ModulepublicDeclarations.lo_EBSD = map
        TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = "EBSD"
        Try
            OuvreAncien(f)
            Assert.Same(map, TORVATRO.ModulepublicDeclarations.lo_EBSD)
        Finally
            File.Delete(f)
        End Try
    End Sub
End Class

' Drives the TORVATRO EBSD import and map windows without a user. Each test writes a small map
' file (.ang, .ctf, .cpr with .crc, .txt or .mes) into its own temporary folder, points the shared
' fields of ModulepublicDeclarations at it, and reads it through EBSD_Imports. It then checks
' pixels, phases, window contents or exported files. Private handlers and module functions are
' reached by reflection (Run, Tous), and windows are the program's My.Forms default instances
' (Carte). Where a handler opens a modal dialog, a Repond timer is started before the blocking
' call and stopped after it returns; many tests chain import, Save_un_dataset_h5,
' read_space_groupe, read_torvatro_hdf5_EBSD and lo_EBSD in that order.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' EBSD maps read from the import window's other text formats, and the map
' window's statistics and exports.
Public Class EbsdImportsExportsJobTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this runs before every test and
    ''' resets the shared state the program reads from ModulepublicDeclarations.
    ''' </summary>
    Public Sub New()
        ' mypath gets the test output folder with any trailing slash or backslash removed, e.g.
        ' "C:\run\bin\" becomes "C:\run\bin"; MapValuesExportedPerGrain later points it at its own
        ' temporary folder.
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        ' Twenty-four copies of one colour fill labels_clusters_couleurs, so any index from 0 to
        ' 23 finds a colour.
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim main = GetType(TORVATRO.MAIN)
        ' GetUninitializedObject makes a MAIN without running its constructor, so the private
        ' faislemask runs without the main window being created or shown.
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormatterServices.GetUninitializedObject(main), Nothing)
    End Sub

    ''' <summary>
    ''' Looks up a module by name in the program's assembly and calls one of its public shared
    ''' methods, returning the result as Object, which callers assign to typed locals through
    ''' late-bound conversion. GetType(..., True) throws on a wrong module name. GetMethod returns
    ''' Nothing for a private or misspelled method, so Invoke then fails with a
    ''' NullReferenceException. An overloaded name makes GetMethod throw AmbiguousMatchException.
    ''' </summary>
    Private Shared Function Run(moduleName As String, method As String, ParamArray args() As Object) As Object
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & moduleName, True).GetMethod(method).Invoke(Nothing, args)
    End Function


    ''' <summary>
    ''' Lets GetMethod reach the forms' private event handlers, such as Btn_noisered_Click and
    ''' btn_export_to_Click, which the default lookup skips.
    ''' </summary>
    Private Shared ReadOnly Tous As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Flattens a control tree depth first: each child comes before its own descendants, so a
    ''' dialog's nested boxes and buttons land in one list; a control with no children gives an
    ''' empty list.
    ''' </summary>
    Private Shared Function Tous_Controles(c As Windows.Forms.Control) As List(Of Windows.Forms.Control)
        Dim l As New List(Of Windows.Forms.Control)
        For Each k As Windows.Forms.Control In c.Controls
            l.Add(k)
            l.AddRange(Tous_Controles(k))
        Next
        Return l
    End Function

    ' Answers the save dialog (its name box holds the default name) with saveAs and answers the messages No, on the tick after each is seen.
    Private Shared Function Repond(saveAs As String) As Windows.Forms.Timer
        ' HashSet.Add returns False for a form already in vus. A form is therefore skipped on the
        ' tick it first appears, then handled on every tick after (400 ms or more later) for as
        ' long as it stays open.
        Dim vus As New HashSet(Of Windows.Forms.Form)
        ' A WinForms timer ticks on the UI thread only while a message loop runs; the modal
        ' dialog's own loop, started inside the blocking handler call, is what lets these ticks
        ' fire. The caller must Stop the returned timer once that call returns.
        Dim t As New Windows.Forms.Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                ' ToArray copies the open modal forms first, because closing one inside the loop
                ' changes Application.OpenForms.
                For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(x) x.Modal).ToArray()
                    If vus.Add(f) Then Continue For
                    Dim cs = Tous_Controles(f)
                    ' The name box is matched by its exact type, not a subclass, and by text
                    ' ending with the extension of saveAs; for ...\carte.h5atex that extension is
                    ' ".h5atex".
                    Dim nom = cs.OfType(Of Windows.Forms.ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(Windows.Forms.ComboBox) AndAlso c.Text.EndsWith(IO.Path.GetExtension(saveAs)))
                    ' Ampersands are removed before comparing, so a "&Save" caption with its
                    ' keyboard mnemonic still matches.
                    Dim save = cs.OfType(Of Windows.Forms.Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                    ' A form holding both is taken as the save dialog. Any other modal form gets
                    ' DialogResult No and is closed.
                    If nom IsNot Nothing AndAlso save IsNot Nothing Then
                        nom.Text = saveAs
                        save.PerformClick()
                    Else
                        f.DialogResult = Windows.Forms.DialogResult.No
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Returns the program's default instance of EBSD_Interface from the non-public
    ''' My.MyProject.Forms property. VB creates it on first access and returns the same object
    ''' afterwards, so controls set here are the ones any default-instance access in the program
    ''' sees.
    ''' </summary>
    Private Shared Function Carte() As Windows.Forms.Form
        Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(formes.GetType().GetProperty("EBSD_Interface").GetValue(formes), Windows.Forms.Form)
    End Function

    ''' <summary>
    ''' Writes grains.ang into dir and reads it into an EBSD map the way the import window does. The
    ''' shared fields are set first because the tests then expect Save_un_dataset_h5 to write
    ''' dir\grains__.h5atex. read_ANG_header must run before read_ANG_file_to_EBSD, since the header
    ''' fills the LEBSD that the body read uses.
    ''' </summary>
    Private Shared Function ImportAng(dir As String) As TORVATRO.EBSD
        Dim ang = WriteAng(IO.Path.Combine(dir, "grains.ang"))
        TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
        Dim import As New TORVATRO.EBSD_Imports
        import.read_ANG_header(ang, dir, "grains__")
        Return import.read_ANG_file_to_EBSD(ang)
    End Function

    ' A 4 x 3 EDAX map of iron: the first two columns one grain (10, 20, 30 degrees), the rest another.
    Private Shared Function WriteAng(path As String) As String
        ' Header keys for a square grid of 4 columns in odd and even rows alike, 3 rows, steps of
        ' 1, and one phase named Iron.
        Dim lines As New List(Of String) From {"# TEM_PIXperUM          1.000000", "# x-star                0.500000", "# WorkingDistance       15.000000", "#",
            "# Phase 1", "# MaterialName  	Iron", "# Formula     	Fe", "# Symmetry              43",
            "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#",
            "# GRID: SqrGrid", "# XSTEP: 1.000000", "# YSTEP: 1.000000", "# NCOLS_ODD: 4", "# NCOLS_EVEN: 4", "# NROWS: 3", "#", "# OPERATOR: 	x", "#"}
        ' Y is the outer loop and X the inner, so X runs fastest: the data line with index 4 y + x
        ' is pixel (x, y), e.g. index 11 is (3, 2).
        For y = 0 To 2
            For x = 0 To 3
                ' Both triples are radians: 0.17453, 0.34907 and 0.52360 are 10, 20 and 30
                ' degrees, and 2.09440, 0.78540 and 1.04720 are 120, 45 and 60 degrees, the angles
                ' the .txt and .crc tests write in degrees.
                Dim eul = If(x < 2, "0.17453 0.34907 0.52360", "2.09440 0.78540 1.04720")
                ' After the angles come x and y as coordinates, then 100 + 10 x (100, 110, 120 and
                ' 130 across a row), then four fixed fields.
                lines.Add("  " & eul & "  " & x & ".00000  " & y & ".00000  " & (100 + 10 * x) & ".0  0.900  0  1  0.500")
            Next
        Next
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ' An EDAX .ang map read by the import window, made a TORVATRO file and opened again.
    <Fact>
    Public Sub AngMapIsImportedSavedAndReopened()
        ' A folder named by a fresh GUID keeps each test's files apart, and the Finally deletes it
        ' with everything in it.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' Same setup as ImportAng, but it stops after the header so the window's own button
            ' performs the import and the save.
            Dim ang = WriteAng(IO.Path.Combine(dir, "grains.ang"))
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
            Dim import As New TORVATRO.EBSD_Imports
            import.read_ANG_header(ang, dir, "grains__")
            ' "Create TORVATRO file", saved where the user says.
            Dim h5 = IO.Path.Combine(dir, "carte.h5atex")
            ' Repond must start before the blocking Invoke below, because the save dialog opens
            ' and must be answered inside that call.
            Dim t = Repond(h5)
            ' Invoke runs the private click handler with no sender and returns only after the
            ' handler, its dialog included, has finished.
            import.GetType().GetMethod("Btn_noisered_Click", Tous).Invoke(import, {Nothing, EventArgs.Empty})
            t.Stop()
            ' read_space_groupe is called before every read_torvatro_hdf5_EBSD in these tests.
            Run("Public_Functions", "read_space_groupe")
            ' "1_EBSD" names the dataset inside the .h5atex.
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", h5, "1_EBSD")

            Assert.Equal(4, map.NbpixX)
            Assert.Equal(3, map.NbpixY)
            ' Pixel (3, 2) is the last pixel of the second grain, and its phase must read back as
            ' 1.
            Assert.Equal(1.0F, map.Phase(3, 2))
            ' Phi1 holds the first Euler angle and Phi0 the second, indexed (x, y): Phi1(3, 2) is
            ' 2.0944 from the second grain and Phi0(0, 1) is 0.34907 from the first, each checked
            ' to four decimals.
            Assert.Equal(2.0944F, map.Phi1(3, 2), 4)
            Assert.Equal(0.34907F, map.Phi0(0, 1), 4)
            ' Trim drops any padding the stored name carries.
            Assert.Equal("Iron", map.les_phases(0).Nom.Trim())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The map exported to .ctf from the Save/Exports tab reads back as the same map.
    <Fact>
    Public Sub MapExportedToCtfReadsBack()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' Save_un_dataset_h5 writes dir\grains__.h5atex from the imported map, and the next
            ' lines read it back, so the export starts from the saved map rather than the
            ' in-memory import.
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", ImportAng(dir), False)
            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            ' lo_EBSD is the shared map the map window works on; findminmax is run on it before
            ' the window is used, as in the other window tests.
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            map.findminmax()
            ' The .ang has no magnification key, so the read-back check of 250 at the end can only
            ' pass if the export writes it.
            map.Magnification = 250
            Dim f = Carte()
            ' Controls.Find with True searches nested containers; indexing (0) throws if a control
            ' has been renamed, so the test fails at that control.
            CType(f.Controls.Find("RB_export_to_ctf", True)(0), Windows.Forms.RadioButton).Checked = True
            ' Only phase 1 is chosen for the export, the single phase the map has.
            CType(f.Controls.Find("NUD_export_orli_phase", True)(0), Windows.Forms.NumericUpDown).Value = 1
            Dim ctf = IO.Path.Combine(dir, "export.ctf")
            Dim t = Repond(ctf)
            ' The export handler opens its save dialog, which Repond fills with export.ctf.
            f.GetType().GetMethod("btn_export_to_Click", Tous).Invoke(f, {Nothing, EventArgs.Empty})
            t.Stop()

            Dim import As New TORVATRO.EBSD_Imports
            ' The exported file is read back in the usual order: header first, then body.
            import.read_CTF_header(ctf, dir, "export__")
            Dim back As TORVATRO.EBSD = import.read_CTF_file_to_EBSD(ctf)
            Assert.Equal(4, back.NbpixX)
            Assert.Equal(3, back.NbpixY)
            Assert.Equal(1.0F, back.Phase(3, 2))
            ' The .ctf comparison uses three decimals, one fewer than the .h5atex round trip.
            Assert.Equal(2.0944F, back.Phi1(3, 2), 3)
            Assert.Equal(0.34907F, back.Phi0(0, 1), 3)
            Assert.Equal("Iron", back.les_phases(0).Nom.Trim())
            ' The acquisition line gives each key its value in the next field.
            Assert.Equal(250.0F, back.Magnification)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Statistics > Distributions opens on the current map and tabulates its histogram.
    <Fact>
    Public Sub DistributionOfThePlottedMap()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", ImportAng(dir), False)
            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            map.findminmax()
            ' The MAP wraps the map's BC array under the title "BC". As the only entry of listmap
            ' and as currentmap, it is the data the Distrib window opens on.
            Dim bc As New TORVATRO.MAP With {.titre = "BC", .lesdonneesdelamap = map.BC}
            TORVATRO.ModulepublicDeclarations.listmap.Clear()
            TORVATRO.ModulepublicDeclarations.listmap.Add(bc)
            TORVATRO.ModulepublicDeclarations.currentmap = bc
            Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            ' Distrib is fetched as a default instance, the same way Carte fetches EBSD_Interface;
            ' the grid is checked right after Show, so it must be filled while the form loads.
            Dim d = CType(formes.GetType().GetProperty("Distrib").GetValue(formes), Windows.Forms.Form)
            d.Show()
            Dim grid = CType(d.Controls.Find("DataGridView1", True)(0), Windows.Forms.DataGridView)
            ' Band contrasts 0, 85, 170 and 255 in nine classes from 0 to 255: the inner two classes
            ' hold half the counted pixels each.
            Assert.Equal(9, grid.RowCount)
            ' Nine classes over 0 to 255 are each 255 / 9 = 28.33 wide, so row 3 starts at 3 x
            ' 28.33 = 85 and row 6 at 170.
            Assert.Equal(85.0, CDbl(grid.Rows(3).Cells(0).Value), 3)
            Assert.Equal(50.0, CDbl(grid.Rows(3).Cells(2).Value), 3)
            Assert.Equal(50.0, CDbl(grid.Rows(5).Cells(2).Value), 3)
            Assert.Equal(100.0, CDbl(grid.Rows(6).Cells(2).Value), 3)
            ' Closing the window keeps the next test from finding it still open.
            d.Close()
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' "Export Several Maps Values..." per grain writes one line per detected grain.
    <Fact>
    Public Sub MapValuesExportedPerGrain()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", ImportAng(dir), False)
            Run("Public_Functions", "read_space_groupe")
            ' The map read back goes straight into the shared lo_EBSD, with no local variable.
            TORVATRO.ModulepublicDeclarations.lo_EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            ' From here on, mypath is the temporary folder instead of the constructor's value, so
            ' anything the program writes under mypath lands in dir and is deleted with it.
            TORVATRO.ModulepublicDeclarations.mypath = dir
            TORVATRO.ModulepublicDeclarations.listmap.Clear()
            ' The map window's reference combo box gets its first entry before detection runs.
            CType(Carte().Controls.Find("CB_Reference_Grain_Int", True)(0), Windows.Forms.ComboBox).SelectedIndex = 0
            Call New TORVATRO.Grain_Detection().detectgr(False, False, False, False)
            Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            Dim f = CType(formes.GetType().GetProperty("EBSD_export_maps").GetValue(formes), Windows.Forms.Form)
            f.Show()
            CType(f.Controls.Find("RB_On_grains", True)(0), Windows.Forms.RadioButton).Checked = True
            Dim tree = CType(f.Controls.Find("TreeView_Export_file", True)(0), Windows.Forms.TreeView)
            ' Single searches only top-level nodes and throws when no node, or more than one, has
            ' the text, so a renamed or duplicated entry fails here.
            tree.Nodes.Cast(Of Windows.Forms.TreeNode).Single(Function(n) n.Text = "Number of Neighbors").Checked = True
            tree.Nodes.Cast(Of Windows.Forms.TreeNode).Single(Function(n) n.Text = "Surfaces").Checked = True
            Dim txt = IO.Path.Combine(dir, "grains.txt")
            Dim t = Repond(txt)
            f.GetType().GetMethod("btn_export_Click", Tous).Invoke(f, {Nothing, EventArgs.Empty})
            t.Stop()
            f.Close()
            ' The file is read only after the handler returns, when the dialog has been answered.
            ' Lines after "DATA BEGIN" are compared: grain 1 covers columns 0 and 1 over 3 rows, 2
            ' x 3 = 6 pixels of 1 x 1, and its one neighbour is grain 2; grain 2 mirrors it. If
            ' the marker is missing, SkipWhile leaves nothing and the check fails.
            Dim lignes = File.ReadAllLines(txt)
            ' Two grains of six 1 x 1 pixels, each the other's only neighbour.
            Assert.Equal({"1" & vbTab & "1" & vbTab & "6", "2" & vbTab & "1" & vbTab & "6"}, lignes.SkipWhile(Function(l) l <> "DATA BEGIN").Skip(1).ToArray())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' A custom tab-separated .txt map, its columns, grid and phase typed in the import window.
    ' Its pixels come X first, the window's default, which had been read as if Y came first.
    <Fact>
    Public Sub CustomTxtMapIsImportedFromTheColumnsChosen()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim txt = IO.Path.Combine(dir, "grains.txt")
            ' A header row, then 12 data rows of seven tab-separated columns in the order the NUD
            ' controls are numbered below, with the Euler angles in degrees.
            Dim lines As New List(Of String) From {"Phase" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
            For y = 0 To 2
                For x = 0 To 3
                    ' X runs fastest here too, and the sixth column is 100 + 10 x, so BC(3, 0)
                    ' must be 130.
                    lines.Add(String.Join(vbTab, "1", If(x < 2, "10" & vbTab & "20" & vbTab & "30", "120" & vbTab & "45" & vbTab & "60"), "0.5", 100 + 10 * x, "200"))
                Next
            Next
            File.WriteAllLines(txt, lines)
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = txt
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            ' The header is read first, then the text boxes, separator, columns and phase grid are
            ' filled in as a user would before the body is read.
            import.read_TXT_header(txt, dir, "grains__")
            Dim tb = Function(nom As String) CType(import.Controls.Find(nom, True)(0), Windows.Forms.TextBox)
            tb("TextBoxNbLineHeader").Text = "1"
            ' Setting Text raises no Leave event, so the handler is invoked by hand to make the
            ' window take the single header line.
            import.GetType().GetMethod("TextBoxNbLineHeader_Leave", Tous).Invoke(import, {Nothing, EventArgs.Empty})
            Dim sep = CType(import.Controls.Find("CB_separator", True)(0), Windows.Forms.ComboBox)
            ' The test relies on Items(1) being the entry that splits these tab-joined lines.
            sep.SelectedItem = sep.Items(1)
            Dim col = 0
            ' col is raised before each use, so the seven controls get the 1-based column numbers
            ' 1 to 7 in file order.
            For Each nud In {"NUDPhase", "NUDEuler1", "NUDEuler2", "NUDEuler3", "NUDMAD", "NUDBC", "NUDBS"}
                col += 1
                CType(import.Controls.Find(nud, True)(0), Windows.Forms.NumericUpDown).Value = col
            Next
            ' 4 x 3 pixels of 1 x 1 with one phase, which matches the 12 data rows.
            tb("TBoxNbX").Text = "4" : tb("TBoxNbY").Text = "3" : tb("TBoxStepX").Text = "1" : tb("TBoxStepY").Text = "1" : tb("TBoxNbPhase").Text = "1"
            Dim phases = CType(import.Controls.Find("DGW_Phases", True)(0), Windows.Forms.DataGridView)
            Dim cell = 0
            ' Rows 0 to 7 of the first column take a, b, c, the three angles, 229 and the name;
            ' the checks below read row 6 back as Spatial_Grp and row 7 as the name.
            For Each v In {"2.866", "2.866", "2.866", "90", "90", "90", "229", "Iron bcc"}
                phases.Rows(cell).Cells(0).Value = v
                cell += 1
            Next
            Dim map As TORVATRO.EBSD = import.read_TXT_file_to_EBSD(txt)

            Assert.Equal(4, map.NbpixX)
            Assert.Equal(3, map.NbpixY)
            Assert.Equal(1.0F, map.Phase(3, 2))
            ' Degrees typed in the file come back in radians: 120 x pi / 180 = 2.0944 at (3, 2),
            ' and the second angle, 20 degrees, at (0, 1).
            Assert.Equal(CSng(120 * Math.PI / 180), map.Phi1(3, 2), 4)
            Assert.Equal(CSng(20 * Math.PI / 180), map.Phi0(0, 1), 4)
            Assert.Equal(130.0F, map.BC(3, 0))
            Assert.Equal("Iron bcc", map.les_phases(0).Nom.Trim())
            Assert.Equal(229, map.les_phases(0).Spatial_Grp)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The pixel orientations of phase 1 saved as an h5atex orientation list.
    <Fact>
    Public Sub PixelOrientationsSavedAsOrientationList()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Run("TORVATRO_HDF5", "Save_un_dataset_h5", ImportAng(dir), False)
            Run("Public_Functions", "read_space_groupe")
            Dim map As TORVATRO.EBSD = Run("TORVATRO_HDF5", "read_torvatro_hdf5_EBSD", IO.Path.Combine(dir, "grains__.h5atex"), "1_EBSD")
            TORVATRO.ModulepublicDeclarations.lo_EBSD = map
            map.findminmax()
            Dim f = Carte()
            ' The h5atex export is chosen, with the grain box cleared and phase 1 selected.
            CType(f.Controls.Find("RB_export_to_h5atex", True)(0), Windows.Forms.RadioButton).Checked = True
            CType(f.Controls.Find("CB_export_orli_grain", True)(0), Windows.Forms.CheckBox).Checked = False
            CType(f.Controls.Find("NUD_export_orli_phase", True)(0), Windows.Forms.NumericUpDown).Value = 1
            Dim nbor = CType(f.Controls.Find("NUD_export_nbor", True)(0), Windows.Forms.NumericUpDown)
            ' Maximum is raised before Value, because NumericUpDown throws
            ' ArgumentOutOfRangeException for a Value above its Maximum; both become the pixel
            ' count, 4 x 3 = 12.
            nbor.Maximum = map.nbpix
            nbor.Value = map.nbpix
            Dim orli = IO.Path.Combine(dir, "liste.h5atex")
            Dim t = Repond(orli)
            f.GetType().GetMethod("btn_export_to_Click", Tous).Invoke(f, {Nothing, EventArgs.Empty})
            t.Stop()

            ' "1_ORLI" names the dataset in the saved list, and False is passed as the third
            ' argument.
            Dim liste As TORVATRO.ORLI = Run("TORVATRO_HDF5", "read_torvatro_hdf5_ORLI", orli, "1_ORLI", False)
            Assert.Equal(12, liste.nbpoint_orli)
            ' All 12 pixels are listed: phi1(0) is 10 degrees from the first grain, and phi1(11),
            ' the last entry, is 120 degrees from the second.
            Assert.Equal(0.17453F, liste.phi1(0), 4)
            Assert.Equal(2.0944F, liste.phi1(11), 4)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An Oxford Channel 5 map, its .cpr description and its 9-field binary .crc records.
    <Fact>
    Public Sub CprCrcMapIsReadIntoAnEbsdMap()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim cpr = IO.Path.Combine(dir, "grains.cpr")
            ' An INI-style description with 4 x 3 cells of size 1, nine declared fields, and one
            ' phase with its lattice, LaueGroup and SpaceGroup.
            File.WriteAllLines(cpr, {"[General]", "Version=5.0", "JobMode=RegularGrid", "[Job]", "NoOfPoints=12", "xCells=4", "yCells=3", "GridDistX=1", "GridDistY=1",
                "Coverage=100", "Magnification=100", "kV=20", "TiltAngle=70", "TiltAxis=0", "[Acquisition Surface]", "Euler1=0", "Euler2=0", "Euler3=0",
                "[Fields]", "Count=9", "Field1=3", "Field2=4", "Field3=5", "Field4=6", "Field5=7", "Field6=8", "Field7=10", "Field8=11", "Field9=12",
                "[Phases]", "Count=1", "[Phase1]", "StructureName=Iron bcc", "a=2.866", "b=2.866", "c=2.866", "alpha=90", "beta=90", "gamma=90", "LaueGroup=11", "SpaceGroup=229"})
            ' Each record takes 25 bytes: a phase byte, three singles with the Euler angles in
            ' radians, the single 0.5, four bytes and a zero single. BinaryWriter writes each
            ' single as 4 little-endian bytes, so 1 + 12 + 4 + 4 + 4 = 25.
            Using w As New BinaryWriter(File.Create(IO.Path.Combine(dir, "grains.crc")))
                For y = 0 To 2
                    For x = 0 To 3
                        w.Write(CByte(1))
                        For Each a In If(x < 2, {10, 20, 30}, {120, 45, 60})
                            w.Write(CSng(a * Math.PI / 180))
                        Next
                        ' The byte 100 + 10 x is the value that comes back in BC, so BC(3, 0) is
                        ' 130.
                        w.Write(0.5F) : w.Write(CByte(100 + 10 * x)) : w.Write(CByte(200)) : w.Write(CByte(0)) : w.Write(CByte(0)) : w.Write(0.0F)
                    Next
                Next
            End Using
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = cpr
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CPR_header(cpr, dir, "grains__")
            ' read_CRC_file_to_EBSD is given the .cpr path; the records are in grains.crc beside
            ' it under the same name.
            Dim map As TORVATRO.EBSD = import.read_CRC_file_to_EBSD(cpr)

            Assert.Equal(4, map.NbpixX)
            Assert.Equal(3, map.NbpixY)
            Assert.Equal(1.0F, map.Phase(3, 2))
            Assert.Equal(CSng(120 * Math.PI / 180), map.Phi1(3, 2), 4)
            Assert.Equal(CSng(20 * Math.PI / 180), map.Phi0(0, 1), 4)
            Assert.Equal(130.0F, map.BC(3, 0))
            ' The name reads back in lower case, "iron bcc", although the .cpr spells it "Iron
            ' bcc".
            Assert.Equal("iron bcc", map.les_phases(0).Nom.Trim())
            Assert.Equal(229, map.les_phases(0).Spatial_Grp)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' A .ctf imported from MAIN ("Create TORVATRO file", then opened) keeps its header's
    ' KV, tilt angle and tilt axis in the .h5atex (they were saved as 0, 0 and the Y axis).
    <Fact>
    Public Sub CtfHeaderVoltageAndTiltReachTheImportedMap()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim ctf = IO.Path.Combine(dir, "fer.ctf")
        ' Each "|" segment becomes one line and every space becomes a tab, so "KV 20" and
        ' "TiltAngle 70" end up as key and value in adjacent fields; in the data rows, x is i Mod
        ' 4 and y is i \ 4.
        File.WriteAllLines(ctf, ("Channel Text File|Prj x.cpr|Author x|JobMode Grid|XCells 4|YCells 3|XStep 1|YStep 1|AcqE1 0|AcqE2 0|AcqE3 0|" &
            "CS0 Mag 1000 Coverage 100 Device 0 KV 20 TiltAngle 70 TiltAxis 0|Phases 1|2.866;2.866;2.866 90;90;90 Iron 11 229|Phase X Y Bands Error Euler1 Euler2 Euler3 MAD BC BS").Replace(" ", vbTab).Split("|"c).
            Concat(Enumerable.Range(0, 12).Select(Function(i) String.Join(vbTab, 1, i Mod 4, i \ 4, 8, 0, 10, 20, 30, 0.5, 100, 200))))
        ' OdfClmnJobTests.Repond is handed the two paths in the order the test expects the
        ' dialogs: the .ctf to open, then the .h5atex to create. The timer starts before the Try
        ' so that the Finally can stop it.
        Dim t = OdfClmnJobTests.Repond(New Queue(Of String)({ctf, IO.Path.Combine(dir, "fer.h5atex")}), New List(Of String))
        Try
            ' A new MAIN's open button is clicked through EbsdMapFaultsTests.Clique. The
            ' EBSD_Imports window must then still be open, because OpenForms returns Nothing for a
            ' name it does not hold.
            EbsdMapFaultsTests.Clique(New TORVATRO.MAIN(), "Btn_Open_EBSD_Click")
            EbsdMapFaultsTests.Clique(Windows.Forms.Application.OpenForms("EBSD_Imports"), "Btn_noisered_Click")
            Dim arbre = EbsdMapFaultsTests.Champ(Of Windows.Forms.TreeView)(EbsdMapFaultsTests.Carte(), "TreeView_data_info")
            ' Node 1 of the map window's information tree must list the voltage line among its
            ' children.
            Assert.Contains("Tension: 20 KV", arbre.Nodes(1).Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Text))
            ' Both values are read from the shared lo_EBSD, which the import loaded from the
            ' .h5atex.
            Assert.Equal({70.0F, 0.0F}, {TORVATRO.ModulepublicDeclarations.lo_EBSD.TiltAngle, TORVATRO.ModulepublicDeclarations.lo_EBSD.TiltAxis})
        Finally
            t.Stop()
            ' ToList takes a snapshot because each Close removes a form from the collection being
            ' walked; this closes every window the test opened, even after a failed assertion.
            For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                f.Close()
            Next
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' ---- the same fault in EBSD_Imports.ReadBcfControlEvents.vb (Extract_Single_Texte / Extract_Integer_Texte) ----
    ' The .cpr of CprCrcMapIsReadIntoAnEbsdMap with its coverage left empty ("Coverage="): the
    ' header is still read, and the map with it.
    <Fact>
    Public Sub CprWithAnEmptyCoverageIsStillRead()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim cpr = IO.Path.Combine(dir, "grains.cpr")
            File.WriteAllLines(cpr, {"[General]", "Version=5.0", "JobMode=RegularGrid", "[Job]", "NoOfPoints=12", "xCells=4", "yCells=3", "GridDistX=1", "GridDistY=1",
                "Coverage=", "Magnification=100", "kV=20", "TiltAngle=70", "TiltAxis=0", "[Acquisition Surface]", "Euler1=0", "Euler2=0", "Euler3=0",
                "[Fields]", "Count=9", "Field1=3", "Field2=4", "Field3=5", "Field4=6", "Field5=7", "Field6=8", "Field7=10", "Field8=11", "Field9=12",
                "[Phases]", "Count=1", "[Phase1]", "StructureName=Iron bcc", "a=2.866", "b=2.866", "c=2.866", "alpha=90", "beta=90", "gamma=90", "LaueGroup=11", "SpaceGroup=229"})
            Using w As New BinaryWriter(File.Create(IO.Path.Combine(dir, "grains.crc")))
                ' Twelve records that differ only in the BC byte, 100 + i, with i counting pixels
                ' X first: pixel (3, 2) is i = 2 x 4 + 3 = 11, hence 111 below.
                For i = 0 To 11
                    w.Write(CByte(1)) : w.Write(0.1F) : w.Write(0.2F) : w.Write(0.3F)
                    w.Write(0.5F) : w.Write(CByte(100 + i)) : w.Write(CByte(200)) : w.Write(CByte(0)) : w.Write(CByte(0)) : w.Write(0.0F)
                Next
            End Using
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = cpr
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CPR_header(cpr, dir, "grains__")
            Dim map As TORVATRO.EBSD = import.read_CRC_file_to_EBSD(cpr)
            Assert.Equal(4, map.NbpixX)
            Assert.Equal(111.0F, map.BC(3, 2))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
    ' ---- end (EBSD_Imports.ReadBcfControlEvents.vb) ----

    ' ---- EBSD_Imports.ReadAngNdfCrc.vb ----
    ' A hexagonal .ang of 3 rows (3, 2 and 3 points, 8 data lines): the last line is read too (it was
    ' left out, CInt(1.5) taking 2 short rows), and a phase colour set before the import is kept.
    <Fact>
    Public Sub HexAngWithOddRowsKeepsItsLastLineAndPhaseColour()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim ang = IO.Path.Combine(dir, "hexa.ang")
            Dim lines As New List(Of String) From {"# TEM_PIXperUM          1.000000", "# WorkingDistance       15.000000", "#",
                "# Phase 1", "# MaterialName  	Iron", "# Formula     	Fe", "# Symmetry              43",
                "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#",
                "# GRID: HexGrid", "# XSTEP: 1.000000", "# YSTEP: 1.000000", "# NCOLS_ODD: 3", "# NCOLS_EVEN: 2", "# NROWS: 3", "#", "# OPERATOR: 	x", "#"}
            ' NCOLS_ODD, NCOLS_EVEN and NROWS give 3 + 2 + 3 = 8 data lines. Only index 7, the
            ' last, has phi1 2.09440; it is the third point of the third row, so it must land at
            ' (2, 2).
            For i = 0 To 7
                lines.Add("  " & If(i = 7, "2.09440", "0.17453") & " 0.34907 0.52360  " & i & ".00000  0.00000  " & (100 + i) & ".0  0.900  0  1  0.500")
            Next
            File.WriteAllLines(ang, lines)
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            import.read_ANG_header(ang, dir, "hexa____")
            ' The phase list is replaced after the header fills it and before the body read, so
            ' Lime can only survive if read_ANG_file_to_EBSD keeps LEBSD's phases.
            import.LEBSD.les_phases = {New TORVATRO.Structure_Phase With {.couleur = Drawing.Color.Lime}}
            Dim map As TORVATRO.EBSD = import.read_ANG_file_to_EBSD(ang)
            Assert.Equal(2.0944F, map.Phi1(2, 2), 4)
            Assert.Equal(Drawing.Color.Lime, map.les_phases(0).couleur)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' ---- end (EBSD_Imports.ReadAngNdfCrc.vb) ----

    ' A .MES map with a data row cut short fails to read but lets its file go, so the
    ' corrected file is read next (the file stayed open and locked, and the next read could not
    ' open it).
    <Fact>
    Public Sub MesMapWithAShortRowLetsItsFileGo()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim mes = IO.Path.Combine(dir, "scan.MES")
            ' Six header lines: the fourth holds two numbers and the last two are empty.
            Dim tete = {"MES", "1", "1", "0.5 0.5", "", ""}
            ' Each data row has eleven space-separated fields, with x in the seventh and y in the
            ' eighth.
            Dim ligne = Function(x As Integer, y As Integer) String.Join(" ", 1, 0, 0, 0, 0, 0, x, y, 0, 0, 0)
            ' The second data row has only three fields, so read_MES_header must throw on it.
            File.WriteAllLines(mes, tete.Concat({ligne(0, 0), "1 0 0"}))
            Dim import As New TORVATRO.EBSD_Imports
            Assert.ThrowsAny(Of Exception)(Sub() import.read_MES_header(mes, dir, "scan"))
            ' FileShare.None opens only when no other handle is open on the file and throws
            ' IOException otherwise, so this proves the failed read released the file.
            Using verrou = File.Open(mes, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
            ' The corrected file spans x from 0 to 3 and y from 0 to 2, and the same import object
            ' reads it; the header must report 4 by 3 from these two rows alone.
            File.WriteAllLines(mes, tete.Concat({ligne(0, 0), ligne(3, 2)}))
            import.read_MES_header(mes, dir, "scan")
            Assert.Equal("4", import.Controls.Find("TBoxNbX", True)(0).Text)
            Assert.Equal("3", import.Controls.Find("TBoxNbY", True)(0).Text)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' ---- EBSD_Imports.ReadCsvChannelHeader/EBSD_Imports.ReadCtfHeader/EBSD_Imports.ReadCprHeader/EBSD_Imports.ReadMesFile.vb (and the same faults in EBSD_Imports.ReadTxtCtfFiles.vb) ----
    ' A .ctf of iron (Laue group 11) and titanium (Laue group 9, a 40-character name), after a .ctf
    ' whose YCells line has no value: the failed header frees file number 44, each phase keeps its
    ' own Laue group from read_CTF_header and from the batch reader (oklis), names keep 30
    ' characters, and the map keeps the header's phase colours.
    <Fact>
    Public Sub CtfPhasesKeepTheirOwnLaueGroupNameAndColour()
        ' dit collects whatever OdfClmnJobTests.Repond records while the test runs and must stay
        ' empty; its queue of paths is empty, which leaves it no path to type.
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim dit As New List(Of String)
        Dim t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
        Try
            ' The name is 40 characters, ten more than the phases keep: nom.Substring(0, 30) is
            ' "Titanium alpha hexagonal close".
            Dim nom = "Titanium alpha hexagonal close packed Ti"
            ' Spaces in nom become underscores before spaces turn into tabs, and turn back into
            ' spaces afterwards, so the whole name stays one tab field.
            Dim tete = {"Channel Text File"}.Concat(("Prj x.cpr|Author x|JobMode Grid|XCells 4|YCells 3|XStep 1|YStep 1|AcqE1 0|AcqE2 0|AcqE3 0|" &
                "CS0 Mag 1000 Coverage 100 Device 0 KV 20 TiltAngle 70 TiltAxis 0|Phases 2|2.866;2.866;2.866 90;90;90 Iron 11 229|" &
                "2.95;2.95;4.68 90;90;120 " & nom.Replace(" ", "_") & " 9 194|Phase X Y Bands Error Euler1 Euler2 Euler3 MAD BC BS").Replace(" ", vbTab).Replace("_", " ").Split("|"c)).ToArray()
            Dim ctf = IO.Path.Combine(dir, "fer.ctf")
            ' The phase alternates 1, 2 through i Mod 2, while x is i Mod 4 and y is i \ 4.
            File.WriteAllLines(ctf, tete.Concat(Enumerable.Range(0, 12).Select(Function(i) String.Join(vbTab, 1 + i Mod 2, i Mod 4, i \ 4, 8, 0, 10, 20, 30, 0.5, 100, 200))))
            Dim coupe = IO.Path.Combine(dir, "coupe.ctf")
            ' Take(5) keeps the lines up to and including XCells, then a bare "YCells" with no
            ' value ends the file.
            File.WriteAllLines(coupe, tete.Take(5).Concat({"YCells"}))
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ctf
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            ' A fresh import object reads the cut file and must throw; the good file is then read
            ' by two new objects, one through read_CTF_header and one through oklis.
            Assert.ThrowsAny(Of Exception)(Sub() Call New TORVATRO.EBSD_Imports().read_CTF_header(coupe, dir, "coupe__"))

            Dim import As New TORVATRO.EBSD_Imports
            import.read_CTF_header(ctf, dir, "fer__")
            Dim lot As New TORVATRO.EBSD_Imports
            lot.oklis(ctf, dir, "fer__")
            ' Both readers must give the same phases: Laue groups 11 then 9, and the second name
            ' cut to 30 characters.
            For Each lu In {import.LEBSD, lot.LEBSD}
                Assert.Equal({11, 9}, lu.les_phases.Select(Function(p) p.Laue_Grp).ToArray())
                Assert.Equal(nom.Substring(0, 30), lu.les_phases(1).Nom)
            Next
            Dim map As TORVATRO.EBSD = import.read_CTF_file_to_EBSD(ctf)
            ' The colours read back as Red then Blue, one per phase in header order.
            Assert.Equal({Drawing.Color.Red, Drawing.Color.Blue}, map.les_phases.Select(Function(p) p.couleur).ToArray())
            Assert.Equal(nom.Substring(0, 30), map.les_phases(1).Nom)
            Assert.Empty(dit)
        Finally
            t.Stop()
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The batch reader (oklis) on an EDAX header of iron (Phase 1) and nickel (Phase 2): column i,
    ' and so phase i of the map, is phase number i+1, whether the header lists the phases from 1 up
    ' or from the last down.
    <Fact>
    Public Sub AngHeaderPhasesGoToTheColumnsOfTheirNumbers()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim fer = {"# Phase 1", "# MaterialName  " & vbTab & "Iron", "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#"}
            Dim nickel = {"# Phase 2", "# MaterialName  " & vbTab & "Nickel", "# LatticeConstants      3.520 3.520 3.520  90.000  90.000  90.000", "#"}
            ' The same two phase blocks are written in both orders; each pass overwrites deux.ang
            ' and reads it with a new object.
            For Each phases In {fer.Concat(nickel), nickel.Concat(fer)}
                Dim ang = IO.Path.Combine(dir, "deux.ang")
                ' A 2 x 1 square grid whose data rows name phases 1 and 2 in their eighth field.
                File.WriteAllLines(ang, {"# TEM_PIXperUM          1.000000", "#"}.Concat(phases).Concat({"# GRID: SqrGrid", "# XSTEP: 1.000000", "# YSTEP: 1.000000",
                    "# NCOLS_ODD: 2", "# NCOLS_EVEN: 2", "# NROWS: 1", "#"}).Concat({"  0.1 0.2 0.3  0.00000  0.00000 100.0  0.900  1  0  0.500",
                    "  0.1 0.2 0.3  1.00000  0.00000 100.0  0.900  2  0  0.500"}))
                TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
                TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
                Dim lot As New TORVATRO.EBSD_Imports
                lot.oklis(ang, dir, "deux__")
                ' Whatever their order in the file, phase 1 (Iron, a = 2.87) comes first and phase
                ' 2 (Nickel, a = 3.52) second.
                Assert.Equal({2.87F, 3.52F}, lot.LEBSD.les_phases.Select(Function(p) p.latt_a).ToArray())
                Assert.Equal({"Iron", "Nickel"}, lot.LEBSD.les_phases.Select(Function(p) p.Nom.Trim()).ToArray())
            Next
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' A .mes map (MAIN > Open EBSD): the map keeps the phase colour its header gave (it was copied
    ' from the phase list just emptied).
    <Fact>
    Public Sub MesMapKeepsThePhaseColourOfItsHeader()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim mes = IO.Path.Combine(dir, "carte.mes")
            ' Every header line but the fourth holds "x". Twelve rows of eight fields put x = i
            ' Mod 4 and y = i \ 4, a 4 x 3 map.
            File.WriteAllLines(mes, {"MES", "x", "x", "1 1", "x", "x"}.Concat(Enumerable.Range(0, 12).Select(Function(i) "1 0 0 0 0 0 " & (i Mod 4) & " " & (i \ 4))))
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = mes
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            import.read_MES_header(mes, dir, "carte__")
            Dim map As TORVATRO.EBSD = import.read_MES_file_to_EBSD(mes)
            Assert.Equal(4, map.NbpixX)
            ' The only phase must come out Red, the colour the header reading gave it.
            Assert.Equal(Drawing.Color.Red, map.les_phases(0).couleur)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The .cpr of CprCrcMapIsReadIntoAnEbsdMap without the SpaceGroup key, as older files have it:
    ' the header is read and the space group comes from the lattice (cubic, 222).
    <Fact>
    Public Sub CprWhoseLastPhaseHasNoSpaceGroupIsRead()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim cpr = IO.Path.Combine(dir, "grains.cpr")
            ' The same .cpr as the .crc test, but ending at LaueGroup with no SpaceGroup key. No
            ' .crc is written, because only the header is read.
            File.WriteAllLines(cpr, {"[General]", "Version=5.0", "JobMode=RegularGrid", "[Job]", "NoOfPoints=12", "xCells=4", "yCells=3", "GridDistX=1", "GridDistY=1",
                "Coverage=100", "Magnification=100", "kV=20", "TiltAngle=70", "TiltAxis=0", "[Acquisition Surface]", "Euler1=0", "Euler2=0", "Euler3=0",
                "[Fields]", "Count=9", "Field1=3", "Field2=4", "Field3=5", "Field4=6", "Field5=7", "Field6=8", "Field7=10", "Field8=11", "Field9=12",
                "[Phases]", "Count=1", "[Phase1]", "StructureName=Iron bcc", "a=2.866", "b=2.866", "c=2.866", "alpha=90", "beta=90", "gamma=90", "LaueGroup=11"})
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = cpr
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            import.read_CPR_header(cpr, dir, "grains__")
            Assert.Equal(222, import.LEBSD.les_phases(0).Spatial_Grp)
            Assert.Equal("iron bcc", import.LEBSD.les_phases(0).Nom.Trim())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
    ' ---- end ----

    ' ---- EBSD_Imports.ReadAngHeader.vb ----

    ' An .ang holding only its header, no data line yet: the header is read without a fault (the
    ' second pass read past the end of the file and split Nothing).
    <Fact>
    Public Sub AngWithOnlyItsHeaderIsReadWithoutFault()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim ang = IO.Path.Combine(dir, "vide.ang")
            ' Header only: the file ends at the "#" after NROWS, with no XSTEP, NCOLS or data
            ' lines.
            File.WriteAllLines(ang, {"# TEM_PIXperUM          1.000000", "#", "# Phase 1", "# MaterialName  " & vbTab & "Iron",
                "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#", "# GRID: SqrGrid", "# NROWS: 3", "#"})
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            ' Record.Exception returns Nothing when the call throws nothing, so Assert.Null passes
            ' only when the header read completes.
            Assert.Null(Record.Exception(Sub() import.read_ANG_header(ang, dir, "vide____")))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An .ang of cubic iron and hexagonal titanium: each phase of the header gets the Laue group of
    ' its space group (m-3m is 11, 6/mmm is 9).
    <Fact>
    Public Sub AngPhasesGetTheLaueGroupOfTheirSpaceGroup()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim ang = IO.Path.Combine(dir, "deux.ang")
            ' Neither phase has a "# Symmetry" line, so the Laue groups checked below come only
            ' from what the header reader works out from the rest.
            File.WriteAllLines(ang, {"# TEM_PIXperUM          1.000000", "#", "# Phase 1", "# MaterialName  " & vbTab & "Iron",
                "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#", "# Phase 2", "# MaterialName  " & vbTab & "Titanium",
                "# LatticeConstants      2.950 2.950 4.680  90.000  90.000  120.000", "#", "# GRID: SqrGrid", "# XSTEP: 1.000000", "# YSTEP: 1.000000",
                "# NCOLS_ODD: 2", "# NCOLS_EVEN: 2", "# NROWS: 1", "#", "  0.1 0.2 0.3  0.00000  0.00000 100.0  0.900  1  0  0.500",
                "  0.1 0.2 0.3  1.00000  0.00000 100.0  0.900  2  0  0.500"})
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            import.read_ANG_header(ang, dir, "deux____")
            ' Iron comes first with 11 and titanium second with 9, in header order.
            Assert.Equal({11, 9}, import.LEBSD.les_phases.Select(Function(p) p.Laue_Grp).ToArray())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An .ang whose phase has no MaterialName line: the header reader shows its "Error NbPhase"
    ' and ends without a fault (the phase count was kept, and the phase loop read the empty name).
    <Fact>
    Public Sub AngPhaseWithoutMaterialNameEndsOnItsMessage()
        Dim dir = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim ang = IO.Path.Combine(dir, "sansnom.ang")
            ' The phase block has Formula and LatticeConstants lines but no MaterialName line.
            File.WriteAllLines(ang, {"# TEM_PIXperUM          1.000000", "#", "# Phase 1", "# Formula     " & vbTab & "Fe",
                "# LatticeConstants      2.870 2.870 2.870  90.000  90.000  90.000", "#", "# GRID: SqrGrid", "# XSTEP: 1.000000", "# YSTEP: 1.000000",
                "# NCOLS_ODD: 2", "# NCOLS_EVEN: 2", "# NROWS: 1", "#", "  0.1 0.2 0.3  0.00000  0.00000 100.0  0.900  1  0  0.500",
                "  0.1 0.2 0.3  1.00000  0.00000 100.0  0.900  1  0  0.500"})
            TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = ang
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
            Dim import As New TORVATRO.EBSD_Imports
            ' The timer answers any modal form that opens during the header read, so the call does
            ' not wait on it; the .h5atex path only gives Repond an extension to look for.
            Dim t = Repond(IO.Path.Combine(dir, "rien.h5atex"))
            ' Record.Exception holds any throw, so the timer is stopped before the assertion runs.
            Dim faute = Record.Exception(Sub() import.read_ANG_header(ang, dir, "sansnom_"))
            t.Stop()
            Assert.Null(faute)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class

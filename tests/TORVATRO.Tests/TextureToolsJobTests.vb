' Drives MAIN's orientation-list import, the merge and correlation windows, and the
' texture-properties window, the way a user would. Each test runs inside Dans_Un_Dossier, which
' gives it a fresh temporary folder, collects exceptions raised on the UI thread, and closes every
' form afterwards. Test files are written with the program's own HDF5 writers, reached through
' reflection. Each path in a Repond queue goes to the next file dialog, so the queue must list
' files in the order the buttons open their dialogs. Every message shown during a run is added to
' the dit list, which the asserts then search.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' An orientation list imported from a text file through MAIN's "Orientation
' List" button, and two orientation lists merged ("Textures Merging") and correlated ("Textures
' Correlation"). OdfClmnJobTests' timer answers the modal dialogs.
<Collection("Fenetres modales")>
Public Class TextureToolsJobTests

    ''' <summary>
    ''' Lets reflection reach the private event handlers of the forms as well as public ones.
    ''' </summary>
    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' Writes ORLI data sets (as many as fois) of a cubic phase with the program's own writer.
    Friend Shared Sub Ecrit_Orli(chemin As String, phi1 As Single(), volfrac As Single(), Optional origine As String = "test", Optional fois As Integer = 1)
        ' The TORVATRO assembly, needed to reach non-public types such as HDF5Compat by name.
        Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
        ' A cubic ferrite phase (space group 229, a = b = c = 2.866, right angles) is attached to
        ' every list written here.
        Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .formule = "Fe", .temperature = "20", .Spatial_Grp = 229,
            .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
        ' A single zero array is shared by C1 to C5, which is enough because nothing here writes
        ' to those arrays.
        Dim zeros = New Single(phi1.Length - 1) {}
        ' Phi is phi1/3 and phi2 is phi1/2, so each angle can be predicted from phi1 alone; for
        ' example phi1 = 1.5 gives Phi = 0.5 and phi2 = 0.75.
        Dim liste As New TORVATRO.ORLI With {.nbpoint_orli = phi1.Length, .Origine = origine, .phi1 = phi1, .phi0 = phi1.Select(Function(p) p / 3).ToArray(),
            .phi2 = phi1.Select(Function(p) p / 2).ToArray(), .volfrac = volfrac, .C1 = zeros, .C2 = zeros, .C3 = zeros, .C4 = zeros, .C5 = zeros, .laphase = phase}
        ' The file is created anew at chemin, and every HDF5 call below uses the returned id.
        Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {chemin, 2UL, 0L, 0L}))
        Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
        ' The header is written once, before any data set.
        hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
        ' When fois is greater than 1, the same list is written several times, giving a file with
        ' several ORLI data sets; MergeChooserDescribesTheListsOfTheSecondFile needs such a file.
        For i = 1 To fois
            hdf5.GetMethod("write_torvatro_hdf5_ORLI").Invoke(Nothing, {fileId, liste, -1})
        Next
        ' Everything opened under fileId is closed, so the forms can open the file afterwards.
        programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})
    End Sub

    ''' <summary>
    ''' Runs job in a new temporary folder and fails the test if the UI thread raised any exception
    ''' while it ran.
    ''' </summary>
    Friend Shared Sub Dans_Un_Dossier(job As Action(Of String))
        ' Points the program at the test output folder, with no trailing separator.
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        ' Fills the colour table with 24 entries of the same colour before each job.
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        ' The file dialogs start in the working folder, not in a folder an earlier test deleted.
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        ' Exceptions from event handlers go to Application.ThreadException instead of reaching the
        ' test, so they are collected here and reported at the end.
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            job(dossier)
        Finally
            ' The handler is removed so a later test's exceptions do not land in this list.
            RemoveHandler Application.ThreadException, garde
            ' ToList takes a snapshot, because closing a form changes OpenForms while it is being
            ' looped over.
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dossier, True)
        End Try
        ' The check comes after the cleanup, so a failing job still leaves no windows or folder
        ' behind; the message holds every collected stack trace.
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ''' <summary>
    ''' Single throws if the control is missing or its name appears twice, so a renamed control
    ''' fails loudly instead of being skipped.
    ''' </summary>
    Friend Shared Function Controle(fenetre As String, nom As String) As Control
        Return Application.OpenForms(fenetre).Controls.Find(nom, True).Single()
    End Function

    <Fact>
    Public Sub TabSeparatedEulerAnglesImportAsAnOrientationList()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim txt = Path.Combine(dossier, "grains.txt"), h5 = Path.Combine(dossier, "grains.h5atex")
                ' One header line, then three rows of tab-separated values; the third row has phi1
                ' = -90.
                File.WriteAllText(txt, "phi1" & vbTab & "Phi" & vbTab & "phi2" & vbTab & "weight" & vbLf & "10" & vbTab & "20" & vbTab & "30" & vbTab & "1" & vbLf &
                                  "100" & vbTab & "45" & vbTab & "60" & vbTab & "2" & vbLf & "-90" & vbTab & "90" & vbTab & "5" & vbTab & "1" & vbLf)
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                ' Answers the open dialog with the text file, which opens the import_ORLI window.
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({txt}), dit)
                    main.GetType().GetMethod("Btn_Open_ORLI_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                    Application.DoEvents()
                End Using
                Dim fenetre = Application.OpenForms("import_ORLI")
                ' Tab is expected to have been detected from the file as the separator.
                Assert.Equal("Tab", CType(Controle("import_ORLI", "ComboBox1"), ComboBox).Text)
                Controle("import_ORLI", "TextBoxNbLineHeader").Text = "1"
                ' The Leave handler is called directly, because setting Text does not raise it.
                fenetre.GetType().GetMethod("TextBoxNbLineHeader_Leave", Tous).Invoke(fenetre, {Nothing, EventArgs.Empty})
                ' The Euler, Phi, phi2 and weight spinners get columns 1 to 4, taken from each
                ' item's position plus one.
                For Each c In {"NUDEuler1", "NUDEuler2", "NUDEuler3", "NUDMAD"}.Select(Function(n, i) (n, i))
                    CType(Controle("import_ORLI", c.n), NumericUpDown).Value = c.i + 1
                Next
                ' The save dialog that btn_run opens receives the h5 path.
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({h5}), dit)
                    CType(Controle("import_ORLI", "btn_run"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                Assert.DoesNotContain(dit, Function(s) s.Contains("can not be read"))
                Assert.True(File.Exists(h5))
                Dim liste = TORVATRO.ModulepublicDeclarations.lo_ORLI
                Assert.Equal(3, liste.nbpoint_orli)
                ' Stored angles are in radians: 100 degrees gives 1.7453.
                Assert.Equal(100 * Math.PI / 180, liste.phi1(1), 4)
                ' The -90 of the third row comes back as 270 degrees, that is 4.7124 radians.
                Assert.Equal(270 * Math.PI / 180, liste.phi1(2), 4)
                Assert.Equal(60 * Math.PI / 180, liste.phi2(1), 4)
                ' The weight column is kept as a raw value, not scaled.
                Assert.Equal(2.0F, liste.volfrac(1))
                ' The Laue class "Cubic m3m" stands for its highest space group.
                Assert.Equal(230, liste.laphase.Spatial_Grp)
            End Sub)
    End Sub

    <Fact>
    Public Sub TwoOrientationListsMergeWithTheirWeights()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim a = Path.Combine(dossier, "a.h5atex"), b = Path.Combine(dossier, "b.h5atex"), c = Path.Combine(dossier, "ab.h5atex")
                ' Largest fraction 0.5, so scaling gives 0.4, 0.6 and 1.
                Ecrit_Orli(a, {0.1F, 1, 2}, {0.2F, 0.3F, 0.5F})
                ' Largest fraction 4, so scaling gives 0.25 and 1; times the weight of 2 that
                ' makes 0.5 and 2.
                Ecrit_Orli(b, {0.5F, 1.5F}, {1, 4})
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                main.GetType().GetMethod("btn_tools_merge_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                ' The queue answers load 1, load 2 and then the merge's save dialog, in that
                ' order.
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({a, b, c}), dit)
                    CType(Controle("MERGE", "btn_load_merge1"), Button).PerformClick()
                    CType(Controle("MERGE", "btn_load_merge2"), Button).PerformClick()
                    CType(Controle("MERGE", "NUD_MRG_Data2"), NumericUpDown).Value = 2
                    CType(Controle("MERGE", "btn_merge"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                Assert.True(File.Exists(c))
                ' Each list is scaled to its largest fraction, the second then weighted by 2.
                Dim liste = TORVATRO.ModulepublicDeclarations.lo_ORLI
                Assert.Equal(5, liste.nbpoint_orli)
                ' The first file's points come first, then the second's, giving five values in
                ' all.
                Assert.Equal({0.4F, 0.6F, 1, 0.5F, 2}, liste.volfrac)
                ' Index 4 is the second point of b, which confirms that b's points come after a's.
                Assert.Equal(1.5F, liste.phi1(4))
            End Sub)
    End Sub

    ' A second file holding two lists asks which one to load; the chooser describes the lists of
    ' that file, not of the file loaded first.
    <Fact>
    Public Sub MergeChooserDescribesTheListsOfTheSecondFile()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim a = Path.Combine(dossier, "a.h5atex"), b = Path.Combine(dossier, "b.h5atex")
                Ecrit_Orli(a, {0.1F}, {1}, "premier")
                ' Two identical lists, both with origin "second", so loading b brings up the
                ' chooser.
                Ecrit_Orli(b, {0.5F, 1.5F}, {1, 4}, "second", 2)
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                main.GetType().GetMethod("btn_tools_merge_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                ' Only two paths are queued, because this test never merges or saves.
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({a, b}), dit)
                    CType(Controle("MERGE", "btn_load_merge1"), Button).PerformClick()
                    CType(Controle("MERGE", "btn_load_merge2"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                ' The chooser's description is expected among the captured messages.
                Assert.Contains("Origine: second", dit)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnOrientationListCorrelatesFullyWithItsCopyAndExportsTheDifference()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim a = Path.Combine(dossier, "a.h5atex"), b = Path.Combine(dossier, "b.h5atex")
                ' Both files hold the same five equal-weight orientations.
                Ecrit_Orli(a, {0.1F, 1, 2, 3, 4}, {1, 1, 1, 1, 1})
                Ecrit_Orli(b, {0.1F, 1, 2, 3, 4}, {1, 1, 1, 1, 1})
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                main.GetType().GetMethod("btn_tools_compare_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                Application.DoEvents()
                CType(Controle("COMPARE", "Combo_dataset_type_1"), ComboBox).SelectedItem = "ORLI"
                CType(Controle("COMPARE", "Combo_dataset_type_2"), ComboBox).SelectedItem = "ORLI"
                CType(Controle("COMPARE", "CB_Export_D_ODF"), CheckBox).Checked = True
                ' Even rank 8 and odd rank 7 are used for the series expansion of both lists.
                CType(Controle("COMPARE", "NUD_rang_pair_Compare"), NumericUpDown).Value = 8
                CType(Controle("COMPARE", "NUD_rang_impair_Compare"), NumericUpDown).Value = 7
                Dim png = Path.Combine(dossier, "correlation.png")
                ' The third path answers the image save dialog, which is opened through its
                ' handler below.
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({a, b, png}), dit)
                    CType(Controle("COMPARE", "btn_data1"), Button).PerformClick()
                    CType(Controle("COMPARE", "btn_data2"), Button).PerformClick()
                    CType(Controle("COMPARE", "Btn_Compare_Exe"), Button).PerformClick()
                    ' The save handler is invoked directly on the form, without going through the
                    ' chart menu.
                    Application.OpenForms("COMPARE").GetType().GetMethod("ToolStrip_Compare_Save_Click", Tous).Invoke(Application.OpenForms("COMPARE"), {Nothing, EventArgs.Empty})
                    Application.DoEvents()
                End Using
                Assert.True(File.Exists(png))
                ' Any message containing "error" fails the test.
                Assert.DoesNotContain(dit, Function(s) s.Contains("error"))
                ' A texture compared with itself differs by nothing and correlates fully.
                Assert.Equal("Texture Difference Index: 0", Controle("COMPARE", "Label332").Text)
                Assert.Equal("Direct Correlation: 1", Controle("COMPARE", "Label331").Text)
                ' The difference export is named after the second file (b), with _ODF1-ODF2.txt
                ' appended.
                Dim export = File.ReadAllLines(Path.Combine(dossier, "b_ODF1-ODF2.txt"))
                ' The fifth line is the column header; any line after it is a data row.
                Assert.Equal("Phi1; Phi; Phi2; f1(g) - f2(g); f(g)dg", export(4))
                Assert.True(export.Length > 5)
            End Sub)
    End Sub

    ' A DAMASK .geom file goes through readGEOM; only the chosen phase is kept, and the list keeps
    ' the file's whole extension as its origin.
    <Fact>
    Public Sub GeomFileImportKeepsTheChosenPhase()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim geom = Path.Combine(dossier, "damask.geom"), h5 = Path.Combine(dossier, "damask.h5atex")
                ' The header preview reads 50 lines, so the file holds 30 grains; the even ones are of phase 2.
                Dim grains = Enumerable.Range(1, 30)
                ' Grain g has phi1 = g. Its phase is 2 - g Mod 2, which gives phase 1 for odd
                ' grains and phase 2 for even ones.
                File.WriteAllLines(geom, {"#-#", "<texture>", "#-#"}.Concat(grains.SelectMany(Function(g) {"[grain" & g & "]", "(gauss) phi1 " & g & " Phi 20 phi2 30 scatter 0.0 fraction 1.0"})).
                                   Concat({"<microstructure>"}).Concat(grains.SelectMany(Function(g) {"[grain" & g & "]", "(constituent) phase " & (2 - g Mod 2) & " texture " & g & " fraction 1.0"})))
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({geom}), dit)
                    main.GetType().GetMethod("Btn_Open_ORLI_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                    Application.DoEvents()
                End Using
                ' Only phase 2 is kept, that is the 15 even grains.
                CType(Controle("import_ORLI", "NUD_SelPhase"), NumericUpDown).Value = 2
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({h5}), dit)
                    CType(Controle("import_ORLI", "btn_run"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                Dim liste = TORVATRO.ModulepublicDeclarations.lo_ORLI
                Assert.Equal(15, liste.nbpoint_orli)
                ' The second kept grain is grain 4, so its phi1 is 4 degrees.
                Assert.Equal(4 * Math.PI / 180, liste.phi1(1), 4)
                ' The origin is the file name with its extension.
                Assert.Equal("damask.geom", liste.Origine)
            End Sub)
    End Sub
    ' Texture properties (Properties_textures) of coefficients saved from a .pvh file: the elastic
    ' stiffness of every direction is written to <file>_prop.txt with alpha and beta in degrees, in
    ' 1 degree steps, beta running down from 89 (they were the loop indices taken as radians).
    <Fact>
    Public Sub PropertiesWriteTheDirectionalStiffnessWithItsAnglesInDegrees()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim pvh = Path.Combine(dossier, "cube.pvh"), h5 = Path.Combine(dossier, "cube.h5atex")
                File.WriteAllText(pvh, "cube texture sample" & vbLf & "    8    1    4    2   12    0" & vbLf & " 1.0" & vbLf & "1.2" & vbLf & "0.4" & vbLf & "-0.2" & vbLf & "-0.8" & vbLf &
                                  "0.3" & vbLf & "0.1" & vbLf & "-0.1" & vbLf & "0.9" & vbLf & "-0.2" & vbLf & "0.15" & vbLf & "0.05" & vbLf & "-0.05" & vbLf)
                Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
                Dim lecteur As New TORVATRO.KU_Velvitec_File
                ' The .pvh text is read into the reader, then converted to coefficients and
                ' written to the HDF5 file below.
                lecteur.Read_pvh(pvh)
                Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {h5, 2UL, 0L, 0L}))
                Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
                hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
                hdf5.GetMethod("write_torvatro_hdf5_CLMN").Invoke(Nothing, {fileId, lecteur.Convert_to_CLMN(), -1})
                programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})
                Dim f As New TORVATRO.Properties_textures
                ' The form must be shown before Controle can find it in OpenForms.
                f.Show()
                Application.DoEvents()
                ' Only the data button opens a file dialog, so a single path is queued; messages
                ' go to a list that is never checked.
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({h5}), New List(Of String))
                    CType(Controle("Properties_textures", "btn_data_prop"), Button).PerformClick()
                    Application.DoEvents()
                    CType(Controle("Properties_textures", "Btn_prop"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                ' The output name is the data file's name without its extension, followed by
                ' _prop.txt.
                Dim lignes = File.ReadAllLines(Path.Combine(dossier, "cube_prop.txt"))
                ' The first line (index 0) is not checked. Beta takes 90 values, 89 down to 0, for
                ' each alpha.
                Assert.StartsWith("0  89  ", lignes(1))
                Assert.StartsWith("0  88  ", lignes(2))
                Assert.StartsWith("1  89  ", lignes(91))
            End Sub)
    End Sub

    ' Refresh of the texture properties window reads the materials file; a blank line between two
    ' materials (left by an edit) is skipped and every material is listed.
    <Fact>
    Public Sub PropertiesRefreshSkipsABlankLineOfTheMaterialsFile()
        Dans_Un_Dossier(
            Sub(dossier)
                ' Starts from the materials file shipped next to the tests.
                Dim ini = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI_FILE_TORVATRO_properties.ini")).ToList()
                ' The blank line goes just before the Ni entry, between two materials.
                ini.Insert(ini.IndexOf("Ni 293"), "")
                File.WriteAllLines(Path.Combine(dossier, "INI_FILE_TORVATRO_properties.ini"), ini)
                Dim f As New TORVATRO.Properties_textures
                f.Show()
                Application.DoEvents()
                ' mypath points at the edited copy only for the refresh call. The Finally block
                ' restores the same value Dans_Un_Dossier set, even if the refresh throws.
                TORVATRO.ModulepublicDeclarations.mypath = dossier
                Try
                    f.GetType().GetMethod("btn_refresh_Click", Tous).Invoke(f, {Nothing, EventArgs.Empty})
                Finally
                    TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
                End Try
                Dim materiaux = CType(Controle("Properties_textures", "CB_Material"), ComboBox).Items.Cast(Of Object).Select(Function(m) m.ToString).ToList()
                ' All six materials are expected, in file order, with none lost at the blank line.
                Assert.Equal({"Fe_alpha (293K)", "Ni (293K)", "Al (293K)", "Cu (293K)", "Ti_alpha (293K)", "Mg (293K)"}, materiaux)
            End Sub)
    End Sub

End Class

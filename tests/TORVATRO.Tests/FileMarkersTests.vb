Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Files the program writes, read back where the program reads them: a legacy .opti.torvatro image
' study (its "CODE_TORVATRO_DEB OPTI" marker) in Tools for Images and in MAIN's Open TORVATRO files,
' and a tensile-test .h5atex file's header in MAIN. OdfClmnJobTests' timer answers the dialogs.
<Collection("Fenetres modales")>
Public Class FileMarkersTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' Runs job in a fresh folder with MAIN's start-up globals and fails on any fault the windows raise.
    Private Shared Sub Dans_Un_Dossier(job As Action(Of String))
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Color.OrangeRed, 24).ToArray()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            job(dossier)
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dossier, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Clicks a button of form f, the dialogs it opens answered with fichiers in turn (Mono's file
    ' dialog starts in a Desktop folder that does not exist here, so it is sent to a folder first).
    Private Shared Sub Clique(f As Form, bouton As String, dit As List(Of String), ParamArray fichiers As String())
        Using t = OdfClmnJobTests.Repond(New Queue(Of String)(fichiers), dit)
            f.GetType().GetMethod(bouton, Tous).Invoke(f, {Nothing, EventArgs.Empty})
            Application.DoEvents()
        End Using
    End Sub

    ' An image imported into Tools for Images and listed is saved as .opti.torvatro, then
    ' opened again by the window's Open button, and by MAIN's Open TORVATRO files, which takes it
    ' as a legacy OPTI file (and offers to convert it).
    <Fact>
    Public Sub Image_study_saved_in_Tools_for_Images_opens_again_there_and_in_MAIN()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim image = Path.Combine(dossier, "micrographie.bmp"), etude = Path.Combine(dossier, "etude.opti.torvatro")
                Using b As New Bitmap(40, 30, PixelFormat.Format24bppRgb)
                    b.SetPixel(3, 4, Color.White)
                    b.Save(image, ImageFormat.Bmp)
                End Using
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                main.GetType().GetMethod("btn_Optical_Microscopy_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                Dim f = Application.OpenForms("Microscope_Optique")
                Clique(f, "btn_load_maps_Click", dit, dossier, image)
                Clique(f, "Btn_Add_to_List_Click", dit)
                Clique(f, "btn_save_Click", dit, etude)
                Clique(f, "btn_open_Click_1", dit, dossier, etude)
                Assert.DoesNotContain(dit, Function(s) s.Contains("not an TORVATRO"))
                Assert.Equal(40, TORVATRO.ModulepublicDeclarations.lo_OPTI.Les_Images.Single().Nbpix_X)

                TORVATRO.ModulepublicDeclarations.lo_OPTI = Nothing
                Clique(main, "Btn_Open_TORVATRO_Click", dit, dossier, etude)
                Assert.Equal("OPTI", TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE)
                Assert.Single(dit, Function(s) s.Contains("will be converted"))
                Assert.Equal(30, TORVATRO.ModulepublicDeclarations.lo_OPTI.Les_Images.Single().Nbpix_Y)
            End Sub)
    End Sub

    ' A tensile-test project saved by the tensile module, opened by MAIN's Open TORVATRO
    ' files: its header's format version reaches the dataset chooser.
    <Fact>
    Public Sub Tensile_file_header_gives_MAIN_its_format_version()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim h5 = Path.Combine(dossier, "traction.h5atex")
                Dim essai As New Global.TensileTest.TensileTest.Metal With {.Name = "Steel 1", .DataFileName = "steel1.csv", .DataCount = 2}
                essai.Sample.Length = 50
                essai.Sample.Section = 10
                essai.Acquisition.Displacement.Value = {0, 1}
                essai.Acquisition.Force.Value = {0, 500}
                Dim projet As New Global.TensileTest.TENS With {.H5FilePath = h5, .Name = "Project A", .Comment = ""}
                projet.TensileTestList.Add(essai)
                projet.ToH5atex()
                Dim main As New TORVATRO.MAIN()
                Clique(main, "Btn_Open_TORVATRO_Click", New List(Of String), dossier, h5)
                Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Dim choix = CType(formes.GetType().GetProperty("Choix_Data_H5").GetValue(formes), Form)
                Dim version = choix.Controls.Find("lbl_File_Format_Version", True).Single()
                Assert.Equal("V1.00", version.Text)
                ' It stands on the row of its caption.
                Assert.Equal(version.Top, choix.Controls.Find("Label2", True).Single().Top)
            End Sub)
    End Sub
End Class

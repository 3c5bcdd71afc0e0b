Imports System.Reflection
Imports System.Windows.Forms

' The "Microstructures Textures Creator" window (Creator), shown as MAIN's btn_Generate shows
' it, with its phase table and the microstructure generator run from their own controls.
' OdfClmnJobTests' timer answers the modal dialogs.
<Collection("Fenetres modales")>
Public Class CreatorJobTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Controle(Of T As Control)(f As Form, nom As String) As T
        Return CType(f.Controls.Find(nom, True).Single(), T)
    End Function

    Private Shared Function Champ(f As Form, nom As String) As Object
        Return GetType(TORVATRO.Creator).GetField(nom, Tous).GetValue(f)
    End Function

    ' Shows a fresh Creator, runs the job with the file names its file dialogs get and the texts of
    ' the dialogs answered, and closes it; fails on any window fault.
    Private Shared Sub Avec_Creator(job As Action(Of Form, Queue(Of String), List(Of String)))
        Dim f As New TORVATRO.Creator()
        Dim fichiers As New Queue(Of String), dit As New List(Of String)
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            f.Show()
            Application.DoEvents()
            Using t = OdfClmnJobTests.Repond(fichiers, dit)
                job(f, fichiers, dit)
                Application.DoEvents()
            End Using
        Finally
            RemoveHandler Application.ThreadException, garde
            f.Close()
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Two phases of 10 grains each on a 40 x 30 map: the label gives, per phase, the mean
    ' equivalent-circle diameter 2*sqrt(A/pi) of that phase's grains on the generated map.
    <Fact>
    Public Sub MicrostructureOfTwoPhasesShowsTheGrainSizesOfTheMap()
        Avec_Creator(
            Sub(f, fichiers, dit)
                Controle(Of NumericUpDown)(f, "nud_nbphase_tricrystal").Value = 2
                Controle(Of CheckBox)(f, "cb_mic_ph2").Checked = True
                Controle(Of NumericUpDown)(f, "NUD_phase_mic2").Value = 2
                Controle(Of NumericUpDown)(f, "NUD_NbpixX").Value = 40
                Controle(Of NumericUpDown)(f, "NUD_NbpixY").Value = 30
                Controle(Of NumericUpDown)(f, "NUD_nbgr_ph1").Value = 10
                Controle(Of NumericUpDown)(f, "NUD_nbgr_ph2").Value = 10
                Controle(Of Button)(f, "btn_run_micro_gen").PerformClick()
                Assert.Empty(dit)

                Dim id = CType(Champ(f, "tabpixgrainID"), Integer(,)), phase = CType(Champ(f, "tabphase"), Integer(,))
                Dim pas = CDbl(Controle(Of NumericUpDown)(f, "NUD_stepsize").Value)
                Dim attendu(1) As Double
                For p = 1 To 2
                    For g = 1 To 20
                        Dim n = 0
                        For x = 0 To 39
                            For y = 0 To 29
                                If id(x, y) = g AndAlso phase(x, y) = p Then n += 1
                            Next
                        Next
                        attendu(p - 1) += 2 * Math.Sqrt(n * pas * pas / Math.PI) / 10
                    Next
                Next
                Dim texte = Controle(Of Label)(f, "lbl_AvGrSize").Text
                Dim lu = texte.Split("|"c).Select(Function(s) CDbl(s.Split(":"c).Last())).ToArray()
                Assert.True(Math.Abs(lu(0) - attendu(0)) < 0.002 AndAlso Math.Abs(lu(1) - attendu(1)) < 0.002,
                            texte & " expected " & attendu(0) & " | " & attendu(1))
            End Sub)
    End Sub

    ' The lattice values typed for phase 2 survive when the count goes from 3 phases back to 2.
    <Fact>
    Public Sub LoweringThePhaseCountKeepsTheLastPhaseRow()
        Avec_Creator(
            Sub(f, fichiers, dit)
                Dim n = Controle(Of NumericUpDown)(f, "nud_nbphase_tricrystal")
                Dim table = Controle(Of DataGridView)(f, "DataGridView_prof")
                n.Value = 2
                table.Rows(1).Cells(0).Value = "3.61"
                table.Rows(1).Cells(6).Value = 225
                n.Value = 3
                n.Value = 2
                Assert.Equal(2, table.RowCount)
                Assert.Equal("3.61", CStr(table.Rows(1).Cells(0).Value))
                Assert.Equal(225, CInt(table.Rows(1).Cells(6).Value))
                Assert.Empty(dit)
            End Sub)
    End Sub

    ' Texture tab: with the lattice box a left invalid, a valid edit of box b leaves Generate off
    ' (clicking it would convert the invalid text and fail).
    <Fact>
    Public Sub GenerateStaysOffWhileAnotherLatticeBoxIsInvalid()
        Avec_Creator(
            Sub(f, fichiers, dit)
                Controle(Of TextBox)(f, "TB_a").Text = "x"
                Controle(Of TextBox)(f, "TB_b").Text = "2"
                Assert.False(Controle(Of Button)(f, "Bt_Generate").Enabled)
                Controle(Of TextBox)(f, "TB_a").Text = "2"
                Assert.True(Controle(Of Button)(f, "Bt_Generate").Enabled)
            End Sub)
    End Sub

    ' Laminates on a map taller than wide, and on a square map with thin layers inclined at 25
    ' degrees, are built with every band and colour the map up to its last row.
    <Fact>
    Public Sub LaminatesAreBuiltOnATallMapAndWithInclinedThinLayers()
        Avec_Creator(
            Sub(f, fichiers, dit)
                Controle(Of Button)(f, "btn_menu_lam").PerformClick()
                Application.DoEvents()
                Controle(Of NumericUpDown)(f, "NUD_NbpixX").Value = 40
                Controle(Of NumericUpDown)(f, "NUD_NbpixY").Value = 120
                Controle(Of Button)(f, "btn_laminates").PerformClick()
                Assert.NotEqual(0, CType(Champ(f, "tabpixcolor"), Drawing.Color(,))(0, 119).ToArgb)
                Controle(Of NumericUpDown)(f, "NUD_NbpixX").Value = 100
                Controle(Of NumericUpDown)(f, "NUD_NbpixY").Value = 100
                Controle(Of NumericUpDown)(f, "NUD_lam_th1").Value = 5
                Controle(Of NumericUpDown)(f, "NUD_lam_th2").Value = 5
                Controle(Of NumericUpDown)(f, "NUD_lam_inc").Value = 25
                Assert.NotEqual(0, CType(Champ(f, "tabpixcolor"), Drawing.Color(,))(99, 99).ToArgb)
                Assert.Empty(dit)
            End Sub)
    End Sub

    ' An inclusion of angles 10, 20, 30 in a matrix of 40, 50, 60, typed on the inclusion tab: the
    ' map's centre and corner pixels carry those three angles.
    <Fact>
    Public Sub InclusionMapTakesTheAnglesOfItsTab()
        Avec_Creator(
            Sub(f, fichiers, dit)
                Controle(Of Button)(f, "btn_menu_inc").PerformClick()
                Application.DoEvents()
                Dim valeurs = {10, 20, 30, 40, 50, 60}
                Dim noms = {"NUD_Incl_phi1", "NUD_Incl_phi0", "NUD_Incl_phi2", "NUD_mat_phi1", "NUD_mat_phi0", "NUD_mat_phi2"}
                For k = 0 To 5
                    Controle(Of NumericUpDown)(f, noms(k)).Value = valeurs(k)
                Next
                Controle(Of Button)(f, "btn_inclusion").PerformClick()
                Assert.Empty(dit)
                Dim x = CInt(Controle(Of NumericUpDown)(f, "NUD_NbpixX").Value) \ 2, y = CInt(Controle(Of NumericUpDown)(f, "NUD_NbpixY").Value) \ 2
                Dim lu = {"phi1", "phi0", "phi2"}.SelectMany(Function(a) {CType(Champ(f, a), Single(,))(x, y), CType(Champ(f, a), Single(,))(0, 0)}).Select(Function(v) Math.Round(v * 180 / Math.PI)).ToArray()
                Assert.Equal(New Double() {10, 40, 20, 50, 30, 60}, lu)
            End Sub)
    End Sub

    ' A laminate's layer 1 first given a cut .orli.torvatro file (the read fails), then a whole one
    ' written by the window's own writer: the second load succeeds.
    <Fact>
    Public Sub LayerTextureLoadsAfterACutFile()
        Dim dossier = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dossier)
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        Try
            Avec_Creator(
                Sub(f, fichiers, dit)
                    Controle(Of Button)(f, "btn_menu_lam").PerformClick()
                    Application.DoEvents()
                    Controle(Of Button)(f, "btn_laminates").PerformClick()
                    Dim n = CInt(Champ(f, "nbno")) + 1
                    Dim angles = Enumerable.Repeat(0.5F, n).ToArray()
                    Dim entier = IO.Path.Combine(dossier, "a.orli.torvatro"), coupe = IO.Path.Combine(dossier, "b.orli.torvatro")
                    CType(f, TORVATRO.Creator).write_torvatro_orilist(angles, angles, angles, angles, n, 1, 1, 1, 90, 90, 90, entier)
                    IO.File.WriteAllBytes(coupe, IO.File.ReadAllBytes(entier).Take(40).ToArray())
                    fichiers.Enqueue(coupe)
                    fichiers.Enqueue(entier)
                    Controle(Of Button)(f, "btn_tex_lay1").PerformClick()
                    Assert.Contains(dit, Function(t) t.Contains("does not correcpond"))
                    dit.Clear()
                    Controle(Of Button)(f, "btn_tex_lay1").PerformClick()
                    Assert.Contains(dit, Function(t) t.Contains("loaded successfully on phase 1"))
                    Assert.DoesNotContain(dit, Function(t) t.Contains("does not correcpond"))
                End Sub)
        Finally
            IO.Directory.Delete(dossier, True)
        End Try
    End Sub

End Class

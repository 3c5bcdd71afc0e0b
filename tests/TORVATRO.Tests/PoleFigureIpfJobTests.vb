Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

' Jobs of the texture windows run as a user runs them: an orientation list written to .h5atex by the
' program's own writer is opened as MAIN opens a dataset, ORIENTATION_LIST's buttons open Pole_Figures
' or IPF, whose own handlers then do the job. Save dialogs are answered by a timer, which sees every
' open window, so these tests run in the collection of modal-window tests.
<Collection("Fenetres modales")>
Public Class PoleFigureIpfJobTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Controle(Of T As Control)(f As Form, nom As String) As T
        Return CType(f.Controls.Find(nom, True).Single(), T)
    End Function

    Private Shared Sub Appelle(o As Object, nom As String, ParamArray args As Object())
        o.GetType().GetMethod(nom, Tous).Invoke(o, args)
    End Sub

    Private Shared Function Tous_Controles(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) Tous_Controles(k).Concat({k}))
    End Function

    ' Answers the modal windows on the tick after they are first seen, once Mono's file view has
    ' settled: a save dialog with the given file, any other one (a message of the program) with Yes.
    Private Shared Function Repond(fichier As String) As Windows.Forms.Timer
        Dim vus As New HashSet(Of Form)
        Dim t As New Windows.Forms.Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    If vus.Add(f) Then Continue For
                    Dim cs = Tous_Controles(f).ToList()
                    Dim nom = cs.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*"))
                    Dim save = cs.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                    If nom IsNot Nothing AndAlso save IsNot Nothing Then
                        nom.Text = fichier
                        save.PerformClick()
                    Else
                        f.DialogResult = DialogResult.Yes
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ' 200 orientations spread around one orientation, of a phase of the given space group.
    Private Shared Function Ecrit_Orli(groupe As Integer, a As Single, c As Single, gamma As Single) As String
        Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
        Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
        Dim n = 200, r As New Random(3)
        Dim p1(n - 1) As Single, p0(n - 1) As Single, p2(n - 1) As Single, v(n - 1) As Single, un(n - 1) As Single, zero(n - 1) As Single
        For i = 0 To n - 1
            p1(i) = CSng(0.3 + r.NextDouble() * 0.3) : p0(i) = CSng(0.5 + r.NextDouble() * 0.3) : p2(i) = CSng(0.2 + r.NextDouble() * 0.3)
            v(i) = 1.0F / n : un(i) = 1
        Next
        Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Phase", .formule = "X", .temperature = "20", .Spatial_Grp = groupe,
            .latt_a = a, .Latt_b = a, .latt_c = c, .latt_al = 90, .latt_be = 90, .latt_ga = gamma}
        Dim liste As New TORVATRO.ORLI With {.nbpoint_orli = n, .Origine = "test", .phi1 = p1, .phi0 = p0, .phi2 = p2, .volfrac = v,
            .C1 = un, .C2 = zero, .C3 = zero, .C4 = zero, .C5 = zero, .laphase = phase}
        ' In a folder of its own, the save dialogs' first folder (the dataset's) lists quickly.
        Dim chemin = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "orientations.h5atex")
        Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {chemin, 2UL, 0L, 0L}))
        hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
        hdf5.GetMethod("write_torvatro_hdf5_ORLI").Invoke(Nothing, {fileId, liste, -1})
        programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})
        Return chemin
    End Function

    ' Opens the list as MAIN opens a TORVATRO file, clicks ORIENTATION_LIST's button for the texture
    ' window and runs the job on that window; faults thrown on the UI thread are gathered, the windows
    ' closed.
    Private Shared Function Dans_La_Fenetre(groupe As Integer, a As Single, c As Single, gamma As Single, bouton As String, nom As String, job As Action(Of Form)) As List(Of String)
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim chemin = Ecrit_Orli(groupe, a, c, gamma)
        Dim fautes As New List(Of String)
        Dim garde As ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            Call New TORVATRO.MAIN().OPEN_H5TORVATRO_FILE(chemin)
            Application.DoEvents()
            Dim liste = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "ORIENTATION_LIST")
            Controle(Of Button)(liste, bouton).PerformClick()
            Application.DoEvents()
            job(Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = nom))
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(Path.GetDirectoryName(chemin), True)
        End Try
        Return fautes
    End Function

    <Fact>
    Public Sub ClickingAPoleFigureDrawsItsInstantProfile()
        Dim points = 0
        Dim fautes = Dans_La_Fenetre(229, 2.866F, 2.866F, 90, "btn_PolFig", "Pole_Figures",
            Sub(figures)
                Controle(Of ToolStrip)(figures, "ToolStrip2").Items("ToolStrip_InstantPlot").PerformClick()
                Dim premiere = Controle(Of PictureBox)(figures, "Pict_PF_1")
                For Each x In {premiere.Width \ 2 - 60, premiere.Width \ 2 + 60}
                    Appelle(premiere, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, premiere.Height \ 2, 0))
                Next
                Dim graphe = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "instantgraph")
                points = graphe.GetType().GetProperty("Chart1", Tous).GetValue(graphe).Series(0).Points.Count
            End Sub)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.True(points > 10)
    End Sub

    <Fact>
    Public Sub KearnsFactorsOfAHexagonalPhaseAddUpToOne()
        Dim facteurs As Single() = Nothing
        Dim fautes = Dans_La_Fenetre(194, 2.95F, 4.68F, 120, "btn_PolFig", "Pole_Figures",
            Sub(figures)
                Controle(Of Button)(figures, "Btn_menu_Factor").PerformClick()
                Controle(Of Button)(figures, "Btn_Kearns").PerformClick()
                facteurs = {"Lb_Kearns_RD", "Lb_Kearns_TD", "Lb_Kearns_ND"}.Select(Function(n) Single.Parse(Controle(Of Label)(figures, n).Text, Globalization.CultureInfo.CurrentCulture)).ToArray()
            End Sub)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.True(facteurs.All(Function(f) f > 0))
        Assert.InRange(facteurs.Sum(), 0.9F, 1.1F)
        ' The c-axes lie near 295° azimuth, much closer to TD than to RD (RD = TD came from the
        ' pole-figure synthesis' parity test reading N \ 2 * 2 as N \ 4).
        Assert.InRange(facteurs(1) / facteurs(0), 3.0F, 5.0F)
    End Sub

    <Fact>
    Public Sub PoleFigureSavedAsPngAndAsText()
        Dim png = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Dim txt = Path.ChangeExtension(png, ".txt")
        Dim fautes = Dans_La_Fenetre(229, 2.866F, 2.866F, 90, "btn_PolFig", "Pole_Figures",
            Sub(figures)
                Dim premiere = Controle(Of PictureBox)(figures, "Pict_PF_1")
                Appelle(premiere, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 50, 50, 0))
                Dim menu = premiere.ContextMenuStrip
                Using t = Repond(png)
                    menu.Items("toolstrip_btn_save").PerformClick()
                End Using
                Using t = Repond(txt)
                    menu.Items("ToolStrip_Save_Txt").PerformClick()
                End Using
            End Sub)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Using image As New Drawing.Bitmap(png)
            Assert.True(image.Width > 500)
        End Using
        Dim lignes = File.ReadAllLines(txt)
        Assert.Equal("phi ; khi ; intens ", lignes(0))
        Assert.True(lignes.Length > 1000)
        File.Delete(png)
        File.Delete(txt)
    End Sub

    <Fact>
    Public Sub InversePoleFiguresRecalculatedAndSavedAsPngAndAsText()
        Dim png = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Dim txt = Path.ChangeExtension(png, ".txt")
        Dim fautes = Dans_La_Fenetre(229, 2.866F, 2.866F, 90, "btn_IPFs", "IPF",
            Sub(figures)
                Controle(Of ToolStrip)(figures, "ToolStrip2").Items("ToolStripBtn_EXE").PerformClick()
                Dim premiere = Controle(Of PictureBox)(figures, "Pict_IPF_1")
                Appelle(premiere, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
                Using t = Repond(png)
                    premiere.ContextMenuStrip.Items("SaveAsImageToolStripMenuItem").PerformClick()
                End Using
                Using t = Repond(txt)
                    premiere.ContextMenuStrip.Items("SaveAsTextFileToolStripMenuItem").PerformClick()
                End Using
            End Sub)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Using image As New Drawing.Bitmap(png)
            Assert.True(image.Width > 500)
        End Using
        Assert.True(File.ReadAllLines(txt).Length > 1000)
        File.Delete(png)
        File.Delete(txt)
    End Sub

    ' A direction on +X or along Z lies on an edge or at the pole of the sector: it is drawn and
    ' coloured like its neighbours, not flagged out of the key.
    <Theory>
    <InlineData("triangle_1_2_2Sm", 1.0F, 0.0F, 0.0F)>
    <InlineData("triangle_4_4_4sm", 0.0F, 0.0F, 1.0F)>
    <InlineData("triangle_3_6", 0.0F, 0.0F, 1.0F)>
    <InlineData("triangle_3_6_6sm", 0.0F, 0.0F, 1.0F)>
    <InlineData("triangle_m3", 0.0F, 0.0F, 1.0F)>
    Public Sub ColourKeyDrawsDirectionsOnTheSectorEdge(fonction As String, x As Single, y As Single, z As Single)
        Using cle As New TORVATRO.triangle_standart
            Dim point = cle.GetType().GetMethod(fonction, Tous).Invoke(cle, {x, y, z, 400, 400})
            Assert.True(CBool(point.GetType().GetField("leflag").GetValue(point)))
        End Using
    End Sub

    ' The circuit button's own eight points hold a closed circuit, as does a square listed in order;
    ' three points in a row do not.
    <Theory>
    <InlineData(True, "0,0 1,0 2,0 0,1 1,1 2,1 1,2 0,2")>
    <InlineData(True, "0,0 1,0 1,1 0,1")>
    <InlineData(False, "0,0 2,0 1,0")>
    Public Sub CircuitCheckFindsTheClosedCircuit(ferme As Boolean, points As String)
        Dim liste = points.Split(" "c).Select(Function(p) New Drawing.Point(CInt(p.Split(","c)(0)), CInt(p.Split(","c)(1)))).ToList()
        Using cle As New TORVATRO.triangle_standart
            Assert.Equal(ferme, CBool(cle.GetType().GetMethod("circuit_ferme", Tous).Invoke(cle, {liste})))
        End Using
    End Sub

    ' A grid found wrong and then put right computes again: the window stays open.
    <Fact>
    Public Sub InversePoleFiguresRecalculatedAfterTheGridIsPutRight()
        Dim ouverte = False
        Dim fautes = Dans_La_Fenetre(229, 2.866F, 2.866F, 90, "btn_IPFs", "IPF",
            Sub(figures)
                Dim grille = Controle(Of DataGridView)(figures, "DataGridView_IPF")
                Dim exe = Controle(Of ToolStrip)(figures, "ToolStrip2").Items("ToolStripBtn_EXE")
                grille.Rows(0).Cells(0).Value = "x"
                exe.PerformClick()
                grille.Rows(0).Cells(0).Value = 1
                exe.PerformClick()
                ouverte = Not figures.IsDisposed
            End Sub)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.True(ouverte)
    End Sub

    ' Up and to the left of the centre of a half-circle figure, the status reads azimuth 135°.
    <Fact>
    Public Sub StatusOfAHalfCircleFigureReadsTheAzimuthLeftOfTheCentre()
        Using image As New Drawing.Bitmap(400, 400), g = Drawing.Graphics.FromImage(image)
            Dim ipf As New TORVATRO.Inverse_Pole_Figure With {.Le_graphics = g, .Khi_Limit = 90, .Phi_Limit = 180,
                .PasKhi = 5, .PasPhi = 5, .Levels = {1.0F}, .Nb_Niveaux = 1}
            Dim phi, khi, intens As Single
            ipf.Get_Status_Info(0, 0, phi, khi, intens)
            Dim lit = Function(n As String) CSng(ipf.GetType().GetField(n, Tous).GetValue(ipf))
            ipf.Get_Status_Info(lit("xm") - lit("rayon") / 2, lit("ym") - lit("rayon") / 2, phi, khi, intens)
            Assert.InRange(phi, 134.0F, 136.0F)
        End Using
    End Sub

    ' On a point figure turned by 90° for display, the status reads the measured point under the
    ' cursor: the one at azimuth 0 (the first point), drawn left of the centre.
    <Fact>
    Public Sub StatusOfATurnedPointFigureReadsThePointUnderTheCursor()
        Using image As New Drawing.Bitmap(400, 400), g = Drawing.Graphics.FromImage(image)
            Dim pf As New TORVATRO.Pole_Figure With {.Le_graphics = g, .Regular_Grid = False, .Affiche_Rotation = 90, .Max_Khi = 90,
                .nbpo_crm = 2, .phi_crm = {0, 120}, .khi_crm = {41, 41}, .Int_crm = {5, 9}}
            Dim phi, khi, intens As Single
            pf.Get_Status_Info(0, 0, phi, khi, intens)
            pf.Get_Status_Info(pf.xm - pf.rayon / 2, pf.ym, phi, khi, intens)
            Assert.Equal(5.0F, intens)
        End Using
    End Sub

    ' The exported direct projection of a cubic orientation lists every {100} pole: the two on the
    ' Z axis once and each pole on the rim with its opposite end, 8 + 16 * 2 lines.
    <Fact>
    Public Sub DirectProjectionExportListsEveryPoleOnTheRim()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        Dim pf As New TORVATRO.Pole_Figure With {.Euler_Phi1 = {0}, .Euler_Phi = {0}, .Euler_Phi2 = {0}, .Poids = {1},
            .nbpointstep = 1, .Color_Channel = "Vol. Fraction"}
        pf.la_phase.SYM = "O"
        pf.la_phase.SystemCrist = "Cubic"
        pf.la_phase.latt_a = 2.866F
        pf.hkl(0) = 1
        Using flux As New MemoryStream(), txt As New StreamWriter(flux)
            pf.Trace_Projection_Directe_Export(txt)
            txt.Flush()
            Dim lignes = Text.Encoding.UTF8.GetString(flux.ToArray()).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(40, lignes.Length)
        End Using
    End Sub

    ' All figures saved as separate images under a name the user typed take that name, each with
    ' its type and indices, (111) among them.
    <Fact>
    Public Sub AllPoleFiguresSavedSeparatelyUnderATypedName()
        Dim dossier = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim fautes = Dans_La_Fenetre(229, 2.866F, 2.866F, 90, "btn_PolFig", "Pole_Figures",
            Sub(figures)
                Dim premiere = Controle(Of PictureBox)(figures, "Pict_PF_1")
                Dim tous = CType(premiere.ContextMenuStrip.Items("ToolStrip_btn_save_all"), ToolStripDropDownItem)
                Using t = Repond(Path.Combine(dossier, "figures.png"))
                    tous.DropDownItems("Save_All_to_several").PerformClick()
                End Using
            End Sub)
        Dim noms = Directory.GetFiles(dossier).Select(Function(f) Path.GetFileName(f)).ToArray()
        Directory.Delete(dossier, True)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.Contains("figures_PF_REC_111.png", noms)
    End Sub

    ' Recalculated figures saved as measured are written as EXP copies: the figures on screen stay
    ' recalculated, so a second save still finds them.
    <Fact>
    Public Sub RecalculatedFiguresSavedAsMeasuredStayRecalculated()
        Dim h5 = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "mesurees.h5atex")
        Dim types As String() = Nothing
        Dim fautes = Dans_La_Fenetre(229, 2.866F, 2.866F, 90, "btn_PolFig", "Pole_Figures",
            Sub(figures)
                Dim affichees = TORVATRO.ModulepublicDeclarations.Lo_xipf_trace.Les_figure_pole.ToList()
                Using t = Repond(h5)
                    Controle(Of PictureBox)(figures, "Pict_PF_1").ContextMenuStrip.Items("Save_As_Measured_PF").PerformClick()
                End Using
                types = affichees.Select(Function(f) f.PF_Type).ToArray()
            End Sub)
        Dim ecrits = Directory.GetFiles(Path.GetDirectoryName(h5), "*.h5atex").Length
        Directory.Delete(Path.GetDirectoryName(h5), True)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.Equal(1, ecrits)
        Assert.NotEmpty(types)
        Assert.All(types, Sub(t) Assert.Equal("REC", t))
    End Sub

    ' Two cube (200) sets on the same 5° grid merged with weights 1 and 1: the first set keeps its
    ' own intensities and ODF orders, so it can be merged again.
    <Fact>
    Public Sub MergingTwoPoleFigureSetsLeavesTheFirstAsItWas()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        Dim jeu = Function(nom As String)
                      Dim f = Path.Combine(Path.GetTempPath(), nom)
                      File.WriteAllLines(f, {"Synthetic cube Cu", "(200) 2 0 0 5 19 0 73 3.615 3.615 3.615 90 90 90"}.Concat(Enumerable.Repeat(String.Join(" ", Enumerable.Repeat("10", 73)), 19)))
                      Dim resmat As New TORVATRO.RESMAT_File
                      resmat.Read_HPF({f})
                      Return resmat.Convert_to_TORVATRO()
                  End Function
        Dim premier = jeu("merge_a.hpf"), second = jeu("merge_b.hpf")
        Dim avant = premier.Les_figure_pole(0).intensite_reg(1, 1), ordre = premier.l_ODF.Lmaxp
        Dim reussi As Boolean
        Call New TORVATRO.XIPF().Merge_2_XIPF(premier, second, 1.0F, 1.0F, reussi)
        Assert.True(reussi)
        Assert.Equal(avant, premier.Les_figure_pole(0).intensite_reg(1, 1))
        Assert.Equal(ordre, premier.l_ODF.Lmaxp)
    End Sub

End Class

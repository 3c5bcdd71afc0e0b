Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Raman jobs past the HORIBA import (RamanJobTests): a RRUFF spectrum opened as a one-pixel map,
' and the statistics windows read a peak map, whose values the MAP keeps at the drawn scale.
Public Class RamanMoreJobTests
    Private Shared ReadOnly Any As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ' Saves the read dataset to .h5atex and opens it the way MAIN's file list does; returns the
    ' Raman window, with the faults the window raised.
    Private Shared Function Ouvre(lu As TORVATRO.RAMA, dir As String, fautes As List(Of String)) As TORVATRO.Raman_Form
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.FileSansExt = "spectre"
        Dim hdf = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True)
        hdf.GetMethod("Save_un_dataset_h5").Invoke(Nothing, {lu, False})
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
        AddHandler Application.ThreadException, garde
        TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_RAMA"
        Using principal As New TORVATRO.MAIN
            principal.open_un_dataset_dun_fichier_h5(Path.Combine(dir, "spectre.h5atex"))
        End Using
        RemoveHandler Application.ThreadException, garde
        Return Application.OpenForms.OfType(Of TORVATRO.Raman_Form).Single()
    End Function

    Private Shared Function Dossier() As String
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        ' MAIN's start-up fills the family palette the window colours its buttons from.
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' RRUFF layout: "##" header lines, "shift, count" pairs, then "##END=".
    <Fact>
    Public Sub RruffSpectrumOpensInTheRamanWindow()
        Dim dir = Dossier()
        Dim f = Path.Combine(dir, "R050031.txt")
        Dim lignes As New List(Of String) From {"##NAMES=Quartz", "##RRUFFID=R050031", "##LOCALITY=Brazil"}
        For k = 0 To 99
            Dim s = 150 + 10 * k
            lignes.Add(s & ", " & CInt(10 + 500 * Math.Exp(-((s - 460) / 15) ^ 2) + 200 * Math.Exp(-((s - 800) / 15) ^ 2)))
        Next
        lignes.Add("##END=")
        File.WriteAllLines(f, lignes)
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.Import_RRUFF_txt(f))
        Assert.Equal(100, lu.Nb_schift)
        Dim fautes As New List(Of String)
        Dim fenetre = Ouvre(lu, dir, fautes)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.True(fenetre.Visible)
        Assert.Equal(1, TORVATRO.ModulepublicDeclarations.lo_RAMA.NbpixX * TORVATRO.ModulepublicDeclarations.lo_RAMA.NbpixY)
        ' The profile chart goes to Excel with each series found in its chart area.
        Dim excel = Path.Combine(dir, "profil.xlsx")
        GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Chart_to_Excel", True).GetMethod("ExportChartToExcel").Invoke(Nothing, {fenetre.Controls.Find("Chart1", True)(0), excel})
        Assert.Contains("Profile Intensity - Y", File.ReadAllText(excel))
        fenetre.Close()
        Directory.Delete(dir, True)
    End Sub

    ' A 4 x 3 map whose 700 cm-1 peak grows with x: its peak map's histogram spreads over the
    ' classes, the column means of the instant plot's integration grow with x, and the text
    ' export gives pixel (1, 0) its column's value.
    <Fact>
    Public Sub PeakMapStatisticsAndExportReadTheWholeMap()
        Dim dir = Dossier()
        Dim f = Path.Combine(dir, "map.txt")
        Dim shifts = Enumerable.Range(0, 100).Select(Function(k) 400 + 10 * k).ToArray()
        Dim lignes As New List(Of String) From {vbTab & vbTab & String.Join(vbTab, shifts)}
        For y = 0 To 2
            For x = 0 To 3
                Dim h = 100 + 30 * x
                lignes.Add(y & vbTab & x & vbTab & String.Join(vbTab, shifts.Select(Function(s) CInt(10 + h * Math.Exp(-((s - 700) / 20) ^ 2) + 60 * Math.Exp(-((s - 900) / 20) ^ 2)))))
            Next
        Next
        File.WriteAllLines(f, lignes)
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.import_RAMAN_HORIBA_txt(f))
        Dim fautes As New List(Of String)
        Dim fenetre = Ouvre(lu, dir, fautes)
        For Each bouton In {"Btn_Find_Peaks_Click", "Btn_Map_Max_Single_Peak_Click", "btn_distrib_Click", "Btn_instantplots_Click"}
            fenetre.GetType().GetMethod(bouton, Any).Invoke(fenetre, {Nothing, EventArgs.Empty})
        Next
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))

        Dim distrib = Application.OpenForms.OfType(Of TORVATRO.Raman_Distribution).Single()
        Dim classes = CType(distrib.GetType().GetField("HistValNb", Any).GetValue(distrib), Single(,))
        Assert.True(Enumerable.Range(0, classes.GetLength(0)).Count(Function(k) classes(k, 0) > 0) >= 4)

        Dim trace = Application.OpenForms.OfType(Of TORVATRO.Raman_Instant_Plot).Single()
        Dim arbre = CType(trace.Controls.Find("TreeView_instant_plot", True)(0), TreeView)
        For Each n As TreeNode In arbre.Nodes(0).Nodes
            n.Checked = n.Text.StartsWith("Integral")
        Next
        ' Ticking integration flips Horizontal to Vertical: one row per map column.
        CType(trace.Controls.Find("CB_Integration", True)(0), CheckBox).Checked = True
        Dim grille = CType(trace.Controls.Find("DataGridView_instantplot", True)(0), DataGridView)
        Dim moyennes = grille.Rows.Cast(Of DataGridViewRow).Select(Function(r) CSng(r.Cells(0).Value.ToString.Split(";"c)(0))).ToArray()
        Assert.Equal(4, moyennes.Length)
        Assert.True(moyennes(0) < moyennes(1) AndAlso moyennes(1) < moyennes(2) AndAlso moyennes(2) < moyennes(3), String.Join(" ", moyennes))
        ' "Export Several Maps Values" writes one value per grid pixel of the ticked map.
        fenetre.GetType().GetMethod("btn_EXport_Several_Maps_Values_Click", Any).Invoke(fenetre, {Nothing, EventArgs.Empty})
        Dim export = Application.OpenForms.OfType(Of TORVATRO.Raman_Export_to_TXT).Single()
        For Each n As TreeNode In CType(export.Controls.Find("TreeView_Export_file", True)(0), TreeView).Nodes
            n.Checked = n.Text.StartsWith("Integral")
        Next
        Dim apercu = export.Controls.Find("TB_preview", True)(0).Text.Split({vbCrLf}, StringSplitOptions.None)
        Dim ligne = apercu(Array.IndexOf(apercu, "DATA BEGIN") + 2).Split(vbTab(0))
        Assert.Equal({"1", "1", "0"}, ligne.Take(3))
        Assert.InRange(CSng(ligne(3)), moyennes(1) - 10, moyennes(1) + 10)
        For Each fenetreOuverte In {CType(trace, Form), distrib, export, fenetre}
            fenetreOuverte.Close()
        Next
        Directory.Delete(dir, True)
    End Sub

    ' --- the same fault in Raman_Form.MixingMapAndFileSave.vb (readout of the first profile point) ---
    ' The pointer on the first point of the spectrum shows its number in the status bar.
    <Fact>
    Public Sub FirstProfilePointGetsAReadout()
        Dim dir = Dossier()
        Dim f = Path.Combine(dir, "R050031.txt")
        File.WriteAllLines(f, {"##NAMES=Quartz"}.Concat(Enumerable.Range(0, 100).Select(Function(k) (150 + 10 * k) & ", " & CInt(10 + 500 * Math.Exp(-((150 + 10 * k - 460) / 15) ^ 2)))).Concat({"##END="}))
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.Import_RRUFF_txt(f))
        Dim fautes As New List(Of String)
        Dim fenetre = Ouvre(lu, dir, fautes)
        Dim graphe = CType(fenetre.Controls.Find("Chart1", True)(0), DataVisualization.Charting.Chart)
        Dim premier = graphe.Series("Profile Intensity").Points(0)
        graphe.HitTest(0, 0)
        ' Just left of the first point, where no other point lies.
        Dim x = CInt(graphe.ChartAreas(0).AxisX.ValueToPixelPosition(premier.XValue)) - 2
        Dim y = CInt(graphe.ChartAreas(0).AxisY.ValueToPixelPosition(premier.YValues(0)))
        GetType(Control).GetMethod("OnMouseMove", Any).Invoke(graphe, {New MouseEventArgs(MouseButtons.None, 0, x, y, 0)})
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.Equal("Prof. Point number: 1    ", CType(fenetre.GetType().GetProperty("ToolStripStatusLabel_Pixel", Any).GetValue(fenetre), ToolStripItem).Text)
        fenetre.Close()
        Directory.Delete(dir, True)
    End Sub
    ' --- end Raman_Form.MixingMapAndFileSave ---
    ' --- RAMA.vb (K-means spike removal) ---
    ' A RRUFF spectrum whose last point is a cosmic-ray spike, treated with the K-means spike
    ' removal and no background or smoothing: the spike goes, and the profile is drawn.
    <Fact>
    Public Sub KMeansRemovesASpikeOnTheLastPoint()
        Dim dir = Dossier()
        Dim f = Path.Combine(dir, "R050031.txt")
        File.WriteAllLines(f, {"##NAMES=Quartz"}.Concat(Enumerable.Range(0, 100).Select(Function(k) (150 + 10 * k) & ", " & If(k = 99, 50000, CInt(100 + 500 * Math.Exp(-((150 + 10 * k - 460) / 15) ^ 2)) + k Mod 3))).Concat({"##END="}))
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.Import_RRUFF_txt(f))
        Dim fautes As New List(Of String)
        Dim fenetre = Ouvre(lu, dir, fautes)
        CType(fenetre.Controls.Find("RdB_Bkg_None", True)(0), RadioButton).Checked = True
        CType(fenetre.Controls.Find("RdB_Smooth_None", True)(0), RadioButton).Checked = True
        CType(fenetre.Controls.Find("ComBox_Spike_Methods", True)(0), ComboBox).SelectedItem = "K_means"
        CType(fenetre.Controls.Find("NUD_Spike_Thereshold", True)(0), NumericUpDown).Value = 1
        fenetre.GetType().GetMethod("Btn_Prof_Plot_Treat_Click", Any).Invoke(fenetre, {Nothing, EventArgs.Empty})
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Dim rama = TORVATRO.ModulepublicDeclarations.lo_RAMA
        Assert.InRange(rama.y_profile_Cor(99), 0.0F, 2 * rama.y_profile_Cor(90))
        Assert.NotEmpty(CType(fenetre.Controls.Find("Chart1", True)(0), DataVisualization.Charting.Chart).Series)
        fenetre.Close()
        Directory.Delete(dir, True)
    End Sub
    ' --- end RAMA.vb ---
End Class

Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' On a HORIBA map (8 x 6 points, left half peaks at 465 and 206 cm-1, right
' half at 1086 and 712, sloping background, a small fixed ripple) opened in Raman_Form as MAIN
' opens it: the map calculator and the mixing map on the maps their lists offer, "Add all maps
' to Powerpoint" after a PCA clustering, and the order-1 Savitzky-Golay smoothing.
<Collection("Fenetres modales")>
Public Class RamanFaultsTests
    Private Shared ReadOnly Any As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Private Shared Function Ouvre(dir As String) As TORVATRO.Raman_Form
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim shifts = Enumerable.Range(0, 400).Select(Function(k) 102 + 3 * k).ToArray()
        Dim lignes As New List(Of String) From {vbTab & vbTab & String.Join(vbTab, shifts)}
        For p = 0 To 47
            Dim pics = If(p Mod 8 < 4, {465, 800, 206, 400}, {1086, 700, 712, 300})
            lignes.Add(p \ 8 & vbTab & p Mod 8 & vbTab & String.Join(vbTab, shifts.Select(Function(s, k) CInt(50 + 0.05 * s + pics(1) * Math.Exp(-((s - pics(0)) / 8) ^ 2) + pics(3) * Math.Exp(-((s - pics(2)) / 8) ^ 2) + 3 * Math.Sin(p * 7 + k * 1.3)))))
        Next
        File.WriteAllLines(Path.Combine(dir, "map.txt"), lignes)
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.import_RAMAN_HORIBA_txt(Path.Combine(dir, "map.txt")))
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        ' The mixing map names its file from the first 8 characters of this name.
        TORVATRO.ModulepublicDeclarations.FileSansExt = "carte8x6"
        GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("Save_un_dataset_h5").Invoke(Nothing, {lu, False})
        TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_RAMA"
        Using principal As New TORVATRO.MAIN
            principal.open_un_dataset_dun_fichier_h5(Path.Combine(dir, "carte8x6.h5atex"))
        End Using
        Return Application.OpenForms.OfType(Of TORVATRO.Raman_Form).Single()
    End Function

    ' Opens the map in a fresh folder, runs the job and fails on any fault the windows raised.
    Private Shared Sub Avec_La_Carte(job As Action(Of TORVATRO.Raman_Form, String))
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            job(Ouvre(dir), dir)
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dir, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    Private Shared Sub Clique(f As Form, gestionnaire As String)
        f.GetType().GetMethod(gestionnaire, Any).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Controle(Of T As Control)(f As Form, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    Private Shared Function Carte(nom As String) As TORVATRO.MAP
        Return TORVATRO.ModulepublicDeclarations.listmap_raman.First(Function(m) m.nommap = nom)
    End Function

    ' The colour maps (Initial, Mixing) hold NbpixX x NbpixY values, the peak maps one per
    ' drawn pixel: the calculator and the mixing map read each at its own size.
    <Fact>
    Public Sub MapCalculatorAndMixingTakeEveryMapTheirListsOffer()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                ' Map 1 keeps its default "Initial" (no values: zeros), so Initial + Peak 1 is Peak 1.
                Assert.Equal("Initial___", Controle(Of ComboBox)(fenetre, "Combo_map1").SelectedItem.ToString)
                Controle(Of ComboBox)(fenetre, "Combo_map2").SelectedItem = "Peak_____1"
                Clique(fenetre, "Btn_Map_Max_Each_Profile_Click")
                Dim calcul = TORVATRO.ModulepublicDeclarations.currentmap_raman
                Assert.Equal("Initial___ + Peak_____1", calcul.titre)
                Assert.Equal(Carte("Peak_____1").lesdonneesdelamap.Cast(Of Single), calcul.lesdonneesdelamap.Cast(Of Single))

                For Each choix In {"1:Initial___", "2:Peak_____1", "3:Calcul___+"}
                    Controle(Of ComboBox)(fenetre, "CB_mixing_map" & choix.Split(":"c)(0)).SelectedItem = choix.Split(":"c)(1)
                Next
                Clique(fenetre, "btn_mixing_map_Click")
                Dim melange = TORVATRO.ModulepublicDeclarations.currentmap_raman
                Assert.Equal("Mixing: Initial___ / Peak_____1 / Calcul___+", melange.titre)
                ' Peak 1 (465 cm-1) lies in the left half only.
                Assert.NotEqual(melange.lescouleurdelamap(0, 0), melange.lescouleurdelamap(7, 0))
            End Sub)
    End Sub

    ' The clusters map's legend reads the PCA window's clusters, which once that window was
    ' closed were gone: that map came back as Nothing and the export failed. Every map now
    ' makes a slide, and the map shown before the export is current again.
    <Fact>
    Public Sub PowerPointExportWritesEveryMapAndKeepsTheShownOne()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                Clique(fenetre, "btn_PCA_Click")
                Dim pca = Application.OpenForms.OfType(Of TORVATRO.Raman_PCA).Single()
                For Each bouton In {"btn_analyse_Click", "btn_make_map_Click", "btn_redraw_maps_Click"}
                    Clique(pca, bouton)
                Next
                pca.Close()
                Dim cartes = TORVATRO.ModulepublicDeclarations.listmap_raman
                Assert.Contains(cartes, Function(m) m.nommap = "Clusters__")
                ' The user shows the first map, then exports.
                Controle(Of ListView)(fenetre, "ListView1").Items(0).Selected = True
                Assert.Same(cartes(0), TORVATRO.ModulepublicDeclarations.currentmap_raman)
                Dim pptx = Path.Combine(dir, "cartes.pptx")
                Dim dit As New List(Of String)
                ' Mono's save dialog opens in its last folder, or in the desktop when that folder
                ' is gone (an earlier test's), and cannot save while that one is missing either.
                Dim bureau = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", dir)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({pptx}), dit)
                    Clique(fenetre, "AddMapToPresentationToolStripMenuItem_Click")
                End Using
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", bureau)
                Assert.Equal(cartes.Count, File.ReadAllLines(pptx).Count(Function(l) l.StartsWith("[Slide")))
                Assert.Same(cartes(0), TORVATRO.ModulepublicDeclarations.currentmap_raman)
            End Sub)
    End Sub

    ' Order 1 over 9 points is a 9-point mean: the 465 cm-1 peak of pixel (0, 0) stays at 465.
    <Fact>
    Public Sub SavitzkyGolayOrderOneKeepsAPeakInPlace()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of RadioButton)(fenetre, "RdB_Smooth_Sav_Gol").Checked = True
                Controle(Of NumericUpDown)(fenetre, "NUD_Smooth_Sav_Gol_Deg").Value = 1
                Controle(Of NumericUpDown)(fenetre, "NUD_Smooth_Sav_Gol_Size").Value = 9
                Clique(fenetre, "Btn_Prof_Plot_Treat_Click")
                Dim rama = TORVATRO.ModulepublicDeclarations.lo_RAMA
                Dim pres = Enumerable.Range(0, rama.Nb_schift).Where(Function(k) Math.Abs(rama.x_profile(k) - 465) < 40)
                Assert.Equal(465.0F, rama.x_profile(pres.OrderByDescending(Function(k) rama.y_profile_Cor(k)).First()))
            End Sub)
    End Sub

    ' A peak map smoothed once keeps at each point the smoothed value it draws: at (3, 2), beside
    ' the edge of the 465 cm-1 half, the mean of its 3 x 3 window weighted 4 at the centre, 1
    ' beside and 0.5 on the diagonals (all but the four corners kept their raw value).
    <Fact>
    Public Sub PeakMapSmoothedOnceKeepsItsSmoothedValues()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of NumericUpDown)(fenetre, "NuD_Scale").Value = 1
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Controle(Of NumericUpDown)(fenetre, "NuD_Smooth").Value = 0
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                Dim brute = TORVATRO.ModulepublicDeclarations.currentmap_raman.lesdonneesdelamap
                Controle(Of NumericUpDown)(fenetre, "NuD_Smooth").Value = 1
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                Dim somme = 0.0
                For dx = -1 To 1
                    For dy = -1 To 1
                        somme += brute(3 + dx, 2 + dy) * If(dx = 0 AndAlso dy = 0, 4, If(dx = 0 OrElse dy = 0, 1, 0.5))
                    Next
                Next
                Assert.NotEqual(brute(3, 2), brute(4, 2))
                Assert.InRange(TORVATRO.ModulepublicDeclarations.currentmap_raman.lesdonneesdelamap(3, 2), somme / 10 - 0.01, somme / 10 + 0.01)
            End Sub)
    End Sub
    ' A map whose values all lie far below zero (-100 to -90, step 1) gets its inner
    ' ticks: the ends plus -98 to -91 are drawn across the bar's left edge, 10 ticks in all.
    <Fact>
    Public Sub AllNegativeMapLegendHasItsInnerTicks()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                Dim carte = TORVATRO.ModulepublicDeclarations.currentmap_raman
                carte.leMin = -100 : carte.leMax = -90
                Using image As New Drawing.Bitmap(200, 360), g = Drawing.Graphics.FromImage(image)
                    g.Clear(Drawing.Color.White)
                    fenetre.trace_une_colorbar_raman(g, New Drawing.Rectangle(50, 20, 24, 300), carte, True, 10, Drawing.Color.Black, 1, 10, 10, 60, False, False)
                    Dim traits = Enumerable.Range(10, 320).Count(Function(y) image.GetPixel(45, y).R < 128 AndAlso image.GetPixel(45, y - 1).R >= 128)
                    Assert.Equal(10, traits)
                End Using
            End Sub)
    End Sub

    ' With the mask around the 465 cm-1 peak (17 points) every point is claimed after
    ' a few passes; the slots left get the first two profile points, 102 and 105.
    <Fact>
    Public Sub PeakSearchInANarrowWindowFillsTheSlotsLeft()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of NumericUpDown)(fenetre, "NuD_Masq_Draw_Inf").Value = 440
                Controle(Of NumericUpDown)(fenetre, "NuD_Masq_Draw_Sup").Value = 490
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Assert.Equal(102D, Controle(Of NumericUpDown)(fenetre, "NUD_pic_sta_15").Value)
                Assert.Equal(105D, Controle(Of NumericUpDown)(fenetre, "NUD_pic_end_15").Value)
            End Sub)
    End Sub
    ' Moving the start of peak 5 past its end moves the end on, as for peaks 0 to 3.
    <Fact>
    Public Sub PeakFiveStartMovedPastItsEndMovesTheEnd()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of NumericUpDown)(fenetre, "NUD_pic_end_5").Value = 500
                Controle(Of NumericUpDown)(fenetre, "NUD_pic_sta_5").Value = 600
                Assert.True(Controle(Of NumericUpDown)(fenetre, "NUD_pic_end_5").Value > 600D)
            End Sub)
    End Sub

    ' PCA of the map into clusters: each cluster's curve is the mean of its profiles, not their
    ' sum, so at the first wavenumber it equals the mean intensity of its members there.
    <Fact>
    Public Sub PcaClusterCurvesAreTheMeanProfilesOfTheirClusters()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Clique(fenetre, "btn_PCA_Click")
                Dim pca = Application.OpenForms.OfType(Of TORVATRO.Raman_PCA).Single()
                Clique(pca, "btn_analyse_Click")
                Dim donnees = CType(GetType(TORVATRO.Raman_PCA).GetField("data_matrix", Any).GetValue(pca), Double(,))
                Dim courbes = Controle(Of DataVisualization.Charting.Chart)(pca, "Chart1").Series
                For c = 0 To courbes.Count - 1
                    Dim n = c
                    Dim membres = Enumerable.Range(0, 48).Where(Function(p) pca.labels_clusters(p) = n).ToList()
                    Assert.Equal(membres.Average(Function(p) donnees(0, p)), courbes(c).Points(0).YValues(0), 1)
                Next
            End Sub)
    End Sub

    ' The PCA values export with the components' circle shown writes one row per profile of the
    ' 48-point map after its two header lines.
    <Fact>
    Public Sub PcaValuesExportWithTheComponentsShownWritesEveryProfile()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Clique(fenetre, "btn_PCA_Click")
                Dim pca = Application.OpenForms.OfType(Of TORVATRO.Raman_PCA).Single()
                Clique(pca, "btn_analyse_Click")
                Controle(Of CheckBox)(pca, "CB_show_Components").Checked = True
                Dim txt = Path.Combine(dir, "pca.txt")
                Dim bureau = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", dir)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({txt}), New List(Of String))
                    Clique(pca, "ExportValuesToolStripMenuItem_Click")
                End Using
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", bureau)
                Assert.Equal(2 + 48, File.ReadAllLines(txt).Length)
            End Sub)
    End Sub
    ' A peak window that ends on the last wavenumber (1299 cm-1) has no point above its upper
    ' edge: its map sums the points from 1203 to the last one, and reads none past the end.
    <Fact>
    Public Sub PeakWindowEndingOnTheLastWavenumberMakesItsMap()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of NumericUpDown)(fenetre, "NuD_Scale").Value = 1
                Controle(Of NumericUpDown)(fenetre, "NuD_Smooth").Value = 0
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Controle(Of NumericUpDown)(fenetre, "NUD_pic_end_0").Value = 1299
                Controle(Of NumericUpDown)(fenetre, "NUD_pic_sta_0").Value = 1200
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                Dim rama = TORVATRO.ModulepublicDeclarations.lo_RAMA
                Dim somme = Enumerable.Range(367, 33).Sum(Function(k) CDbl(rama.y_profile_Cor_tous(0, k)))
                Assert.InRange(Carte("Peak_____1").lesdonneesdelamap(0, 0), somme - 0.5, somme + 0.5)
            End Sub)
    End Sub
    ' A peak window below the first wavenumber (102 cm-1) puts its centre line at the first
    ' point: the profile is still drawn.
    <Fact>
    Public Sub PeakWindowBelowTheSpectrumKeepsTheProfileDrawn()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of NumericUpDown)(fenetre, "NUD_pic_sta_0").Value = 90
                Controle(Of NumericUpDown)(fenetre, "NUD_pic_end_0").Value = 100
                Dim courbes = Controle(Of DataVisualization.Charting.Chart)(fenetre, "Chart1").Series
                Assert.Contains(courbes, Function(c) c.Name = "Profile Intensity")
            End Sub)
    End Sub
    ' A custom profile list reaching one past the last profile (49 of 48) plots profiles 47 and
    ' 48 and leaves 49 out.
    <Fact>
    Public Sub MultigraphCustomListOnePastTheLastProfileLeavesItOut()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Using multi As New TORVATRO.Raman_Multigraph
                    multi.lemask = Enumerable.Repeat(1, 48).ToArray()
                    Controle(Of CheckBox)(multi, "CB_custom_range").Checked = True
                    Controle(Of TextBox)(multi, "TB_custom_range").Text = "47-49"
                    multi.Show()
                    Assert.Equal(2, Controle(Of DataVisualization.Charting.Chart)(multi, "Chart_prof").Series.Count)
                End Using
            End Sub)
    End Sub

    ' A line drawn upwards in one column (column 2, rows 4 to 1) or leftwards in one row (row 3,
    ' columns 5 to 1) puts every pixel it crosses in the multigraph's mask: 4, then 5.
    <Fact>
    Public Sub MultigraphLineDrawnBackwardsTakesItsPixels()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of CheckBox)(fenetre, "CB_multiplot").Checked = True
                Controle(Of RadioButton)(fenetre, "RBtnLine").Checked = True
                For Each ligne In {({2, 4, 2, 1}, 4), ({5, 3, 1, 3}, 5)}
                    For k = 0 To 3
                        Controle(Of NumericUpDown)(fenetre, {"NUD_trim_X1_CC", "NUD_trim_Y1_CC", "NUD_trim_X2_CC", "NUD_trim_Y2_CC"}(k)).Value = ligne.Item1(k)
                    Next
                    Clique(fenetre, "btn_multigrph_Click")
                    Assert.Equal(ligne.Item2, Application.OpenForms.OfType(Of TORVATRO.Raman_Multigraph).Single().lemask.Sum())
                Next
            End Sub)
    End Sub

    ' With the variance normalisation, the "Show fit" peak search finds values that the peak
    ' fields cannot take: the failure is shown to the user, not dropped.
    <Fact>
    Public Sub FitPeakSearchThatFailsSaysSo()
        Avec_La_Carte(
            Sub(fenetre, dir)
                Controle(Of RadioButton)(fenetre, "RdB_Norm_Variance").Checked = True
                Controle(Of CheckBox)(fenetre, "ChkB_Show_Fit").Checked = True
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)(), dit)
                    Clique(fenetre, "Btn_Find_Peaks_Click")
                End Using
                Assert.Contains(dit, Function(s) s.Contains("Maximum"))
            End Sub)
    End Sub

    ' With the 8 x 6 iron map open (four quarter grains), grain values of the peak map: each
    ' grain's column is its mean over the grain's pixels of the Raman map, read at the drawn scale.
    <Fact>
    Public Sub GrainExportAveragesTheRamanMapOverEachGrain()
        EbsdMapFaultsTests.Sur_La_Carte(
            Sub(dossier, fichiers, dit)
                Dim fenetre = Ouvre(dossier)
                Clique(fenetre, "Btn_Find_Peaks_Click")
                Clique(fenetre, "Btn_Map_Max_Single_Peak_Click")
                Clique(fenetre, "btn_EXport_Several_Maps_Values_Click")
                Dim export = Application.OpenForms.OfType(Of TORVATRO.Raman_Export_to_TXT).Single()
                Controle(Of RadioButton)(export, "RB_On_grains").Checked = True
                Controle(Of TreeView)(export, "TreeView_Export_file").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Carte("Peak_____1").titre).Checked = True
                Dim apercu = Controle(Of TextBox)(export, "TB_preview").Text.Split({vbCrLf}, StringSplitOptions.None)
                Dim valeurs = Carte("Peak_____1").lesdonneesdelamap, r = valeurs.GetLength(0) \ 8
                Dim grains = TORVATRO.ModulepublicDeclarations.igrain
                For g = 1 To 4
                    Dim n = g
                    Dim pixels = Enumerable.Range(0, 48).Where(Function(p) grains(p Mod 8, p \ 8) = n).ToList()
                    Dim ligne = apercu(Array.IndexOf(apercu, "DATA BEGIN") + g).Split(vbTab(0))
                    Dim attendu = pixels.Average(Function(p) valeurs((p Mod 8) * r, (p \ 8) * r))
                    Assert.Equal(2, ligne.Length)
                    Assert.InRange(CSng(ligne(1)), attendu * 0.9999 - 0.01, attendu * 1.0001 + 0.01)
                Next
            End Sub)
    End Sub

End Class

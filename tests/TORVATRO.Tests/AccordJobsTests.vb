Imports System.Drawing
Imports System.Diagnostics
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' The program's jobs that run on the Accord.NET stand-in (stubs/Accord): the optical microscopy
' image analysis, the EBSD PCA clustering, Raman spike removal and the movie export.
Public Class AccordJobsTests

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function [Get](o As Object, name As String) As Object
        Dim f = o.GetType().GetField(name, Any)
        If f IsNot Nothing Then Return f.GetValue(o)
        Return o.GetType().GetProperty(name, Any).GetValue(o)
    End Function

    Private Shared Function ProgramModule(name As String) As Type
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & name, True)
    End Function

    Private Shared Sub Click(form As Object, radio As String, handler As String)
        CType([Get](form, radio), RadioButton).Checked = True
        form.GetType().GetMethod(handler, Any).Invoke(form, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ' A photo with three bright grains and a 2 x 2 speck: Otsu binarises it, the median filter
    ' removes the speck, and the component labelling counts and labels the three grains.
    <Fact>
    Public Sub ImageAnalysis_thresholds_filters_and_counts_grains()
        Dim photo As New Bitmap(120, 80, PixelFormat.Format24bppRgb)
        Using g = Graphics.FromImage(photo), bright As New SolidBrush(Color.FromArgb(210, 200, 190))
            g.Clear(Color.FromArgb(40, 45, 50))
            g.FillEllipse(bright, 10, 10, 30, 30)
            g.FillRectangle(bright, 60, 15, 25, 25)
            g.FillRectangle(bright, 20, 55, 40, 12)
            g.FillRectangle(bright, 100, 70, 2, 2)
        End Using
        Using f As New TORVATRO.Microscope_Optique()
            f.GetType().GetField("image_actuelle", Any).SetValue(f, photo)
            CType([Get](f, "ToolStripBtn_Scale_Bar"), ToolStripButton).Checked = False

            Click(f, "RdB_Seuillage_Otsu", "Btn_Apply_Seuillage_Click")
            Dim binary = CType([Get](f, "image_actuelle"), Bitmap)
            Assert.Equal(PixelFormat.Format8bppIndexed, binary.PixelFormat)
            Assert.Equal(255, binary.GetPixel(25, 25).R)
            Assert.Equal(0, binary.GetPixel(5, 5).R)
            Assert.Equal(255, binary.GetPixel(100, 70).R)

            Click(f, "RdB_Filter_Median", "Btn_Apply_Filtrage_Click")
            Assert.Equal(0, CType([Get](f, "image_actuelle"), Bitmap).GetPixel(100, 70).R)

            Click(f, "RdB_Morpho_Connect_Compo", "Btn_Apply_Openning_Click")
            Assert.Equal(3L, CLng([Get](f, "Nb_Grains_Total")))
            Dim labels = CType([Get](f, "array_labels_grains"), Integer())
            Assert.Equal(0, labels(0))
            Assert.NotEqual(0, labels(25 * 120 + 25))
            Assert.NotEqual(labels(25 * 120 + 25), labels(27 * 120 + 72))
            Assert.NotNull(CType([Get](f, "PictureBox1"), PictureBox).BackgroundImage)
        End Using
    End Sub

    ' The Treatment menu puts the tab panel back to its laid-out width, so on the shown (font-
    ' scaled) form the filter panel's Apply button stays inside it.
    <Fact>
    Public Sub ImageAnalysis_treatment_menu_keeps_the_apply_button_in_view()
        Using f As New TORVATRO.Microscope_Optique()
            f.Show()
            CType([Get](f, "Btn_menu_Treatement"), Button).PerformClick()
            Dim panel = CType([Get](f, "Panel_TabControl_EBSD"), Panel)
            Dim apply = CType([Get](f, "Btn_Apply_Filtrage"), Button)
            Assert.InRange(panel.RectangleToClient(apply.RectangleToScreen(apply.ClientRectangle)).Right, 1, panel.ClientSize.Width)
        End Using
    End Sub

    ' Principal-component scores in three groups: the k-means clustering of the EBSD PCA window
    ' (PAM BUILD seeding) puts each group in its own cluster and lists a third of the points in
    ' each, with its centroid.
    <Fact>
    Public Sub EbsdPca_kmeans_puts_each_group_of_scores_in_one_cluster()
        ' MAIN's start-up fills the cluster colours.
        ProgramModule("ModulepublicDeclarations").GetField("labels_clusters_couleurs").SetValue(Nothing, Enumerable.Repeat(Color.OrangeRed, 24).ToArray())
        Using f As New TORVATRO.EBSD_PCA()
            Dim scores(89, 1) As Double
            For i = 0 To 89
                scores(i, 0) = {0.0, 10.0, 0.0}(i Mod 3) + (i Mod 7) * 0.1
                scores(i, 1) = {0.0, 0.0, 10.0}(i Mod 3) + (i Mod 5) * 0.1
            Next
            f.GetType().GetField("Matrice_CompPrin", Any).SetValue(f, scores)
            f.GetType().GetField("nb_data", Any).SetValue(f, 90)
            CType([Get](f, "RB_On_Pixels"), RadioButton).Checked = True
            CType([Get](f, "NUD_nb_clusters"), NumericUpDown).Value = 3

            f.GetType().GetMethod("find_clusters", Any).Invoke(f, Nothing)

            Dim labels = CType([Get](f, "labels_clusters"), Integer())
            Assert.True(Enumerable.Range(0, 90).All(Function(i) labels(i) = labels(i Mod 3)))
            Assert.Equal(3, labels.Take(3).Distinct().Count())
            Dim tree = CType([Get](f, "TreeView_data_info"), TreeView)
            Assert.Equal("Nb of Clusters: 3", tree.Nodes(0).Text)
            Assert.Equal("Proportions: 1: " & Math.Round(100 / 3, 2).ToString() & "% - 30 px", tree.Nodes(1).Text)
            Dim centroid = " X / Y: " & Math.Round(10 + 89 / 300.0, 3).ToString() & " / " & Math.Round(0.2, 3).ToString()
            Assert.Contains(tree.Nodes.Cast(Of TreeNode)(), Function(n) n.Text.StartsWith("Centroids cluster") AndAlso n.Text.EndsWith(centroid))
        End Using
    End Sub

    ' A flat Raman spectrum with one spike: the two-cluster k-means on the point-to-point
    ' differences isolates the spike, which is replaced by the mean of the points before it.
    <Fact>
    Public Sub RamanSpikeRemoval_by_kmeans_flattens_the_spike()
        Dim r As New TORVATRO.RAMA()
        r.Nb_schift = 200
        ReDim r.y_profile(0, 199)
        For i = 0 To 199
            r.y_profile(0, i) = CSng(100 + 5 * Math.Sin(i / 10.0))
        Next
        r.y_profile(0, 120) = 5000
        r.indice_profile_courant = 0
        r.Correction_Bkg = "None"
        r.Correction_Spike = "K_means"
        r.Correction_Spike_param = New Single() {0, 1}
        r.Correction_Smooth = "None"
        r.Derive = "Sav_Goll"
        r.Derive_param = New Single() {0, 0, 0}

        r.Correction()

        Assert.True(r.Spikes_presents > 0)
        Assert.InRange(r.y_profile_Cor(120), 90.0F, 110.0F)
        Assert.Equal(r.y_profile(0, 60), r.y_profile_Cor(60))
    End Sub

    ' The movie export asks for a file name (answered here as a person would) and writes the
    ' images as the frames of an .mp4 that ffprobe reads back.
    <Fact>
    Public Sub MovieExport_writes_a_playable_mp4()
        Dim target = Path.Combine(Path.GetTempPath(), "accord_movie_" & Guid.NewGuid().ToString("N") & ".mp4")
        Dim frames As New List(Of Bitmap)
        For k = 0 To 5
            Dim b As New Bitmap(63, 48, PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.Navy)
                g.FillEllipse(Brushes.Yellow, k * 8, 10, 20, 20)
            End Using
            frames.Add(b)
        Next
        Dim answer As New Timer With {.Interval = 200}
        Dim ticks = 0
        AddHandler answer.Tick, Sub()
                                    ticks += 1
                                    For Each dialog In Application.OpenForms.Cast(Of Form)().ToList()
                                        ' A dialog that can't be answered is closed, so the test fails instead of hanging.
                                        If ticks > 50 Then dialog.Close() : Continue For
                                        Dim all = Descendants(dialog).ToList()
                                        Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                        Dim save = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                                        If name IsNot Nothing AndAlso save IsNot Nothing Then
                                            answer.Stop()
                                            name.Text = target
                                            save.PerformClick()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        answer.Start()

        ProgramModule("TORVATRO_Video").GetMethod("make_mpg4_from_image").Invoke(Nothing, New Object() {frames, "Pole_Figures.mp4", 5})
        answer.Dispose()

        Assert.True(File.Exists(target))
        Dim probe As New Process With {.StartInfo = New ProcessStartInfo("ffprobe",
            "-v error -count_frames -select_streams v:0 -show_entries stream=width,height,nb_read_frames -of csv=p=0 """ & target & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}}
        probe.Start()
        Dim info = probe.StandardOutput.ReadToEnd().Trim()
        probe.WaitForExit()
        File.Delete(target)
        Assert.Equal("64,48,6", info)
    End Sub

    Private Shared Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

End Class

' Event handlers on the EBSD form that run k-means on the values of the current map. Clustering is
' done either per pixel or per grain, using each grain's mean value. The results are shown as
' proportions and centroids in a tree view and as a new "Clusters on ..." map, which replaces
' earlier cluster maps in listmap. Each cluster, or each phase, can be written to its own subset
' file. The fields clusters, labels_clusters and prop_surf keep the last run's results. Other
' handlers open the internal-length form and fill the pattern-quality min/max boxes.
Imports System.Runtime.InteropServices
Imports System.Speech.Synthesis
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Controls
Imports Accord.Math
Imports Accord.MachineLearning
Imports Accord.Statistics.Analysis
Imports Accord.Statistics.Distributions.Univariate
Imports Accord.Statistics
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations
Imports Flee
Imports Accord.Statistics.Kernels
Imports System.Drawing
Imports Accord.Math.Optimization
Imports Accord.Math.Decompositions
Imports System.Threading.Thread

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Area fraction of each cluster, indexed by cluster number from 0. It is filled only in grain
    ''' mode and stays all zeros after a pixel run.
    ''' </summary>
    Dim prop_surf() As Single
    Public clusters As Accord.MachineLearning.KMeansClusterCollection
    ''' <summary>
    ''' Cluster index (0-based) of each sample. In pixel mode the sample index is x + y*NbpixX. In
    ''' grain mode it is the grain number minus 1.
    ''' </summary>
    Public labels_clusters() As Integer

    Private Sub btn_find_clusters_Click(sender As Object, e As EventArgs) Handles btn_find_clusters.Click
        ' This default is overwritten in both branches below.
        Dim NbEchant As Integer = 1000
        Dim DataSetKMeans As Double()() = Nothing
        labels_clusters = Nothing


        If RB_On_Pixels.Checked Then
            NbEchant = lo_EBSD.nbpix
            ReDim Preserve DataSetKMeans(NbEchant - 1)

            For jj = 0 To NbEchant - 1
                ' Each sample gets two features, but the second is always 0, so the clustering
                ' depends only on the map value in column 0.
                ReDim Preserve DataSetKMeans(jj)(1)
                ' Row-major layout: with NbpixX = 100, jj = 250 gives iii = 50 and jjj = Int(2.5)
                ' = 2. The export loop later reads labels back with the same x + y*NbpixX rule.
                Dim iii As Integer = Int(jj Mod lo_EBSD.NbpixX)
                Dim jjj As Integer = Int(jj / lo_EBSD.NbpixX)
                DataSetKMeans(jj)(0) = currentmap.lesdonneesdelamap(iii, jjj)
                DataSetKMeans(jj)(1) = 0.0
            Next
        Else
            ' Runs grain detection only when grain sizes are not yet known. currentmap is saved
            ' first and restored afterwards, so the map being clustered stays the one the user had
            ' selected.
            If GrSize Is Nothing Then
                Dim so As MAP = currentmap
                Dim pasdedetectiondugrain As Grain_Detection = New Grain_Detection
                ' N_Step_G and I_Step_G are set before the detection call and put back to 0 after
                ' it.
                N_Step_G = 5
                I_Step_G = 0
                pasdedetectiondugrain.detectgr(False, True, False, True)
                N_Step_G = 0
                I_Step_G = 0
                currentmap = so
            End If
            ' Grains are numbered from 1, so sample metitre-1 holds grain metitre.
            NbEchant = nbgrain
            ReDim Preserve DataSetKMeans(NbEchant - 1)
            Dim surfnb(ModulepublicDeclarations.nbgrain) As Single
            ' The per-grain averages are read from index 1 up to nbgrain; index 0 is not used.
            surfnb = average_per_grain_2D_nbgrain(currentmap.lesdonneesdelamap)
            For metitre = 1 To NbEchant
                ReDim Preserve DataSetKMeans(metitre - 1)(1)
                DataSetKMeans(metitre - 1)(0) = surfnb(metitre)
                DataSetKMeans(metitre - 1)(1) = 0.0
            Next
        End If

        Dim kmeans = New Accord.MachineLearning.KMeans(k:=CInt(NUD_nb_clusters.Value))
        ' Learn computes the centroids. Decide then gives each sample the 0-based index of its
        ' nearest centroid, so labels_clusters has one entry per sample.
        clusters = kmeans.Learn(x:=DataSetKMeans)
        labels_clusters = clusters.Decide(DataSetKMeans)

        Dim sss As String = " gr"
        If RB_On_Pixels.Checked Then sss = " px"
        ReDim prop_surf(clusters.Count - 1)
        Dim surf_totbis As Single = 0

        If RB_On_grains.Checked Then
            ' Area fraction = summed surface of the grains in a cluster divided by the total
            ' surface. Example: grains of area 10, 30 and 60 labelled 0, 1, 0 give 70/100 = 0.7
            ' for cluster 0 and 0.3 for cluster 1.
            For ggr = 1 To nbgrain
                surf_totbis = surf_totbis + surface(ggr)
            Next
            For i = 0 To clusters.Count - 1 Step 1
                For ggr = 1 To nbgrain Step 1
                    If labels_clusters(ggr - 1) = i Then prop_surf(i) = prop_surf(i) + surface(ggr)
                Next
                prop_surf(i) = prop_surf(i) / surf_totbis
            Next
        End If

        ' Node layout: node 0 is the cluster count. In pixel mode, nodes 1..k hold proportions and
        ' k+1..2k hold centroids. In grain mode, nodes 1..k hold count fractions, k+1..2k hold
        ' surface fractions and 2k+1..3k hold centroids, which is why the colour offsets differ
        ' below.
        TreeView_pca_ebsd.Nodes.Clear()
        TreeView_pca_ebsd.Nodes.Add("Nb of Clusters: " & clusters.Count.ToString) : TreeView_pca_ebsd.Nodes(0).ForeColor = Color.GhostWhite

        If RB_On_Pixels.Checked Then
            For i = 0 To clusters.Count - 1 Step 1
                ' Proportion times NbEchant gives the sample count: 0.25 of 1000 pixels shows as
                ' 250 px.
                TreeView_pca_ebsd.Nodes.Add("Proportions: " & (i + 1).ToString & ": " & Math.Round((clusters.Proportions(i) * 100), 2).ToString & "% - " & (clusters.Proportions(i) * NbEchant).ToString & sss)
                TreeView_pca_ebsd.Nodes(i + 1).ForeColor = labels_clusters_couleurs(i)
            Next
        Else
            For i = 0 To clusters.Count - 1 Step 1
                TreeView_pca_ebsd.Nodes.Add("Proportions: " & (i + 1).ToString & ": " & Math.Round((clusters.Proportions(i) * 100), 2).ToString & "% [nb Frac] " & (clusters.Proportions(i) * NbEchant).ToString & sss)
                TreeView_pca_ebsd.Nodes(i + 1).ForeColor = labels_clusters_couleurs(i)
            Next
            For i = 0 To clusters.Count - 1 Step 1
                TreeView_pca_ebsd.Nodes.Add("Proportions: " & (i + 1).ToString & ": " & Math.Round((prop_surf(i) * 100), 2).ToString & "% [Surf Frac]")
                TreeView_pca_ebsd.Nodes(i + 1 + clusters.Count).ForeColor = labels_clusters_couleurs(i)
            Next
        End If

        For i = 0 To clusters.Count - 1 Step 1
            If RB_On_Pixels.Checked Then
                ' Only the first centroid coordinate is shown, because the second feature is
                ' always 0.
                TreeView_pca_ebsd.Nodes.Add("Centroids cluster " & (i + 1).ToString & ": " & Math.Round(clusters.Item(i).Centroid(0), 3).ToString)
                TreeView_pca_ebsd.Nodes(i + 1 + clusters.Count).ForeColor = labels_clusters_couleurs(i)
            Else
                TreeView_pca_ebsd.Nodes.Add("Centroids cluster " & (i + 1).ToString & ": " & Math.Round(clusters.Item(i).Centroid(0), 3).ToString)
                TreeView_pca_ebsd.Nodes(i + 1 + 2 * clusters.Count).ForeColor = labels_clusters_couleurs(i)
            End If
        Next


        Dim scale As Integer = Int(Raman_Form.NuD_Scale.Value) : Dim Max_Z_Scale As une_colorbar = colorbar_Max_Single_Peak
        Max_Z_Scale = colorbar_Max_Single_Peak

        'cherche si il y a d'autre carte phase dans listme 
        Try
            ' The loop runs backwards, so removing item f does not shift the indices still to be
            ' visited. Any exception is swallowed.
            For f = listmap.Count - 1 To 0 Step -1
                Dim chaine As String = listmap(f).titre
                ' Every map this routine makes is titled "Clusters on ...", so this drops the
                ' cluster map of an earlier run before the new one is added.
                If listmap(f).titre.StartsWith("Cluster") Then
                    listmap.Remove(listmap(f))
                End If
            Next
        Catch ex As Exception

        End Try

        'crée une carte avec des phases
        Dim phasescomponor2 As Single() = New Single(0) {}

        ' A zero-filled value array with one entry per sample, passed to the cluster map builders
        ' with the labels.
        Dim DataSetKMeans2(NbEchant - 1) As Single
        Dim cartegranulaire4 As New MAP
        Dim nouveautitre As String = "Clusters on " & currentmap.titre
        listmap.Remove(cartegranulaire4)
        cartegranulaire4 = New MAP : cartegranulaire4.unite = ""
        ' The "Clusters on" title is what the prefix test above matches, so the next run removes
        ' this map.
        cartegranulaire4.titre = nouveautitre : cartegranulaire4.COMMENTAIRE = "Comment: " & nouveautitre : Dim nomom As String = "Clusters__" : cartegranulaire4.nommap = nomom
        If RB_On_grains.Checked Then
            ' The image name keeps at most 8 characters of the file name. For example,
            ' "sample_abc_01" becomes "sample_a"; Math.Min stops Substring failing on shorter
            ' names.
            cartegranulaire4.faitunemapgrain_Clusters_Kmeans(labels_clusters, DataSetKMeans2, lo_EBSD.ifois, DirName_TORVATRO & "\Clusters__" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, 0, 0)
        Else
            cartegranulaire4.faitunemap_pixels_Clusters_Kmeans(labels_clusters, DataSetKMeans2, "tt", Color.White, 0.0F, 1.0F, lo_EBSD.ifois, DirName_TORVATRO & "\Clusters__" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, 0, 0)
        End If

        ' Remove before Add keeps the map from being listed twice. The new map is then made
        ' current and redrawn.
        listmap.Remove(cartegranulaire4) : listmap.Add(cartegranulaire4) : CreateMyListView() : currentmap = cartegranulaire4 : redraw(currentmap)


        If CB_Kmeans_Export.Checked Then
            For OO = 0 To clusters.Count - 1 Step 1

                ' Export files use the full base name plus the 1-based cluster number, such as
                ' _Cluster_2.ebsd.torvatro.
                Dim titi As String = DirName_TORVATRO & "\" & FileSansExt & "_Cluster_" & (OO + 1).ToString & ".ebsd" & ".torvatro"

                ' A fresh 0/1 mask is built for each cluster; 1 marks a pixel that belongs to that
                ' cluster.
                Dim cropfileV7(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
                If RB_On_grains.Checked = True Then
                    For nbg = 1 To nbgrain Step 1

                        ' For each grain of cluster OO, the map is scanned for pixels with that
                        ' grain number. Once NbPixInGrain pixels have been found, the jump to the
                        ' label skips the rest of the scan and moves on to the next grain.
                        If labels_clusters(nbg - 1) = OO Then

                            Dim teu As Integer = 0
                            For iiii = 0 To lo_EBSD.NbpixX - 1 Step 1
                                For jjjj = 0 To lo_EBSD.NbpixY - 1 Step 1

                                    If ModulepublicDeclarations.igrain(iiii, jjjj) = nbg Then
                                        cropfileV7(iiii, jjjj) = 1
                                        teu += 1
                                        If NbPixInGrain(nbg) = teu Then GoTo colore1grainsortie
                                    End If
                                Next jjjj
                            Next iiii
                        End If
colore1grainsortie:
                    Next nbg

                    ' Bounding box of the masked pixels. If the cluster has no pixels, the
                    ' starting values are left unchanged.
                    Dim imini As Integer = 1000000000
                    Dim jmini As Integer = 1000000000
                    Dim imaxi As Integer = -1
                    Dim jmaxi As Integer = -1

                    For iiii = 0 To lo_EBSD.NbpixX - 1 Step 1

                        For jjjj = 0 To lo_EBSD.NbpixY - 1 Step 1
                            If cropfileV7(iiii, jjjj) > 0 Then
                                cropfileV7(iiii, jjjj) = 1
                                If iiii < imini Then imini = iiii
                                If jjjj < jmini Then jmini = jjjj
                                If iiii > imaxi Then imaxi = iiii
                                If jjjj > jmaxi Then jmaxi = jjjj
                            End If
                        Next jjjj
                    Next iiii

                    ' Only the box around the cluster's grains is written, rather than the whole
                    ' map.
                    Distrib.write_torvatro_subset(cropfileV7, imini, imaxi, jmini, jmaxi, titi, lo_EBSD.KIKU_flag, False, True, "")

                Else      'mode pixel
                    For iiii = 0 To lo_EBSD.NbpixX - 1 Step 1
                        For jjjj = 0 To lo_EBSD.NbpixY - 1 Step 1
                            ' The label index uses the same x + y*NbpixX layout as the pixel
                            ' samples.
                            If labels_clusters(iiii + jjjj * lo_EBSD.NbpixX) = OO Then cropfileV7(iiii, jjjj) = 1
                        Next
                    Next
                    Distrib.write_torvatro_subset(cropfileV7, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, titi, lo_EBSD.KIKU_flag, False, True, "")
                End If
            Next
            Dim isasingleinstance As Boolean = False : Dim c14 As Boolean = False
            ' The result of the project's own message dialog is not used; the dialog only confirms
            ' the export.
            Dim mess As New MessageBox("The new TORVATRO files have been created in your working directory.", isasingleinstance, c14, "succes")
            Dim result = mess.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If
        End If


    End Sub


    Private Sub btn_export_phases_maps_Click(sender As Object, e As EventArgs) Handles btn_export_phases_maps.Click

        ' Phase numbers in lo_EBSD.Phase start at 1, so loop index iiNT matches phase iiNT+1.
        ' Pixels of any other value, including unindexed ones, get 0 in the mask.
        For iiNT = 0 To lo_EBSD.Nbphase - 1 Step 1

            Dim cropfileV7(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer

            For iiii = 0 To lo_EBSD.NbpixX - 1 Step 1
                For jjjj = 0 To lo_EBSD.NbpixY - 1 Step 1
                    If lo_EBSD.Phase(iiii, jjjj) = iiNT + 1 Then cropfileV7(iiii, jjjj) = 1 Else cropfileV7(iiii, jjjj) = 0
                Next
            Next


            ' The file name is the full base name followed by the phase name from les_phases.
            Dim titi As String = DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & "_" & lo_EBSD.les_phases(iiNT).Nom & ".ebsd" & ".torvatro"
            ' Unlike the cluster export, the phase name is passed as the last argument.
            Distrib.write_torvatro_subset(cropfileV7, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, titi, lo_EBSD.KIKU_flag, False, True, lo_EBSD.les_phases(iiNT).Nom)
        Next


        Dim isasingleinstance As Boolean = False : Dim c14 As Boolean = False
        Dim mess As New MessageBox(lo_EBSD.Nbphase.ToString & " datasets (one for each phase) have been added in your H5TORVATRO file", isasingleinstance, c14, "succes")
        Dim result = mess.ShowDialog()
        If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
        End If

    End Sub



    Private Sub btn_Internal_length_Click(sender As Object, e As EventArgs) Handles btn_Internal_length.Click
        ' Both map dimensions must be at least 32 pixels; otherwise only a message is shown.
        If lo_EBSD.NbpixX < 32 Or lo_EBSD.NbpixY < 32 Then
            Dim isasingleinstance As Boolean = False : Dim c14 As Boolean = False
            Dim mess As New MessageBox("Your data have contained at least 32 pixels width and length.", isasingleinstance, c14, "info")
            Dim result = mess.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If
        Else
            ' The pixel size shown in the internal-length form is taken from stepX.
            EBSD_Internal_Length.TB_pixel_size.Text = lo_EBSD.stepX.ToString
            EBSD_Internal_Length.Show()

            ' Raising and then lowering the value leaves it unchanged but fires ValueChanged
            ' twice, so the form's value-change handling runs once it is shown.
            EBSD_Internal_Length.NUD_X_PD2.Value += 1
            EBSD_Internal_Length.NUD_X_PD2.Value -= 1
        End If
    End Sub

    ''' <summary>
    ''' The label colour shows whether Euler angles are selected: green-yellow when checked, blue
    ''' otherwise.
    ''' </summary>
    Private Sub Rb_Euler_Angle_ebsd_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_Euler_Angle_ebsd.CheckedChanged
        If Rb_Euler_Angle_ebsd.Checked Then
            Rb_Euler_Angle_ebsd.ForeColor = Color.GreenYellow
        Else
            Rb_Euler_Angle_ebsd.ForeColor = Color.DodgerBlue
        End If

    End Sub

    ''' <summary>
    ''' Puts the data's own min/max ranges back into the pattern-quality boxes.
    ''' </summary>
    Private Sub btn_pat_reset_minmax_Click(sender As Object, e As EventArgs) Handles btn_pat_reset_minmax.Click
        minmax_dans_TB_pat()

    End Sub

    ''' <summary>
    ''' BC, BS and MAD ranges are always filled, with MAD rounded to 3 decimals. The other seven
    ''' quantities are filled and enabled only when BEAMX data exist; otherwise their boxes and
    ''' check boxes are disabled.
    ''' </summary>
    Private Sub minmax_dans_TB_pat()

        TB_pat_min_BC.Text = lo_EBSD.BCMin.ToString : TB_pat_max_BC.Text = lo_EBSD.BCMax.ToString
        TB_pat_min_BS.Text = lo_EBSD.BSMin.ToString : TB_pat_max_BS.Text = lo_EBSD.BSMax.ToString
        TB_pat_min_MAD.Text = Math.Round((lo_EBSD.MADMin), 3).ToString : TB_pat_max_MAD.Text = Math.Round((lo_EBSD.MADMax), 3).ToString

        ' BEAMX being present is taken as the sign that bands, beam, DD, PC and PQ ranges are
        ' available.
        If Not lo_EBSD.BEAMX Is Nothing Then
            TB_pat_min_Bands.Text = lo_EBSD.BANDMin.ToString : TB_pat_max_Bands.Text = lo_EBSD.BANDMax.ToString
            TB_pat_min_BeamX.Text = lo_EBSD.BeamXMin.ToString : TB_pat_max_BeamX.Text = lo_EBSD.BeamXMax.ToString
            TB_pat_min_BeamY.Text = lo_EBSD.BeamYMin.ToString : TB_pat_max_BeamY.Text = lo_EBSD.BeamYMax.ToString
            TB_pat_min_DD.Text = lo_EBSD.DDmin.ToString : TB_pat_max_DD.Text = lo_EBSD.DDmax.ToString
            TB_pat_min_PCX.Text = lo_EBSD.PCXMin.ToString : TB_pat_max_PCX.Text = lo_EBSD.PCXMax.ToString
            TB_pat_min_PCY.Text = lo_EBSD.PCYMin.ToString : TB_pat_max_PCY.Text = lo_EBSD.PCYMax.ToString
            TB_pat_min_PQ.Text = lo_EBSD.PQMin.ToString : TB_pat_max_PQ.Text = lo_EBSD.PQMax.ToString
            TB_pat_min_Bands.Enabled = True : TB_pat_max_Bands.Enabled = True
            TB_pat_min_BeamX.Enabled = True : TB_pat_max_BeamX.Enabled = True
            TB_pat_min_BeamY.Enabled = True : TB_pat_max_BeamY.Enabled = True
            TB_pat_min_DD.Enabled = True : TB_pat_max_DD.Enabled = True
            TB_pat_min_PCX.Enabled = True : TB_pat_max_PCX.Enabled = True
            TB_pat_min_PCY.Enabled = True : TB_pat_max_PCY.Enabled = True
            TB_pat_min_PQ.Enabled = True : TB_pat_max_PQ.Enabled = True
            CB_pat_Bands.Enabled = True
            CB_pat_BeamX.Enabled = True
            CB_pat_BeamY.Enabled = True
            CB_pat_DD.Enabled = True
            CB_pat_PCX.Enabled = True
            CB_pat_PCY.Enabled = True
            CB_pat_PQ.Enabled = True
        Else
            TB_pat_min_Bands.Enabled = False : TB_pat_max_Bands.Enabled = False
            TB_pat_min_BeamX.Enabled = False : TB_pat_max_BeamX.Enabled = False
            TB_pat_min_BeamY.Enabled = False : TB_pat_max_BeamY.Enabled = False
            TB_pat_min_DD.Enabled = False : TB_pat_max_DD.Enabled = False
            TB_pat_min_PCX.Enabled = False : TB_pat_max_PCX.Enabled = False
            TB_pat_min_PCY.Enabled = False : TB_pat_max_PCY.Enabled = False
            TB_pat_min_PQ.Enabled = False : TB_pat_max_PQ.Enabled = False
            CB_pat_Bands.Enabled = False
            CB_pat_BeamX.Enabled = False
            CB_pat_BeamY.Enabled = False
            CB_pat_DD.Enabled = False
            CB_pat_PCX.Enabled = False
            CB_pat_PCY.Enabled = False
            CB_pat_PQ.Enabled = False
        End If
    End Sub


End Class

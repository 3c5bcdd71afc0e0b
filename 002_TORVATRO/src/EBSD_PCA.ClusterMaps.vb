' Clusters the PCA scores with k-means on two chosen principal components, lists cluster
' statistics in a tree view, and draws or exports cluster maps from the resulting labels.
' find_clusters fills the shared clusters, labels_clusters and, in grain mode, prop_surf fields,
' and btn_redraw_maps_Click reads clusters and labels_clusters, so clustering has to run before a
' redraw. Each data row is either a pixel or a grain, set by RB_On_Pixels and RB_On_grains; in
' grain mode row j is grain j+1, because the grain arrays start at 1. The other handlers keep the
' quality and contribution options exclusive, count checked export nodes and append chosen files
' to the batch arrays.
Imports Accord.MachineLearning
Imports Accord.Math
Imports Accord.Statistics
Imports System.IO
Imports System.Math

Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' If clustering throws, the exception goes straight to the message box and GRAPH_PCA is not
    ''' called.
    ''' </summary>
    Private Sub btn_make_map_Click(sender As Object, e As EventArgs) Handles btn_make_map.Click

        Try
            find_clusters()
            GRAPH_PCA()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub trace_profil_cluster()

        Dim list_cluster(clusters.Count - 1, nb_var - 1)
        Dim profil_moy_cluster(nb_var - 1) As Single

        For i = 0 To clusters.Count - 1
            For j = 0 To nb_data - 1
                If i = labels_clusters(j) Then
                    For I3 = 0 To nb_var - 1
                        list_cluster(i, I3) += data_matrix(I3, j)
                    Next
                End If
            Next
        Next

    End Sub

    Private Sub find_clusters()

        ' Builds one two-coordinate row per data point from the principal-component columns picked
        ' in the up-downs, which count from 1, hence the -1.
        Dim points_matrice()() As Double
        ReDim Preserve points_matrice(nb_data - 1)
        For iii = 0 To nb_data - 1
            ReDim Preserve points_matrice(iii)(1)
            points_matrice(iii)(0) = Matrice_CompPrin(iii, NUD_CPA_X_axis.Value - 1)
            points_matrice(iii)(1) = Matrice_CompPrin(iii, NUD_CPA_Y_axis.Value - 1)
        Next
        Dim kmeans As KMeans
        ' The number of clusters comes from the form, and the initial centroids are seeded with
        ' the PamBuild strategy instead of random seeding.
        kmeans = New KMeans(k:=NUD_nb_clusters.Value)
        kmeans.UseSeeding = Seeding.PamBuild

        clusters = kmeans.Learn(points_matrice)
        ' Decide gives each point a cluster index starting at 0, and the map and export code later
        ' matches those indices against labels_clusters.
        labels_clusters = clusters.Decide(points_matrice)
        Dim unit_data As String = " gr"
        If RB_On_Pixels.Checked Then unit_data = " px"

        ' The surface fraction of cluster cl is the summed surface of its grains over the total
        ' surface. For example, surfaces 2, 3 and 5 with labels 0, 1 and 0 give prop_surf of 0.7
        ' and 0.3.
        Dim total_surf As Single = 0
        If RB_On_grains.Checked Then
            ReDim prop_surf(clusters.Count - 1)
            For i = 1 To nbgrain
                total_surf += surface(i)
            Next
            For cl = 0 To clusters.Count - 1
                For i = 1 To nbgrain
                    If labels_clusters(i - 1) = cl Then prop_surf(cl) += surface(i)
                Next
                prop_surf(cl) = prop_surf(cl) / total_surf
            Next
        Else : prop_surf = Nothing

        End If

        'Display Stats
        TreeView_data_info.Nodes.Clear()
        ' Node 0 holds the count, then one proportion node per cluster, plus one surface-fraction
        ' node per cluster in grain mode. len_ODF records how many proportion nodes there are, so
        ' later nodes can be coloured by computed index.
        TreeView_data_info.Nodes.Add("Nb of Clusters: " & clusters.Count.ToString)
        TreeView_data_info.Nodes(0).ForeColor = Color.GhostWhite
        Dim len_ODF = 0
        If RB_On_Pixels.Checked Then
            For i = 0 To clusters.Count - 1
                ' Proportions(i) is the fraction of points in cluster i, so multiplying by nb_data
                ' gives a count of pixels or grains.
                TreeView_data_info.Nodes.Add("Proportions: " & (i + 1).ToString & ": " & Math.Round(clusters.Proportions(i) * 100, 2).ToString & "% - " & (clusters.Proportions(i) * (nb_data)).ToString & unit_data)
                TreeView_data_info.Nodes(i + 1).ForeColor = ModulepublicDeclarations.labels_clusters_couleurs(i)
            Next
            len_ODF = clusters.Count
        Else
            For i = 0 To clusters.Count - 1
                TreeView_data_info.Nodes.Add("Proportions: " & (i + 1).ToString & ": " & Math.Round(clusters.Proportions(i) * 100, 2).ToString & "% [nb Frac] " & (clusters.Proportions(i) * (nb_data)).ToString & unit_data)
                TreeView_data_info.Nodes(i + 1).ForeColor = ModulepublicDeclarations.labels_clusters_couleurs(i)
            Next
            For i = 0 To clusters.Count - 1
                TreeView_data_info.Nodes.Add("Proportions: " & (i + 1).ToString & ": " & Math.Round(prop_surf(i) * 100, 2).ToString & "% [Surf Frac]")
                TreeView_data_info.Nodes(i + 1 + clusters.Count).ForeColor = ModulepublicDeclarations.labels_clusters_couleurs(i)

            Next
            ' In grain mode both proportion blocks are present. For example, 3 clusters give
            ' len_ODF 6, so the centroid nodes sit at 7 to 9.
            len_ODF = 2 * clusters.Count

        End If

        For i = 0 To clusters.Count - 1
            ' The two centroid coordinates are positions on the chosen X and Y components.
            TreeView_data_info.Nodes.Add("Centroids cluster " & (i + 1).ToString & " X / Y: " & Math.Round(clusters(i).Centroid(0), 3).ToString & " / " & Math.Round(clusters(i).Centroid(1), 3).ToString)
            TreeView_data_info.Nodes(i + 1 + len_ODF).ForeColor = ModulepublicDeclarations.labels_clusters_couleurs(i)
        Next

        For i = 0 To clusters.Count - 1
            For j = 0 To 1
                TreeView_data_info.Nodes.Add("Covariance cluster " & (i + 1).ToString & ": " & Math.Round(clusters(i).Covariance(j)(0), 3).ToString & " / " & Math.Round(clusters(i).Covariance(j)(1), 3).ToString)
                ' Each cluster adds two covariance rows. With 3 clusters in pixel mode, cluster 0
                ' row 0 lands at node 2*0+0+1+3+3 = 7, right after the centroid nodes 4 to 6.
                TreeView_data_info.Nodes(2 * i + j + 1 + len_ODF + clusters.Count).ForeColor = ModulepublicDeclarations.labels_clusters_couleurs(i)
            Next
        Next

    End Sub


    Private Sub btn_redraw_maps_Click(sender As Object, e As EventArgs) Handles btn_redraw_maps.Click

        Dim nuD_scale As Integer = Int(Raman_Form.NuD_Scale.Value)
        Dim smooth_neig As Integer = Int(NuD_Smooth.Value)

        Dim colorbar_Max_use As une_colorbar = ModulepublicDeclarations.colorbar_Max_Single_Peak
        Dim colorbar_Max_pos_use As une_colorbar = ModulepublicDeclarations.colorbar_Max_Single_Peak


        Try
            ' Walks the list backwards so that removing an item does not shift entries still to be
            ' visited, and any error during removal is ignored.
            For i = listmap.Count - 1 To 0 Step -1
                Dim strt As String = listmap.Item(i).titre
                If listmap.Item(i).titre.StartsWith("Cluster") Then listmap.Remove(listmap.Item(i))
            Next
        Catch ex As Exception
        End Try

        Dim pos_0_max_data_3(0) As Single

        ' The overlay values stay zero unless one option is checked, and the checkbox handlers
        ' below allow at most one of them.
        Dim data(nb_data - 1) As Single
        If CB_map_quality.Checked Then
            For i = 0 To nb_data - 1
                data(i) = Qualites12(i)
            Next
        End If

        If CB_map_contrib.Checked Then
            For i = 0 To nb_data - 1
                data(i) = Contributions12(i)
            Next
        End If

        Dim titre As String = "Clusters"
        ' The previous cluster map is dropped before a new MAP object replaces it.
        listmap.Remove(map_EBSD_clusters)
        map_EBSD_clusters = New MAP
        map_EBSD_clusters.unite = ""
        map_EBSD_clusters.titre = titre
        map_EBSD_clusters.COMMENTAIRE = "Comment: " & titre
        map_EBSD_clusters.legendetype = "Clusters_PCA"
        Dim name_out As String = "Clusters" & "__"
        map_EBSD_clusters.nommap = name_out

        ' Grain and pixel maps both colour by labels_clusters, and each writes a PNG named from
        ' the Clusters__ prefix and the data file name.
        If RB_On_grains.Checked Then
            ' At most the first 8 characters of FileSansExt are used in the file name.
            map_EBSD_clusters.faitunemapgrain_PCA(labels_clusters, data, lo_EBSD.ifois, DirName_TORVATRO & "\" & name_out & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, 0, 0)
        Else
            map_EBSD_clusters.faitunemap_pixels_PCA(labels_clusters, data, "tt", Color.White, 0, 1, lo_EBSD.ifois, DirName_TORVATRO & "\" & name_out & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, 0, 0)
        End If
        ' Removing and then adding leaves the map once, at the end of the list, before the list
        ' view is rebuilt.
        listmap.Remove(map_EBSD_clusters)
        listmap.Add(map_EBSD_clusters)
        EBSD_Interface.CreateMyListView()


        ' currentmap has to point at the new map before redraw shows it.
        currentmap = map_EBSD_clusters
        EBSD_Interface.redraw(currentmap)


        If CB_Export_ATEXFILE.Checked Then


            ' Writes one file per cluster, numbered from 1 in the file name while the label
            ' compared is i.
            For i = 0 To clusters.Count - 1
                Dim FileToCreate As String = DirName_TORVATRO & "\" & FileSansExt & "_Cluster_" & (i + 1).ToString & ".ebsd.torvatro"
                ' A fresh mask of the image size per cluster, with every cell 0 until a pixel is
                ' marked.
                Dim subset_array(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer

                If RB_On_grains.Checked Then

                    ' For each grain in the cluster, the image is scanned for pixels carrying that
                    ' grain number. Once the marked count reaches NbPixInGrain(js), the jump to
                    ' nextgrain stops the scan, so a grain of 4 pixels ends the search at its
                    ' fourth pixel.
                    For js = 1 To nbgrain
                        If labels_clusters(js - 1) = i Then
                            Dim cnt_idx As Integer = 0
                            For k = 0 To lo_EBSD.NbpixX - 1
                                For j = 0 To lo_EBSD.NbpixY - 1
                                    If js = igrain(k, j) Then
                                        subset_array(CInt(k), CInt(j)) = 1
                                        cnt_idx = cnt_idx + 1
                                        If NbPixInGrain(js) = cnt_idx Then GoTo nextgrain
                                    End If
                                Next
                            Next
                        End If
nextgrain:
                    Next

                    ' A cluster with no pixels leaves min at 1000000000 and max at -1 when these
                    ' are passed to write_torvatro_subset.
                    Dim minposX As Integer = 1000000000
                    Dim minposY As Integer = 1000000000
                    Dim maxposX As Integer = -1
                    Dim maxposY As Integer = -1
                    For k = 0 To lo_EBSD.NbpixX - 1
                        For j = 0 To lo_EBSD.NbpixY - 1
                            If subset_array(k, j) > 0 Then
                                subset_array(k, j) = 1
                                If k < minposX Then minposX = k
                                If j < minposY Then minposY = j
                                If k > maxposX Then maxposX = k
                                If j > maxposY Then maxposY = j
                            End If
                        Next
                    Next
                    Distrib.write_torvatro_subset(subset_array, minposX, maxposX, minposY, maxposY, FileToCreate, lo_EBSD.KIKU_flag, False, True, "")


                Else
                    For k = 0 To lo_EBSD.NbpixX - 1
                        For j = 0 To lo_EBSD.NbpixY - 1
                            ' Pixel labels are stored row by row, so with NbpixX = 100, pixel (5,
                            ' 2) reads label index 5 + 2*100 = 205.
                            If (labels_clusters(k + j * lo_EBSD.NbpixX) = i) Then
                                subset_array(CInt(k), CInt(j)) = 1
                            End If
                        Next
                    Next
                    ' In pixel mode the whole image extent is passed in place of a bounding box.
                    Distrib.write_torvatro_subset(subset_array, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, FileToCreate, lo_EBSD.KIKU_flag, False, True, "")
                End If


            Next

            ' A single confirmation is shown after all cluster files are written.
            Dim result_msg As DialogResult = (New MessageBox("The new TORVATRO files have been created in your working directory.", False, False, "succes")).ShowDialog()

        End If

    End Sub


    Private Sub CB_color_data_by_CheckedChanged(sender As Object, e As EventArgs) Handles CB_color_data_by.CheckedChanged

        ' The colour options panel is usable only while the checkbox is ticked.
        If CB_color_data_by.Checked Then
            Panel_color_data_by.Enabled = True
        Else
            Panel_color_data_by.Enabled = False
        End If

    End Sub

    Private Sub CB_map_contrib_CheckedChanged(sender As Object, e As EventArgs) Handles CB_map_contrib.CheckedChanged
        ' Unticking the quality box runs its own handler, which finds that both boxes are no
        ' longer checked and does nothing, so the two handlers do not loop.
        If (CB_map_contrib.Checked And CB_map_quality.Checked) Then
            CB_map_quality.Checked = False
        End If

    End Sub

    Private Sub CB_map_quality_CheckedChanged(sender As Object, e As EventArgs) Handles CB_map_quality.CheckedChanged

        ' This mirrors the contribution handler and keeps the two overlay options exclusive.
        If (CB_map_contrib.Checked And CB_map_quality.Checked) Then
            CB_map_contrib.Checked = False
        End If

    End Sub

    Private Sub TreeView_Export_file_Click(sender As Object, e As EventArgs) Handles TreeView_Export_file.Click

        Dim count_profits = 0
        ' Only the top-level nodes are counted, since Nodes enumerates just the roots.
        For Each node As TreeNode In TreeView_Export_file.Nodes
            If node.Checked = True Then count_profits += 1
        Next
        lbl_nb_prof.Text = count_profits.ToString

    End Sub

    Private Sub btn_data1_Click(sender As Object, e As EventArgs) Handles btn_data1.Click

        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = "*.ebsd.torvatro|*.ebsd.torvatro"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog1.FileName <> String.Empty Then
                ' The counter grows first, and start_idx marks where the new files begin. With 2
                ' files already loaded and 3 chosen, the counter becomes 5 and slots 2 to 4 are
                ' filled.
                nbfilebatching += OpenFileDialog1.FileNames.Length
                Dim start_idx As Integer = nbfilebatching - OpenFileDialog1.FileNames.Length
                ' Preserve keeps the entries from earlier selections while the four parallel
                ' arrays grow together.
                ReDim Preserve DirName_TORVATRO_batch(nbfilebatching - 1), datafilefull_TORVATRO_batch(nbfilebatching - 1), FileExtension_TORVATRO_batch(nbfilebatching - 1), FileSansExt_TORVATRO_batch(nbfilebatching - 1)
                For i = 0 To OpenFileDialog1.FileNames.Length - 1
                    DirName_TORVATRO_batch(i + start_idx) = Path.GetDirectoryName(OpenFileDialog1.FileNames(i))
                    datafilefull_TORVATRO_batch(i + start_idx) = Path.GetFullPath(OpenFileDialog1.FileNames(i))
                    ' This takes the last three characters of the full path, so a .ebsd.torvatro file
                    ' gives "tex".
                    FileExtension_TORVATRO_batch(i + start_idx) = Mid$(datafilefull_TORVATRO_batch(i + start_idx), Len(datafilefull_TORVATRO_batch(i + start_idx)) - 2, 3)
                    FileSansExt_TORVATRO_batch(i + start_idx) = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileNames(i))
                    ' Each full path is added to the text box, so the box lists every file chosen
                    ' so far.
                    TB_listfile.Text += datafilefull_TORVATRO_batch(i + start_idx) & vbCrLf

                Next
                label_progress.Text = (nbfilebatching).ToString & " loaded files"
                label_progress.Visible = True

            End If

        End If
    End Sub

End Class

' Runs batch clustering of grains over several EBSD map files. Each file is opened in turn into
' the shared lo_EBSD state, its grains are detected, and each checked option adds one per-grain
' value to a single feature matrix that holds the grains of all files side by side. K-means then
' groups every grain of every file at once. The labels are split back per file and written as
' area-weighted cluster percentages to two semicolon-separated text files. In grain mode a cluster
' map image is also made for each file. The click handler runs les_param first so the feature
' count matches the checked boxes.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math.Optimization.Losses
Imports Accord.Math
Imports Accord.Math.Decompositions
Imports Accord.Statistics
Imports Accord.Statistics.Analysis
Imports Accord.MachineLearning
Imports Accord.Statistics.Distributions.Univariate
Imports Accord.Statistics.Distributions.Fitting
Imports Accord.Statistics.Distributions.DensityKernels
Imports System.Math
Imports System.Drawing
Imports LiveCharts.Wpf
Imports System.IO
Imports Accord.Controls

Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    Structure moy_ecartype
        Dim moy As Double
        Dim ecartype As Double
    End Structure

    '===================================
    'Klusters and PCA for batching

    Private Sub klusters_only()
        ' databatch has one row per checked feature and one column per grain; file i fills columns
        ' yy to yy+nbgrainbatch(i)-1, so files with 40 and 25 grains use columns 0-39 and 40-64.
        flag_report_batch = True


        'First step: Klusters
        'Saving sizes of each file to be able to link the kluster to one grain in one file
        Dim databatch(,) As Single
        ' Each file's grain count is kept so the concatenated cluster labels can later be cut back
        ' into per-file pieces.
        Dim nbgrainbatch(nbfilebatching - 1) As Integer
        Dim yy As Integer = 0

        ' These jagged arrays hold one flat pixel array per file, indexed y*width + x; their
        ' contents differ from their names, as the copies below show.
        Dim surfgrainbatch()() As Single
        ReDim Preserve surfgrainbatch(nbfilebatching - 1)
        Dim BC_batch()() As Integer
        ReDim Preserve BC_batch(nbfilebatching - 1)
        Dim igrain_batch()() As Single
        ReDim Preserve igrain_batch(nbfilebatching - 1)
        Dim Phase_batch()() As Single
        ReDim Preserve Phase_batch(nbfilebatching - 1)
        ' Grain count, width and height per file, stored as Single and later used to rebuild the
        ' 2D maps.
        Dim nbphaser(nbfilebatching - 1), nblonx(nbfilebatching - 1), nbloni(nbfilebatching - 1) As Single
        nb_data = 0 'nombre total de grains pour la Klustering
        yy = 0
        For i = 0 To nbfilebatching - 1

            ' Every shared per-map array is emptied before the next file is opened, so results
            ' left by the previous map are not read for this one.
            itriple = Nothing
            GrSize = Nothing
            NbNbg = Nothing
            gnd12 = Nothing
            igrain = Nothing
            nbtriplegrain = Nothing
            triplelistgrain_X = Nothing
            triplelistgrain_Y = Nothing
            ladesograv = Nothing
            ladesoaver = Nothing
            ladesocustom = Nothing
            lacurvgrav1 = Nothing
            lacurvgrav2 = Nothing
            lacurvgrav3 = Nothing
            ladesoaver1 = Nothing
            ladesoaver2 = Nothing
            ladesoaver3 = Nothing
            ladesocustom1 = Nothing
            ladesocustom2 = Nothing
            ladesocustom3 = Nothing
            GrSize = Nothing
            GrElliptic = Nothing
            GrEllAngle = Nothing
            NbNbg = Nothing

            avdesograv = Nothing
            avdesoaver = Nothing

            laschmid = Nothing
            laschmid_p = Nothing
            laschmid_d = Nothing

            map_prop_TE = Nothing
            map_prop_E = Nothing
            map_prop_TC = Nothing
            map_prop_ER = Nothing
            map_prop_ML = Nothing
            map_prop_PE = Nothing

            gnd12 = Nothing
            gnd13 = Nothing
            gnd21 = Nothing
            gnd23 = Nothing
            gnd33 = Nothing
            normgnd = Nothing
            GND12c = Nothing
            GND13c = Nothing
            GND21c = Nothing
            GND23c = Nothing
            GND33c = Nothing
            GND11c = Nothing
            GND22c = Nothing
            GND31c = Nothing
            GND32c = Nothing
            gnd11 = Nothing
            gnd22 = Nothing
            gnd31 = Nothing
            gnd32 = Nothing
            normgnd3D = Nothing
            dcl13 = Nothing
            dcl23 = Nothing
            dcl33 = Nothing
            dcl11 = Nothing
            dcl21 = Nothing
            dcl31 = Nothing
            dcl12 = Nothing
            dcl22 = Nothing
            dcl32 = Nothing

            gnd11_smooth = Nothing
            gnd12_smooth = Nothing
            gnd13_smooth = Nothing
            gnd21_smooth = Nothing
            gnd22_smooth = Nothing
            gnd23_smooth = Nothing
            gnd31_smooth = Nothing
            gnd32_smooth = Nothing
            gnd33_smooth = Nothing

            ' Order matters: the file replaces lo_EBSD, then min/max and the misorientation axis
            ' map are computed, and grain detection runs before igrain, nbgrain and surface are
            ' read below.
            MAIN.OPEN_TORVATRO_FILE(datafilefull_TORVATRO_batch(i), Nothing)
            lo_EBSD.ttheta = Nothing 'pour ne pas creer les desorientations a l'ouverture du fichier
            lo_EBSD.findminmax()
            lo_EBSD.desoaxecarte(False)
            Dim newobjBrowse As Grain_Detection
            newobjBrowse = New Grain_Detection
            newobjBrowse.detectgr(False, True, False, True)

            ' GND is computed with the reference step forced on at 0.15, then the box is unchecked
            ' again; normgnd is read further down.
            If CB_BATCH_GND.Checked = True Then
                EBSD_Interface.CB_GND_refstep.Checked = True
                EBSD_Interface.NUD_refstep.Value = 0.15
                EBSD_Interface.calcul_GND()
                EBSD_Interface.CB_GND_refstep.Checked = False
            End If
            ' Either GOS option needs this averaging, since ladesoaver and Gosoverd are read
            ' below.
            If CB_BATCH_GOS.Checked = True Or CB_BATCH_GOSd.Checked = True Then
                Dim newGOSBrowse As Internal
                newGOSBrowse = New Internal

                newGOSBrowse.vazyaverage(True, True)

            End If

            ' Flattening with x outer and y inner, index y*NbpixX + x; on a 100-pixel-wide map,
            ' pixel (3,2) goes to 203.
            ReDim Preserve BC_batch(i)(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
            Dim v As Integer = 0
            For xx = 0 To lo_EBSD.NbpixX - 1
                For yyy = 0 To lo_EBSD.NbpixY - 1
                    v = yyy * lo_EBSD.NbpixX + xx
                    BC_batch(i)(v) = igrain(xx, yyy)
                Next
            Next

            ReDim Preserve igrain_batch(i)(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
            v = 0
            For xx = 0 To lo_EBSD.NbpixX - 1
                For yyy = 0 To lo_EBSD.NbpixY - 1
                    v = yyy * lo_EBSD.NbpixX + xx
                    igrain_batch(i)(v) = lo_EBSD.Phase(xx, yyy)
                Next
            Next

            ReDim Preserve Phase_batch(i)(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
            v = 0
            For xx = 0 To lo_EBSD.NbpixX - 1
                For yyy = 0 To lo_EBSD.NbpixY - 1
                    v = yyy * lo_EBSD.NbpixX + xx
                    Phase_batch(i)(v) = lo_EBSD.BC(xx, yyy)
                Next
            Next

            nbphaser(i) = nbgrain
            nblonx(i) = lo_EBSD.NbpixX
            nbloni(i) = lo_EBSD.NbpixY


            ' nb_data is the running grain total over all files opened so far and sets the column
            ' count of databatch.
            nb_data = nb_data + nbgrain
            nbgrainbatch(i) = nbgrain
            nb_var = nb_var_batch

            ' surface is numbered from grain 1, so grain g is stored at position g-1.
            ReDim Preserve surfgrainbatch(i)(nbgrain - 1)
            For surf = 0 To nbgrain - 1
                surfgrainbatch(i)(surf) = surface(surf + 1)
            Next surf
            ' ReDim Preserve can only resize the last dimension, which is why grains are the
            ' second index; nb_var must be the same for every file.
            ReDim Preserve databatch(nb_var - 1, nb_data - 1)

            Dim datasurf(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            ' datamoyg is read from index 1 to nbgrain, matching grain numbers; index 0 is not
            ' copied.
            Dim datamoyg(nbgrain) As Single

            ' iactif picks the row: rows are filled in the order GND, GOS, GOSd, cells, skipping
            ' unchecked ones, so with only GOS and cells checked GOS is row 0 and cells row 1.
            Dim iactif As Integer = -1
            If CB_BATCH_GND.Checked = True Then
                iactif += 1
                For xx = 0 To lo_EBSD.NbpixX - 1
                    For yyy = 0 To lo_EBSD.NbpixY - 1
                        Dim vv As Integer = yyy * lo_EBSD.NbpixX + xx
                        datasurf(xx, yyy) = normgnd(vv)
                    Next
                Next
                datamoyg = average_per_grain_2D_nbgrain(datasurf)
                For xx = 1 To nbgrainbatch(i)
                    databatch(iactif, xx - 1 + yy) = datamoyg(xx)
                Next
            End If
            If CB_BATCH_GOS.Checked = True Then
                iactif += 1
                For xx = 0 To lo_EBSD.NbpixX - 1
                    For yyy = 0 To lo_EBSD.NbpixY - 1
                        Dim vv As Integer = yyy * lo_EBSD.NbpixX + xx
                        datasurf(xx, yyy) = ladesoaver(vv)
                    Next
                Next
                datamoyg = average_per_grain_2D_nbgrain(datasurf)
                For xx = 1 To nbgrainbatch(i)
                    databatch(iactif, xx - 1 + yy) = datamoyg(xx)
                Next
            End If
            If CB_BATCH_GOSd.Checked = True Then
                'pour le misorientationmoyen par grain
                iactif += 1
                ' Gosoverd is already per grain, so no pixel averaging is done for this feature.
                For xx = 1 To nbgrainbatch(i)
                    databatch(iactif, xx - 1 + yy) = Gosoverd(xx)
                Next
            End If
            If CB_BATCH_CELLS.Checked = True Then

                iactif += 1

                ' nbgrain is saved and restored around cell detection so the count used for this
                ' file stays the one from grain detection.
                Dim nbgrains As Integer = nbgrain
                Dim newcellBrowse As Grain_Detection
                newcellBrowse = New Grain_Detection
                N_Step_G = 5
                I_Step_G = 0


                newcellBrowse.detectcell(False, False, False)
                N_Step_G = 0
                I_Step_G = 0
                nbgrain = nbgrains


                For xx = 1 To nbgrainbatch(i)
                    ' Example: a grain of surface 200 whose cells average 50 gives 1 - 50/200 =
                    ' 0.75.
                    databatch(iactif, xx - 1 + yy) = 1 - average_surfcell_in_grain(xx) / surfgrainbatch(i)(xx - 1)
                Next
            End If
            label_progress.Text = (i + 1).ToString & " / " & nbfilebatching.ToString
            ' yy moves to the first column of the next file.
            yy = yy + nbgrainbatch(i)
        Next i


        'PCA a faire ? si non calcul des clusters non pondérés

        'klusters
        nb_var = nb_var_batch

        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)
        ReDim var_label(nb_var - 1)
        ReDim lescouleurs(nb_var - 1)

        Dim m As Double()()

        ' KMeans.Learn takes one array per sample, so the matrix is transposed to one row per
        ' grain; the four copies cover the at most four options.
        ReDim Preserve m(nb_data - 1)
        For j = 0 To nb_data - 1
            ReDim Preserve m(j)(nb_var - 1)

            If nb_var > 0 Then m(j)(0) = databatch(0, j)
            If nb_var > 1 Then m(j)(1) = databatch(1, j)
            If nb_var > 2 Then m(j)(2) = databatch(2, j)
            If nb_var > 3 Then m(j)(3) = databatch(3, j)
        Next
        Dim kmeans_batch As KMeans
        ' The cluster count comes from NUD_nb_clusters; Learn fits the centroids and Decide gives
        ' each grain a label 0..k-1, in the same concatenated order as databatch.
        kmeans_batch = New KMeans(Convert.ToInt32(NUD_nb_clusters.Value))
        kmeans_batch.UseSeeding = Seeding.Parallel
        clusters = kmeans_batch.Learn(m)
        labels_clusters = clusters.Decide(m)

        ' Variables are labelled "1".."nb_var" and coloured along the jet scale.
        For iterateur = 0 To nb_var - 1
            var_label(iterateur) = (iterateur + 1).ToString
            lescouleurs(iterateur) = jetcolorbar(0, nb_var - 1, iterateur)
        Next
        For iterateur = 0 To nb_data - 1
            data_label(iterateur) = (iterateur + 1).ToString
        Next
        CMB_color_data.Items.Clear()
        CMB_color_data.Items.Add("Quality")
        CMB_color_data.Items.Add("Contributions")
        CMB_color_data.SelectedItem = CMB_color_data.Items(0)

        'calcul des proportions des différents cluster par phase
        Dim k = Convert.ToInt32(NUD_nb_clusters.Value)
        ' n = 1 gives a single layer in the third dimension of the bar array.
        Dim n = 1
        Dim PhaseMap_visuClusters_bar(nbfilebatching - 1, k - 1, n - 1) As Single

        Dim clusterphase()() As Integer
        ReDim Preserve clusterphase(nbfilebatching - 1)
        For layer = 0 To n - 1


            Dim yyy As Integer = 0
            ' Labels are cut back per file by walking a cumulative offset, the same one used to
            ' fill databatch.
            For bx = 0 To nbfilebatching - 1
                ReDim Preserve clusterphase(bx)(nbgrainbatch(bx) - 1)
                For i = 0 To nbgrainbatch(bx) - 1
                    clusterphase(bx)(i) = labels_clusters(i + yyy)
                Next
                yyy = yyy + nbgrainbatch(bx)
            Next

            'calcul de la proportion

            'je met dans Phasermap_visuClusters la valeur pour sa variable courante

            Dim nbphasebatchclusters(nbfilebatching - 1, k - 1)
            ' Total grain area per file, the denominator of the percentages.
            Dim nbsurfbyphasebatchclusters(nbfilebatching - 1) As Single
            For bx = 0 To nbfilebatching - 1

                For i = 0 To nbgrainbatch(bx) - 1
                    nbsurfbyphasebatchclusters(bx) = nbsurfbyphasebatchclusters(bx) + surfgrainbatch(bx)(i)
                    ' The cluster label is used directly as column index, which holds because
                    ' Decide returns 0..k-1.
                    nbphasebatchclusters(bx, clusterphase(bx)(i)) += surfgrainbatch(bx)(i)
                Next
            Next
            For bx = 0 To nbfilebatching - 1
                For by = 0 To k - 1

                    ' Percent of the file's grain area in each cluster; grains of area 30 in
                    ' cluster 0 and 70 in cluster 1 give 30 and 70.
                    nbphasebatchclusters(bx, by) = (nbphasebatchclusters(bx, by) / nbsurfbyphasebatchclusters(bx)) * 100
                    PhaseMap_visuClusters_bar(bx, by, layer) = nbphasebatchclusters(bx, by)
                Next
            Next
            ' Written in the first file's folder; each line is the file name followed by
            ' ";p0;p1;..." for the k clusters.
            Dim msg As New StreamWriter(DirName_TORVATRO_batch(0) & "\" & "TORVATRO_OUT_Cluster_batch.txt")
            For ic = 0 To nbfilebatching - 1
                Dim maligne As String = ""
                For ir = 0 To k - 1
                    maligne = maligne & ";" & nbphasebatchclusters(ic, ir).ToString
                Next
                msg.WriteLine(FileSansExt_TORVATRO_batch(ic) & maligne)
            Next
            msg.Close()
        Next layer

        ' One line per file and per layer; with a single layer it holds the same percentages as
        ' the first file.
        Dim msgrep As New StreamWriter(DirName_TORVATRO_batch(0) & "\" & "TORVATRO_OUT_Cluster_batch_rep.txt")
        For ic = 0 To nbfilebatching - 1
            For ir = 0 To n - 1
                Dim maligne As String = ""
                For ia = 0 To k - 1
                    maligne = maligne & ";" & PhaseMap_visuClusters_bar(ic, ia, ir).ToString
                Next
                msgrep.WriteLine(FileSansExt_TORVATRO_batch(ic) & maligne)
            Next
        Next
        msgrep.Close()
        ' This For reuses the variable n declared above, so n no longer holds the layer count
        ' after this loop.
        For n = 0 To nbfilebatching - 1

            Dim nom As String = "Clusters"
            ' The cluster map is removed from listmap and rebuilt for each file.
            listmap.Remove(map_EBSD_clusters)
            map_EBSD_clusters = New MAP
            map_EBSD_clusters.unite = ""
            map_EBSD_clusters.titre = nom
            map_EBSD_clusters.COMMENTAIRE = "Comment: " & nom
            map_EBSD_clusters.legendetype = "Clusters_PCA"
            Dim nommapstuff As String = "Clusters" + "__"

            map_EBSD_clusters.nommap = nommapstuff
            ' The flat arrays are unfolded back into 2D maps using the same y*width + x index.
            Dim matricecluster(nblonx(n) - 1, nbloni(n) - 1) As Integer

            Dim j As Integer = 0
            For x = 0 To nblonx(n) - 1
                For y = 0 To nbloni(n) - 1
                    j = y * nblonx(n) + x
                    matricecluster(x, y) = BC_batch(n)(j)
                Next y
            Next x

            Dim phaserr(nblonx(n) - 1, nbloni(n) - 1) As Single
            For x = 0 To nblonx(n) - 1
                For y = 0 To nbloni(n) - 1
                    j = y * nblonx(n) + x
                    phaserr(x, y) = igrain_batch(n)(j)
                Next y
            Next x
            Dim gndmatricetot_plome(nblonx(n) - 1, nbloni(n) - 1) As Single
            For x = 0 To nblonx(n) - 1
                For y = 0 To nbloni(n) - 1
                    j = y * nblonx(n) + x
                    gndmatricetot_plome(x, y) = Phase_batch(n)(j)
                Next y
            Next x

            ' Only in grain mode is the cluster image drawn; it is saved as a png named after the
            ' file in that file's own folder.
            If RB_On_grains.Checked = True Then
                map_EBSD_clusters.faitunemapgrain_PCA_batch(nbphaser(n), matricecluster, phaserr, gndmatricetot_plome, nblonx(n), nbloni(n), clusterphase(n), lo_EBSD.ifois, DirName_TORVATRO_batch(n) & "\" & FileSansExt_TORVATRO_batch(n) & ".png", True, 0, 0)
            End If
        Next n


        ' Once the batch is done, the Graphics tab is enabled, shown and highlighted, and the
        ' results panels are made visible.
        Btn_Graphics.Enabled = True
        Tab_Control_PCA.SelectTab(Graphics)
        Btn_Graphics.ForeColor = Color.GreenYellow
        Btn_Data.ForeColor = Color.DimGray


        Panel_clusters.Visible = True
        Panel_results.Visible = True


    End Sub
    Private Sub btn_do_report_batching_Click(sender As Object, e As EventArgs) Handles btn_do_report_batching.Click
        ' les_param must run first, since klusters_only sizes its matrices with nb_var_batch.
        Call les_param()
        If RB_PCA_CLUSTERS.Checked = True Then
            Call PCA_and_klusters()
        Else
            klusters_only()
        End If
    End Sub
    Private Sub les_param()
        ' One feature is counted per checked box, in the same order klusters_only assigns rows, so
        ' the count ranges from 0 to 4.
        nb_var_batch = 0
        If CB_BATCH_GND.Checked = True Then nb_var_batch += 1
        If CB_BATCH_GOS.Checked = True Then nb_var_batch += 1
        If CB_BATCH_GOSd.Checked = True Then nb_var_batch += 1
        If CB_BATCH_CELLS.Checked = True Then nb_var_batch += 1
    End Sub


    Private Sub nud_clust_batch_ValueChanged(sender As Object, e As EventArgs) Handles nud_clust_batch.ValueChanged
        ' The two spinners mirror each other; the echo stops once both hold the same value, as
        ' setting an unchanged value raises no further event.
        NUD_nb_clusters.Value = nud_clust_batch.Value
    End Sub


    Private Sub NUD_nb_clusters_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nb_clusters.ValueChanged
        nud_clust_batch.Value = NUD_nb_clusters.Value
    End Sub


    Private Sub Btn_Data_Click(sender As Object, e As EventArgs) Handles Btn_Data.Click, Btn_Graphics.Click

        Try

            ' Every button in the panel is reset to the plain look before the clicked one is
            ' highlighted.
            Call color_bouton_menu(FlowLayoutPanel10, 0)
            For Each btn As Object In FlowLayoutPanel10.Controls
                If TypeOf (btn) Is Button Then
                    btn.ForeColor = Color.GhostWhite
                    btn.FlatAppearance.BorderSize = 0
                End If
            Next btn
            Dim mybtn As Button = sender
            Dim couleur As Color
            ' The clicked button's back colour is reused at full opacity for its text and border.
            couleur = Color.FromArgb(255, mybtn.BackColor)
            mybtn.ForeColor = couleur
            mybtn.FlatAppearance.BorderColor = couleur
            mybtn.FlatAppearance.BorderSize = 1
            ' The button's name selects which tab of Tab_Control_PCA is shown.
            Select Case mybtn.Name
                Case "Btn_Data"
                    Tab_Control_PCA.SelectedTab = Data
                Case "Btn_Graphics"
                    Tab_Control_PCA.SelectedTab = Graphics
            End Select
        Catch ex As Exception

        End Try
    End Sub


    Private Sub EBSD_PCA_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The menu buttons are resized whenever the form changes size.
        Call resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
    End Sub
End Class

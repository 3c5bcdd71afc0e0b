' Runs one principal-component and clustering analysis over several EBSD map files at once. Each
' file is opened in turn, its grains are detected, and a per-grain feature vector chosen by the
' batch checkboxes is appended as new columns of one shared data matrix. PCA and clustering then
' run once on the grains of all files together, and the cluster labels are split back per file
' using each file's grain count. From these labels the area fraction of each cluster is written
' per file to a text file, and a cluster map image is drawn for each file from its saved grain,
' phase and band-contrast maps. The work goes through many form-level arrays (igrain, nbgrain,
' surface, labels_clusters) that the called routines fill and this method reads right after each
' call, so the call order matters.
Imports Accord.Fuzzy
Imports Accord.Math
Imports Accord.Statistics.Kernels
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.VisualBasic.Devices
Imports Accord.Controls
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button
Imports Accord.Math.Comparers
Imports Accord.Math.Overflow
Imports System.Security


Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    Private Sub PCA_and_klusters()

        flag_report_batch = True


        ' Feature matrix: one row per selected feature and one column per grain of every file,
        ' grown file by file.
        Dim datax(,) As Single
        ' Grain count of each file; it is used later to cut the shared label list back into
        ' per-file pieces.
        Dim nb_elem_File(nbfilebatching - 1) As Integer
        Dim compteur = 0
        ' Per-file copies of grain surfaces and of the grain, phase and band-contrast maps, kept
        ' because the global arrays are overwritten when the next file is opened.
        Dim listegnd(nbfilebatching - 1)() As Single
        Dim listemap(nbfilebatching - 1)() As Integer
        Dim listemapPhase(nbfilebatching - 1)() As Single
        Dim listemapBC(nbfilebatching - 1)() As Single
        Dim nbgrainlist(nbfilebatching - 1) As Single
        Dim i_list(nbfilebatching - 1) As Single
        Dim j_list(nbfilebatching - 1) As Single

        nb_data = 0
        compteur = 0

        For i_nbfile = 0 To nbfilebatching - 1

            ' The per-pixel and per-grain arrays are released before each file is opened, so no
            ' file's analysis starts with arrays from the previous file.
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

            MAIN.OPEN_TORVATRO_FILE(datafilefull_TORVATRO_batch(i_nbfile), Nothing)

            lo_EBSD.ttheta = Nothing

            lo_EBSD.findminmax()
            lo_EBSD.desoaxecarte(False)

            Dim Croutine As New Grain_Detection
            Croutine.detectgr(False, True, False, True)

            ' GND is computed with the reference step forced to 0.15, and the checkbox is cleared
            ' afterwards so the interface is not left in that mode.
            If (CB_BATCH_GND.Checked = True) Then
                EBSD_Interface.CB_GND_refstep.Checked = True
                EBSD_Interface.NUD_refstep.Value = 0.15D
                EBSD_Interface.calcul_GND()
                EBSD_Interface.CB_GND_refstep.Checked = False
            End If

            ' One averaging pass serves both GOS options.
            If (CB_BATCH_GOS.Checked = True Or CB_BATCH_GOSd.Checked = True) Then
                Dim Kroutine As New Internal
                Kroutine.vazyaverage(True, True)
            End If

            ' The grain map is flattened with index j * NbpixX + i; with NbpixX = 100, pixel (3,
            ' 2) goes to 203. The same formula rebuilds the map near the end.
            ReDim Preserve listemap(i_nbfile)(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
            Dim i_arrmap = 0
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    i_arrmap = j * lo_EBSD.NbpixX + i
                    listemap(i_nbfile)(i_arrmap) = igrain(i, j)
                Next
            Next

            ReDim Preserve listemapPhase(i_nbfile)(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
            i_arrmap = 0
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    i_arrmap = j * lo_EBSD.NbpixX + i
                    listemapPhase(i_nbfile)(i_arrmap) = lo_EBSD.Phase(i, j)
                Next
            Next

            ReDim Preserve listemapBC(i_nbfile)(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
            i_arrmap = 0
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    i_arrmap = j * lo_EBSD.NbpixX + i
                    listemapBC(i_nbfile)(i_arrmap) = lo_EBSD.BC(i, j)
                Next
            Next

            ' Grain count and map size are saved so the maps can be rebuilt after later files
            ' replace the globals.
            nbgrainlist(i_nbfile) = nbgrain
            i_list(i_nbfile) = lo_EBSD.NbpixX
            j_list(i_nbfile) = lo_EBSD.NbpixY
            nb_data = nb_data + nbgrain
            nb_elem_File(i_nbfile) = nbgrain
            nb_var = nb_var_batch
            ' Grain ids start at 1, so the surface of grain i+1 is stored in slot i.
            ReDim Preserve listegnd(i_nbfile)(nbgrain - 1)
            For i = 0 To nbgrain - 1
                listegnd(i_nbfile)(i) = surface(i + 1)
            Next

            ' Preserve keeps earlier files' columns. Only the last dimension may change, so the
            ' number of feature rows stays nb_var.
            ReDim Preserve datax(nb_var - 1, nb_data - 1)

            Dim mapgravcell(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            Dim arrgotogeneralvector(nbgrain) As Single

            ' ifil is the next feature row, so rows follow the fixed order GND, GOS, GOSd, cells,
            ' skipping unchecked ones.
            Dim ifil = -1
            If CB_BATCH_GND.Checked = True Then
                ifil = ifil + 1
                For i = 0 To lo_EBSD.NbpixX - 1
                    For j = 0 To lo_EBSD.NbpixY - 1
                        i_arrmap = j * lo_EBSD.NbpixX + i
                        mapgravcell(i, j) = normgnd(i_arrmap)
                    Next
                Next
                ' The per-grain average is indexed by grain id from 1, and grain ipp of this file
                ' goes to column ipp - 1 + compteur.
                arrgotogeneralvector = average_per_grain_2D_nbgrain(mapgravcell)

                For ipp = 1 To nb_elem_File(i_nbfile)
                    datax(ifil, ipp - 1 + compteur) = arrgotogeneralvector(ipp)
                Next

            End If

            If CB_BATCH_GOS.Checked = True Then
                ifil = ifil + 1
                For i = 0 To lo_EBSD.NbpixX - 1
                    For j = 0 To lo_EBSD.NbpixY - 1
                        i_arrmap = j * lo_EBSD.NbpixX + i
                        mapgravcell(i, j) = ladesoaver(i_arrmap)
                    Next
                Next
                arrgotogeneralvector = average_per_grain_2D_nbgrain(mapgravcell)
                For ipp = 1 To nb_elem_File(i_nbfile)
                    datax(ifil, ipp - 1 + compteur) = arrgotogeneralvector(ipp)
                Next

            End If

            If CB_BATCH_GOSd.Checked = True Then
                ifil = ifil + 1
                For ipp = 1 To nb_elem_File(i_nbfile)
                    datax(ifil, ipp - 1 + compteur) = Gosoverd(ipp)
                Next

            End If

            If CB_BATCH_CELLS.Checked = True Then
                ifil = ifil + 1
                ' Cell detection runs with the step counters set to 5 and is followed by a reset.
                ' nbgrain is saved and restored around it so the loop below still covers the
                ' grains of this file.
                Dim nbg = nbgrain
                Dim CROUTINE2 As New Grain_Detection
                N_Step_G = 5
                I_Step_G = 0
                CROUTINE2.detectcell(False, False, False)
                N_Step_G = 0
                I_Step_G = 0
                nbgrain = nbg
                For ipp = 1 To nb_elem_File(i_nbfile)
                    ' Cell feature is 1 minus the average cell surface over the grain surface; a
                    ' grain of 200 with cells averaging 50 gives 0.75.
                    datax(ifil, ipp - 1 + compteur) = 1 - average_surfcell_in_grain(ipp) / listegnd(i_nbfile)(ipp - 1)
                Next


            End If

            label_progress.Text = (i_nbfile + 1).ToString + " / " + nbfilebatching.ToString
            ' compteur becomes the first column of the next file. With 3 grains in file 0, file 1
            ' starts at column 3.
            compteur += nb_elem_File(i_nbfile)

        Next

        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)
        ReDim var_label(nb_var - 1)

        ReDim lescouleurs(nb_var - 1)

        ' data_matrix is sized to the final grain total and filled from datax for the PCA routine.
        For i = 0 To nb_data - 1
            For j = 0 To nb_var - 1
                data_matrix(j, i) = datax(j, i)
            Next
        Next

        For i = 0 To nb_var - 1
            var_label(i) = (i + 1).ToString
            ' Each variable gets a colour spread evenly over the jet scale from 0 to nb_var - 1.
            lescouleurs(i) = jetcolorbar(0, nb_var - 1, i)
        Next

        For i = 0 To nb_data - 1
            data_label(i) = (i + 1).ToString
        Next

        CMB_color_data.Items.Clear()
        CMB_color_data.Items.Add("Quality")
        CMB_color_data.Items.Add("Contributions")
        CMB_color_data.SelectedItem = CMB_color_data.Items(0)

        Dim nbclusters = System.Convert.ToInt32(NUD_nb_clusters.Value)
        Dim nbrepet = 1
        ' Cluster percentages are stored per file, cluster and repetition. With nbrepet = 1 the
        ' repetition loop runs once.
        Dim listeclustering_nbelemxs(nbfilebatching - 1, nbclusters - 1, nbrepet - 1) As Single
        Dim listeclusters(nbfilebatching - 1)() As Integer

        For itripleba = 0 To nbrepet - 1

            ' AnalysePCA fills labels_clusters with one label per data column, in the same column
            ' order as datax.
            AnalysePCA("BATCH")

            compteur = 0

            For i = 0 To nbfilebatching - 1
                ' Labels are cut back per file by walking the same offsets used when the columns
                ' were filled.
                ReDim Preserve listeclusters(i)(nb_elem_File(i) - 1)
                For j = 0 To nb_elem_File(i) - 1
                    listeclusters(i)(j) = labels_clusters(j + compteur)
                Next

                compteur += nb_elem_File(i)
            Next

            'remplir matrice compo phase par grain pour exports
            Dim mapcomporesultparnb(nbfilebatching - 1, nbclusters - 1)
            Dim MapCompo_surface(nbfilebatching - 1) As Single

            'Calcul compo phase par grain
            For i = 0 To nbfilebatching - 1
                For j = 0 To nb_elem_File(i) - 1
                    MapCompo_surface(i) += listegnd(i)(j)
                    ' Each label is used as a cluster index, so labels must lie in 0 to nbclusters
                    ' - 1. The value added is grain area, not a count.
                    mapcomporesultparnb(i, listeclusters(i)(j)) += listegnd(i)(j)
                Next
            Next
            For iii = 0 To nbfilebatching - 1
                For j = 0 To nbclusters - 1
                    ' Area share in percent; grains of area 10, 30 and 60 in clusters 0, 1 and 1
                    ' give 10 and 90.
                    mapcomporesultparnb(iii, j) = (mapcomporesultparnb(iii, j) / MapCompo_surface(iii)) * 100
                    listeclustering_nbelemxs(iii, j, itripleba) = mapcomporesultparnb(iii, j)
                Next
            Next
            Dim fp As System.IO.StreamWriter
            ' The output goes to the first file's directory, with one line per file: its name
            ' without extension, then ";percent" for each cluster.
            fp = New System.IO.StreamWriter(DirName_TORVATRO_batch(0) + "\TORVATRO_OUT_Cluster_batch.txt")

            For i_sd = 0 To nbfilebatching - 1
                Dim ligne = ""

                For j = 0 To nbclusters - 1
                    ligne = ligne + ";" + mapcomporesultparnb(i_sd, j).ToString
                Next
                fp.WriteLine(FileSansExt_TORVATRO_batch(i_sd) + ligne)

            Next

            fp.Close()

        Next

        Dim fpr As System.IO.StreamWriter
        ' Opening and closing the stream at once leaves this file empty.
        fpr = New System.IO.StreamWriter(DirName_TORVATRO_batch(0) + "\TORVATRO_OUT_Cluster_batch_rep.txt")
        fpr.Close()

        For i_nbfile = 0 To nbfilebatching - 1

            Dim tripleprop = "Clusters"

            ' The previous cluster map is removed from listmap before a new one is built for this
            ' file.
            listmap.Remove(map_EBSD_clusters)
            map_EBSD_clusters = New MAP

            map_EBSD_clusters.unite = ""
            map_EBSD_clusters.titre = tripleprop
            map_EBSD_clusters.COMMENTAIRE = "Comment: " + tripleprop

            map_EBSD_clusters.legendetype = "Clusters_PCA"

            Dim nommap = "Clusters__"
            map_EBSD_clusters.nommap = nommap

            ' The 2D grain, phase and band-contrast maps are rebuilt from the flat copies with the
            ' inverse of the flattening index.
            Dim mapcompresult(i_list(i_nbfile) - 1, j_list(i_nbfile) - 1) As Integer

            Dim indice As Integer = 0

            For i = 0 To i_list(i_nbfile) - 1
                For j = 0 To j_list(i_nbfile) - 1

                    indice = j * i_list(i_nbfile) + i

                    mapcompresult(i, j) = listemap(i_nbfile)(indice)

                Next
            Next

            Dim mapcompresultphaseta(i_list(i_nbfile) - 1, j_list(i_nbfile) - 1) As Single

            For i = 0 To i_list(i_nbfile) - 1
                For j = 0 To j_list(i_nbfile) - 1

                    indice = j * i_list(i_nbfile) + i

                    mapcompresultphaseta(i, j) = listemapPhase(i_nbfile)(indice)

                Next
            Next

            Dim mapcompresultBC As Single(,) = New Single((i_list(i_nbfile)) - 1, (j_list(i_nbfile)) - 1) {}

            For i = 0 To i_list(i_nbfile) - 1
                For j = 0 To j_list(i_nbfile) - 1

                    indice = j * i_list(i_nbfile) + i

                    mapcompresultBC(i, j) = listemapBC(i_nbfile)(indice)

                Next
            Next

            If (RB_On_grains.Checked = True) Then
                ' Grain-level clustering draws this file's map and saves a PNG beside the data
                ' file. lo_EBSD.ifois comes from the last file opened.
                map_EBSD_clusters.faitunemapgrain_PCA_batch(nbgrainlist(i_nbfile), mapcompresult, mapcompresultphaseta, mapcompresultBC, i_list(i_nbfile), j_list(i_nbfile), listeclusters(i_nbfile), lo_EBSD.ifois, DirName_TORVATRO_batch(i_nbfile) + "\" + FileSansExt_TORVATRO_batch(i_nbfile) + ".png", True, 0, 0)
            End If

        Next

        ' After the run, the interface opens the Graphics tab and shows the cluster and result
        ' panels.
        Btn_Graphics.Enabled = True
        Tab_Control_PCA.SelectTab(Graphics)
        Btn_Graphics.ForeColor = Color.GreenYellow
        Btn_Data.ForeColor = Color.DimGray

        Panel_clusters.Visible = True
        Panel_results.Visible = True

    End Sub


End Class

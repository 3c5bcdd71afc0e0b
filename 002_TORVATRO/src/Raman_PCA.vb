' Runs a principal component analysis on Raman spectra, with each corrected pixel profile as an
' individual and each shift point as a variable, or with a fixed test table or a text file as the
' matrix instead. AnalysePCA drives a fixed chain: fill data_matrix, standardize it, build the
' scaled cross-product matrix, diagonalize, project onto the components, derive qualities and
' contributions, cluster the scores with K-Means and draw the charts. Each stage reads the class
' fields written by the one before, so the order cannot change. The two axis selectors choose the
' components that feed the scatter plot, the plane sums, the clustering and the cluster maps
' written back into the shared Raman map list.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports Accord.MachineLearning
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' Form window that keeps all analysis state in private fields; every array is sized in (variable,
''' individual) order by whichever loader ran last and is replaced wholesale on each new analysis.
''' </summary>
Public Class Raman_PCA
    ''' <summary>
    ''' Mean and population standard deviation of one variable row, as returned by MOY_ECARTYP and
    ''' consumed by DATA_CENTRE_REDUITE.
    ''' </summary>
    Structure moy_ecartype
        Dim moy As Double
        Dim ecartype As Double
    End Structure
    ''' <summary>
    ''' Raw input with one row per variable and one column per individual; every loader resizes it
    ''' together with nb_var and nb_data, and the later stages size their loops from those two
    ''' counts.
    ''' </summary>
    Private data_matrix(,) As Double
    ''' <summary>
    ''' Same shape as data_matrix, with each row centered on its mean and divided by its population
    ''' standard deviation; it is also the reference for each individual's squared distance in
    ''' QUALITY_CONTRIB.
    ''' </summary>
    Private data_matrix_C_R(,) As Double
    ''' <summary>
    ''' Product of the standardized matrix with its transpose, each entry divided by the number of
    ''' individuals.
    ''' </summary>
    Private corr_matrix(,) As Double
    Private data_label() As String
    Private var_label() As String
    Private nb_var As Integer
    Private nb_data As Integer
    ''' <summary>
    ''' One eigenvalue per component, indexed from 0; it scales the loadings and divides the
    ''' contributions.
    ''' </summary>
    Private Valeurs_propres() As Double
    ''' <summary>
    ''' Eigenvectors read as (component, variable) when the loadings are built.
    ''' </summary>
    Private Matrice_vec_pro(,) As Double
    ''' <summary>
    ''' Scores read as (individual, component) after the transpose in
    ''' MATRICE_COMPOSANTES_PRINCIPALES; the columns picked by the X and Y selectors minus one feed
    ''' the scatter plot and the clustering.
    ''' </summary>
    Private Matrice_CompPrin(,) As Double
    ''' <summary>
    ''' Loadings as (variable, component): an eigenvector entry times the square root of its
    ''' eigenvalue, drawn as arrows inside the circle.
    ''' </summary>
    Private Compo_principales(,) As Double

    'lA QUALITE DE REPRESENTATION: Pbi=Sqaure(CompPrinT_b.Vec_pro_e)
    'ATTENTION NECESSITE de faire lACP sur OBJETS--> donnees CENTREES et NON REDUITES
    ' LE CARRE DU COS de la VARIABLE SUR LacO (calculé ci-dessous) est le % d'inertie representee par la ContritForCompo
    Private Pourcentage() As Double


    'La contribution sur la composante (calculé ci-dessous est le % d'inertie du nuage de variables
    Private Contributions(,) As Double
    ''' <summary>
    ''' Sum of the contributions on the two selected components for each individual; recomputed
    ''' whenever either axis selector changes.
    ''' </summary>
    Private Contributions12() As Double
    ''' <summary>
    ''' Squared cosine of each individual on each component, laid out as (component, individual).
    ''' </summary>
    Private Qualites(,) As Double
    ''' <summary>
    ''' Quality on the selected plane: the two squared cosines added; it sets marker size and can
    ''' weight the cluster maps.
    ''' </summary>
    Private Qualites12() As Double
    ''' <summary>
    ''' Colour scale shared by the percentage bars, the value colouring of the scatter points and
    ''' the image on the colorbar button.
    ''' </summary>
    Private colorbar_contributions As une_colorbar
    ''' <summary>
    ''' Set by the load button; FILE_DATA keeps the path that fais_la_matrice_DATA rereads in its
    ''' file case.
    ''' </summary>
    Private FILE_DATA As OpenDialogInfo
    ''' <summary>
    ''' Raised only after read_data returns, so btn_analyse_Click switches to the file only when the
    ''' file was parsed.
    ''' </summary>
    Private data_file_loaded As Boolean
    ''' <summary>
    ''' One jet colour per variable from the profile loaders, used for the loading arrows;
    ''' GRAPH_POURCENTAGE and GRAPH_PCA declare local arrays of the same name that hide it inside
    ''' those methods.
    ''' </summary>
    Private lescouleurs() As Color
    ' Shared: the clusters map's legend in Raman_Form reads it after this window is closed.
    Public Shared clusters As KMeansClusterCollection
    ''' <summary>
    ''' Cluster index per individual from the last K-Means run, starting at 0; drives marker
    ''' colours, the mean profiles and the pixels of the cluster maps.
    ''' </summary>
    Public labels_clusters() As Integer
    ''' <summary>
    ''' One map object per cluster, kept so the next redraw can remove the earlier object from the
    ''' shared list.
    ''' </summary>
    Private map_raman_CPA() As MAP
    ''' <summary>
    ''' Combined map of all cluster labels, replaced on each redraw.
    ''' </summary>
    Private map_raman_clusters As MAP


    ''' <summary>
    ''' Places the window beside the main form, builds the default colour scale and shows it on its
    ''' button, then loads and corrects every profile through init_data_3 before configuring the
    ''' selectors.
    ''' </summary>
    Private Sub Raman_PCA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Size(MAIN.Size.Width + 20, 20)
        colorbar_contributions = Get_Colorbars_Structure(300, 100, "MATLABPARULA", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_contributions.BackgroundImage = colorbar_contributions.Image_Colorbar_H
        btn_colorbar_contributions.BackgroundImageLayout = ImageLayout.Stretch

        init_data_3()
        lbl_nb_prof.Text = lo_RAMA.Nbpix.ToString
        lbl_nb_wave.Text = lo_RAMA.Nb_schift.ToString
        ' Minimum and Maximum are set before Value because a Value outside the current range
        ' raises an exception; with fewer than five shift points the display count of 5 lies
        ' outside it. Changing the axis values can raise ValueChanged, whose handlers catch the
        ' failures that occur before any analysis has filled the arrays.
        NuD_nb_compo_display.Minimum = 1
        NuD_nb_compo_display.Maximum = lo_RAMA.Nb_schift
        NuD_nb_compo_display.Value = 5

        NUD_CPA_X_axis.Minimum = 1
        NUD_CPA_X_axis.Maximum = lo_RAMA.Nb_schift
        NUD_CPA_X_axis.Value = 1

        NUD_CPA_Y_axis.Minimum = 1
        NUD_CPA_Y_axis.Maximum = lo_RAMA.Nb_schift
        NUD_CPA_Y_axis.Value = 2


    End Sub
    ''' <summary>
    ''' Alternative layout built from the map list: one variable per map, labelled with its map
    ''' name, and one individual per pixel. Pixels are numbered with X outer and Y inner, so with
    ''' NbpixX 3 and NbpixY 2 pixel (1, 0) becomes column 2. nb_var starts at -1 so that after the
    ''' first loop it is the last index, then it is raised to the count; nb_data comes from Nbpix,
    ''' which must equal NbpixX × NbpixY for the columns to fit.
    ''' </summary>
    Private Sub init_data()
        nb_var = -1
        Dim n As Integer
        For Each une_map As MAP In listmap_raman
            nb_var += 1
            ReDim Preserve var_label(nb_var)
            var_label(nb_var) = une_map.nommap
        Next
        nb_var += 1
        nb_data = lo_RAMA.Nbpix
        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)
        n = -1
        For Each une_map As MAP In listmap_raman
            n += 1
            Dim m = -1
            For i = 0 To lo_RAMA.NbpixX - 1
                For j = 0 To lo_RAMA.NbpixY - 1
                    m += 1
                    data_matrix(n, m) = une_map.lesdonneesdelamap(i, j)
                Next
            Next
        Next


    End Sub
    ''' <summary>
    ''' Transposed layout with profiles as variables: only the first Nbpix \ 10 profiles are taken
    ''' (integer division, so 105 pixels give 10), each shift point becomes an individual, and the
    ''' values are read straight from y_profile_orig.
    ''' </summary>
    Private Sub init_data_2()
        Dim m, n As Integer
        nb_var = lo_RAMA.Nbpix \ 10
        ReDim var_label(nb_var - 1)
        ReDim lescouleurs(nb_var - 1)
        For i = 0 To nb_var - 1
            var_label(i) = (i + 1).ToString
            lescouleurs(i) = Public_Functions.jetcolorbar(0, nb_var - 1, i)
        Next
        nb_data = lo_RAMA.Nb_schift
        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)
        For i = 0 To nb_var - 1
            For j = 0 To nb_data - 1

                data_matrix(i, j) = lo_RAMA.y_profile_orig(i, j)
            Next
        Next

        For i = 0 To nb_data - 1
            data_label(i) = (i + 1).ToString
        Next

    End Sub
    ''' <summary>
    ''' Default layout: each shift point is a variable and each pixel an individual, with values
    ''' from the corrected profiles; it also resets labels, variable colours and the colour-source
    ''' list.
    ''' </summary>
    Private Sub init_data_3()
        Dim m, n As Integer
        nb_var = lo_RAMA.Nb_schift
        ReDim var_label(nb_var - 1)
        ReDim lescouleurs(nb_var - 1)
        For i = 0 To nb_var - 1
            var_label(i) = (i + 1).ToString
            lescouleurs(i) = Public_Functions.jetcolorbar(0, nb_var - 1, i)
        Next
        nb_data = lo_RAMA.Nbpix
        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)


        ' Normalisation runs once for the whole set; inside the loop the current index is set
        ' before Correction each time and y_profile_Cor is copied out straight after, so each
        ' column holds the output produced for its own pixel. The progress bar advances with the
        ' pixel index.
        Raman_Form.Normalisation_Profile()
        For i = 0 To nb_data - 1
            Public_Functions.active_PGB(i, nb_data, I_Step_G, N_Step_G)
            lo_RAMA.indice_profile_courant = i
            Raman_Form.Correction()
            For j = 0 To nb_var - 1
                data_matrix(j, i) = lo_RAMA.y_profile_Cor(j)
            Next
        Next

        For i = 0 To nb_data - 1
            data_label(i) = (i + 1).ToString
        Next
        ' The list is cleared first so repeated loads do not stack entries; selecting index 0
        ' makes Quality the default colour source, and GRAPH_PCA relies on these two entries
        ' sitting at the end of the list.
        CMB_color_data.Items.Clear()
        CMB_color_data.Items.Add("Quality")
        CMB_color_data.Items.Add("Contributions")

        CMB_color_data.SelectedItem = CMB_color_data.Items(0)

    End Sub
    ''' <summary>
    ''' Runs the stages in dependency order: data_matrix, then data_matrix_C_R, corr_matrix,
    ''' eigenvalues and vectors, scores with qualities and contributions, clusters and finally the
    ''' charts. N_Step_G and I_Step_G are shared progress counters that each stage advances before
    ''' reporting; both are reset to 0 once the charts are drawn.
    ''' </summary>
    Private Sub AnalysePCA(leset As String)
        N_Step_G = 6
        I_Step_G = 1
        debut_PGB("PC analysis", 0, 0)
        fais_la_matrice_DATA(leset)
        DATA_CENTRE_REDUITE()
        CORRELATION_MATRIX()
        DIAGONALISATION()
        MATRICE_COMPOSANTES_PRINCIPALES()
        find_clusters()
        GRAPH_PCA()
        GRAPH_POURCENTAGE()
        fin_PGB()
        N_Step_G = 0
        I_Step_G = 0
    End Sub
    ''' <summary>
    ''' Draws one bar per component for the first NuD_nb_compo_display components, labelled 1, 2, 3
    ''' and so on, with values shown to two decimals. Colours scale each bar between the smallest
    ''' and largest percentage over all components, not just the shown ones, so changing the count
    ''' does not shift the colours. The Y axis is fixed from 0 to 100 in steps of 10.
    ''' </summary>
    Private Sub GRAPH_POURCENTAGE()
        Dim i, j, valvar As Integer
        Dim maxi12, mini12 As Single
        Dim adival As Integer = NuD_nb_compo_display.Value
        Dim vals_data() As Double
        Dim lescouleurs() As Color
        Dim lesintervals() As Single
        Dim valnum As Double
        Dim lavaleur As Single
        Dim qualite16nb As Single
        Dim paslesdonnees() As String
        Dim stepcolor As Single


        Chart_ACP_pourcentage.Visible = True
        Chart_ACP_pourcentage.Series.Clear()
        Chart_ACP_pourcentage.Legends.Clear()

        ' The chart is rebuilt from scratch on every call, so one series is recreated and styled
        ' before binding.
        Chart_ACP_pourcentage.Series.Add(0)
        Chart_ACP_pourcentage.ChartAreas(0).AxisX.Title = "Component numbers"
        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Title = "Percentage [%]"
        Chart_ACP_pourcentage.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        Chart_ACP_pourcentage.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        Chart_ACP_pourcentage.Series(0).Color = Color.GhostWhite
        Chart_ACP_pourcentage.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart_ACP_pourcentage.Series(0).MarkerSize = 0
        Chart_ACP_pourcentage.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_ACP_pourcentage.Series(0).IsValueShownAsLabel = True
        Chart_ACP_pourcentage.Series(0).LabelForeColor = Color.GhostWhite
        Chart_ACP_pourcentage.Series(0).Font = New Font("Arial", 8, FontStyle.Bold)
        Chart_ACP_pourcentage.Series(0).LabelFormat = "{0:0.00}"


        ' The colour structure is rebuilt from the stored settings twice, once for its colour list
        ' and once for the matching interval boundaries; Map_colorbar needs both together.
        lescouleurs = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).couleurs
        lesintervals = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).intervals


        ' If the requested count is larger than Pourcentage, reading it raises an index exception;
        ' every caller catches it and leaves the chart as it was.
        ReDim paslesdonnees(adival - 1)
        ReDim vals_data(adival - 1)
        mini12 = Minifromarray1Ddouble(Pourcentage)
        maxi12 = Maxifromarray1Ddouble(Pourcentage)
        For i = 0 To adival - 1
            paslesdonnees(i) = (i + 1).ToString
            vals_data(i) = Pourcentage((i))
        Next

        ' X values are the component numbers as text, so the bars are evenly spaced and labelled
        ' from 1.
        Chart_ACP_pourcentage.Series(0).Points.DataBindXY(paslesdonnees, vals_data)

        For i = 0 To adival - 1
            Dim lacouleur As Color = Map_colorbar(mini12, maxi12, vals_data(i), lescouleurs, lesintervals, colorbar_contributions.progression_type)
            Chart_ACP_pourcentage.Series(0).Points.ElementAt(i).Color = lacouleur
        Next


        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Interval = Math.Round(10, 2)
        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Minimum = Math.Round(0, 2)
        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Maximum = Math.Round(100, 2)
        Chart_ACP_pourcentage.Visible = True


    End Sub

    ''' <summary>
    ''' Redraws the factor plane for the two selected components: an optional circle with loading
    ''' arrows, then the individuals as points sized by plane quality and coloured by a chosen
    ''' measure or by cluster.
    ''' </summary>
    Private Sub GRAPH_PCA()
        Dim data_x_r(), data_y_r(), lavar, request As Double
        Dim color_max, color_min, alpha As Single
        Dim nb_compo_ok, compo_x_r(), compo_y_r() As Double
        Dim couleur As Color
        Dim j, lich, k As Integer

        ' The chart is sized to its panel first, so makeSquare at the end works from the current
        ' dimensions.
        Chart_PCA.Width = SplitContainer1.Panel2.Width
        Chart_PCA.Height = SplitContainer1.Panel2.Height

        Chart_PCA.Visible = True
        Chart_PCA.Series.Clear()
        Chart_PCA.Legends.Clear()

        'calcul des donneees de la PC
        ReDim data_x_r(nb_data - 1)
        ReDim data_y_r(nb_data - 1)
        For j = 0 To nb_data - 1

            data_x_r(j) = Matrice_CompPrin(j, NUD_CPA_X_axis.Value - 1)
            data_y_r(j) = Matrice_CompPrin(j, NUD_CPA_Y_axis.Value - 1)
        Next
        ' Axes are made symmetric about zero from the largest absolute score on either component,
        ' then widened by alpha. Example: X scores from -3 to 2 and Y scores from -1 to 4 give
        ' color_max 4, color_min -4 and axes from -4.4 to 4.4.
        color_min = Math.Min(Minifromarray1Ddouble(data_x_r), Minifromarray1Ddouble(data_y_r))
        color_max = Math.Max(Maxifromarray1Ddouble(data_x_r), Maxifromarray1Ddouble(data_y_r))
        color_max = Math.Max(Math.Abs(color_min), Math.Abs(color_max))
        color_min = -color_max
        alpha = 1.1
        If CB_show_Components.Checked Then


            Chart_PCA.Series.Add("compo")
            Chart_PCA.Series("compo").Color = Color.GhostWhite
            Chart_PCA.Series("compo").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart_PCA.Series("compo").MarkerSize = 0
            Chart_PCA.Series("compo").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_PCA.Series("compo").BorderWidth = 1

            ' 361 points from 0 to 360 degrees close the circle; its radius color_max × alpha
            ' equals the axis limit, so it touches the plot edges.
            Dim data_x(360), data_y(360) As Double


            For l As Integer = 0 To 360

                data_x(l) = Math.Cos(l * Math.PI / 180) * color_max * alpha
                data_y(l) = Math.Sin(l * Math.PI / 180) * color_max * alpha
            Next
            Chart_PCA.Series("compo").Points.DataBindXY(data_x, data_y)
            ' Each loading is stretched by the same radius as the circle, so a loading of length 1
            ' would end on the circle and arrow lengths stay comparable. Series keys run from
            ' VAR:2 upward while the visible tip label is the variable number i + 1.
            For i = 0 To nb_var - 1
                Chart_PCA.Series.Add("VAR:" & (i + 2).ToString)
                Chart_PCA.Series("VAR:" & (i + 2).ToString).Name = "VAR:" & (i + 2).ToString
                Chart_PCA.Series("VAR:" & (i + 2).ToString).Color = lescouleurs(i)
                Chart_PCA.Series("VAR:" & (i + 2).ToString).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Chart_PCA.Series("VAR:" & (i + 2).ToString).BorderWidth = 2
                Chart_PCA.Series("VAR:" & (i + 2).ToString).MarkerSize = 0
                Chart_PCA.Series("VAR:" & (i + 2).ToString).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Dim var_x(1) As Double
                Dim var_y(1) As Double
                var_x(0) = 0
                var_y(0) = 0

                var_x(1) = Compo_principales(i, NUD_CPA_X_axis.Value - 1) * color_max * alpha
                var_y(1) = Compo_principales(i, NUD_CPA_Y_axis.Value - 1) * color_max * alpha

                Chart_PCA.Series("VAR:" & (i + 2).ToString).Points.DataBindXY(var_x, var_y)
                Chart_PCA.Series("VAR:" & (i + 2).ToString).Points.ElementAt(0).MarkerSize = 0

                ' The blank label on the origin point keeps the arrow's start unlabelled, so only
                ' the tip shows the variable number in the variable's own colour.
                If CB_show_comp_label.Checked Then
                    Chart_PCA.Series("VAR:" & (i + 2).ToString).IsValueShownAsLabel = True
                    Chart_PCA.Series("VAR:" & (i + 2).ToString).Points.ElementAt(0).Label = " "
                    Chart_PCA.Series("VAR:" & (i + 2).ToString).Points.ElementAt(1).Label = (i + 1).ToString
                    Chart_PCA.Series("VAR:" & (i + 2).ToString).LabelForeColor = lescouleurs(i)
                    Chart_PCA.Series("VAR:" & (i + 2).ToString).Font = New Font("Arial", 16, FontStyle.Bold)
                End If

            Next

        End If

        ' The axis titles give F followed by the component number and its rounded percentage of
        ' inertia.
        If CB_show_data.Checked Then
            Dim dval As Integer
            Chart_PCA.Series.Add("data")
            Chart_PCA.ChartAreas(0).AxisX.Title = "F" & NUD_CPA_X_axis.Value.ToString & " (" & Math.Round(Pourcentage(NUD_CPA_X_axis.Value - 1), 2).ToString & "%)"
            Chart_PCA.ChartAreas(0).AxisY.Title = "F" & NUD_CPA_Y_axis.Value.ToString & "(" & Math.Round(Pourcentage(NUD_CPA_Y_axis.Value - 1), 2).ToString & "%)"

            Chart_PCA.Series("data").Color = Color.GhostWhite
            Chart_PCA.Series("data").ChartType = DataVisualization.Charting.SeriesChartType.Point
            Chart_PCA.Series("data").MarkerSize = 4
            Chart_PCA.Series("data").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_PCA.Series("data").MarkerColor = Color.Transparent
            Chart_PCA.Series("data").MarkerBorderColor = Color.GhostWhite
            Chart_PCA.Series("data").MarkerBorderWidth = 1


            Dim lescouleurs(), couleur_contribme As Color
            Dim lesintervals(), lavaleur As Single
            Dim qualite16nb As Integer
            Dim couleurcontribs() As Double
            Dim mini, maxi As Single


            lescouleurs = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).couleurs
            lesintervals = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).intervals
            qualite16nb = 16
            ReDim couleurcontribs(nb_data - 1)

            ' Indexes below the last two entries would pick a standardized variable row by
            ' position; the final two entries, Quality and Contributions, take the plane sums
            ' instead.
            If CMB_color_data.SelectedIndex < CMB_color_data.Items.Count - 2 Then
                For j = 0 To nb_data - 1
                    couleurcontribs(j) = data_matrix_C_R(CMB_color_data.SelectedIndex, j)
                Next
            Else
                Select Case CMB_color_data.SelectedItem
                    Case "Quality"
                        For j = 0 To nb_data - 1
                            couleurcontribs(j) = Qualites12(j)
                        Next
                    Case "Contributions"
                        For j = 0 To nb_data - 1
                            couleurcontribs(j) = Contributions12(j)
                        Next
                End Select
            End If


            ' The colour range spans the chosen values over all individuals, so the lowest value
            ' maps to the first colour and the highest to the last.
            mini = Minifromarray1Ddouble(couleurcontribs)
            maxi = Maxifromarray1Ddouble(couleurcontribs)

            Chart_PCA.Series("data").Points.DataBindXY(data_x_r, data_y_r)
            For j = 0 To nb_data - 1
                ' Marker size is the plane quality times 16: a quality of 0.5 gives 8, and a
                ' quality near 0 makes the point almost vanish.
                Chart_PCA.Series("data").Points.ElementAt(j).MarkerSize = Qualites12(j) * qualite16nb
                Dim cluster_couleur As Color

                ' With value colouring off, each point takes the fixed colour of its K-Means
                ' cluster, so find_clusters must have run before this loop.
                If CB_color_data_by.Checked Then
                    cluster_couleur = Map_colorbar(mini, maxi, couleurcontribs(j), lescouleurs, lesintervals, colorbar_contributions.progression_type)
                Else
                    cluster_couleur = labels_clusters_couleurs(labels_clusters(j))
                End If
                Chart_PCA.Series("data").Points.ElementAt(j).MarkerColor = cluster_couleur

                If CB_show_data_label.Checked Then
                    Chart_PCA.Series("data").Points.ElementAt(j).Label = data_label(j)
                End If


            Next
            Chart_PCA.Series("data").LabelForeColor = Color.GhostWhite
            Chart_PCA.Series("data").Font = New Font("Arial", 8, FontStyle.Bold)
            ' Renamed only after all lookups by its creation key are done; the exports iterate
            ' series in the order they were added here.
            Chart_PCA.Series("data").Name = "Data"


        End If

        Chart_PCA.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart_PCA.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        ' Both axes share the same symmetric limits so the square plot has equal scales; Crossing
        ' 0 draws the axes through the origin.
        Chart_PCA.ChartAreas(0).AxisX.Minimum = Math.Round(color_min * alpha, 2)
        Chart_PCA.ChartAreas(0).AxisX.Maximum = Math.Round(color_max * alpha, 2)
        Chart_PCA.ChartAreas(0).AxisY.Minimum = Math.Round(color_min * alpha, 2)
        Chart_PCA.ChartAreas(0).AxisY.Maximum = Math.Round(color_max * alpha, 2)
        Chart_PCA.ChartAreas(0).AxisX.MinorGrid.Enabled = True
        Chart_PCA.ChartAreas(0).AxisY.MinorGrid.Enabled = True
        Chart_PCA.ChartAreas(0).IsSameFontSizeForAllAxes = True
        Chart_PCA.ChartAreas(0).AxisX.Crossing = 0
        Chart_PCA.ChartAreas(0).AxisY.Crossing = 0
        Chart_PCA.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 6, FontStyle.Bold)
        Chart_PCA.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 6, FontStyle.Bold)
        Chart_PCA.Visible = True
        makeSquare(Chart_PCA)
    End Sub
    ''' <summary>
    ''' Shrinks the inner plot so it is square in pixels. Positions are percentages: the chart
    ''' area's percent of the client size gives pixels, and the inner plot's percent of that gives
    ''' plot pixels. The shorter pixel side is kept and the longer side is reduced by converting the
    ''' new length back to percent. Example: a 400 × 300 px plot at 80% width becomes 80 / 400 × 300
    ''' = 60% wide.
    ''' </summary>
    Private Sub makeSquare(chart1 As Chart)
        Dim area = chart1.ChartAreas(0)
        Dim plotPos = area.InnerPlotPosition
        Dim chartAreaPos = area.Position
        If chartAreaPos.Width <= 0 Then Return ' avoid division by zero

        ' get plotting area size
        Dim size = New Size(CInt(chartAreaPos.Width * chart1.ClientSize.Width / 100),
        CInt(chartAreaPos.Height * chart1.ClientSize.Height / 100))
        ' get width/height for a 1:1 aspect ratio
        Dim plotSize = New Size(CInt(plotPos.Width * size.Width / 100),
        CInt(plotPos.Height * size.Height / 100))
        ' set larger (effective) plotting area to square
        Dim newSideAbs = Math.Min(plotSize.Width, plotSize.Height)
        Dim newSideWidthPercents = plotPos.Width / plotSize.Width * newSideAbs
        Dim newSideHeightPercents = plotPos.Height / plotSize.Height * newSideAbs
        ' assign new (square aspect ratio) position to the chart area
        ' find out which side to modify (we will use width for portrait and height for landscape orientation)
        If plotSize.Width < plotSize.Height Then ' portrait
            ' In portrait the width is already the shorter side, so only the height percentage
            ' changes; in landscape only the width changes.
            area.InnerPlotPosition = New ElementPosition(plotPos.X, plotPos.Y,
            plotPos.Width,
            newSideHeightPercents)
        Else ' landscape
            area.InnerPlotPosition = New ElementPosition(plotPos.X, plotPos.Y,
            newSideWidthPercents,
            plotPos.Height)
        End If
    End Sub
    Private Sub COMPOSANTES_PRINCIPALES()


    End Sub

    ''' <summary>
    ''' Projects the standardized data on the eigenvectors, transposes so rows are individuals, then
    ''' builds the loadings. QUALITY_CONTRIB runs last because it needs the scores and the
    ''' eigenvalues together.
    ''' </summary>
    Private Sub MATRICE_COMPOSANTES_PRINCIPALES()

        Matrice_CompPrin = matmul_GEN2(data_matrix_C_R, Matrice_vec_pro)
        Matrice_CompPrin = Mat_transpose_DP(Matrice_CompPrin)
        ReDim Compo_principales(nb_var - 1, nb_var - 1)
        I_Step_G = I_Step_G + 1
        For i = 0 To nb_var - 1 'parcours des composantes principales
            active_PGB(i, nb_var, I_Step_G, N_Step_G)
            For j = 0 To nb_var - 1 'parcours des varables
                ' Loading of variable j on component i is the eigenvector entry times the square
                ' root of the eigenvalue. Example: an entry of 0.6 with eigenvalue 2.25 gives 0.9.
                Compo_principales(j, i) = Matrice_vec_pro(i, j) * Math.Sqrt(Valeurs_propres(i))

            Next
        Next
        QUALITY_CONTRIB()
    End Sub

    'Toutes les contributions des individus pour une même variable sur un facteur donné 
    '( qui equivaut à une colonne dans la matrices des resultats) s'eleve à 100% si on somme. 
    'La contribution en % s'interprete donc de la façon suivante, (avec l'exemple qui suit) :  
    'la VARIABLE contribue à 20% de l'INERTIE SUR LE FACTEUR 1, les 80% restant repartis sur les autres composantes.
    ' /* COMPOSANTES PRINCIPALES en VARIABLES */
    ' CompPrin(Nuage_Individus) = XT . vecteurs propres
    ' CPROF: CPROF*Table vecteurs propres == Composantes principales des variables suivant F1 F2 .. projection sur les ligne
    Private Sub QUALITY_CONTRIB()

        ' Contribution of individual j to component i in percent: the squared score divided by n,
        ' then by the eigenvalue. Example: score 2, n = 6 and eigenvalue 1.5 give 4 / 6 / 1.5 ×
        ' 100 ≈ 44.4%. When the eigenvalue equals the mean squared score the column sums to 100%;
        ' a zero eigenvalue makes the entries infinite or NaN.
        ReDim Contributions(nb_var - 1, nb_data - 1)

        For i = 0 To nb_var - 1
            For j = 0 To nb_data - 1
                Contributions(i, j) = ((Matrice_CompPrin(j, i) ^ 2) / nb_data) / Valeurs_propres(i) * 100

            Next

        Next

        ' The plane sums follow the axis selectors at the time of the call, so changing either
        ' selector must rerun this method before redrawing.
        ReDim Contributions12(nb_data - 1)
        For i = 0 To nb_data - 1
            Contributions12(i) = Contributions(NUD_CPA_X_axis.Value - 1, i) + Contributions(NUD_CPA_Y_axis.Value - 1, i)

        Next


        ' Squared distance of each individual from the origin in standardized space, accumulated
        ' over every variable; it is the denominator of the squared cosine.
        Dim sommes_carrees(nb_data - 1) As Double

        'Le carré du cos de la variable sur LacO Axe-->  la QUALITE
        ReDim Qualites(nb_var - 1, nb_data - 1)


        For i = 0 To nb_data - 1
            For j = 0 To nb_var - 1

                sommes_carrees(i) = sommes_carrees(i) + data_matrix_C_R(j, i) ^ 2
            Next
        Next

        ' Quality is the squared score over the squared distance. Example: score 1.5 with squared
        ' distance 3 gives 0.75. An individual sitting on the mean of every variable has distance
        ' 0 and gets NaN.
        For j = 0 To nb_var - 1
            For i = 0 To nb_data - 1
                Qualites(j, i) = (Matrice_CompPrin(i, j) ^ 2) / sommes_carrees(i)

            Next
        Next


        ReDim Qualites12(nb_data - 1)
        For i = 0 To nb_data - 1
            Qualites12(i) = Qualites(NUD_CPA_X_axis.Value - 1, i) + Qualites(NUD_CPA_Y_axis.Value - 1, i)
        Next
    End Sub

    ''' <summary>
    ''' set1 to set4 load fixed tables with their own sizes and labels, in the same (variable,
    ''' individual) layout. file rereads the loaded data file; any other name reads the corrected profiles.
    ''' </summary>
    Private Sub fais_la_matrice_DATA(leset As String)
        ' Each case replaces nb_var, nb_data, data_matrix, data_label and var_label, so every
        ' later stage sizes itself from the new counts; an empty set name falls to the last case.
        Select Case leset
            Case "set1"
                nb_var = 3
                nb_data = 6
                ReDim data_matrix(nb_var - 1, nb_data - 1)

                data_matrix(0, 0) = 12.04
                data_matrix(1, 0) = 23.7
                data_matrix(2, 0) = 5.9

                data_matrix(0, 1) = 17.18
                data_matrix(1, 1) = 15.5
                data_matrix(2, 1) = -1.8

                data_matrix(0, 2) = 11.83
                data_matrix(1, 2) = 13.1
                data_matrix(2, 2) = 2.8

                data_matrix(0, 3) = 6.23
                data_matrix(1, 3) = 13.5
                data_matrix(2, 3) = -2.4

                data_matrix(0, 4) = 16.99
                data_matrix(1, 4) = 21.1
                data_matrix(2, 4) = 7.2

                data_matrix(0, 5) = 3.87
                data_matrix(1, 5) = 20.3
                data_matrix(2, 5) = -0.9


                ReDim data_label(nb_data - 1)
                data_label(0) = "Ajaccio"
                data_label(1) = "Brest"
                data_label(2) = "Dunkerque"
                data_label(3) = "Nancy"
                data_label(4) = "Nice"
                data_label(5) = "Toulouse"

                ReDim var_label(nb_var - 1)
                var_label(0) = "p"
                var_label(1) = "tmax"
                var_label(2) = "tmin"

            Case "set2"
                nb_var = 5
                nb_data = 9

                ReDim data_matrix(nb_var - 1, nb_data - 1)
                data_matrix(0, 0) = 6
                data_matrix(1, 0) = 6
                data_matrix(2, 0) = 5
                data_matrix(3, 0) = 5.5
                data_matrix(4, 0) = 8

                data_matrix(0, 1) = 8
                data_matrix(1, 1) = 8
                data_matrix(2, 1) = 8
                data_matrix(3, 1) = 8
                data_matrix(4, 1) = 9

                data_matrix(0, 2) = 6
                data_matrix(1, 2) = 7
                data_matrix(2, 2) = 11
                data_matrix(3, 2) = 9.5
                data_matrix(4, 2) = 11

                data_matrix(0, 3) = 14.5
                data_matrix(1, 3) = 14.5
                data_matrix(2, 3) = 15.5
                data_matrix(3, 3) = 15
                data_matrix(4, 3) = 8

                data_matrix(0, 4) = 14
                data_matrix(1, 4) = 14
                data_matrix(2, 4) = 12
                data_matrix(3, 4) = 12
                data_matrix(4, 4) = 10

                data_matrix(0, 5) = 11
                data_matrix(1, 5) = 10
                data_matrix(2, 5) = 5.5
                data_matrix(3, 5) = 7
                data_matrix(4, 5) = 13

                data_matrix(0, 6) = 5.5
                data_matrix(1, 6) = 7
                data_matrix(2, 6) = 14
                data_matrix(3, 6) = 11.5
                data_matrix(4, 6) = 10

                data_matrix(0, 7) = 13
                data_matrix(1, 7) = 12.5
                data_matrix(2, 7) = 8.5
                data_matrix(3, 7) = 9.5
                data_matrix(4, 7) = 12

                data_matrix(0, 8) = 9
                data_matrix(1, 8) = 9.5
                data_matrix(2, 8) = 12.5
                data_matrix(3, 8) = 12
                data_matrix(4, 8) = 18


                ReDim data_label(nb_data - 1)
                data_label(0) = "Jean"
                data_label(1) = "Aline"
                data_label(2) = "Annie"
                data_label(3) = "Monique"
                data_label(4) = "Didier"
                data_label(5) = "André"
                data_label(6) = "Pierre"
                data_label(7) = "Brigitte"
                data_label(8) = "Evelyne"


                ReDim var_label(nb_var - 1)
                var_label(0) = "Math"
                var_label(1) = "Sciences"
                var_label(2) = "Francais"
                var_label(3) = "Latin"
                var_label(4) = "Musique"

            Case "set3"
                nb_var = 5
                nb_data = 30

                ReDim data_matrix(nb_var - 1, nb_data - 1)

                data_matrix(0, 0) = 6
                data_matrix(1, 0) = 6
                data_matrix(2, 0) = 5
                data_matrix(3, 0) = 5.5
                data_matrix(4, 0) = 8

                data_matrix(0, 1) = 8
                data_matrix(1, 1) = 8
                data_matrix(2, 1) = 8
                data_matrix(3, 1) = 8
                data_matrix(4, 1) = 9

                data_matrix(0, 2) = 6
                data_matrix(1, 2) = 7
                data_matrix(2, 2) = 11
                data_matrix(3, 2) = 9.5
                data_matrix(4, 2) = 11

                data_matrix(0, 3) = 14.5
                data_matrix(1, 3) = 14.5
                data_matrix(2, 3) = 15.5
                data_matrix(3, 3) = 15
                data_matrix(4, 3) = 8

                data_matrix(0, 4) = 14
                data_matrix(1, 4) = 14
                data_matrix(2, 4) = 12
                data_matrix(3, 4) = 12
                data_matrix(4, 4) = 10

                data_matrix(0, 5) = 11
                data_matrix(1, 5) = 10
                data_matrix(2, 5) = 5.5
                data_matrix(3, 5) = 7
                data_matrix(4, 5) = 13

                data_matrix(0, 6) = 5.5
                data_matrix(1, 6) = 7
                data_matrix(2, 6) = 14
                data_matrix(3, 6) = 11.5
                data_matrix(4, 6) = 10

                data_matrix(0, 7) = 13
                data_matrix(1, 7) = 12.5
                data_matrix(2, 7) = 8.5
                data_matrix(3, 7) = 9.5
                data_matrix(4, 7) = 12

                data_matrix(0, 8) = 9
                data_matrix(1, 8) = 9.5
                data_matrix(2, 8) = 12.5
                data_matrix(3, 8) = 12
                data_matrix(4, 8) = 18

                data_matrix(0, 9) = 9
                data_matrix(1, 9) = 9.5
                data_matrix(2, 9) = 12.5
                data_matrix(3, 9) = 12
                data_matrix(4, 9) = 18

                data_matrix(0, 10) = 6
                data_matrix(1, 10) = 6
                data_matrix(2, 10) = 5
                data_matrix(3, 10) = 5
                data_matrix(4, 10) = 8

                data_matrix(0, 11) = 8
                data_matrix(1, 11) = 8
                data_matrix(2, 11) = 8
                data_matrix(3, 11) = 8
                data_matrix(4, 11) = 9

                data_matrix(0, 12) = 6
                data_matrix(1, 12) = 7
                data_matrix(2, 12) = 1
                data_matrix(3, 12) = 9
                data_matrix(4, 12) = 1

                data_matrix(0, 13) = 5
                data_matrix(1, 13) = 12
                data_matrix(2, 13) = 11
                data_matrix(3, 13) = 1
                data_matrix(4, 13) = 8

                data_matrix(0, 14) = 19
                data_matrix(1, 14) = 1
                data_matrix(2, 14) = 1
                data_matrix(3, 14) = 1
                data_matrix(4, 14) = 1

                data_matrix(0, 15) = 1
                data_matrix(1, 15) = 1
                data_matrix(2, 15) = 5
                data_matrix(3, 15) = 7
                data_matrix(4, 15) = 1

                data_matrix(0, 16) = 5
                data_matrix(1, 16) = 7.5
                data_matrix(2, 16) = 1
                data_matrix(3, 16) = 1
                data_matrix(4, 16) = 1

                data_matrix(0, 17) = 18
                data_matrix(1, 17) = 1
                data_matrix(2, 17) = 8
                data_matrix(3, 17) = 9
                data_matrix(4, 17) = 1

                data_matrix(0, 18) = 9
                data_matrix(1, 18) = 9
                data_matrix(2, 18) = 1
                data_matrix(3, 18) = 14
                data_matrix(4, 18) = 1

                data_matrix(0, 19) = 9
                data_matrix(1, 19) = 9
                data_matrix(2, 19) = 1
                data_matrix(3, 19) = 1
                data_matrix(4, 19) = 1

                data_matrix(0, 20) = 16
                data_matrix(1, 20) = 6.5
                data_matrix(2, 20) = 5
                data_matrix(3, 20) = 5
                data_matrix(4, 20) = 8

                data_matrix(0, 21) = 18
                data_matrix(1, 21) = 8.5
                data_matrix(2, 21) = 8
                data_matrix(3, 21) = 18
                data_matrix(4, 21) = 19

                data_matrix(0, 22) = 16
                data_matrix(1, 22) = 7.5
                data_matrix(2, 22) = 14
                data_matrix(3, 22) = 9
                data_matrix(4, 22) = 1

                data_matrix(0, 23) = 15
                data_matrix(1, 23) = 1.5
                data_matrix(2, 23) = 1
                data_matrix(3, 23) = 1
                data_matrix(4, 23) = 8

                data_matrix(0, 24) = 11
                data_matrix(1, 24) = 1.5
                data_matrix(2, 24) = 12
                data_matrix(3, 24) = 12
                data_matrix(4, 24) = 11

                data_matrix(0, 25) = 11
                data_matrix(1, 25) = 1.5
                data_matrix(2, 25) = 5
                data_matrix(3, 25) = 7
                data_matrix(4, 25) = 1

                data_matrix(0, 26) = 15
                data_matrix(1, 26) = 7.5
                data_matrix(2, 26) = 1
                data_matrix(3, 26) = 15
                data_matrix(4, 26) = 11

                data_matrix(0, 27) = 11
                data_matrix(1, 27) = 1.5
                data_matrix(2, 27) = 8
                data_matrix(3, 27) = 9
                data_matrix(4, 27) = 1

                data_matrix(0, 28) = 19
                data_matrix(1, 28) = 9.5
                data_matrix(2, 28) = 12
                data_matrix(3, 28) = 1
                data_matrix(4, 28) = 1

                data_matrix(0, 29) = 19
                data_matrix(1, 29) = 9.5
                data_matrix(2, 29) = 1
                data_matrix(3, 29) = 14
                data_matrix(4, 29) = 11


                ReDim data_label(nb_data - 1)
                data_label(0) = "Jean"
                data_label(1) = "Aline"
                data_label(2) = "Annie"
                data_label(3) = "Monique"
                data_label(4) = "Didier"
                data_label(5) = "André"
                data_label(6) = "Pierre"
                data_label(7) = "Brigitte"
                data_label(8) = "Evelyne"
                data_label(9) = "Jean"
                data_label(10) = "Aline"
                data_label(11) = "Annie"
                data_label(12) = "Monique"
                data_label(13) = "Didier"
                data_label(14) = "André"
                data_label(15) = "Pierre"
                data_label(16) = "Brigitte"
                data_label(17) = "Evelyne"
                data_label(18) = "Jean"
                data_label(19) = "Aline"
                data_label(20) = "Annie"
                data_label(21) = "Monique"
                data_label(22) = "Didier"
                data_label(23) = "André"
                data_label(24) = "Pierre"
                data_label(25) = "Brigitte"
                data_label(26) = "Evelyne"
                data_label(27) = "Annie"
                data_label(28) = "Monique"
                data_label(29) = "Didier"

                ReDim var_label(nb_var - 1)
                var_label(0) = "Math"
                var_label(1) = "Sciences"
                var_label(2) = "Francais"
                var_label(3) = "Latin"
                var_label(4) = "Musique"

            Case "set4"
                nb_var = 6
                nb_data = 18
                ReDim data_matrix(nb_var - 1, nb_data - 1)

                data_matrix(0, 0) = 1350
                data_matrix(1, 0) = 79
                data_matrix(2, 0) = 393
                data_matrix(3, 0) = 161
                data_matrix(4, 0) = 870
                data_matrix(5, 0) = 165

                data_matrix(0, 1) = 1588
                data_matrix(1, 1) = 85
                data_matrix(2, 1) = 468
                data_matrix(3, 1) = 177
                data_matrix(4, 1) = 1110
                data_matrix(5, 1) = 160

                data_matrix(0, 2) = 1294
                data_matrix(1, 2) = 68
                data_matrix(2, 2) = 424
                data_matrix(3, 2) = 168
                data_matrix(4, 2) = 1050
                data_matrix(5, 2) = 152

                data_matrix(0, 3) = 1222
                data_matrix(1, 3) = 59
                data_matrix(2, 3) = 412
                data_matrix(3, 3) = 161
                data_matrix(4, 3) = 930
                data_matrix(5, 3) = 151

                data_matrix(0, 4) = 1585
                data_matrix(1, 4) = 98
                data_matrix(2, 4) = 439
                data_matrix(3, 4) = 164
                data_matrix(4, 4) = 1105
                data_matrix(5, 4) = 165

                data_matrix(0, 5) = 1297
                data_matrix(1, 5) = 82
                data_matrix(2, 5) = 429
                data_matrix(3, 5) = 169
                data_matrix(4, 5) = 1080
                data_matrix(5, 5) = 160

                data_matrix(0, 6) = 1796
                data_matrix(1, 6) = 79
                data_matrix(2, 6) = 449
                data_matrix(3, 6) = 169
                data_matrix(4, 6) = 1160
                data_matrix(5, 6) = 154

                data_matrix(0, 7) = 1565
                data_matrix(1, 7) = 55
                data_matrix(2, 7) = 424
                data_matrix(3, 7) = 163
                data_matrix(4, 7) = 1010
                data_matrix(5, 7) = 140

                data_matrix(0, 8) = 2664
                data_matrix(1, 8) = 128
                data_matrix(2, 8) = 452
                data_matrix(3, 8) = 173
                data_matrix(4, 8) = 1320
                data_matrix(5, 8) = 180

                data_matrix(0, 9) = 1166
                data_matrix(1, 9) = 55
                data_matrix(2, 9) = 399
                data_matrix(3, 9) = 157
                data_matrix(4, 9) = 815
                data_matrix(5, 9) = 140

                data_matrix(0, 10) = 1570
                data_matrix(1, 10) = 109
                data_matrix(2, 10) = 428
                data_matrix(3, 10) = 162
                data_matrix(4, 10) = 1060
                data_matrix(5, 10) = 175

                data_matrix(0, 11) = 1798
                data_matrix(1, 11) = 82
                data_matrix(2, 11) = 445
                data_matrix(3, 11) = 172
                data_matrix(4, 11) = 1160
                data_matrix(5, 11) = 158

                data_matrix(0, 12) = 1998
                data_matrix(1, 12) = 115
                data_matrix(2, 12) = 469
                data_matrix(3, 12) = 169
                data_matrix(4, 12) = 1370
                data_matrix(5, 12) = 160

                data_matrix(0, 13) = 1993
                data_matrix(1, 13) = 98
                data_matrix(2, 13) = 438
                data_matrix(3, 13) = 170
                data_matrix(4, 13) = 1080
                data_matrix(5, 13) = 167

                data_matrix(0, 14) = 1442
                data_matrix(1, 14) = 80
                data_matrix(2, 14) = 431
                data_matrix(3, 14) = 166
                data_matrix(4, 14) = 1129
                data_matrix(5, 14) = 144

                data_matrix(0, 15) = 1769
                data_matrix(1, 15) = 83
                data_matrix(2, 15) = 440
                data_matrix(3, 15) = 165
                data_matrix(4, 15) = 1095
                data_matrix(5, 15) = 165

                data_matrix(0, 16) = 1979
                data_matrix(1, 16) = 100
                data_matrix(2, 16) = 459
                data_matrix(3, 16) = 173
                data_matrix(4, 16) = 1120
                data_matrix(5, 16) = 173

                data_matrix(0, 17) = 1294
                data_matrix(1, 17) = 68
                data_matrix(2, 17) = 404
                data_matrix(3, 17) = 161
                data_matrix(4, 17) = 955
                data_matrix(5, 17) = 140


                ReDim data_label(nb_data - 1)
                data_label(0) = "IND1"
                data_label(1) = "IND2"
                data_label(2) = "IND3"
                data_label(3) = "IND4"
                data_label(4) = "IND5"
                data_label(5) = "IND6"
                data_label(6) = "IND7"
                data_label(7) = "IND8"
                data_label(8) = "IND9"
                data_label(9) = "IND10"
                data_label(10) = "IND11"
                data_label(11) = "IND12"
                data_label(12) = "IND13"
                data_label(13) = "IND14"
                data_label(14) = "IND15"
                data_label(15) = "IND16"
                data_label(16) = "IND17"
                data_label(17) = "IND18"

                ReDim var_label(nb_var - 1)
                var_label(0) = "VAR1"
                var_label(1) = "VAR2"
                var_label(2) = "VAR3"
                var_label(3) = "VAR4"
                var_label(4) = "VAR5"
                var_label(5) = "VAR6"

            ' Rereads the path stored by the last successful load, so edits to the file since then
            ' are picked up.
            Case "file"
                read_data(FILE_DATA.fullpath)
            Case Else

                ' Reloads and corrects every profile again, which also resets the variable colours
                ' and the colour-source list.
                init_data_3()
        End Select


    End Sub

    ''' <summary>
    ''' Standardizes each variable row in two passes: first the mean and population standard
    ''' deviation per row, then (x − mean) / deviation. Example: row {1, 2, 3} has mean 2 and
    ''' deviation ≈ 0.816, giving about −1.22, 0 and 1.22. A constant row has deviation 0, so its
    ''' entries become NaN or infinite. Each pass advances the shared progress step.
    ''' </summary>
    Private Sub DATA_CENTRE_REDUITE()
        Dim lemoyenne() As moy_ecartype
        ReDim lemoyenne(nb_var - 1)
        I_Step_G = I_Step_G + 1
        For i = 0 To nb_var - 1
            active_PGB(i, nb_var, I_Step_G, N_Step_G)
            ' Declared inside the loop so each variable gets a fresh array holding a copy of its
            ' row.
            Dim letab(nb_data - 1) As Double
            For j = 0 To nb_data - 1
                letab(j) = data_matrix(i, j)

            Next
            lemoyenne(i) = MOY_ECARTYP(letab)
        Next

        ' matrice centree reduite
        I_Step_G = I_Step_G + 1
        ReDim data_matrix_C_R(nb_var - 1, nb_data - 1)
        For i = 0 To nb_var - 1
            active_PGB(i, nb_var, I_Step_G, N_Step_G)
            For j = 0 To nb_data - 1
                data_matrix_C_R(i, j) = (data_matrix(i, j) - lemoyenne(i).moy) / (lemoyenne(i).ecartype)
            Next
        Next



    End Sub

    ''' <summary>
    ''' Multiplies the transposed standardized matrix by the standardized matrix and divides every
    ''' entry by the standardized matrix's column count, the number of individuals. The 1 / n factor
    ''' matches the population deviations used in the standardization.
    ''' </summary>
    Private Sub CORRELATION_MATRIX()

        Dim m1(,) As Double
        ReDim m1(data_matrix_C_R.GetLength(1) - 1, data_matrix_C_R.GetLength(0) - 1)
        m1 = Mat_transpose_DP(data_matrix_C_R)
        corr_matrix = matmul_GEN2(m1, data_matrix_C_R)
        Dim multi_fact As Single
        multi_fact = data_matrix_C_R.GetLength(1)
        I_Step_G = I_Step_G + 1
        For i = 0 To corr_matrix.GetLength(0) - 1
            active_PGB(i, corr_matrix.GetLength(0), I_Step_G, N_Step_G)
            For j = 0 To corr_matrix.GetLength(1) - 1
                corr_matrix(i, j) = corr_matrix(i, j) / multi_fact
            Next
        Next

    End Sub

    ''' <summary>
    ''' Single pass gathering the sum and the sum of squares; the variance is the mean of squares
    ''' minus the squared mean, divided by n rather than n − 1. Example {1, 2, 3}: sum 6, squares
    ''' 14, mean 2, variance 14 / 3 − 4 ≈ 0.667, deviation ≈ 0.816. An empty array divides zero by
    ''' zero and yields NaN for both fields.
    ''' </summary>
    Function MOY_ECARTYP(ByVal letab() As Double) As moy_ecartype
        Dim mlmoy As Double = 0
        Dim lavar As Double = 0
        Dim lesitm As Double
        For i = 0 To letab.GetLength(0) - 1
            mlmoy = mlmoy + letab(i)
            lavar = lavar + letab(i) ^ 2
        Next
        mlmoy = mlmoy / letab.GetLength(0)
        lavar = lavar / letab.GetLength(0) - mlmoy * mlmoy
        lesitm = Math.Sqrt(lavar)

        MOY_ECARTYP.moy = mlmoy
        MOY_ECARTYP.ecartype = lesitm
    End Function

    ''' <summary>
    ''' Uses the loaded text file once one has been parsed, otherwise the corrected profiles through
    ''' the last case of fais_la_matrice_DATA.
    ''' </summary>
    Private Sub btn_analyse_Click(sender As Object, e As EventArgs) Handles BTN_ANALYSE.Click
        If data_file_loaded Then
            AnalysePCA("file")
        Else
            AnalysePCA("")
        End If
        ' The result panels appear only after the analysis returns.
        Panel_clusters.Visible = True
        Panel_results.Visible = True


    End Sub

    ''' <summary>
    ''' Each test button runs the full pipeline on one fixed table and leaves data_file_loaded
    ''' untouched, so the main button keeps its own source.
    ''' </summary>
    Private Sub btn_analyseold_Click(sender As Object, e As EventArgs) Handles btn_analyseold.Click
        AnalysePCA("set1")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AnalysePCA("set2")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AnalysePCA("set3")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AnalysePCA("set4")
    End Sub

    ''' <summary>
    ''' Hands the current scale to the dialog through lacolorbaractuelle and reads the choice back
    ''' from lacolorbar after it closes, then redraws both charts. Drawing errors, such as no
    ''' analysis having run yet, are caught and ignored.
    ''' </summary>
    Private Sub btn_colorbar_contributions_Click(sender As Object, e As EventArgs) Handles btn_colorbar_contributions.Click
        lacolorbaractuelle = colorbar_contributions
        Colorbars.ShowDialog()
        colorbar_contributions = lacolorbar

        btn_colorbar_contributions.BackgroundImage = colorbar_contributions.Image_Colorbar_H
        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The file is read as soon as it is chosen, so format errors surface here; data_file_loaded is
    ''' raised only if read_data returns. The analyse button is shown for any OK result.
    ''' </summary>
    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click
        OpenFileDialog_data.Filter = "TEXT Files|*.txt"
        OpenFileDialog_data.Multiselect = False
        OpenFileDialog_data.Title = "Open *.jalrotec files"

        If OpenFileDialog_data.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog_data.FileName <> String.Empty Then
                FILE_DATA = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_data.FileName, 4)
                lbl_data_file.Text = OpenFileDialog_data.FileName
                read_data(FILE_DATA.fullpath)
                data_file_loaded = True
            End If
            BTN_ANALYSE.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Reads the text format line by line: the first line is skipped, the second gives the
    ''' separator as its third space-separated word, the third gives the row count as its fourth
    ''' word and the fourth is skipped. Variable lines follow until one whose text before the first
    ''' { is DATA BEGIN, then nb_data rows each hold a label and nb_var values. The Finally closes
    ''' the reader whether parsing succeeds or fails.
    ''' </summary>
    Private Sub read_data(lefichier As String)
        Dim srcFile As System.IO.StreamReader
        Dim line1 As String

        Dim lig As Integer
        Dim tab() As String
        Dim separator_name As String

        srcFile = New System.IO.StreamReader(lefichier)
        Try
        line1 = srcFile.ReadLine     'ligne 0 pour nom
        line1 = srcFile.ReadLine     'ligne 1 pour separator
        tab = line1.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
        ' Tabulation and Space are mapped to the real characters; any other word is used literally
        ' as the separator.
        separator_name = tab(2)
        If tab(2) = "Tabulation" Then
            separator_name = vbTab
        End If
        If tab(2) = "Space" Then
            separator_name = " "
        End If
        line1 = srcFile.ReadLine     'ligne 2 pour nb de data
        tab = line1.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
        ' The fourth word is converted implicitly to Integer, so a non-numeric value raises an
        ' exception here.
        nb_data = tab(3)


        line1 = srcFile.ReadLine     'ligne 3 pour memoire' entre parentheses la fin de l'entete definissant separataer ticks
        nb_var = -1
        tab = line1.Split(New String() {"{"}, StringSplitOptions.RemoveEmptyEntries)

        Dim j As Integer = 0


        ' The label is the text after the first { minus its last character, so a line such as name
        ' {850} yields 850. The loop ends at the DATA BEGIN line or after 10001 variable lines;
        ' nb_var starts at -1 and is raised to the count after the loop.
        Do
            line1 = srcFile.ReadLine     'ligne 4 variables
            tab = line1.Split(New String() {"{"}, StringSplitOptions.RemoveEmptyEntries)
            If tab(0) = "DATA BEGIN" Then Exit Do
            nb_var = nb_var + 1
            ReDim Preserve var_label(nb_var)
            var_label(nb_var) = tab(1).Substring(0, tab(1).Length - 1)
            j = j + 1
            If j > 10000 Then Exit Do
        Loop
        nb_var = nb_var + 1
        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)


        ' The first field is the individual's label and the next nb_var fields its values; CDbl
        ' parses with the current culture, and empty fields are dropped by the split, so a blank
        ' cell shifts the later values left.
        For i = 0 To nb_data - 1
            line1 = srcFile.ReadLine
            tab = line1.Split(New String() {separator_name}, System.StringSplitOptions.RemoveEmptyEntries)
            data_label(i) = tab(0)
            For j = 0 To nb_var - 1
                data_matrix(j, i) = CDbl(tab(j + 1))
            Next
        Next
        Finally
            srcFile.Close()
        End Try

    End Sub

    Private Sub Chart_PCA_SizeChanged(sender As Object, e As EventArgs) Handles Chart_PCA.SizeChanged

    End Sub

    ''' <summary>
    ''' Processes pending window messages while the container resizes.
    ''' </summary>
    Private Sub SplitContainer1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.SizeChanged
        Application.DoEvents()
    End Sub

    Private Sub Chart_PCA_ClientSizeChanged(sender As Object, e As EventArgs) Handles Chart_PCA.ClientSizeChanged

    End Sub

    Private Sub SplitContainer1_Panel1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.Panel1.SizeChanged

    End Sub

    ''' <summary>
    ''' Shared by four checkboxes: any display option change redraws both charts, and errors such as
    ''' no analysis yet are ignored.
    ''' </summary>
    Private Sub CB_show_comp_label_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_comp_label.CheckedChanged, CB_show_data.CheckedChanged, CB_show_Components.CheckedChanged, CB_show_data_label.CheckedChanged
        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a landscape Word document holding fixed text, exports it to PDF at a fixed location
    ''' and closes it without saving.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim wordApp As Word._Document
        wordApp = New Word.Document
        wordApp.PageSetup.Orientation = Word.WdOrientation.wdOrientLandscape
        wordApp.Content.Text = "Hello World"
        wordApp.ExportAsFixedFormat("C:\Users\TELRENO-ADMIN\Documents\DATA_TEST_New\EBSD\myfilename.pdf", Word.WdExportFormat.wdExportFormatPDF)
        wordApp.Close(False) 'don't save if asks

    End Sub

    Private Sub btn_redraw_graph_Click(sender As Object, e As EventArgs) Handles btn_redraw_graph.Click
        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing a plotted component changes the plane sums and the clustering input, so qualities,
    ''' contributions and clusters are recomputed before the redraw, because GRAPH_PCA reads the
    ''' plane quality and the cluster labels.
    ''' </summary>
    Private Sub NUD_CPA_Y_axis_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CPA_Y_axis.ValueChanged
        Try
            QUALITY_CONTRIB()
            find_clusters()
            GRAPH_PCA()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_CPA_X_axis_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CPA_X_axis.ValueChanged
        Try
            QUALITY_CONTRIB()
            find_clusters()
            GRAPH_PCA()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the bar chart depends on the display count, so the scatter plot is left alone.
    ''' </summary>
    Private Sub NuD_nb_compo_display_ValueChanged(sender As Object, e As EventArgs) Handles NuD_nb_compo_display.ValueChanged
        Try
            GRAPH_POURCENTAGE()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Switching the colour source needs only a redraw; the plane sums are already current.
    ''' </summary>
    Private Sub CMB_color_data_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_color_data.SelectedIndexChanged

        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Redraws the scatter plot and ignores any failure.
    ''' </summary>
    Private Sub NUD_AREA_X1_ValueChanged(sender As Object, e As EventArgs)
        Try
            GRAPH_PCA()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reclusters with the current cluster count, which also refreshes the information tree and the
    ''' mean profiles, then redraws the scatter plot in the new cluster colours.
    ''' </summary>
    Private Sub btn_make_map_Click(sender As Object, e As EventArgs) Handles btn_make_map.Click
        Try
            find_clusters()
            GRAPH_PCA()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Plots one mean spectrum per cluster: each variable is summed over the cluster's members,
    ''' divided by the member count and drawn against lo_RAMA.x_profile, one point per variable.
    ''' Example: a cluster whose three members read 2, 4 and 6 at one shift gets 4 there.
    ''' </summary>
    Private Sub trace_profil_cluster()
        ' Object entries start as Nothing, which late-bound addition treats as zero, so the first
        ' += stores the value itself.
        Dim cluster_moyenneprofile(,) As Object
        Dim vals_data() As Single
        Dim cluster_moyenneprofile_ref As Object


        ReDim cluster_moyenneprofile(clusters.Count - 1, nb_var - 1)
        ReDim vals_data(nb_var - 1)

        For i_cluster = 0 To clusters.Count - 1
            For i_data = 0 To nb_data - 1
                If i_cluster = labels_clusters(i_data) Then
                    For i_vars = 0 To nb_var - 1
                        ' Each entry accumulates the raw intensities of the cluster's profiles;
                        ' the sums are divided by the member count when the curves are built.
                        cluster_moyenneprofile(i_cluster, i_vars) += data_matrix(i_vars, i_data)

                    Next
                End If

            Next
        Next
        Chart1.Series.Clear()


        For i_cluster = 0 To clusters.Count - 1
            Dim lesdatacluster As New Series
            ' Math.Max keeps an empty cluster from dividing by zero.
            Dim nb_membres As Integer = Math.Max(1, labels_clusters.Count(Function(l) l = i_cluster))
            For i_vars = 0 To nb_var - 1
                vals_data(i_vars) = cluster_moyenneprofile(i_cluster, i_vars) / nb_membres

            Next

            lesdatacluster.Name = "Cluster " & (i_cluster + 1).ToString
            lesdatacluster.Color = labels_clusters_couleurs(i_cluster)
            lesdatacluster.ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            lesdatacluster.Points.DataBindXY(lo_RAMA.x_profile, vals_data)
            lesdatacluster.BorderWidth = 1


            Chart1.Series.Add(lesdatacluster)
        Next

        ' Light axis colours suit the transparent background; the image export switches the
        ' background to white only while capturing.
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.Title = "Wavenumber (cm" & _minus_sup & _1_sup & ")"
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "#0.0"
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.Title = "Intensity"
        Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "#0.00"
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        Chart1.BackColor = Color.Transparent
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisY.LineColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisY.MinorTickMark.LineColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisX.LineColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisX.MinorTickMark.LineColor = Color.GhostWhite()
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite()
        For Each chrtArea As ChartArea In Chart1.ChartAreas
            chrtArea.BackColor = Color.Transparent
        Next

    End Sub
    ''' <summary>
    ''' Clusters the individuals on the current factor plane: each observation is its pair of scores
    ''' on the selected X and Y components, K-Means learns NUD_nb_clusters centroids and Decide
    ''' labels every individual. The labels feed the info tree, the cluster colours, the maps and
    ''' the mean profiles drawn at the end.
    ''' </summary>
    Private Sub find_clusters()
        Dim observations(nb_data - 1)() As Double

        For i = 0 To nb_data - 1

            ' ReDim Preserve on the empty inner array allocates two slots for the score pair.
            ReDim Preserve observations(i)(1)
            observations(i)(0) = Matrice_CompPrin(i, NUD_CPA_X_axis.Value - 1)
            observations(i)(1) = Matrice_CompPrin(i, NUD_CPA_Y_axis.Value - 1)
        Next
        ' The cluster count is read at each call, so changing it takes effect at the next
        ' clustering.
        Dim kmeans As New KMeans(NUD_nb_clusters.Value)

        ' Use K-Means algorithm to group the observations into the requested number of clusters
        clusters = kmeans.Learn(observations)
        ' Labels come from the nearest learned centroid and index the fixed cluster colour list.
        labels_clusters = clusters.Decide(observations)

        'Print the data

        TreeView_data_info.Nodes.Clear()
        ' Nodes are added in a fixed order so their colours can be set by index: node 0 the count,
        ' 1 to k the proportions, k + 1 to 2k the centroids, then two covariance rows per cluster
        ' from 2k + 1. With k = 3, the second covariance row of cluster 2 is node 2·1 + 1 + 1 + 3
        ' + 3 = 10.
        TreeView_data_info.Nodes.Add("Nb of Clusters: " & clusters.Count.ToString)
        TreeView_data_info.Nodes(0).ForeColor = Color.GhostWhite()
        For i_clusters = 0 To clusters.Count - 1
            ' Proportion times nb_data gives the member count, printed as a Double.
            TreeView_data_info.Nodes.Add("Proportions of Clusters: " & (i_clusters + 1).ToString & ": " & Math.Round(clusters.Proportions(i_clusters) * 100, 2).ToString & "% - " & (clusters.Proportions(i_clusters) * nb_data).ToString & " points")
            TreeView_data_info.Nodes(i_clusters + 1).ForeColor = labels_clusters_couleurs(i_clusters)
        Next
        For i_clusters = 0 To clusters.Count - 1
            TreeView_data_info.Nodes.Add("Centroids cluster " & (i_clusters + 1).ToString & " X / Y: " & Math.Round(clusters(i_clusters).Centroid(0), 3).ToString & " / " & Math.Round(clusters(i_clusters).Centroid(1), 3).ToString)
            TreeView_data_info.Nodes(i_clusters + 1 + clusters.Count).ForeColor = labels_clusters_couleurs(i_clusters)
        Next

        For i_clusters = 0 To clusters.Count - 1
            For i = 0 To 1
                TreeView_data_info.Nodes.Add("Covariance cluster " & (i_clusters + 1).ToString & ": " & Math.Round(clusters(i_clusters).Covariance(i)(0), 3).ToString & " / " & Math.Round(clusters(i_clusters).Covariance(i)(1), 3).ToString)
                TreeView_data_info.Nodes(2 * i_clusters + i + 1 + clusters.Count + clusters.Count).ForeColor = labels_clusters_couleurs(i_clusters)
            Next
        Next
        trace_profil_cluster()
    End Sub

    ''' <summary>
    ''' Turns the labels into maps: one map per cluster plus a combined label map, all upsampled by
    ''' the main form's scale and smoothed, then written into the shared map list in place of any
    ''' earlier cluster maps.
    ''' </summary>
    Private Sub btn_redraw_maps_Click(sender As Object, e As EventArgs) Handles btn_redraw_maps.Click

        Dim multiscale, smooth As Integer
        Dim request, titre, nomdelamap, z_unite As String
        Dim x1 As Integer

        multiscale = Int(Raman_Form.NuD_Scale.Value)
        smooth = Int(NuD_Smooth.Value)
        nomdelamap = "Peak_map__"
        z_unite = colorbar_Max_Single_Peak.progression_type
        request = colorbar_Max_Single_Peak.name

        Dim zdata() As Single
        Dim sc As Integer
        Dim lx, ly As Double
        Dim txtdata As String
        Dim zdata_qual() As Single
        Dim affichage_influence_qualite_map_fit As Boolean


        Try
            ' Walks the list backward so removing an item does not skip the next one; every title
            ' starting with Cluster is dropped, which includes the combined Clusters map.
            For v As Integer = listmap_raman.Count - 1 To 0 Step -1

                Dim ledebut As String = listmap_raman(v).titre
                If listmap_raman(v).titre.StartsWith("Cluster", StringComparison.Ordinal) Then listmap_raman.Remove(listmap_raman(v))
            Next
        Catch ex As Exception

        End Try

        ReDim zdata(0)

        affichage_influence_qualite_map_fit = True

        ' One slot per requested cluster, so the count must match the last clustering for
        ' labels_clusters to hold only valid indexes.
        ReDim map_raman_CPA(NUD_nb_clusters.Value - 1)
        For i_cluster = 0 To NUD_nb_clusters.Value - 1
            ReDim zdata(lo_RAMA.Nbpix * multiscale * multiscale - 1)
            ' Each pixel m of the upscaled grid maps back to one source pixel: row = m \ (NbpixX ×
            ' scale), column = m mod (NbpixX × scale), both divided by the scale and truncated.
            ' Example: NbpixX 4, scale 2 and m 19 give row 2, column 3, source row 1, column 1 and
            ' index 1 × 4 + 1 = 5.
            For m = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * multiscale * multiscale - 1
                lx = Int(m / (lo_RAMA.NbpixX * multiscale))
                ly = Int(m Mod (lo_RAMA.NbpixX * multiscale))
                Dim lxn = Int(lx / multiscale)
                Dim lyn = Int(ly / multiscale)
                sc = lxn * lo_RAMA.NbpixX + lyn

                ' Members get 1, or their plane quality or contribution when a box is checked;
                ' non-members keep 0. Contribution is tested last, so it wins if both boxes were
                ' set.
                If labels_clusters(sc) = i_cluster Then
                    zdata(m) = 1
                    If CB_map_quality.Checked Then zdata(m) = 1 * Qualites12(sc)
                    If CB_map_contrib.Checked Then zdata(m) = 1 * Contributions12(sc)
                End If
            Next

            titre = "Cluster " & (i_cluster + 1).ToString
            Try

                For Each une_map As MAP In listmap_raman
                    If une_map.titre = titre Then listmap_raman.Remove(une_map)

                Next
            Catch ex As Exception

            End Try
            ' The previous object for this cluster is removed before a new one replaces it, and
            ' the new one is removed again before Add so the list never holds it twice.
            listmap_raman.Remove(map_raman_CPA(i_cluster))
            map_raman_CPA(i_cluster) = New MAP
            map_raman_CPA(i_cluster).unite = ""
            map_raman_CPA(i_cluster).titre = titre
            map_raman_CPA(i_cluster).COMMENTAIRE = "Comment: " & titre

            map_raman_CPA(i_cluster).nommap = "Cluster  " & (i_cluster + 1).ToString
            map_raman_CPA(i_cluster).plot_map_raman(zdata, lo_RAMA.NbpixX * multiscale, lo_RAMA.NbpixY * multiscale, 1, smooth, nomdelamap, z_unite, "Cluster", request, 0, 1, i_cluster, True, 0, 0)

            listmap_raman.Remove(map_raman_CPA(i_cluster))
            listmap_raman.Add(map_raman_CPA(i_cluster))
            ' The list view and the displayed map are refreshed after each cluster map, so the
            ' last one drawn is left as the current map until the combined map replaces it.
            Raman_Form.CreateMyListView_raman()
            currentmap_raman = map_raman_CPA(i_cluster)
            Raman_Form.redraw_raman_map(currentmap_raman)
        Next

        ' zdata holds the cluster index of each upscaled pixel and zdata_qual a weight of 1 or the
        ' chosen plane measure; the combined plot receives both.
        ReDim zdata(lo_RAMA.Nbpix * multiscale * multiscale - 1)
        ReDim zdata_qual(lo_RAMA.Nbpix * multiscale * multiscale - 1)
        For m = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * multiscale * multiscale - 1
            lx = Int(m / (lo_RAMA.NbpixX * multiscale))
            ly = Int(m Mod (lo_RAMA.NbpixX * multiscale))
            Dim lxn = Int(lx / multiscale)
            Dim lyn = Int(ly / multiscale)
            sc = lxn * lo_RAMA.NbpixX + lyn
            zdata(m) = labels_clusters(sc)
            zdata_qual(m) = 1
            If CB_map_quality.Checked Then zdata_qual(m) = Qualites12(sc)
            If CB_map_contrib.Checked Then zdata_qual(m) = Contributions12(sc)

        Next
        titre = "Clusters"
        listmap_raman.Remove(map_raman_clusters)
        map_raman_clusters = New MAP
        map_raman_clusters.unite = ""
        map_raman_clusters.titre = titre
        map_raman_clusters.COMMENTAIRE = "Comment: " & titre
        map_raman_clusters.nommap = "Clusters__"

        map_raman_clusters.plot_map_raman_pca(zdata, zdata_qual, lo_RAMA.NbpixX * multiscale, lo_RAMA.NbpixY * multiscale, 1, smooth, nomdelamap, z_unite, "Clusters", request, 0, 1, 0, True, 0, 0)
        map_raman_clusters.legendetype = "Clusters"
        listmap_raman.Remove(map_raman_clusters)
        listmap_raman.Add(map_raman_clusters)

        Raman_Form.CreateMyListView_raman()
        currentmap_raman = map_raman_clusters
        Raman_Form.redraw_raman_map(currentmap_raman)

    End Sub

    ''' <summary>
    ''' The value-colour settings are editable only while value colouring is on.
    ''' </summary>
    Private Sub CB_color_data_by_CheckedChanged(sender As Object, e As EventArgs) Handles CB_color_data_by.CheckedChanged
        If CB_color_data_by.Checked Then
            Panel_color_data_by.Enabled = True
        Else
            Panel_color_data_by.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exports the factor-plane chart as text under a two-line header naming the plotted
    ''' components; the row count comes from the individuals, not from any one series.
    ''' </summary>
    Private Sub ExportValuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportValuesToolStripMenuItem.Click
        Dim FileWriter As System.IO.StreamWriter
        Dim lepath As String
        Dim valeur As String
        Dim nbpoints As Integer
        SaveFileDialog_PCA.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog_PCA.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_PCA.FileName = "Graph_PCA.txt"
        If SaveFileDialog_PCA.ShowDialog = Windows.Forms.DialogResult.OK Then
            lepath = System.IO.Path.GetFullPath(SaveFileDialog_PCA.FileName)
            FileWriter = New System.IO.StreamWriter(lepath)
            Try

            FileWriter.WriteLine("File generated by TORVATRO-software")
            FileWriter.WriteLine("F" & NUD_CPA_X_axis.Value.ToString & "  F" & NUD_CPA_Y_axis.Value.ToString & "  Qualities  Contributions")

            ' The row count is the number of profiles. Each series adds X, Y, quality and
            ' contribution columns, and series with fewer points write - - instead.
            nbpoints = nb_data

            debut_PGB("Writing txt file", 0, 0)
            ' Example with components shown: the circle series has 361 points and each arrow only
            ' 2, so from the third row on every arrow contributes only placeholders. The Finally
            ' closes the writer even if a write fails.
            For k = 0 To nbpoints - 1
                active_PGB(k, nbpoints, 0, 0)
                valeur = ""
                For Each une_serie As DataVisualization.Charting.Series In Chart_PCA.Series
                    If k < une_serie.Points.Count Then
                        valeur = valeur & (Math.Round(une_serie.Points.ElementAt(k).XValue, 5)).ToString & " " & (Math.Round(une_serie.Points.ElementAt(k).YValues(0), 5)).ToString & " " & Math.Round(Qualites12(k), 5).ToString & " " & Math.Round(Contributions12(k), 5).ToString & " "
                    Else
                        valeur = valeur & "- - "
                    End If
                Next
                FileWriter.WriteLine(valeur)
            Next

            Finally
                FileWriter.Close()
            End Try
            fin_PGB()

            Dim ans As DialogResult = (New MessageBox("The file has been saved", False, False, "succes")).ShowDialog()
            If (ans = Windows.Forms.DialogResult.Yes) Then
            ElseIf (ans = Windows.Forms.DialogResult.No) Then

            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the mean profiles: one header line per series naming its X and Y column pair, with k
    ''' stepping by two so the pairs read 1 and 2, 3 and 4 and so on.
    ''' </summary>
    Private Sub ExportValuesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportValuesToolStripMenuItem1.Click
        Dim FileWriter As System.IO.StreamWriter
        Dim lepath As String
        Dim valeur As String
        Dim nbpoints As Integer
        SaveFileDialog_PCA.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog_PCA.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_PCA.FileName = "Graph_PCA_profiles.txt"
        If SaveFileDialog_PCA.ShowDialog = Windows.Forms.DialogResult.OK Then
            lepath = System.IO.Path.GetFullPath(SaveFileDialog_PCA.FileName)
            FileWriter = New System.IO.StreamWriter(lepath)

            FileWriter.WriteLine("File generated by TORVATRO-software")
            Dim k As Integer = 0
            For Each une_serie As DataVisualization.Charting.Series In Chart1.Series
                k += 1
                FileWriter.WriteLine("Column " & k.ToString & " and " & (k + 1).ToString & ": [X/Y] " & une_serie.Name)
                k += 1
            Next
            ' Rows follow the first series' point count; every cluster curve has one point per
            ' variable, so all series fill every row.
            nbpoints = Chart1.Series(0).Points.Count


            debut_PGB("Writing txt file", 0, 0)
            For k = 0 To nbpoints - 1
                active_PGB(k, nbpoints, 0, 0)
                valeur = ""
                For Each une_serie As DataVisualization.Charting.Series In Chart1.Series
                    If k < une_serie.Points.Count Then
                        valeur = valeur & (Math.Round(une_serie.Points.ElementAt(k).XValue, 5)).ToString & " " & (Math.Round(une_serie.Points.ElementAt(k).YValues(0), 5)).ToString & " "
                    Else
                        valeur = valeur & "- - "
                    End If
                Next
                FileWriter.WriteLine(valeur)
            Next

            FileWriter.Close()
            fin_PGB()

            Dim ans As DialogResult = (New MessageBox("The file has been saved", False, False, "succes")).ShowDialog()
            If (ans = Windows.Forms.DialogResult.Yes) Then
            ElseIf (ans = Windows.Forms.DialogResult.No) Then

            End If

        End If
    End Sub

    ''' <summary>
    ''' Switches the chart background to white and lets it repaint before drawing it into a 32-bit
    ''' ARGB bitmap, then restores the transparent background.
    ''' </summary>
    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Dim lepath As String
        SaveFileDialog_PCA.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_PCA.FileName = DirName_TORVATRO & "\Graph_PCA_profiles.png"
        If SaveFileDialog_PCA.ShowDialog = Windows.Forms.DialogResult.OK Then
            lepath = System.IO.Path.GetFullPath(SaveFileDialog_PCA.FileName)
            Chart1.BackColor = Color.White
            Application.DoEvents()
            Dim bmp As Bitmap
            bmp = New Bitmap(Chart1.Width, Chart1.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Chart1.DrawToBitmap(bmp, New Rectangle(0, 0, Chart1.Width, Chart1.Height))
            bmp.Save(lepath)
            bmp.Dispose()
            Chart1.BackColor = Color.Transparent
            Application.DoEvents()
            Dim ans As DialogResult = (New MessageBox("The graphic has been saved", False, False, "succes")).ShowDialog()
            If (ans = Windows.Forms.DialogResult.Yes) Then
            ElseIf (ans = Windows.Forms.DialogResult.No) Then

            End If

        End If


    End Sub

    ''' <summary>
    ''' Same capture as the profile image, applied to the factor-plane chart.
    ''' </summary>
    Private Sub SaveAsImageToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem1.Click
        Dim lepath As String
        SaveFileDialog_PCA.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_PCA.FileName = DirName_TORVATRO & "\Graph_PCA.png"
        If SaveFileDialog_PCA.ShowDialog = Windows.Forms.DialogResult.OK Then
            lepath = System.IO.Path.GetFullPath(SaveFileDialog_PCA.FileName)
            Chart_PCA.BackColor = Color.White
            Application.DoEvents()
            Dim bmp As Bitmap
            bmp = New Bitmap(Chart_PCA.Width, Chart_PCA.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Chart_PCA.DrawToBitmap(bmp, New Rectangle(0, 0, Chart_PCA.Width, Chart_PCA.Height))
            bmp.Save(lepath)
            bmp.Dispose()
            Chart_PCA.BackColor = Color.Transparent
            Application.DoEvents()
            Dim ans As DialogResult = (New MessageBox("The graphic has been saved", False, False, "succes")).ShowDialog()
            If (ans = Windows.Forms.DialogResult.Yes) Then
            ElseIf (ans = Windows.Forms.DialogResult.No) Then

            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps the two map weight options exclusive: checking one unchecks the other, and the handler
    ''' raised by that change finds only one box checked and stops.
    ''' </summary>
    Private Sub CB_map_contrib_CheckedChanged(sender As Object, e As EventArgs) Handles CB_map_contrib.CheckedChanged
        If CB_map_contrib.Checked And CB_map_quality.Checked Then CB_map_quality.Checked = False
    End Sub

    Private Sub CB_map_quality_CheckedChanged(sender As Object, e As EventArgs) Handles CB_map_quality.CheckedChanged
        If CB_map_contrib.Checked And CB_map_quality.Checked Then CB_map_contrib.Checked = False
    End Sub
End Class

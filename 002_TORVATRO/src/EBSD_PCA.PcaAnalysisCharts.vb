' Runs a principal component analysis on map values and draws the results in two charts.
' AnalysePCA drives the work: it builds the data matrix, requires at least two variables, then
' calls DATA_CENTRE_REDUITE through GRAPH_POURCENTAGE in a fixed order.
' MATRICE_COMPOSANTES_PRINCIPALES projects the data, derives variable loadings and hands over to
' QUALITY_CONTRIB, which fills per-observation contribution and quality arrays for the two
' components chosen in NUD_CPA_X_axis and NUD_CPA_Y_axis. GRAPH_PCA reads those shared arrays to
' draw the loading circle and the scatter, GRAPH_POURCENTAGE draws Pourcentage per component, and
' makeSquare keeps the scatter plot square. Progress is reported through the shared N_Step_G and
' I_Step_G counters.
Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the observation-by-variable table from every checked node of TreeView_Export_file
    ''' whose text equals a map title. "GRAINS" gives one row per grain and "PIXELS" one row per
    ''' pixel. Each matching map adds one column, so a title shared by two maps adds two columns.
    ''' Any other letype leaves nb_data and nb_var as they were. The table is then transposed into
    ''' data_matrix, and 1-based labels and jetcolorbar colors are set for each variable.
    ''' </summary>
    Private Sub init_data_3(letype As String)
        Select Case letype
            Case "GRAINS"
                ' Erasing first lets the ReDim Preserve below grow the column count from zero on
                ' each call.
                Erase data_matrix_trans
                nb_data = nbgrain
                nb_var = 0


                For Each item_treenode As TreeNode In TreeView_Export_file.Nodes
                    If item_treenode.Checked = True Then
                        Dim DONNEES(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
                        Dim gamma() As Single
                        For Each une_map As MAP In listmap
                            If une_map.titre = item_treenode.Text Then

                                DONNEES = une_map.lesdonneesdelamap
                                ReDim gamma(nbgrain)
                                ' gamma is read from index 1 to nbgrain, so gamma(1) lands in row
                                ' 0 and index 0 is never copied.
                                gamma = average_per_grain_2D_nbgrain(DONNEES)

                                nb_var += 1

                                ' ReDim Preserve may only change the last dimension, which is why
                                ' observations are the first index here and variables the second;
                                ' earlier columns keep their values.
                                ReDim Preserve data_matrix_trans(nb_data - 1, nb_var - 1)
                                For i = 1 To nb_data
                                    data_matrix_trans(i - 1, nb_var - 1) = gamma(i)
                                Next
                            End If
                        Next
                    End If
                Next
            Case "PIXELS"
                Erase data_matrix_trans

                nb_data = lo_EBSD.nbpix
                nb_var = 0
                Dim ipix As Integer
                Dim jpix As Integer

                For Each item_treenode As TreeNode In TreeView_Export_file.Nodes
                    If item_treenode.Checked = True Then


                        For Each une_map As MAP In listmap
                            If une_map.titre = item_treenode.Text Then


                                nb_var += 1

                                ReDim Preserve data_matrix_trans(nb_data - 1, nb_var - 1)
                                For i = 0 To nb_data - 1
                                    ' Pixels are numbered row by row. For example, with NbpixX =
                                    ' 5, i = 7 gives ipix = 7 Mod 5 = 2 and jpix = Int(7 / 5) =
                                    ' Int(1.4) = 1.
                                    ipix = Int(i Mod lo_EBSD.NbpixX)
                                    jpix = Int(i / lo_EBSD.NbpixX)
                                    data_matrix_trans(i, nb_var - 1) = une_map.lesdonneesdelamap(ipix, jpix)
                                Next
                            End If
                        Next
                    End If
                Next
        End Select

        ' Labels, matrix and colors are sized from the final counts only once all columns are
        ' known; with nb_var = 0 the bound -1 gives empty arrays.
        ReDim data_label(nb_data - 1)
        ReDim data_matrix(nb_var - 1, nb_data - 1)
        ReDim var_label(nb_var - 1)
        'Change indices
        ReDim lescouleurs(nb_var - 1)

        ' Transposes (observation, variable) into (variable, observation) order for data_matrix.
        For j = 0 To nb_data - 1
            For i = 0 To nb_var - 1
                data_matrix(i, j) = data_matrix_trans(j, i)
            Next
        Next



        For i = 0 To nb_var - 1
            var_label(i) = (i + 1).ToString
            ' Colors are spread over 0 to nb_var - 1. GRAPH_PCA draws each loading arrow in
            ' lescouleurs(ivar).
            lescouleurs(i) = jetcolorbar(0, nb_var - 1, i)
        Next
        For i = 0 To nb_data - 1
            data_label(i) = (i + 1).ToString
        Next

        ' The combo is reset to the two entries that GRAPH_PCA matches by text, with "Quality"
        ' selected.
        CMB_color_data.Items.Clear()
        CMB_color_data.Items.Add("Quality")
        CMB_color_data.Items.Add("Contributions")
        CMB_color_data.SelectedItem = CMB_color_data.Items(0)


    End Sub
    ''' <summary>
    ''' Runs the whole analysis for the set named by leset. fais_la_matrice_DATA must set nb_var
    ''' first. With fewer than two variables, a message is shown, the progress bar is closed, the
    ''' counters are zeroed and nothing is computed.
    ''' </summary>
    Private Sub AnalysePCA(leset As String)

        fais_la_matrice_DATA(leset)

        If nb_var < 2 Then
            Dim lemessage As New MessageBox("please select at least two variables", False, False, "info")
            lemessage.ShowDialog()
            fin_PGB()
            N_Step_G = 0
            I_Step_G = 0
            Exit Sub

        End If



        ' The bar is closed and reopened with five steps before the pipeline starts;
        ' MATRICE_COMPOSANTES_PRINCIPALES advances I_Step_G by one.
        fin_PGB()
        N_Step_G = 5
        I_Step_G = 0
        debut_PGB("PC analysis", I_Step_G, N_Step_G)

        ' Order matters here. MATRICE_COMPOSANTES_PRINCIPALES reads data_matrix_C_R,
        ' Matrice_vec_pro and Valeurs_propres. GRAPH_PCA then reads Matrice_CompPrin,
        ' Compo_principales, Qualites12 and Contributions12, which that step fills, so the
        ' plotting calls must come last.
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
    ''' Draws Pourcentage as one column per component, labelled 1 to nb_var with two-decimal values,
    ''' on a fixed 0 to 100 axis. Each column's color comes from colorbar_contributions, scaled
    ''' between the smallest and largest entry of Pourcentage.
    ''' </summary>
    Private Sub GRAPH_POURCENTAGE()
        Dim nombre_var_active As Integer = nb_var
        Chart_ACP_pourcentage.Visible = True
        Chart_ACP_pourcentage.Series.Clear()
        Chart_ACP_pourcentage.Legends.Clear()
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
        '###################################################################################

        Dim lescouleurs() As System.Drawing.Color
        Dim lesintervals() As Single

        ' This local lescouleurs hides the per-variable lescouleurs array set in init_data_3, so
        ' the bar colors leave the loading arrow colors unchanged. Get_Colorbars_Structure is
        ' called twice with the same arguments, once for its couleurs and once for its intervals.
        lescouleurs = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).couleurs
        lesintervals = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).intervals


        Dim lesvariablesactives() As String
        Dim lesdonnees() As Double
        ReDim lesvariablesactives(nombre_var_active - 1)
        ReDim lesdonnees(nombre_var_active - 1)

        ' minimum and maximum only bound the color scale; the axis stays at 0 to 100 whatever
        ' their values.
        Dim minimum As Single = CType(Minifromarray1Ddouble(Pourcentage), Single)
        Dim maximum As Single = CType(Maxifromarray1Ddouble(Pourcentage), Single)

        For i = 0 To nombre_var_active - 1
            lesvariablesactives(i) = (i + 1).ToString
            lesdonnees(i) = Pourcentage(i)
        Next

        ' The Y values are passed wrapped as {lesdonnees}, one Y-value array, so each component
        ' gets one Y value.
        Chart_ACP_pourcentage.Series(0).Points.DataBindXY(lesvariablesactives, {lesdonnees})
        For i = 0 To nombre_var_active - 1

            ' Points are recolored only after binding, because DataBindXY creates the points that
            ' ElementAt(i) returns.
            Dim couleur As Color = Map_colorbar(minimum, maximum, Pourcentage(i), lescouleurs, lesintervals, colorbar_contributions.progression_type)
            Chart_ACP_pourcentage.Series(0).Points.ElementAt(i).Color = couleur
        Next

        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Interval = Math.Round(CDec(10), 2)
        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Minimum = Math.Round(CDec(0), 2)
        Chart_ACP_pourcentage.ChartAreas(0).AxisY.Maximum = Math.Round(CDec(100), 2)

        Chart_ACP_pourcentage.Visible = True

    End Sub
    ''' <summary>
    ''' Draws the observations on the components chosen in NUD_CPA_X_axis and NUD_CPA_Y_axis
    ''' (1-based, hence the - 1), optionally with the loading circle and one arrow per variable.
    ''' Both axes share one symmetric range around zero, so the circle stays round and the origin
    ''' sits at the center.
    ''' </summary>
    Private Sub GRAPH_PCA()


        'retaillle du chart
        Chart_PCA.Width = SplitContainer1.Panel2.Width
        Chart_PCA.Height = SplitContainer1.Panel2.Height
        Chart_PCA.Visible = True

        '*********************************************************************
        'Prepare MIN AND MAX07
        '*********************************************************************
        Chart_PCA.Series.Clear()
        Chart_PCA.Legends.Clear()

        ' Scatter coordinates are computed even when CB_show_data is off, because they also set
        ' the range that scales the circle and the arrows.
        Dim lesxdelascatter(nb_data - 1) As Double
        Dim lesydelascatter(nb_data - 1) As Double
        For l = 0 To nb_data - 1

            ' Matrice_CompPrin is read as (observation, component).
            lesxdelascatter(l) = Matrice_CompPrin(l, NUD_CPA_X_axis.Value - 1)
            lesydelascatter(l) = Matrice_CompPrin(l, NUD_CPA_Y_axis.Value - 1)
        Next

        ' Example: x from -3 to 2 and y from -1 to 4 give -3 and 4. The range then becomes -4 to
        ' 4, widened by facteurD = 1.1 to -4.4 to 4.4 on both axes.
        Dim minimumabs As Single = Math.Min(Minifromarray1Ddouble(lesxdelascatter), Minifromarray1Ddouble(lesydelascatter))
        Dim maximumabs As Single = Math.Max(Maxifromarray1Ddouble(lesxdelascatter), Maxifromarray1Ddouble(lesydelascatter))
        minimumabs = -Math.Max(Math.Abs(minimumabs), Math.Abs(maximumabs))
        maximumabs = -minimumabs
        Dim facteurD As Single = 1.1

        '*********************************************************************
        'Display Components
        '*********************************************************************
        If CB_show_Components.Checked = True Then

            Chart_PCA.Series.Add("compo")
            Chart_PCA.Series("compo").Color = Color.GhostWhite
            Chart_PCA.Series("compo").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart_PCA.Series("compo").MarkerSize = 0
            Chart_PCA.Series("compo").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_PCA.Series("compo").BorderWidth = 1

            ' There are 361 points from 0 to 360 degrees, so the last point repeats the first and
            ' closes the circle of radius maximumabs * facteurD.
            Dim X(360) As Double
            Dim Y(360) As Double

            For i = 0 To 360
                X(i) = Math.Cos(i * Math.PI / 180) * maximumabs * facteurD
                Y(i) = Math.Sin(i * Math.PI / 180) * maximumabs * facteurD
            Next
            Chart_PCA.Series("compo").Points.DataBindXY(X, Y)


            ' Each variable is a two-point line from the origin to its loadings on the two chosen
            ' components, scaled by the circle radius, so a loading pair of length 1 touches the
            ' circle. For example, loadings 0.6 and 0.8 with radius 4.4 end at (2.64, 3.52).
            For ivar = 0 To nb_var - 1

                ' Series names use ivar + 2 while the shown label uses ivar + 1. The names stay
                ' distinct from "compo" and "data", and every lookup below must use the same ivar
                ' + 2 form.
                Chart_PCA.Series.Add("VAR:" & (ivar + 2).ToString)
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Name = "VAR:" & (ivar + 2).ToString
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Color = lescouleurs(ivar)
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).BorderWidth = 2
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).MarkerSize = 0
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

                Dim X2(1) As Double
                Dim Y2(1) As Double

                X2(0) = 0
                Y2(0) = 0
                X2(1) = Compo_principales(ivar, NUD_CPA_X_axis.Value - 1) * maximumabs * facteurD
                Y2(1) = Compo_principales(ivar, NUD_CPA_Y_axis.Value - 1) * maximumabs * facteurD


                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Points.DataBindXY(X2, Y2)
                Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Points.ElementAt(0).MarkerSize = 0
                If CB_show_comp_label.Checked = True Then


                    Chart_PCA.Series("VAR:" & (ivar + 2).ToString).IsValueShownAsLabel = True

                    ' A single space hides the value label at the origin point while
                    ' IsValueShownAsLabel is on, so only the arrow tip shows the variable number.
                    Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Points.ElementAt(0).Label = " "
                    Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Points.ElementAt(1).Label = (ivar + 1).ToString

                    Chart_PCA.Series("VAR:" & (ivar + 2).ToString).LabelForeColor = lescouleurs(ivar)
                    Chart_PCA.Series("VAR:" & (ivar + 2).ToString).Font = New Font("Arial", 16, FontStyle.Bold)

                End If

            Next
        End If
        '*********************************************************************
        'Cluster CONTRIBUTIONS
        '*********************************************************************
        If CB_show_data.Checked = True Then

            Chart_PCA.Series.Add("data")
            ' Each title shows the component number and its Pourcentage rounded to two decimals,
            ' for example "F1 (42.37%)".
            Chart_PCA.ChartAreas(0).AxisX.Title = "F" & NUD_CPA_X_axis.Value.ToString & " (" & Math.Round(Pourcentage(NUD_CPA_X_axis.Value - 1), 2).ToString & "%)"
            Chart_PCA.ChartAreas(0).AxisY.Title = "F" & NUD_CPA_Y_axis.Value.ToString & "(" & Math.Round(Pourcentage(NUD_CPA_Y_axis.Value - 1), 2).ToString & "%)"
            Chart_PCA.Series("data").Color = Color.GhostWhite
            Chart_PCA.Series("data").ChartType = DataVisualization.Charting.SeriesChartType.Point
            Chart_PCA.Series("data").MarkerSize = 4
            Chart_PCA.Series("data").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_PCA.Series("data").MarkerColor = Color.Transparent
            Chart_PCA.Series("data").MarkerBorderColor = Color.GhostWhite
            Chart_PCA.Series("data").MarkerBorderWidth = 1


            Dim lescouleurscontributions() As System.Drawing.Color
            Dim lesintervalscontributions() As Single

            lescouleurscontributions = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).couleurs
            lesintervalscontributions = Get_Colorbars_Structure(300, 100, colorbar_contributions.name, colorbar_contributions.Reverse, colorbar_contributions.custom_color1, colorbar_contributions.custom_color2, colorbar_contributions.mono_color, colorbar_contributions.progression_type).intervals

            Dim factor_size_dot As Integer = 16

            Dim lesdonnees(nb_data - 1) As Double


            ' Entries before the last two would pick row SelectedIndex of data_matrix_C_R, one
            ' variable across all observations. With only the two items added by init_data_3,
            ' Count - 2 is 0, so the Select Case branch always runs and matches the entry text.
            If CMB_color_data.SelectedIndex < CMB_color_data.Items.Count - 2 Then
                For i = 0 To nb_data - 1
                    lesdonnees(i) = data_matrix_C_R(CMB_color_data.SelectedIndex, i)
                Next
            Else


                Select Case CMB_color_data.SelectedItem
                    Case "Quality"
                        For i = 0 To nb_data - 1
                            lesdonnees(i) = Qualites12(i)
                        Next

                    Case "Contributions"
                        For i = 0 To nb_data - 1
                            lesdonnees(i) = Contributions12(i)
                        Next
                End Select

            End If
            ' The color scale spans only the values of the chosen measure, so colors are relative
            ' to this set of observations.
            Dim minimum As Single = CType(Minifromarray1Ddouble(lesdonnees), Single)
            Dim maximum As Single = CType(Maxifromarray1Ddouble(lesdonnees), Single)

            Chart_PCA.Series("data").Points.DataBindXY(lesxdelascatter, lesydelascatter)
            For i = 0 To nb_data - 1
                ' Marker size is Qualites12 times 16, rounded. A quality of 0.8 gives 12.8, drawn
                ' at 13, while a quality under about 0.03 rounds to size 0.
                Chart_PCA.Series("data").Points.ElementAt(i).MarkerSize = Math.Round(Qualites12(i) * factor_size_dot, 0)

                If CB_color_data_by.Checked = True Then

                    Dim couleur As Color = Map_colorbar(minimum, maximum, lesdonnees(i), lescouleurscontributions, lesintervalscontributions, colorbar_contributions.progression_type)
                    Chart_PCA.Series("data").Points.ElementAt(i).MarkerColor = couleur
                Else
                    ' Without color-by, each point takes its cluster color, looked up in
                    ' labels_clusters_couleurs through labels_clusters(i).
                    Chart_PCA.Series("data").Points.ElementAt(i).MarkerColor = labels_clusters_couleurs(labels_clusters(i))
                End If
                'Ajjouter le label par point

                If CB_show_data_label.Checked = True Then

                    Chart_PCA.Series("data").Points.ElementAt(i).Label = data_label(i)

                End If


            Next


            Chart_PCA.Series("data").LabelForeColor = Color.GhostWhite
            Chart_PCA.Series("data").Font = New Font("Arial", 8, FontStyle.Bold)
            ' The series is renamed to "Data" only after every lookup by "data" in this method is
            ' done.
            Chart_PCA.Series("data").Name = "Data"

        End If
        ' These ranges apply even when both CB_show_Components and CB_show_data are off, since
        ' minimumabs comes from the scatter coordinates.
        Chart_PCA.ChartAreas(0).AxisX.Minimum = Math.Round(minimumabs * facteurD, 2)
        Chart_PCA.ChartAreas(0).AxisX.Maximum = Math.Round(maximumabs * facteurD, 2)
        Chart_PCA.ChartAreas(0).AxisY.Minimum = Math.Round(minimumabs * facteurD, 2)
        Chart_PCA.ChartAreas(0).AxisY.Maximum = Math.Round(maximumabs * facteurD, 2)

        Chart_PCA.ChartAreas(0).AxisX.MinorGrid.Enabled = True
        Chart_PCA.ChartAreas(0).AxisY.MinorGrid.Enabled = True

        Chart_PCA.ChartAreas(0).IsSameFontSizeForAllAxes = True
        ' Crossing at 0 draws the axis lines through the origin instead of along the plot edges.
        Chart_PCA.ChartAreas(0).AxisX.Crossing = 0.0
        Chart_PCA.ChartAreas(0).AxisY.Crossing = 0.0


        Chart_PCA.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 6, FontStyle.Bold)
        Chart_PCA.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 6, FontStyle.Bold)


        Chart_PCA.Visible = True

        ' Called last, after the size and axis changes, because the squaring works from the
        ' current plot position.
        makeSquare(Chart_PCA)


    End Sub
    ''' <summary>
    ''' Shrinks the inner plot of the first chart area until its pixel width and height match.
    ''' Example: a client size of 800x600 with Position 100x100 and InnerPlotPosition 90x90 gives an
    ''' inner size of 720x540. Then w = 540 and ratioX = 90 / 720 * 540 = 67.5, so the width becomes
    ''' 67.5 percent and the plot is 540x540. A plot that is already square stays about as it was.
    ''' </summary>
    Private Sub makeSquare(chart1 As DataVisualization.Charting.Chart)
        ' Quand le controle est dimensionné ou le graphique changé...
        ' il faut recalculer les propriétés InnerPlotPosition
        ' Attention en cas de deux zones de traçage
        ' alors ChartAreas(1/2) au lieu de ChartAreas(0)
        With chart1.ChartAreas(0)
            ' Position interne de la zone de traçage en pourcentage
            Dim [IN] = .InnerPlotPosition
            ' Position externe de la zone de traçage en pourcentage
            Dim OU = .Position
            ' With an outer width of 0, szIN.Width would be 0 and the ratio would divide by zero,
            ' so the position is left unchanged.
            If OU.Width > 0 Then
                ' Taille de la zone de traçage externe (surface occupée par le graphique)
                Dim szOU As New Size(OU.Width * chart1.ClientSize.Width / 100, OU.Height * chart1.ClientSize.Height / 100)
                ' Taille de la zone de tracé interne (surface du graphe proprement dit)
                Dim szIN As New Size([IN].Width * szOU.Width / 100, [IN].Height * szOU.Height / 100)
                ' Le trace proprement dit sera un carré
                Dim w As Integer = Math.Min(szIN.Width, szIN.Height)
                ' Recalcul de la position interne en pourcentage
                Dim ratioX As Single = [IN].Width / szIN.Width * w
                Dim ratioY As Single = [IN].Height / szIN.Height * w
                ' Only the longer side is shrunk, and X and Y stay the same, so the square keeps
                ' the top-left corner.
                If szIN.Width < szIN.Height Then
                    .InnerPlotPosition = New DataVisualization.Charting.ElementPosition(x:=[IN].X, y:=[IN].Y, width:=[IN].Width, height:=ratioY)
                Else
                    .InnerPlotPosition = New DataVisualization.Charting.ElementPosition(x:=[IN].X, y:=[IN].Y, width:=ratioX, height:=[IN].Height)
                End If

            End If
        End With

    End Sub

    Private Sub COMPOSANTES_PRINCIPALES()


    End Sub
    ''' <summary>
    ''' Builds the observation scores and the variable loadings. The product of data_matrix_C_R and
    ''' Matrice_vec_pro is transposed so that GRAPH_PCA and QUALITY_CONTRIB can read
    ''' Matrice_CompPrin as (observation, component).
    ''' </summary>
    Private Sub MATRICE_COMPOSANTES_PRINCIPALES()

        Matrice_CompPrin = matmul_GEN2(data_matrix_C_R, Matrice_vec_pro)
        Matrice_CompPrin = Mat_transpose_DP(Matrice_CompPrin)

        ReDim Compo_principales(nb_var - 1, nb_var - 1)
        ' One progress step covers this loop; active_PGB reports column j out of nb_var - 1.
        I_Step_G = I_Step_G + 1
        For j = 0 To nb_var - 1

            active_PGB(j, nb_var - 1, I_Step_G, N_Step_G)

            For i = 0 To nb_var - 1
                ' The loading of variable i on component j is Matrice_vec_pro(j, i) times the
                ' square root of Valeurs_propres(j). For example, an entry of 0.5 with
                ' Valeurs_propres(j) = 4 gives 1.0, which reaches the circle in GRAPH_PCA.
                Compo_principales(i, j) = Matrice_vec_pro(j, i) * Math.Sqrt(Valeurs_propres(j))
            Next
        Next

        ' QUALITY_CONTRIB reads the Matrice_CompPrin set above, so it must run after the
        ' projection.
        QUALITY_CONTRIB()

    End Sub
    ''' <summary>
    ''' Fills per-observation measures for each component, then sums them for the two components
    ''' currently chosen in the NUD controls. Contributions12 and Qualites12 therefore describe the
    ''' axes that were selected when this ran.
    ''' </summary>
    Private Sub QUALITY_CONTRIB()


        ReDim Contributions(nb_var - 1, nb_data - 1)
        For j = 0 To nb_var - 1
            For i = 0 To nb_data - 1
                ' This is the share of observation i in component j, in percent: its squared score
                ' divided by nb_data and by Valeurs_propres(j). For example, nb_data = 100,
                ' Valeurs_propres(j) = 2 and a score of 3 give 9 / 100 / 2 * 100 = 4.5.
                Contributions(j, i) = (Matrice_CompPrin(i, j) ^ 2) / nb_data / Valeurs_propres(j) * 100.0
            Next
        Next

        ReDim Contributions12(nb_data - 1)
        For i = 0 To nb_data - 1
            Contributions12(i) = Contributions(NUD_CPA_X_axis.Value - 1, i) + Contributions(NUD_CPA_Y_axis.Value - 1, i)
        Next


        ReDim Qualites(nb_var - 1, nb_data - 1)
        Dim somme() As Double
        ReDim somme(nb_data - 1)
        ' somme(i) is the squared length of observation i across all variables of data_matrix_C_R.
        For i = 0 To nb_data - 1
            For j = 0 To nb_var - 1
                somme(i) = somme(i) + (data_matrix_C_R(j, i)) ^ 2
            Next
        Next
        For j = 0 To nb_var - 1
            For i = 0 To nb_data - 1
                ' Quality is the squared score divided by that length. An observation whose values
                ' are all zero has somme 0 and gives 0 / 0, which is NaN in Double.
                Qualites(j, i) = ((Matrice_CompPrin(i, j)) ^ 2) / somme(i)
            Next
        Next

        ' Example: somme = 5 with squared scores 3 and 1 on the two chosen components gives
        ' Qualites12 = 0.8.
        ReDim Qualites12(nb_data - 1)
        For i = 0 To nb_data - 1
            Qualites12(i) = Qualites(NUD_CPA_X_axis.Value - 1, i) + Qualites(NUD_CPA_Y_axis.Value - 1, i)
        Next

    End Sub

End Class

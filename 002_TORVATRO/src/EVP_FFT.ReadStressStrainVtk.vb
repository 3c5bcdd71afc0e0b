' Loads the results of an EVP-FFT run from the Outputs folder under mypath and shows them in the
' form. read_MacroStressStrain parses the macroscopic stress–strain history into MACRO_STRAIN and
' MACRO_STRESS and draws one line per tensor component in Chart_stress_strain. read_vtk opens the
' VTK file for the step chosen in NUD_number_of_timesteps and rebuilds every map_FDM_ field. It
' fills each field in turn from one shared StreamReader, so the calls must follow the block order
' in the file. It also fills SIGMA_VM and EPSIL_VM, drives the shared counters N_Step_G and
' I_Step_G, and tags each rebuilt map with its unit.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments

Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    'MAPS



    Private Sub read_MacroStressStrain()
        'Ouverture du fichier

        Dim fichier = mypath + "\evpfft\Outputs\MacroStressStrain.txt"
        ' The StreamReader is opened before the Try, so the Finally below closes only a reader
        ' that was actually created.
        Dim reader As New StreamReader(fichier)

        'Récpération des données
        Dim line As String
        reader.ReadLine() 'On saute la première ligne car ce sont des en-étes
        Dim words() As String
        ' ionde is the zero-based index of the record being filled. It starts at -1 so the first
        ' increment gives 0. After the loop it holds the last index, which the plotting code below
        ' uses as the array upper bound.
        Dim ionde As Integer = -1
        Try
        ' Each record spans four lines of three values: strain components 0-2, strain 3-5, stress
        ' 0-2, then stress 3-5. This component order matches the series names S11, S22, S33, S32,
        ' S31, S12 set below.
        Do Until reader.EndOfStream
            ionde = ionde + 1
            ' ReDim Preserve in Visual Basic can only resize the last dimension, so the record
            ' index is the second subscript and the six components are the first. Each pass grows
            ' both arrays by one column; after three records they are (5, 2).
            ReDim Preserve MACRO_STRAIN(5, ionde)
            ReDim Preserve MACRO_STRESS(5, ionde)

            line = reader.ReadLine
            ' RemoveEmptyEntries accepts any run of spaces between values, so "  1.0   2.0 3.0"
            ' yields exactly three tokens.
            words = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            MACRO_STRAIN(0, ionde) = words(0)
            MACRO_STRAIN(1, ionde) = words(1)
            MACRO_STRAIN(2, ionde) = words(2)
            line = reader.ReadLine
            words = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            MACRO_STRAIN(3, ionde) = words(0)
            MACRO_STRAIN(4, ionde) = words(1)
            MACRO_STRAIN(5, ionde) = words(2)

            line = reader.ReadLine
            words = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            MACRO_STRESS(0, ionde) = words(0)
            MACRO_STRESS(1, ionde) = words(1)
            MACRO_STRESS(2, ionde) = words(2)
            line = reader.ReadLine
            words = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            MACRO_STRESS(3, ionde) = words(0)
            MACRO_STRESS(4, ionde) = words(1)
            MACRO_STRESS(5, ionde) = words(2)
        Loop
        Finally
            ' Closing in Finally releases the file even when a short or malformed line makes a
            ' Split or an index throw.
            reader.Close()
        End Try

        'Graphe dans CHart_stress_strain
        Chart_stress_strain.Visible = True
        ' Series and legends are cleared first, so a second call replaces the previous six curves
        ' instead of adding more.
        Chart_stress_strain.Series.Clear()
        Chart_stress_strain.Legends.Clear()
        For i As Integer = 0 To 5
            ' Add with an integer creates a series named after that number. The names are
            ' overwritten just below, and indices 0-5 line up with the component rows of the
            ' arrays.
            Chart_stress_strain.Series.Add(i)
        Next
        Chart_stress_strain.Series(0).Name = "S11"
        Chart_stress_strain.Series(1).Name = "S22"
        Chart_stress_strain.Series(2).Name = "S33"
        Chart_stress_strain.Series(3).Name = "S32"
        Chart_stress_strain.Series(4).Name = "S31"
        Chart_stress_strain.Series(5).Name = "S12"

        Chart_stress_strain.ChartAreas(0).AxisX.Title = "Macro Strain"
        Chart_stress_strain.ChartAreas(0).AxisY.Title = "Macro Stress [Mpa]"
        Chart_stress_strain.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        Chart_stress_strain.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 10, FontStyle.Bold)


        For i = 0 To 5
            ' Colours come from entries 0-5 of labels_clusters_couleurs, so that collection needs
            ' at least six entries.
            Chart_stress_strain.Series(i).Color = labels_clusters_couleurs(i)
            Chart_stress_strain.Series(i).LabelForeColor = labels_clusters_couleurs(i)
        Next
        For i = 0 To 5
            Chart_stress_strain.Series(i).ChartType = SeriesChartType.Line
            Chart_stress_strain.Series(i).MarkerSize = 2
            Chart_stress_strain.Series(i).MarkerStyle = MarkerStyle.Circle
            Chart_stress_strain.Series(i).Font = New Font("Arial", 8, FontStyle.Bold)
            Chart_stress_strain.Series(i).LabelFormat = "{0:0.00}"

        Next

        ' For each component, its strain and stress histories are copied into arrays of ionde+1
        ' points. New Single(ionde) declares upper bound ionde, so with ionde = -1 (no records)
        ' the arrays are empty and the copy loop does not run.
        For i = 0 To 5
            Dim Y As Single() = New Single(ionde) {}
            Dim X As Single() = New Single(ionde) {}
            For j = 0 To ionde
                Y(j) = MACRO_STRAIN(i, j)
                X(j) = MACRO_STRESS(i, j)
            Next
            ' DataBindXY takes the X values first, so despite the variable names, strain goes on
            ' the horizontal axis and stress on the vertical one, matching the axis titles set
            ' above.
            Chart_stress_strain.Series(i).Points.DataBindXY(Y, X)
        Next

    End Sub

    ''' <summary>
    ''' The VTK file is read strictly in sequence, so the header skips, point skips and map reads
    ''' below must stay in this order.
    ''' </summary>
    Private Sub read_vtk()
        ' The step number is the control value plus one, padded with zeros to five digits. A value
        ' of 41 gives nb_step 42, txt_nb_step "00042" and the file Output_00042.vtk. From 10000 up
        ' no branch matches, and the name becomes Output_.vtk.
        Dim nb_step As Integer = NUD_number_of_timesteps.Value + 1
        Dim txt_nb_step As String = ""

        If nb_step < 10 Then
            txt_nb_step = "0000" + nb_step.ToString
        End If
        If (nb_step > 9) And (nb_step < 100) Then
            txt_nb_step = "000" + nb_step.ToString
        End If
        If (nb_step > 99) And (nb_step < 1000) Then
            txt_nb_step = "00" + nb_step.ToString
        End If
        If (nb_step > 999) And (nb_step < 10000) Then
            txt_nb_step = "0" + nb_step.ToString
        End If

        Dim fichier = mypath + "\evpfft\Outputs\Output_" + txt_nb_step + ".vtk"
        Dim reader As New StreamReader(fichier)
        Try
        'Lecture du fichier vtk
        Dim ligne As String
        ' The first four lines are not used. On the fifth line, tokens 1 to 3 are taken as the
        ' pixel counts in x, y and z.
        reader.ReadLine()
        reader.ReadLine()
        reader.ReadLine()
        reader.ReadLine()

        ligne = reader.ReadLine
        Dim words() As String
        words = ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim nb_pixels_x As Integer = words(1)
        Dim nb_pixels_y As Integer = words(2)
        Dim nb_pixels_z As Integer = words(3)
        ' One more line is skipped, then one line per grid point (nx*ny*nz of them), leaving the
        ' reader at the per-pixel data. A 100 x 80 x 1 grid skips 8000 lines.
        reader.ReadLine()

        For i = 0 To nb_pixels_x * nb_pixels_y * nb_pixels_z - 1

            reader.ReadLine()

        Next
        ' This line is read but not parsed; it only moves the reader to where read_and_plot_map
        ' expects the first data block.
        ligne = reader.ReadLine

        ' The old maps are removed from listmap while the fields still point to them. Once the
        ' fields are reassigned below, the old objects can no longer be reached through them.
        listmap.Remove(map_FDM_PHASE)
        listmap.Remove(map_FDM_ALPHA)
        listmap.Remove(map_FDM_THETA)

        listmap.Remove(map_FDM_ALP13)
        listmap.Remove(map_FDM_ALP23)
        listmap.Remove(map_FDM_THE33)


        listmap.Remove(map_FDM_SIG11)
        listmap.Remove(map_FDM_SIG22)
        listmap.Remove(map_FDM_SIG33)
        listmap.Remove(map_FDM_SIG32)
        listmap.Remove(map_FDM_SIG31)
        listmap.Remove(map_FDM_SIG12)

        listmap.Remove(map_FDM_OMEl1)
        listmap.Remove(map_FDM_OMEl2)
        listmap.Remove(map_FDM_OMEl3)
        listmap.Remove(map_FDM_OMPl1)
        listmap.Remove(map_FDM_OMPl2)
        listmap.Remove(map_FDM_OMPl3)
        listmap.Remove(map_FDM_EPS11)
        listmap.Remove(map_FDM_EPS22)
        listmap.Remove(map_FDM_EPS33)
        listmap.Remove(map_FDM_EPS32)
        listmap.Remove(map_FDM_EPS31)
        listmap.Remove(map_FDM_EPS12)
        listmap.Remove(map_FDM_ENERG)
        listmap.Remove(map_FDM_EPSVM)
        listmap.Remove(map_FDM_SIGVM)
        listmap.Remove(map_FDM_RhoSS)

        ' Every field gets a fresh MAP, so read_and_plot_map fills empty maps instead of the
        ' previous step's objects.
        map_FDM_PHASE = New MAP
        map_FDM_ALPHA = New MAP
        map_FDM_THETA = New MAP

        map_FDM_ALP13 = New MAP
        map_FDM_ALP23 = New MAP
        map_FDM_THE33 = New MAP

        map_FDM_SIG11 = New MAP
        map_FDM_SIG22 = New MAP
        map_FDM_SIG33 = New MAP
        map_FDM_SIG32 = New MAP
        map_FDM_SIG31 = New MAP
        map_FDM_SIG12 = New MAP

        map_FDM_OMEl1 = New MAP
        map_FDM_OMEl2 = New MAP
        map_FDM_OMEl3 = New MAP
        map_FDM_OMPl1 = New MAP
        map_FDM_OMPl2 = New MAP
        map_FDM_OMPl3 = New MAP

        map_FDM_EPS11 = New MAP
        map_FDM_EPS22 = New MAP
        map_FDM_EPS33 = New MAP
        map_FDM_EPS32 = New MAP
        map_FDM_EPS31 = New MAP
        map_FDM_EPS12 = New MAP

        map_FDM_ENERG = New MAP

        map_FDM_EPSVM = New MAP
        map_FDM_SIGVM = New MAP

        map_FDM_RhoSS = New MAP

        ' N_Step_G is the number of read_and_plot_map calls below (28), and I_Step_G counts them
        ' as they run. Adding or removing a map means changing this total.
        N_Step_G = 28
        I_Step_G = 0

        I_Step_G = I_Step_G + 1 'map_FDM_PHASE
        ' Each call reads the next block from the shared reader, so the calls follow the block
        ' order in the file, not the order of the fields. In the file, ALP13 and ALP23 come before
        ' THETA, ENERG and RhoSS come before the strains, and EPS12 comes before EPS32 and EPS31.
        read_and_plot_map(map_FDM_PHASE, "FDM_PHASES", "Phases FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_PHASE)

        I_Step_G = I_Step_G + 1 'map_FDM_ALPHA
        read_and_plot_map(map_FDM_ALPHA, "FDM__ALPHA", "Alpha FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_ALPHA)

        I_Step_G = I_Step_G + 1 'map_FDM_ALP13
        read_and_plot_map(map_FDM_ALP13, "FDM__ALP13", "Alpha 13 FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_ALP13)

        I_Step_G = I_Step_G + 1 'map_FDM_ALP23
        read_and_plot_map(map_FDM_ALP23, "FDM__ALP23", "Alpha 23 FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_ALP23)

        I_Step_G = I_Step_G + 1 'map_FDM_THETA
        read_and_plot_map(map_FDM_THETA, "FDM__THETA", "Theta FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_THETA)

        I_Step_G = I_Step_G + 1 'map_FDM_THE33
        read_and_plot_map(map_FDM_THE33, "FDM__THET33", "Theta 33 FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_THE33)

        I_Step_G = I_Step_G + 1 'map_FDM_SIG11
        read_and_plot_map(map_FDM_SIG11, "FDM__SIG11", "Sigma 11 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIG11)

        I_Step_G = I_Step_G + 1 'map_FDM_SIG22
        read_and_plot_map(map_FDM_SIG22, "FDM__SIG22", "Sigma 22 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIG22)

        I_Step_G = I_Step_G + 1 'map_FDM_SIG33
        read_and_plot_map(map_FDM_SIG33, "FDM__SIG33", "Sigma 33 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIG33)

        I_Step_G = I_Step_G + 1 'map_FDM_SIG32
        read_and_plot_map(map_FDM_SIG32, "FDM__SIG32", "Sigma 32 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIG32)

        I_Step_G = I_Step_G + 1 'map_FDM_SIG31
        read_and_plot_map(map_FDM_SIG31, "FDM__SIG31", "Sigma 31 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIG31)

        I_Step_G = I_Step_G + 1 'map_FDM_SIG12
        read_and_plot_map(map_FDM_SIG12, "FDM__SIG12", "Sigma 12 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIG12)

        I_Step_G = I_Step_G + 1 'map_FDM_OMEl1
        read_and_plot_map(map_FDM_OMEl1, "FDM__OMEl1", "Elastic Rotation /1 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_OMEl1)

        I_Step_G = I_Step_G + 1 'map_FDM_OMEl2
        read_and_plot_map(map_FDM_OMEl2, "FDM__OMEl2", "Elastic Rotation /2 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_OMEl2)

        I_Step_G = I_Step_G + 1 'map_FDM_OMEl3
        read_and_plot_map(map_FDM_OMEl3, "FDM__OMEl3", "Elastic Rotation /3 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_OMEl3)

        I_Step_G = I_Step_G + 1 'map_FDM_OMPl1
        read_and_plot_map(map_FDM_OMPl1, "FDM__OMPl1", "Plastic Rotation /1 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_OMPl1)

        I_Step_G = I_Step_G + 1 'map_FDM_OMPl2
        read_and_plot_map(map_FDM_OMPl2, "FDM__OMPl2", "Plastic Rotation /2 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_OMPl2)

        I_Step_G = I_Step_G + 1 'map_FDM_OMPl3
        read_and_plot_map(map_FDM_OMPl3, "FDM__OMPl3", "Plastic Rotation /3 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_OMPl3)


        I_Step_G = I_Step_G + 1 'map_FDM_ENERG
        read_and_plot_map(map_FDM_ENERG, "FDM__ENERG", "Energy FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_ENERG)

        I_Step_G = I_Step_G + 1 'map_FDM_SSD
        read_and_plot_map(map_FDM_RhoSS, "FDM_RhoSSD", "SSD Density FDM EVPFFT", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_RhoSS)

        I_Step_G = I_Step_G + 1 'map_FDM_EPS11
        read_and_plot_map(map_FDM_EPS11, "FDM__EPS11", "Epsilon 11 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPS11)

        I_Step_G = I_Step_G + 1 'map_FDM_EPS22
        read_and_plot_map(map_FDM_EPS22, "FDM__EPS22", "Epsilon 22 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPS22)

        I_Step_G = I_Step_G + 1 'map_FDM_EPS33
        read_and_plot_map(map_FDM_EPS33, "FDM__EPS33", "Epsilon 33 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPS33)

        I_Step_G = I_Step_G + 1 'map_FDM_EPS12
        read_and_plot_map(map_FDM_EPS12, "FDM__EPS12", "Epsilon 12 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPS12)

        I_Step_G = I_Step_G + 1 'map_FDM_EPS32
        read_and_plot_map(map_FDM_EPS32, "FDM__EPS32", "Epsilon 32 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPS32)

        I_Step_G = I_Step_G + 1 'map_FDM_EPS31
        read_and_plot_map(map_FDM_EPS31, "FDM__EPS31", "Epsilon 31 FDM EVPFFT", "posneg", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPS31)

        ' Both arrays hold one value per x-y pixel, flattened row by row with index j*nx + i. The
        ' z size is not used here.
        ReDim SIGMA_VM((nb_pixels_x) * (nb_pixels_y) - 1)
        ReDim EPSIL_VM((nb_pixels_x) * (nb_pixels_y) - 1)

        For j As Integer = 0 To nb_pixels_y - 1
            For i As Integer = 0 To nb_pixels_x - 1
                Dim pixel = j * nb_pixels_x + i

                Dim sm As Double = (map_FDM_SIG11.lesdonneesdelamap(i, j) + map_FDM_SIG22.lesdonneesdelamap(i, j) + map_FDM_SIG33.lesdonneesdelamap(i, j)) / 3.0
                ' Von Mises equivalent stress: the mean stress is subtracted from the normal
                ' components, the shear terms count twice, and the result is sqrt(3/2 * s:s). For
                ' a uniaxial SIG11 of 300 MPa: sm = 100, deviators are 200, -100 and -100, the sum
                ' of squares is 60000, times 1.5 is 90000, giving 300 MPa.
                SIGMA_VM(pixel) = Math.Sqrt((3.0 / 2) * ((map_FDM_SIG11.lesdonneesdelamap(i, j) - sm) ^ 2 + (map_FDM_SIG22.lesdonneesdelamap(i, j) - sm) ^ 2 + (map_FDM_SIG33.lesdonneesdelamap(i, j) - sm) ^ 2 + 2 * map_FDM_SIG32.lesdonneesdelamap(i, j) ^ 2 + 2 * map_FDM_SIG31.lesdonneesdelamap(i, j) ^ 2 + 2 * map_FDM_SIG12.lesdonneesdelamap(i, j) ^ 2))
                Dim em As Double = (map_FDM_EPS11.lesdonneesdelamap(i, j) + map_FDM_EPS22.lesdonneesdelamap(i, j) + map_FDM_EPS33.lesdonneesdelamap(i, j)) / 3.0
                ' The equivalent strain uses the factor 2/3 instead of 3/2. With EPS11 = 0.01 and
                ' EPS22 = EPS33 = -0.005: em = 0, the sum of squares is 1.5e-4, times 2/3 is 1e-4,
                ' giving 0.01.
                EPSIL_VM(pixel) = Math.Sqrt((2.0 / 3) * ((map_FDM_EPS11.lesdonneesdelamap(i, j) - em) ^ 2 + (map_FDM_EPS22.lesdonneesdelamap(i, j) - em) ^ 2 + (map_FDM_EPS33.lesdonneesdelamap(i, j) - em) ^ 2 + 2 * map_FDM_EPS32.lesdonneesdelamap(i, j) ^ 2 + 2 * map_FDM_EPS31.lesdonneesdelamap(i, j) ^ 2 + 2 * map_FDM_EPS12.lesdonneesdelamap(i, j) ^ 2))


            Next
        Next
        ' These last two blocks are still read from the file after the pixel loop, which uses only
        ' the maps already filled above.
        I_Step_G = I_Step_G + 1 'map_FDM_EPSVM
        read_and_plot_map(map_FDM_EPSVM, "FDM_EPS_VM", "Epsilon von Mises", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_EPSVM)

        I_Step_G = I_Step_G + 1 'map_FDM_SIGVM
        read_and_plot_map(map_FDM_SIGVM, "FDM_SIG_VM", "Sigma von Mises", "pos", reader, nb_pixels_x, nb_pixels_y)
        EBSD_Interface.redraw(map_FDM_SIGVM)

        ' Both counters return to zero once all 28 maps are read, before fin_PGB is called.
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()


        Finally
            ' The file is closed even if a read fails part-way. In that case the exception
            ' propagates, and the list view rebuild and unit assignments after the Try do not run.
            reader.Close()
        End Try
        ' The list view is rebuilt once the new maps exist, and SIG12 is redrawn last, so it is
        ' the map on display when loading ends.
        EBSD_Interface.CreateMyListView()
        EBSD_Interface.redraw(map_FDM_SIG12)

        'Mise en Unité des MAPS
        map_FDM_ALPHA.unite = "µm-1"
        ' Units are set on the newly created maps, so these assignments must come after the New
        ' MAP statements. PHASE and RhoSS get no unit here.
        map_FDM_ALP13.unite = "µm-1"
        map_FDM_ALP23.unite = "µm-1"

        map_FDM_THETA.unite = "µm-2"
        map_FDM_THE33.unite = "µm-2"

        map_FDM_SIG11.unite = "MPa"
        map_FDM_SIG22.unite = "MPa"
        map_FDM_SIG33.unite = "MPa"
        map_FDM_SIG32.unite = "MPa"
        map_FDM_SIG31.unite = "MPa"
        map_FDM_SIG12.unite = "MPa"


        ' An empty unit marks a dimensionless quantity: here the equivalent strain, and below the
        ' strain components.
        map_FDM_EPSVM.unite = ""
        map_FDM_SIGVM.unite = "MPa"

        map_FDM_OMEl1.unite = "rad"
        map_FDM_OMEl2.unite = "rad"
        map_FDM_OMEl3.unite = "rad"
        map_FDM_OMPl1.unite = "rad"
        map_FDM_OMPl2.unite = "rad"
        map_FDM_OMPl3.unite = "rad"

        map_FDM_EPS11.unite = ""
        map_FDM_EPS22.unite = ""
        map_FDM_EPS33.unite = ""
        map_FDM_EPS32.unite = ""
        map_FDM_EPS31.unite = ""
        map_FDM_EPS12.unite = ""

        map_FDM_ENERG.unite = "J/cm" + _3_sup

    End Sub

End Class

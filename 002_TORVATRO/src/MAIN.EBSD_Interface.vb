' Builds derived datasets from the loaded EBSD map held in lo_EBSD, and manages the form's layout,
' dragging and resizing. One handler masks out every grain that touches the map edge and writes
' the remaining pixels with their bounding box. Another samples one pixel every f columns and rows
' into a smaller EBSD object, renumbers its phase ids compactly and saves it. The nullify handler
' reruns grain detection, reads the per-grain pixel file it leaves behind, and zeroes small grains
' in lo_EBSD itself before saving. GrSize being Nothing is the signal for "no grains detected
' yet": one handler refuses to run and another runs detection first, while shared fields such as
' pickedgrlist_rem, I_Step_G and N_Step_G carry state between handlers and the progress-bar
' helpers.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces a subset mask in which any pixel belonging to a grain that touches the map edge is
    ''' set to 0 and every other pixel to 1, then writes it with the bounding box of the kept
    ''' pixels.
    ''' </summary>
    Private Sub btn_vire_les_grains_des_bords_Click(sender As Object, e As EventArgs) Handles btn_vire_les_grains_des_bords.Click

        Dim i, k As Integer
        Dim pxmin, pxmax, pymin, pymax As Integer
        Dim messg As String

        ' A grain map must exist, because igrain is read for every pixel below; without one the
        ' user is told and nothing is written.
        If GrSize Is Nothing Then
            messg = "Please perform a grain detection before"
            Dim apc = New MessageBox(messg, False, False, "info")
            Dim reponse = apc.ShowDialog()
            If reponse = DialogResult.Yes Then

            ElseIf reponse = DialogResult.No Then

            End If
            Exit Sub

        End If

        debut_PGB("Making Subset", 0, 0)
        ' pickedgrlist_rem is a shared list, so it is emptied first to hold only the edge grains
        ' of this run.
        pickedgrlist_rem.Clear()

        ' Collects the igrain label of every pixel on the four map edges. A label is added once
        ' per edge pixel it covers, and corner pixels are added twice, so the list holds
        ' duplicates; these only re-zero the same pixels in the mask below.
        For j = 0 To lo_EBSD.NbpixX - 1
            For i = 0 To lo_EBSD.NbpixY - 1
                If j = 0 Then
                    pickedgrlist_rem.Add(igrain(j, i))
                End If
                If j = lo_EBSD.NbpixX - 1 Then
                    pickedgrlist_rem.Add(igrain(j, i))
                End If
                If i = 0 Then
                    pickedgrlist_rem.Add(igrain(j, i))
                End If
                If i = lo_EBSD.NbpixY - 1 Then
                    pickedgrlist_rem.Add(igrain(j, i))
                End If
            Next
        Next


        ' Mask starts with every pixel kept (1) before the edge grains are cleared.
        ReDim partitot(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                partitot(i, j) = 1
            Next
        Next
        ' For each listed label, the whole map is scanned and matching pixels are set to 0. The
        ' work therefore grows with the number of edge pixels times the map size.
        For k = 0 To pickedgrlist_rem.Count - 1
            Dim clustertokeep As Integer
            clustertokeep = pickedgrlist_rem(k)
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    If clustertokeep = igrain(i, j) Then
                        partitot(i, j) = 0
                    End If
                Next
            Next
        Next

        ' Sentinels for the bounding box of kept pixels. If every pixel belongs to an edge grain,
        ' they stay at 1000000000 and -1 and are passed on unchanged.
        pxmin = 1000000000
        pymin = 1000000000
        pxmax = -1
        pymax = -1
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                If partitot(i, j) > 0 Then
                    partitot(i, j) = 1
                    If i < pxmin Then pxmin = i
                    If j < pymin Then pymin = j
                    If i > pxmax Then pxmax = i
                    If j > pymax Then pymax = j
                End If
            Next
        Next
        Dim myfilename As String
        myfilename = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")

        ' partitot is the mask (1 kept, 0 removed), and the four bounds limit the written region
        ' to the smallest rectangle holding all kept pixels.
        Distrib.write_torvatro_subset(partitot, pxmin, pxmax, pymin, pymax, myfilename, lo_EBSD.KIKU_flag, True, True, "")
        ' Leaves the shared list empty once the subset has been written.
        pickedgrlist_rem.Clear()

    End Sub

    ''' <summary>
    ''' Y binning is editable only when X and Y factors may differ; otherwise btn_binning_map_Click
    ''' reuses the X factor for Y.
    ''' </summary>
    Private Sub CB_map_binning_XY_different_CheckedChanged(sender As Object, e As EventArgs) Handles CB_map_binning_XY_different.CheckedChanged
        If CB_map_binning_XY_different.Checked Then
            NUD_Ybinning.Enabled = True
        Else
            NUD_Ybinning.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Makes a reduced map by point sampling, not averaging: the pixel at each multiple of the X
    ''' and Y factors is copied, and all other pixels are dropped.
    ''' </summary>
    Private Sub btn_binning_map_Click(sender As Object, e As EventArgs) Handles btn_binning_map.Click
        ' Crée un nouveau lo_EBSD qui consiste en un subset de lo_EBSD entré en argument
        ' Crée un nouveau lo_EBSD avec un binning f

        Dim lo_subset As EBSD
        lo_subset = New EBSD
        ' The copy supplies header fields such as magnification and steps; its sizes and per-pixel
        ' arrays are replaced below.
        lo_subset = copy_ebsd_object(lo_EBSD)

        Dim f_binning As Integer
        Dim f_binning_Y As Integer
        ' When the box is unchecked, both directions use NUD_Xbinning, so a 2 gives 2x2 sampling.
        If CB_map_binning_XY_different.Checked Then
            f_binning = Convert.ToInt32(NUD_Xbinning.Value)
            f_binning_Y = Convert.ToInt32(NUD_Ybinning.Value)
        Else
            f_binning = Convert.ToInt32(NUD_Xbinning.Value)
            f_binning_Y = f_binning
        End If

        Dim nbsubx As Integer
        Dim nbsuby As Integer
        ' The count is the number of sampled positions. With 100 pixels and f=3 this gives 34,
        ' matching samples at 0,3,...,99. With 99 pixels it gives 33, matching samples at 0,...,96
        ' (index 32). A binning value of 0 throws here before any loop runs.
        nbsubx = (lo_EBSD.NbpixX - 1) \ f_binning + 1
        nbsuby = (lo_EBSD.NbpixY - 1) \ f_binning_Y + 1

        lo_subset.NbpixX = nbsubx
        lo_subset.NbpixY = nbsuby
        Dim lecodefichier As Single
        ' Identifier built from the subset sizes and the source magnification and steps. For
        ' example, a 34x34 subset with magnification 500 and steps 0.5 gives 34+34+500+5000+5000 =
        ' 10568. The source step values are used as they are, not scaled by the factor.
        lecodefichier = lo_subset.NbpixX + lo_subset.NbpixY + CInt(lo_EBSD.Magnification) + CInt(10000 * lo_EBSD.stepX) + CInt(10000 * lo_EBSD.stepY)
        lo_subset.lecodefichier = lecodefichier

        ' Each per-pixel array is reallocated at subset size, so every entry starts at zero until
        ' the sampling loop fills it.
        ReDim lo_subset.Phase(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.Phi1(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.Phi0(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.Phi2(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.BC(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.BS(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.MAD(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)

        ReDim lo_subset.BAND(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.BEAMX(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.BEAMY(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.DD(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.PCX(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.PCY(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.PQ(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.X(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.Y(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.FSDTopo(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.FSDcolorR(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.FSDcolorG(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.FSDcolorB(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.FSD(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.SQ(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.IQPQ(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.MEC(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)
        ReDim lo_subset.IndFit(lo_subset.NbpixX - 1, lo_subset.NbpixY - 1)

        Dim i, j, nx, ny As Integer
        Dim flag(,) As Integer
        ' Marks which source pixels are sampled; the phase collection below reads only marked
        ' pixels.
        ReDim flag(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' If the auxiliary arrays exist but their first dimension differs from Phi1, they are
        ' reallocated at full map size. This keeps indexing at (j, i) in range, but their previous
        ' contents are replaced by zeros.
        If lo_EBSD.BEAMX IsNot Nothing AndAlso lo_EBSD.BEAMX.GetLength(0) <> lo_EBSD.Phi1.GetLength(0) Then

            ReDim lo_EBSD.BAND(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.BEAMX(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.BEAMY(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.DD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.PCX(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.PCY(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.PQ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.X(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.Y(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.FSDTopo(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.FSDcolorR(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.FSDcolorG(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.FSDcolorB(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.FSD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.SQ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.IQPQ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.MEC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim lo_EBSD.IndFit(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        End If

        ' j walks X and i walks Y in steps of the factors. Integer division maps a source index to
        ' its subset index; with f = 3, source column 99 lands in subset column 33, the last of
        ' 34.
        For j = 0 To lo_EBSD.NbpixX - 1 Step f_binning
            For i = 0 To lo_EBSD.NbpixY - 1 Step f_binning_Y

                flag(j, i) = 1

                nx = j \ f_binning
                ny = i \ f_binning_Y

                lo_subset.Phi1(nx, ny) = lo_EBSD.Phi1(j, i)
                lo_subset.Phi0(nx, ny) = lo_EBSD.Phi0(j, i)
                lo_subset.Phi2(nx, ny) = lo_EBSD.Phi2(j, i)
                lo_subset.BC(nx, ny) = lo_EBSD.BC(j, i)
                lo_subset.BS(nx, ny) = lo_EBSD.BS(j, i)
                lo_subset.MAD(nx, ny) = lo_EBSD.MAD(j, i)

                ' The auxiliary arrays are copied only when the source has them; otherwise the
                ' subset versions stay all zero.
                If lo_EBSD.BEAMX IsNot Nothing Then

                    lo_subset.BAND(nx, ny) = lo_EBSD.BAND(j, i)
                    lo_subset.BAND(nx, ny) = lo_EBSD.BAND(j, i)
                    lo_subset.BEAMX(nx, ny) = lo_EBSD.BEAMX(j, i)
                    lo_subset.BEAMY(nx, ny) = lo_EBSD.BEAMY(j, i)
                    lo_subset.DD(nx, ny) = lo_EBSD.DD(j, i)
                    lo_subset.PCX(nx, ny) = lo_EBSD.PCX(j, i)
                    lo_subset.PCY(nx, ny) = lo_EBSD.PCY(j, i)
                    lo_subset.PQ(nx, ny) = lo_EBSD.PQ(j, i)
                    lo_subset.X(nx, ny) = lo_EBSD.X(j, i)
                    lo_subset.Y(nx, ny) = lo_EBSD.Y(j, i)
                    lo_subset.FSDTopo(nx, ny) = lo_EBSD.FSDTopo(j, i)
                    lo_subset.FSDcolorR(nx, ny) = lo_EBSD.FSDcolorR(j, i)
                    lo_subset.FSDcolorG(nx, ny) = lo_EBSD.FSDcolorG(j, i)
                    lo_subset.FSDcolorB(nx, ny) = lo_EBSD.FSDcolorB(j, i)
                    lo_subset.FSD(nx, ny) = lo_EBSD.FSD(j, i)
                    lo_subset.SQ(nx, ny) = lo_EBSD.SQ(j, i)
                    lo_subset.IQPQ(nx, ny) = lo_EBSD.IQPQ(j, i)
                    lo_subset.MEC(nx, ny) = lo_EBSD.MEC(j, i)
                    lo_subset.IndFit(nx, ny) = lo_EBSD.IndFit(j, i)

                End If

            Next
        Next

        Dim lesphases() As Single
        Dim allthephases As IEnumerable(Of Single)
        Dim mydim As Integer
        Dim n As Integer
        Dim k As Integer
        ' Every marked pixel corresponds to exactly one subset cell, so the subset size is large
        ' enough to hold their phases.
        ReDim lesphases(lo_subset.NbpixX * lo_subset.NbpixY - 1)
        mydim = 0
        n = 0
        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                If flag(i, j) = 1 Then
                    n = n + 1
                    lesphases(n - 1) = lo_EBSD.Phase(i, j)
                End If
            Next
        Next
        ' Trims the array to the n phases actually gathered.
        ReDim Preserve lesphases(n - 1)
        ' Sorting makes the distinct ids come out in ascending order, which the index mapping
        ' below relies on.
        Array.Sort(lesphases)

        ' Distinct is a deferred query, so it is enumerated again on each Count or indexed access
        ' below.
        allthephases = lesphases.Distinct
        '----debut gestion des phases
        '  merde parce qu'après le tri par ordre croissant, la phase 0 (reste) se retrouve au début. Donc, elle est diffusée partout...
        '   puis trouvée jusqu'à ce que une nouvelle phase différente soit trouvée alors la phase précédente est ignorée... et c'ets le drame
        '   toute les phases sont ainsi diffusées.
        If Minifromarray1D(lesphases) = 0 Then
            ' si la phase 0 est présente, elle est remontée au premeir cran donc en position 0
            ' dans le binning je verrai bien la diffusion de toutes les fractions. Car de toutes façon, la distinction des phases se fait
            ' lors de chaque recherche sur la condition if phase(i,j)>rien
            mydim = allthephases.Count - 1
            ' Phase 0 is the first distinct value and gets no entry. With sampled ids {0, 1, 3},
            ' mydim is 2, and the subset takes source entries 0 and 2. Phase id n is stored at
            ' les_phases index n - 1.
            ReDim lo_subset.les_phases(mydim - 1)
            For v = 1 To mydim
                lo_subset.les_phases(v - 1) = New Structure_Phase
                k = allthephases(v) - 1
                lo_subset.les_phases(v - 1) = lo_EBSD.les_phases(k)
            Next

        Else
            ' No phase 0 was sampled, so every distinct id gets an entry. For example, ids {2, 5}
            ' take source entries 1 and 4.
            mydim = allthephases.Count
            ReDim lo_subset.les_phases(mydim - 1)
            For v = 0 To mydim - 1
                lo_subset.les_phases(v) = New Structure_Phase
                k = allthephases(v) - 1
                lo_subset.les_phases(v) = lo_EBSD.les_phases(k)
            Next

        End If

        ' Counts only the nonzero phases carried into the subset.
        lo_subset.Nbphase = mydim

        ' array_phases maps a new phase number (its index) to an old id, with slot 0 always
        ' meaning phase 0. Ids {2, 5} give [0, 2, 5] and nbphases 3. Ids {0, 1, 3} give [0, 1, 3,
        ' 0], with the last slot unused and nbphases 3.
        Dim array_phases(allthephases.Count) As Integer
        Dim nbphases As Integer
        If allthephases(0) <> 0 Then
            array_phases(0) = 0
            For v = 1 To allthephases.Count
                array_phases(v) = CInt(allthephases(v - 1))
            Next
            nbphases = allthephases.Count + 1
        Else
            For v = 0 To allthephases.Count - 1
                array_phases(v) = CInt(allthephases(v))
            Next
            nbphases = allthephases.Count
        End If

        debut_PGB("Making subset", I_Step_G, N_Step_G)
        For j = 0 To lo_EBSD.NbpixX - 1 Step f_binning
            For i = 0 To lo_EBSD.NbpixY - 1 Step f_binning_Y
                nx = j \ f_binning
                ny = i \ f_binning_Y
                ' Rewrites each sampled phase as its position in array_phases, so old id 5 becomes
                ' 2 in the first example. New number v then matches subset les_phases(v - 1). A
                ' pixel whose id is not found keeps the zero from ReDim.
                For v = 0 To nbphases - 1
                    If array_phases(v) = lo_EBSD.Phase(j, i) Then
                        lo_subset.Phase(nx, ny) = v
                    End If
                Next
            Next
        Next

        ' Pattern metadata is carried over only when flagkiku is set; otherwise the subset keeps
        ' what copy_ebsd_object gave it.
        If flagkiku Then
            lo_subset.Constructeur_cliches = lo_EBSD.Constructeur_cliches
            lo_subset.Configuration_cliches = lo_EBSD.Configuration_cliches
            lo_subset.KIKU_largeur = lo_EBSD.KIKU_largeur
            lo_subset.KIKU_hauteur = lo_EBSD.KIKU_hauteur
            lo_subset.KIKU_pixoct = lo_EBSD.KIKU_pixoct
        End If

        fin_PGB()

        ' The label records the factors, e.g. "Partitioning Binning 3x3".
        lo_subset.Project_label = "Partitioning Binning " + f_binning.ToString() + "x" + f_binning_Y.ToString()
        I_Step_G += 1
        If flagkiku Then
            Save_un_dataset_h5(lo_subset, True)
        Else
            Save_un_dataset_h5(lo_subset, True)
        End If

    End Sub

    Private Sub btn_repli_tabcontrol_ebsd_Click(sender As Object, e As EventArgs) Handles btn_repli_tabcontrol_ebsd.Click
        repli_tabcontrol_ebsd()
    End Sub


    ''' <summary>
    ''' Toggles the tab panel between a narrow width of 140 and a wide width of 450. Any width above
    ''' 400 is treated as wide, so a click always switches to the other state.
    ''' </summary>
    Private Sub repli_tabcontrol_ebsd()

        If Panel_TabControl_EBSD.Width > 400 Then
            Panel_TabControl_EBSD.Width = 140
            btn_repli_tabcontrol_ebsd.BackgroundImage = My.Resources.circle_right_green
        Else
            Panel_TabControl_EBSD.Width = 450
            btn_repli_tabcontrol_ebsd.BackgroundImage = My.Resources.circle_left_green
        End If
        ' Every neighbouring control is placed from the new panel width, so they follow it in both
        ' directions.
        btn_repli_tabcontrol_ebsd.Location = New Point(3 + Panel_TabControl_EBSD.Width - btn_repli_tabcontrol_ebsd.Width, btn_repli_tabcontrol_ebsd.Location.Y)
        Panel78.Location = New Point(3 + Panel_TabControl_EBSD.Width - 3, Panel78.Location.Y)
        Panel_map_title.Location = New Point(3 + Panel_TabControl_EBSD.Width + 10, Panel_map_title.Location.Y)
        Panel_Maps.Location = New Point(3 + Panel_TabControl_EBSD.Width + 10, Panel_Maps.Location.Y)
        PB_legende.Location = New Point(3 + Panel_TabControl_EBSD.Width, PB_legende.Location.Y)
        Panel_Maps.Width = Me.Width - Panel_TabControl_EBSD.Width - 30
        ' A failed resize or redraw is swallowed, so the layout change above still stands.
        Try
            PictureBox1.Size = Panel43.Size
            redraw(currentmap)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripButton_TALLAZA_Click(sender As Object, e As EventArgs) Handles ToolStripButton_TALLAZA.Click
        If FLAG_INIT_EBSD Then
            ' Grain statistics need detected grains, so detection is run first when none exist,
            ' with the progress counters reset for its 6 steps.
            If GrSize Is Nothing Then
                Dim apc = New Grain_Detection
                N_Step_G = 6
                I_Step_G = 0
                apc.detectgr(False, True, False, True)
            End If

            Analyse_TALLAZA()

            ' fin_PGB is called on both paths so the progress bar is closed even when the boundary
            ' statistics throw.
            Try
                make_stat_bound_normal2(False)
                fin_PGB()
            Catch ex As Exception
                fin_PGB()
            End Try

            reset_toolstrip_button(ToolStripButton_TALLAZA)
            Tab_Control_EBSD.SelectTab(Local_Info)

        End If
    End Sub

    Private Sub SavePoleFigureLocalOrientationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePoleFigureLocalOrientationToolStripMenuItem.Click
        Try
            Using saveFileDialog As New SaveFileDialog()
                saveFileDialog.Filter = "Images PNG|*.png|Images JPEG|*.jpg|Images BMP|*.bmp"
                saveFileDialog.Title = "Save Local Orientation Pole Figure"

                ' Nom Suggéré
                Dim text As String = ToolStripStatusEuler.Text
                text = text.Replace("|", "")
                text = text.Replace(":", "")
                saveFileDialog.FileName = "Snapshot_" & text & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss")

                If saveFileDialog.ShowDialog() = DialogResult.OK Then
                    ' An extension outside the listed cases leaves the PNG default in place.
                    Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png ' Default

                    ' Choix du format
                    Select Case IO.Path.GetExtension(saveFileDialog.FileName).ToLower()
                        Case ".jpg", ".jpeg"
                            format = System.Drawing.Imaging.ImageFormat.Jpeg
                        Case ".png"
                            format = System.Drawing.Imaging.ImageFormat.Png
                        Case ".bmp"
                            format = System.Drawing.Imaging.ImageFormat.Bmp
                    End Select

                    ' Any failure, including no image in PB_FDP, is reported in a message.
                    PB_FDP.Image.Save(saveFileDialog.FileName, format)

                End If
            End Using

        Catch ex As Exception
            ' Shows the exception text instead of letting it reach the form.
            Dim apc = New MessageBox(ex.Message, False, False, "info")
            apc.ShowDialog()
        End Try
    End Sub

    Private Sub ToolStripBtnIsolignes_Click(sender As Object, e As EventArgs) Handles ToolStripBtnIsolignes.Click
        ' The window's visibility follows the button's Checked state once reset_toolstrip_button
        ' has run.
        reset_toolstrip_button(ToolStripBtnIsolignes)
        If ToolStripBtnIsolignes.Checked Then
            EBSD_isolignes.Show()
        Else
            EBSD_isolignes.Close()
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's offset from the form's corner. A click at (130, 60) on a form at
        ' (100, 50) stores (30, 10).
        leX = Control.MousePosition.X - Location.X
        leY = Control.MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' Keeps that offset while dragging: with cursor (300, 200) and offset (30, 10), the
            ' form moves to (270, 190).
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)


        ' Forms are closed only while report_EBSD has no window handle; otherwise the click does
        ' nothing.
        If Not report_EBSD.IsHandleCreated Then
            ' The forms are copied into a list first, because closing a form changes
            ' My.Application.OpenForms while it would be enumerated.
            Dim list As List(Of Form) = My.Application.OpenForms.
                                        Cast(Of Form).
                                        Except({MAIN}).
                                        ToList

            list.ForEach(Sub(form As Form) form.Close())

        End If

    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim largeur As Integer
        Dim hauteur As Integer

        Dim ladef2 As Screen = Screen.FromControl(Me)
        ' leresize records whether the form currently fills the screen's working area, which
        ' excludes the taskbar.
        If Not leresize Then

            largeur = ladef2.WorkingArea.Width
            hauteur = ladef2.WorkingArea.Height

            Me.Location = ladef2.Bounds.Location
            Me.Height = hauteur
            Me.Width = largeur

            leresize = True
        Else
            hauteur = Screen.FromControl(Me).Bounds.Size.Height
            largeur = Screen.FromControl(Me).Bounds.Size.Width

            ' Restores the fixed 1347x907 size beside MAIN only when the height is within 80
            ' pixels of the full screen height. The flag is reset in either case.
            If Math.Abs(Me.Height - hauteur) < 80 Then
                Me.Height = 907
                Me.Width = 1347
                Me.Location = New Point(ladef2.Bounds.Location.X + MAIN.Width + 20, ladef2.Bounds.Location.Y + 20)
            End If

            leresize = False
        End If
        ' The picture box is refitted to its panel and redrawn after any size change.
        PictureBox1.Size = Panel43.Size
        redraw(currentmap)
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = Control.MousePosition
            ' The bottom-right corner follows the cursor, and the form's top-left stays fixed.
            Me.Size = New Size(newpoint.X - Location.X, newpoint.Y - Location.Y)
        End If
    End Sub

    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = Control.MousePosition
            Me.Size = New Size(newpoint.X - Location.X, newpoint.Y - Location.Y)
        End If
        ' The map is redrawn once, on release, at the final size instead of on every move.
        PictureBox1.Width = Panel43.Width
        PictureBox1.Height = Panel43.Height
        redraw(currentmap)
        PictureBox1.Location = New Point(0, 0)
    End Sub

    Private Sub btn_resize_MouseLeave(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the phase and the three Euler angles to 0 for every pixel of any grain with at most
    ''' NUD_cluster pixels. lo_EBSD is changed in memory and then saved as a new dataset.
    ''' </summary>
    Private Sub btn_nullify_clusters_Click_1(sender As Object, e As EventArgs) Handles btn_nullify_clusters.Click

        ' ce programme fait un démontage forcé de la procédure normale de grainhandling
        ' tout est forcé à la main (pour des raisons d'urgence) c'est emmerdant

        Dim detect_grain_obj As Grain_Detection
        detect_grain_obj = New Grain_Detection

        'il faut que le boudaries fonctionne et que le gràin normal new soit fait et stokée en RAM
        Dim zazoumze As Integer
        ' NUD_Exclude is set to 0 only for this detection run, then given back its value.
        zazoumze = Convert.ToInt32(NUD_Exclude.Value)
        NUD_Exclude.Value = 0

        N_Step_G = 6
        I_Step_G = 0
        detect_grain_obj.detectgr(False, True, False, True)

        NUD_Exclude.Value = zazoumze

        Dim i, j As Integer

        ' File number 45 is closed first so the open below does not fail if it is still held.
        FileClose(45)
        FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        Dim rnumgrain, rnumpix As Integer
        Dim numclu As Integer
        numclu = Convert.ToInt32(NUD_cluster.Value)
        ' Each of the nbgrain records is read in file order, including records that are not
        ' nullified, because the file is read sequentially. A record holds the grain number, the
        ' pixel count, then that many pixel indices.
        For i = 1 To nbgrain                ' pour chaque grain vu au cours des etapes./.....
            FileGet(45, rnumgrain)        ' lecture du grain i en lecture
            FileGet(45, rnumpix)            ' lecture du nombre de pixels
            ' The array is sized to the pixel count so FileGet reads exactly this grain's indices.
            Dim pixgra(rnumpix - 1) As Integer
            FileGet(45, pixgra)           ' lecture des pixels dans le tableau pour le grain i
            ' Grains at or below the threshold size are nullified; larger grains are left
            ' untouched.
            If rnumpix <= numclu Then
                For j = 0 To rnumpix - 1
                    Dim cold, rowl As Integer
                    ' Pixel indices are linear in rows of NbpixX. With NbpixX 200, index 450 gives
                    ' column 50 and row 2.
                    cold = Int(pixgra(j) Mod lo_EBSD.NbpixX)
                    rowl = Int(pixgra(j) / lo_EBSD.NbpixX)

                    lo_EBSD.Phase(cold, rowl) = 0
                    lo_EBSD.Phi1(cold, rowl) = 0
                    lo_EBSD.Phi0(cold, rowl) = 0
                    lo_EBSD.Phi2(cold, rowl) = 0

                Next
            End If

        Next
        FileClose(45)

        Dim mydatfilename As String = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_NUL_")
        Dim flag(,) As Integer
        ReDim flag(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        For j = 0 To lo_EBSD.NbpixX - 1
            For i = 0 To lo_EBSD.NbpixY - 1
                flag(j, i) = 1
            Next
        Next


        Dim hdr As EBSD
        hdr = New EBSD
        N_Step_G = 0
        I_Step_G = 0
        ' The dataset is saved with the current user name and the label typed for this operation.
        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2

        lo_EBSD.Project_label = TB_dataset_name_clusters.Text
        Save_un_dataset_h5(lo_EBSD, True)


    End Sub

End Class

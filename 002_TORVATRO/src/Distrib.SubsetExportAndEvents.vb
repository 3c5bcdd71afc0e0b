' Cuts a masked rectangle out of the loaded EBSD map into a new EBSD object, renumbers its phases
' and saves it as an h5 dataset, and also handles the events of the form that shows distribution
' charts. The export reads the shared lo_EBSD and a mask indexed (x, y), where 1 keeps a pixel. It
' advances the shared I_Step_G counter and, when no dialog is used, briefly replaces FileSansExt
' to name the output. Many handlers redraw through faitlhisto with savnode, which holds the name
' of the last distribution picked in the tree. Grain-based distributions run grain detection first
' when GrSize is still Nothing.
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Defaults
Imports System.Drawing
Imports System.IO
Imports Accord.MachineLearning
Imports Accord.Statistics.Distributions.Univariate
Imports Accord.Statistics.Distributions.Multivariate
Imports Accord
Imports System.Speech.Synthesis
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Header
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D
Imports LiveCharts.CoreComponents

Partial Public Class Distrib
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the sub-map from pixels x_min..x_max-1 and y_min..y_max-1, so both max bounds are
    ''' exclusive and subset must cover those indexes. Pixels whose mask value is not 1 keep their
    ''' place in the grid but get phase 0 and zeroed data. msg is passed to the h5 save and, when
    ''' False, the output name comes from file_de_sortie. PGB toggles the progress bar, and lenom
    ''' becomes the project label.
    ''' </summary>
    Public Sub write_torvatro_subset(subset As Array, x_min As Integer, x_max As Integer, y_min As Integer, y_max As Integer, file_de_sortie As String, flagkiku As Boolean, Optional msg As Boolean = True, Optional PGB As Boolean = True, Optional lenom As String = "")
        Dim sous_ebsd_obj As New EBSD()
        sous_ebsd_obj = copy_ebsd_object(lo_EBSD)


        ' The crop size is the difference of the bounds: x from 10 to 110 gives NbpixX = 100
        ' columns, covering indexes 10..109.
        Dim X_max_subset As Integer = x_max - x_min
        Dim y_max_subset As Integer = y_max - y_min
        sous_ebsd_obj.NbpixX = X_max_subset
        sous_ebsd_obj.NbpixY = y_max_subset
        Dim liste_phases_restantes(), liste_des_phases_pixels_cropped() As Single
        ReDim liste_des_phases_pixels_cropped(X_max_subset * y_max_subset - 1)


        ' The first pass gathers the original phase of each kept pixel. The buffer is sized for
        ' the whole box and is trimmed to isub entries afterwards.
        Dim isub As Integer = 0
        For Y As Integer = y_min To y_max - 1 'pour chaque pixel du EBSD
            For i = x_min To x_max - 1
                If subset(i, Y) = 1 Then

                    isub += 1
                    liste_des_phases_pixels_cropped(isub - 1) = lo_EBSD.Phase(i, Y)
                End If
            Next
        Next
        ' Trimmed to the kept pixels: with 7 of 12 pixels kept, the array ends with 7 entries.
        ReDim Preserve liste_des_phases_pixels_cropped(isub - 1)

        ' Sorting before Distinct leaves marray in ascending order, so marray(0) is the smallest
        ' phase and equals 0 exactly when some kept pixel has phase 0.
        Array.Sort(liste_des_phases_pixels_cropped)
        Dim marray = liste_des_phases_pixels_cropped.Distinct()
        Dim nbphase_sous_ebsd As Integer
        Dim nbphaseenplus As Integer
        ' Phase id p is les_phases(p - 1), and id 0 has no entry, so when 0 is present the copy
        ' starts at marray(1). Example: kept ids {0, 2, 5} give two phases, taken from
        ' les_phases(1) and les_phases(4).
        If Minifromarray1D(liste_des_phases_pixels_cropped) = 0 Then
            nbphase_sous_ebsd = marray.Count - 1 'attention pas compté le 0
            ReDim sous_ebsd_obj.les_phases(nbphase_sous_ebsd - 1)
            For i = 1 To nbphase_sous_ebsd
                sous_ebsd_obj.les_phases(i - 1) = New Structure_Phase
                nbphaseenplus = marray(i) - 1
                sous_ebsd_obj.les_phases(i - 1) = lo_EBSD.les_phases(nbphaseenplus)
            Next
        Else
            ' No kept pixel has phase 0 here, so every distinct id gets a phase entry.
            nbphase_sous_ebsd = marray.Count ' attention pas compté le 0
            ReDim sous_ebsd_obj.les_phases(nbphase_sous_ebsd - 1)
            For i = 0 To nbphase_sous_ebsd - 1
                sous_ebsd_obj.les_phases(i) = New Structure_Phase
                nbphaseenplus = marray(i) - 1
                sous_ebsd_obj.les_phases(i) = lo_EBSD.les_phases(nbphaseenplus)
            Next
        End If

        sous_ebsd_obj.Nbphase = nbphase_sous_ebsd
        ' The file code is a plain sum. For 100 x 50 pixels, magnification 500 and steps of 0.5,
        ' the code is 100 + 50 + 500 + 5000 + 5000 = 10650.
        Dim lecodefichier As Single = sous_ebsd_obj.NbpixX + sous_ebsd_obj.NbpixY + CInt(lo_EBSD.Magnification) + CInt(10000 * lo_EBSD.stepX) + CInt(10000 * lo_EBSD.stepY)
        sous_ebsd_obj.lecodefichier = lecodefichier

        ' Fresh arrays are allocated at the crop size, and the copy loop below writes every cell,
        ' whether the pixel is kept or not.
        ReDim sous_ebsd_obj.Phase(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.Phi1(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.Phi0(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.Phi2(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.BC(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.BS(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.MAD(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.BAND(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.BEAMX(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.BEAMY(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.DD(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.PCX(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.PCY(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.PQ(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.X(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.Y(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.FSDTopo(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.FSDcolorR(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.FSDcolorG(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.FSDcolorB(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.FSD(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.SQ(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.IQPQ(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.MEC(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)
        ReDim sous_ebsd_obj.IndFit(sous_ebsd_obj.NbpixX - 1, sous_ebsd_obj.NbpixY - 1)


        ' Lookup table from the new phase number (its index) to the original phase id, where slot
        ' 0 holds phase 0. When no kept pixel has phase 0, the ids shift up one slot: ids {2, 5}
        ' give [0, 2, 5] with nbphaseenplus = 3, so a pixel of phase 5 becomes phase 2, matching
        ' les_phases(1) built above.
        Dim phases_restantes_primissimaire(marray.Count) As Integer

        If marray(0) <> 0 Then
            phases_restantes_primissimaire(0) = 0
            For j = 1 To marray.Count
                phases_restantes_primissimaire(j) = marray(j - 1)
            Next
            nbphaseenplus = marray.Count + 1
        Else
            For j = 0 To marray.Count - 1
                phases_restantes_primissimaire(j) = marray(j)
            Next
            nbphaseenplus = marray.Count
        End If

        Dim xsous_ebsd As Integer = -1
        Dim ysous_ebsd As Integer = -1

        ' I_Step_G goes up once here and once more after the save.
        I_Step_G += 1
        If PGB Then debut_PGB("Making subset", I_Step_G, N_Step_G)
        xsous_ebsd = -1
        ysous_ebsd = -1
        ' The second pass renumbers phases through the table. xsous_ebsd and ysous_ebsd track the
        ' position inside the crop, and x restarts at each row.
        For Y As Integer = y_min To y_max - 1 'pour chaque pixel du EBSD
            ysous_ebsd += 1
            xsous_ebsd = -1
            For i = x_min To x_max - 1
                xsous_ebsd += 1
                If subset(i, Y) = 1 Then
                    ' Linear search of the table. A kept pixel finds its id because every kept id
                    ' was placed in the table.
                    For j = 0 To nbphaseenplus - 1
                        If phases_restantes_primissimaire(j) = lo_EBSD.Phase(i, Y) Then
                            sous_ebsd_obj.Phase(xsous_ebsd, ysous_ebsd) = j
                        End If
                    Next
                Else
                    sous_ebsd_obj.Phase(xsous_ebsd, ysous_ebsd) = 0
                End If
            Next
        Next

        ' When the first dimension of lo_EBSD's auxiliary arrays differs from that of Phi1, they
        ' are reallocated at the map size. ReDim without Preserve resets their values to zero, and
        ' the copy below can then index them at the same (i, Y) as Phi1.
        If lo_EBSD.BEAMX IsNot Nothing AndAlso lo_EBSD.BEAMX.GetLength(0) <> lo_EBSD.Phi1.GetLength(0) Then
            Dim x1 As Integer = lo_EBSD.NbpixX - 1
            Dim x2 As Integer = lo_EBSD.NbpixY
            ReDim lo_EBSD.BAND(x1, x2 - 1) 'Band Contrast
            ReDim lo_EBSD.BEAMX(x1, x2 - 1) 'X Coordinates
            ReDim lo_EBSD.BEAMY(x1, x2 - 1)  'y Coordinates
            ReDim lo_EBSD.DD(x1, x2 - 1)  'Pattern Center Distance
            ReDim lo_EBSD.PCX(x1, x2 - 1)  'Pattern Center Abscissa
            ReDim lo_EBSD.PCY(x1, x2 - 1)  'Pattern Center Ordinate
            ReDim lo_EBSD.PQ(x1, x2 - 1)  'Pattern Center Quality
            ReDim lo_EBSD.X(x1, x2 - 1) 'X Coordinates
            ReDim lo_EBSD.Y(x1, x2 - 1) 'y Coordinates
            ReDim lo_EBSD.FSDTopo(x1, x2 - 1) 'Topology Fixed at10.0 for all pixels
            ReDim lo_EBSD.FSDcolorR(x1, x2 - 1) 'KIKUCHI Red Value
            ReDim lo_EBSD.FSDcolorG(x1, x2 - 1) 'KIKUCHI Green Value
            ReDim lo_EBSD.FSDcolorB(x1, x2 - 1) 'KIKUCHI Blue Value
            ReDim lo_EBSD.FSD(x1, x2 - 1) 'Forward Scatter Detector
            ReDim lo_EBSD.SQ(x1, x2 - 1) 'Sharpness
            ReDim lo_EBSD.IQPQ(x1, x2 - 1) 'Image Quality built as accumulition of PQ
            ReDim lo_EBSD.MEC(x1, x2 - 1) 'Mean Error
            ReDim lo_EBSD.IndFit(x1, x2 - 1) 'Indexing Fit
        End If

        xsous_ebsd = -1
        ysous_ebsd = -1
        ' The third pass copies the per-pixel data, and the progress bar advances once per row.
        For Y As Integer = y_min To y_max - 1 'pour chaque pixel du EBSD
            If PGB Then active_PGB(Y - y_min, y_max - y_min, I_Step_G, N_Step_G)
            ysous_ebsd += 1
            xsous_ebsd = -1
            For i = x_min To x_max - 1
                xsous_ebsd += 1
                If subset(i, Y) = 1 Then
                    sous_ebsd_obj.Phi1(xsous_ebsd, ysous_ebsd) = lo_EBSD.Phi1(i, Y)
                    sous_ebsd_obj.Phi0(xsous_ebsd, ysous_ebsd) = lo_EBSD.Phi0(i, Y)
                    sous_ebsd_obj.Phi2(xsous_ebsd, ysous_ebsd) = lo_EBSD.Phi2(i, Y)
                    sous_ebsd_obj.BC(xsous_ebsd, ysous_ebsd) = lo_EBSD.BC(i, Y)
                    sous_ebsd_obj.BS(xsous_ebsd, ysous_ebsd) = lo_EBSD.BS(i, Y)
                    sous_ebsd_obj.MAD(xsous_ebsd, ysous_ebsd) = lo_EBSD.MAD(i, Y)
                    ' Auxiliary channels are copied only when the source has them. Otherwise kept
                    ' pixels leave them at the zeros of the newly allocated arrays.
                    If lo_EBSD.BEAMX IsNot Nothing Then
                        sous_ebsd_obj.BAND(xsous_ebsd, ysous_ebsd) = lo_EBSD.BAND(i, Y)
                        sous_ebsd_obj.BAND(xsous_ebsd, ysous_ebsd) = lo_EBSD.BAND(i, Y)
                        sous_ebsd_obj.BEAMX(xsous_ebsd, ysous_ebsd) = lo_EBSD.BEAMX(i, Y)
                        sous_ebsd_obj.BEAMY(xsous_ebsd, ysous_ebsd) = lo_EBSD.BEAMY(i, Y)
                        sous_ebsd_obj.DD(xsous_ebsd, ysous_ebsd) = lo_EBSD.DD(i, Y)
                        sous_ebsd_obj.PCX(xsous_ebsd, ysous_ebsd) = lo_EBSD.PCX(i, Y)
                        sous_ebsd_obj.PCY(xsous_ebsd, ysous_ebsd) = lo_EBSD.PCY(i, Y)
                        sous_ebsd_obj.PQ(xsous_ebsd, ysous_ebsd) = lo_EBSD.PQ(i, Y)
                        sous_ebsd_obj.X(xsous_ebsd, ysous_ebsd) = lo_EBSD.X(i, Y)
                        sous_ebsd_obj.Y(xsous_ebsd, ysous_ebsd) = lo_EBSD.Y(i, Y)
                        sous_ebsd_obj.FSDTopo(xsous_ebsd, ysous_ebsd) = lo_EBSD.FSDTopo(i, Y)
                        sous_ebsd_obj.FSDcolorR(xsous_ebsd, ysous_ebsd) = lo_EBSD.FSDcolorR(i, Y)
                        sous_ebsd_obj.FSDcolorG(xsous_ebsd, ysous_ebsd) = lo_EBSD.FSDcolorG(i, Y)
                        sous_ebsd_obj.FSDcolorB(xsous_ebsd, ysous_ebsd) = lo_EBSD.FSDcolorB(i, Y)
                        sous_ebsd_obj.FSD(xsous_ebsd, ysous_ebsd) = lo_EBSD.FSD(i, Y)
                        sous_ebsd_obj.SQ(xsous_ebsd, ysous_ebsd) = lo_EBSD.SQ(i, Y)
                        sous_ebsd_obj.IQPQ(xsous_ebsd, ysous_ebsd) = lo_EBSD.IQPQ(i, Y)
                        sous_ebsd_obj.MEC(xsous_ebsd, ysous_ebsd) = lo_EBSD.MEC(i, Y)
                        sous_ebsd_obj.IndFit(xsous_ebsd, ysous_ebsd) = lo_EBSD.IndFit(i, Y)
                    End If
                Else
                    ' Masked-out pixels are zeroed in every channel, auxiliary ones included;
                    ' those arrays exist in the crop whatever the source holds.
                    sous_ebsd_obj.Phi1(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.Phi0(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.Phi2(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.BC(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.BS(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.MAD(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.BAND(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.BEAMX(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.BEAMY(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.DD(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.PCX(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.PCY(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.PQ(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.X(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.Y(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.FSDTopo(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.FSDcolorR(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.FSDcolorG(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.FSDcolorB(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.FSD(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.SQ(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.IQPQ(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.MEC(xsous_ebsd, ysous_ebsd) = 0
                    sous_ebsd_obj.IndFit(xsous_ebsd, ysous_ebsd) = 0
                End If
            Next
        Next

        ' Pattern settings are carried into the crop only when flagkiku is set.
        If flagkiku = True Then
            sous_ebsd_obj.Constructeur_cliches = lo_EBSD.Constructeur_cliches
            sous_ebsd_obj.Configuration_cliches = lo_EBSD.Configuration_cliches
            sous_ebsd_obj.KIKU_largeur = lo_EBSD.KIKU_largeur
            sous_ebsd_obj.KIKU_hauteur = lo_EBSD.KIKU_hauteur
            sous_ebsd_obj.KIKU_pixoct = lo_EBSD.KIKU_pixoct
        End If


        ' The bar is closed when it was shown, or when the shared step count has reached its total
        ' or has no total.
        If PGB Or I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()
        sous_ebsd_obj.Project_label = lenom
        I_Step_G += 1
        ' Without a dialog the file takes the caller's name, its ".ebsd.torvatro" ending dropped:
        ' "scan_OR_KS.ebsd.torvatro" is written as scan_OR_KS.h5atex.
        Dim nom_projet As String = FileSansExt
        If Not msg Then FileSansExt = file_de_sortie.Substring(file_de_sortie.LastIndexOfAny({"\"c, "/"c}) + 1).Replace(".ebsd.torvatro", "")
        If flagkiku Then
            Save_un_dataset_h5(sous_ebsd_obj, msg)
        Else
            Save_un_dataset_h5(sous_ebsd_obj, msg)
        End If
        ' The borrowed name is put back, so FileSansExt is unchanged after a call with msg False.
        If Not msg Then FileSansExt = nom_projet

        ' Both flags are cleared after each export, whichever caller set them.
        flagsub = False
        EBSD_Interface.pickgrain_parti_flag = False



    End Sub

    ''' <summary>
    ''' Records the offset from the form's corner to the cursor when a drag starts on Label4.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Moves the form so that the offset stays constant. With the form at (100, 200) and the cursor
    ''' at (150, 210), the offset is (50, 10); moving the cursor to (300, 400) puts the form at
    ''' (250, 390).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            newpoint.X -= (leX)
            newpoint.Y -= (leY)
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Sets the size to the distance from the form's top-left corner to the cursor, so dragging
    ''' places the bottom-right corner under the cursor.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' flagsub is True for the whole of vazysub and False again afterwards.
    ''' </summary>
    Private Sub Btn_subset_Click(sender As Object, e As EventArgs) Handles Btn_subset.Click
        flagsub = True
        Me.vazysub()
        flagsub = False

    End Sub

    Private Sub CB_line_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToReportToolStripMenuItem.Click
        add_distrib_to_report()
    End Sub

    ''' <summary>
    ''' Redraws the current distribution with the options as they now stand.
    ''' </summary>
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_actu_res.Click

        faitlhisto(savnode, False)

    End Sub

    ''' <summary>
    ''' The chart is rebuilt with the second argument True for the image, then rebuilt with False,
    ''' the value every other handler passes.
    ''' </summary>
    Private Sub SaveAsPngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsPngToolStripMenuItem.Click
        faitlhisto(savnode, True)
        save_as_png()
        faitlhisto(savnode, False)
    End Sub

    Private Sub NUD_classes_ValueChanged(sender As Object, e As EventArgs) Handles NUD_classes.ValueChanged

    End Sub

    ''' <summary>
    ''' Picking a distribution node draws it and makes it the current one in savnode.
    ''' </summary>
    Private Sub TreeView_distrib_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_distrib.NodeMouseClick

        ' These three distributions are built from grains. Grain detection therefore runs first
        ' when GrSize is Nothing, using a five-step progress count that is reset afterwards.
        ' Kernel density estimation is turned off and locked for them and for Disorientation.
        If e.Node.Text = ("Number of Neighbors") Or e.Node.Text = ("Grains Disorientations") Or e.Node.Text = "Grains Disor. Uncorrelated" Then
            If GrSize Is Nothing Then
                Dim ded8Grain_Detection As New Grain_Detection
                N_Step_G = 5
                I_Step_G = 0
                ded8Grain_Detection.detectgr(False, True, False, True)
                N_Step_G = 0
                I_Step_G = 0
            End If
            CB_Kernel_Density_Estimation.Checked = False
            Panel_KDE.Enabled = False
        ElseIf e.Node.Text = "Disorientation" Then
            CB_Kernel_Density_Estimation.Checked = False
            Panel_KDE.Enabled = False
        Else
            Panel_KDE.Enabled = True
        End If

        Dim savchecked As TreeNode
        savchecked = e.Node
        ' Clicking one of the three category headers changes no selection. For any other node,
        ' every child of the first three root nodes is unchecked, so that only the clicked node
        ' ends up checked.
        If e.Node.Text <> "On Pixels" And e.Node.Text <> "On Grains" And e.Node.Text <> "On Plotted Maps" Then
            For Each phasenode In TreeView_distrib.Nodes.Item(0).Nodes
                phasenode.checked = False
            Next
            For Each phasenode In TreeView_distrib.Nodes.Item(1).Nodes
                phasenode.checked = False
            Next
            For Each phasenode In TreeView_distrib.Nodes.Item(2).Nodes
                phasenode.checked = False
            Next

            ' Switching to a different distribution clears the min/max and class-count options,
            ' while re-clicking the same node keeps them.
            If savnode <> e.Node.Text Then
                CB_minmax.Checked = False
                CB_Classes.Checked = False
            End If
            savchecked.Checked = True
            vazy_la_distrib(e.Node.Text, False)
            ' savnode is updated only after the draw, so the comparison above sees the previous
            ' choice.
            savnode = e.Node.Text
        End If
    End Sub

    ''' <summary>
    ''' A per-grain distribution needs grains, so detection runs first when GrSize is Nothing, with
    ''' the same five-step progress count as the tree handler.
    ''' </summary>
    Private Sub CB_distrib_per_grain_CheckedChanged(sender As Object, e As EventArgs) Handles CB_distrib_per_grain.CheckedChanged
        If GrSize Is Nothing Then
            Dim ded8Grain_Detection As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            ded8Grain_Detection.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
        faitlhisto(savnode, False)
    End Sub

    Private Sub CB_probability_CheckedChanged(sender As Object, e As EventArgs) Handles CB_probability.CheckedChanged
        faitlhisto(savnode, False)
    End Sub

    Private Sub CB_All_phases_CheckedChanged(sender As Object, e As EventArgs) Handles CB_All_phases.CheckedChanged
        faitlhisto(savnode, False)
    End Sub

    ''' <summary>
    ''' Handles both range boxes. Each box turns blue when it parses as a Single and orange-red when
    ''' it does not. A failed parse stops the checks, so a bad min leaves the max box's colour as it
    ''' was.
    ''' </summary>
    Private Sub TB_min_Validated(sender As Object, e As EventArgs) Handles TB_min.Validated, TB_max.Validated
        Try
            Dim mytestmin As Single = CSng(TB_min.Text)
            TB_min.BackColor = Color.DodgerBlue

        Catch ex As Exception
            TB_min.BackColor = Color.OrangeRed
            Exit Sub
        End Try
        Try
            Dim mytestmax As Single = CSng(TB_max.Text)
            TB_max.BackColor = Color.DodgerBlue
        Catch ex As Exception

            TB_max.BackColor = Color.OrangeRed
            Exit Sub
        End Try
        ' Both values parse, so their order is checked: min 10 with max 5, or both at 5, turn both
        ' boxes orange-red.
        If CSng(TB_min.Text) >= CSng(TB_max.Text) Then
            TB_min.BackColor = Color.OrangeRed
            TB_max.BackColor = Color.OrangeRed
        Else
            TB_min.BackColor = Color.DodgerBlue
            TB_max.BackColor = Color.DodgerBlue
        End If
    End Sub

    ''' <summary>
    ''' Uses the same distribution names as the tree handler; for those, the box is forced off.
    ''' </summary>
    Private Sub CB_Kernel_Density_Estimation_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Kernel_Density_Estimation.CheckedChanged
        If savnode = ("Number of Neighbors") Or savnode = ("Grains Disorientations") Or savnode = "Grains Disor. Uncorrelated" Or savnode = "Disorientation" Then
            ' Changing Checked from True to False raises this handler again before the current
            ' call goes on.
            CB_Kernel_Density_Estimation.Checked = False
            Panel_KDE.Enabled = False
        Else
            Panel_KDE.Enabled = True
        End If
        faitlhisto(savnode, False)
    End Sub

    Private Sub NUD_Bandwidth_KDE_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Bandwidth_KDE.ValueChanged
        faitlhisto(savnode, False)
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        export_to_excel()
    End Sub

    Private Sub btn_save_excel_Click(sender As Object, e As EventArgs) Handles btn_save_excel.Click
        export_to_excel()
    End Sub

    ''' <summary>
    ''' Saves the chart data of CartesianChart1 to an .xlsx file chosen by the user; nothing happens
    ''' when the dialog is cancelled.
    ''' </summary>
    Private Sub export_to_excel()
        Using saveFileDialog As New SaveFileDialog()
            ' Définir les paramètres du SaveFileDialog
            saveFileDialog.Filter = "Excel File (*.xlsx)|*.xlsx" ' Type de fichier à enregistrer
            saveFileDialog.Title = "Save Excel File" ' Titre de la boîte de dialogue
            saveFileDialog.DefaultExt = "xlsx" ' Extension par défaut
            ' The default name is the data file name followed by the current date and time as
            ' yyyyMMdd_HHmmss.
            saveFileDialog.FileName = H5TORVATRO_File_Info.filename_sans_ext & Date.Now().ToString("yyyyMMdd_HHmmss") & ".xlsx" ' Nom de fichier par défaut
            ' Afficher la boîte de dialogue de sauvegarde

            If saveFileDialog.ShowDialog() = DialogResult.OK Then

                ' The progress bar is opened with zero steps around the export.
                debut_PGB("Exporting to Excel", 0, 0)
                ExportLiveChartsToExcel(CartesianChart1, saveFileDialog.FileName)
                fin_PGB()
                Dim da As DialogResult
                ' Either answer to the confirmation ends the method, since the file is already
                ' written.
                Dim myMessageBox As MessageBox = New MessageBox("The file: " & saveFileDialog.FileName & " has been saved in your working directory.", True, True, "succes")
                da = myMessageBox.ShowDialog()
                If da = DialogResult.Yes Then
                    Exit Sub
                ElseIf da = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End Using

    End Sub

    Private Sub RB_Distribution_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Distribution.CheckedChanged
        faitlhisto(savnode, False)
    End Sub

    ''' <summary>
    ''' Checking class counts clears the fixed-interval option and disables its box, and the
    ''' class-count box is enabled only while this option is checked. Unchecking CB_interval here
    ''' raises that box's own handler.
    ''' </summary>
    Private Sub CB_Classes_CheckedChanged_1(sender As Object, e As EventArgs) Handles CB_Classes.CheckedChanged
        If CB_interval.Checked = True Then
            CB_interval.Checked = False
            NUD_interval.Enabled = False
        End If

        If CB_Classes.Checked = True Then
            NUD_classes.Enabled = True
        Else
            NUD_classes.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the class-count handler: the interval option clears the class-count option and
    ''' enables only its own box.
    ''' </summary>
    Private Sub CB_interval_CheckedChanged_1(sender As Object, e As EventArgs) Handles CB_interval.CheckedChanged
        If CB_Classes.Checked = True Then
            CB_Classes.Checked = False
            NUD_classes.Enabled = False
        End If

        If CB_interval.Checked = True Then
            NUD_interval.Enabled = True
        Else
            NUD_interval.Enabled = False
        End If

    End Sub
End Class

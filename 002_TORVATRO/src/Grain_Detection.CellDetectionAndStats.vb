' Runs grain detection and then cell detection on an EBSD map, and ties each cell to its grain.
' From the cell data it builds per-grain cell counts and mean cell areas, a Cells Map and a CSV of
' sizes. detectcell drives the run and calls vazydetection_CELL in the middle. vazydetection_CELL
' finds cells and stores each cell's equivalent diameter in GrSize_cell. Both share the progress
' counters I_Step_G and N_Step_G, which detectcell sets first and clears at the end.
Imports System.Drawing.Drawing2D
Imports Accord.MachineLearning.VectorMachines.Learning
Imports Accord.Math
Imports HDF.PInvoke
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class Grain_Detection

    Sub detectcell(ByVal flag_completion As Boolean, Optional ByVal PGB As Boolean = True, Optional ByVal periodique As Boolean = False)
        ' Four steps are counted for the cell pass and five more for grain detection, so the
        ' progress bar spans the whole run.
        N_Step_G = 4
        I_Step_G = 0

        Dim GD = New Grain_Detection
        N_Step_G += 5
        I_Step_G = 0

        GD.detectgr(False, True, False, True)

        ' surface is copied before the cell pass and restored after it, so it holds the same
        ' values it had before vazydetection_CELL ran.
        Dim surfcopy = New Single(surface.Length - 1) {}


        For i = 0 To surface.Length - 1
            surfcopy(i) = surface(i)
        Next


        vazydetection_CELL(flag_completion, True, 0, 0)

        ReDim surface(surfcopy.Length - 1)

        For i = 0 To surfcopy.Length - 1
            surface(i) = surfcopy(i)
        Next


        ' Arrays run from 0 to nbgrain, but the counting loop starts at grain 1, so slot 0 stays
        ' at zero.
        Dim nbcellingrain = New Integer(nbgrain) {}
        average_surfcell_in_grain = New Single(nbgrain) {}

        Dim allsurf_cell = New String(nbgrain) {}

        I_Step_G += 1

        ' The old cell map is removed from listmap before a new one is built, so the list keeps a
        ' single Cells Map entry.
        listmap.Remove(map_CELL)
        map_CELL = New MAP
        map_CELL.faitunemapcell(lo_EBSD.ifois, DirName_TORVATRO & "\CELLS__MAP" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

        map_CELL.titre = "Cells Map"
        map_CELL.COMMENTAIRE = "Each grain is colored randomly on the band contrast map. " & COMMENTAIRE_grain_detection

        listmap.Add(map_CELL)
        EBSD_Interface.CreateMyListView()
        currentmap = map_CELL
        EBSD_Interface.redraw(currentmap)

        I_Step_G += 1
        debut_PGB("Writing output file", I_Step_G, N_Step_G)
        For j = 1 To nbgrain
            active_PGB(j, nbgrain, I_Step_G, N_Step_G)
            For i = 1 To nbcell
                If cell_in_grain(i) = j Then
                    nbcellingrain(j) += 1
                    average_surfcell_in_grain(j) += surface_cell(i)
                    allsurf_cell(j) = allsurf_cell(j) & Math.Round(surface_cell(i), 4).ToString & ";"
                End If
            Next

            ' The mean cell area is the summed area of the grain's cells divided by their count.
            average_surfcell_in_grain(j) = average_surfcell_in_grain(j) / nbcellingrain(j)

        Next

        Dim Outcell = New System.IO.StreamWriter(DirName_TORVATRO & "\" & "TORVATRO" & "_OUT_" & "Cells_sizes" & ".csv")


        Outcell.WriteLine("IDgrain;surfgrain;nbcells;<surfcells>;<diamcells>;...surf_of_each_cells...")

        For j = 1 To nbgrain
            ' GrSize is treated as a diameter, so the grain area is pi/4·d². The cell diameter is
            ' the circle-equivalent 2·sqrt(A/pi); for example, a mean area of 3.1416 gives a
            ' diameter of 2.
            Outcell.WriteLine(j.ToString & ";" & Math.Round((Math.PI / 4) * GrSize(j) ^ 2, 4).ToString & ";" & nbcellingrain(j).ToString & ";" & Math.Round(average_surfcell_in_grain(j), 6).ToString & ";" & Math.Round(2 * (Math.Sqrt(average_surfcell_in_grain(j) / Math.PI)), 4).ToString & ";" & allsurf_cell(j))
        Next

        Outcell.Close()
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' Each pixel shows the cell count of the grain it belongs to. A pixel whose igrain
                ' is 0 reads slot 0, which is 0.
                map_CELL.lesdonneesdelamap(i, j) = nbcellingrain(igrain(i, j))
            Next
        Next

        If PGB = True Then
            Dim msg As New MessageBox("The file TORVATRO_OUT_Cells_sizes.csv has been created in your working directory", False, False, "succes")
            Dim dr As System.Windows.Forms.DialogResult = msg.ShowDialog()

            ' Both branches are empty, so the dialog only informs the user.
            If dr = DialogResult.Yes Then

            ElseIf dr = DialogResult.No Then

            End If
        End If


        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub

    Public Sub vazydetection_CELL(ByVal flag_completion As Boolean, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal N_step As Integer = 0)

        ' The tolerance is entered in degrees and converted to radians; for example, 2 becomes
        ' about 0.0349.
        Dim tolangle As Double = CDbl(EBSD_Interface.NUD_Cell_tol_angle.Value) * Math.PI / 180
        Dim nophase As Boolean = EBSD_Interface.CB_nophases.Checked

        ' Both branches advance the step counter. desoaxecarte runs only when ttheta has not yet
        ' been filled.
        If lo_EBSD.ttheta Is Nothing Then
            I_Step_G += 1
            lo_EBSD.desoaxecarte(PGB)
        Else
            I_Step_G += 1
        End If

        If EBSD_Interface.CB_Ex_1.Checked Or EBSD_Interface.CB_Ex_2.Checked Or EBSD_Interface.CB_Ex_3.Checked Then

            excludebound()

        End If

        celldetection(tolangle, PGB, I_Step_G, N_Step_G)

        'graph du spectre des tailles
        ReDim GrSize_cell(nbcell)

        FileOpen(44, mypath & "\PixInCell2.Bin", OpenMode.Binary)  'ouverture du binaire

        Dim ingrain As Integer
        Dim nbpix_ingrain As Integer
        Dim AverageCellSizeSurf_phase(lo_EBSD.Nbphase) As Single
        Dim AverageCellSize_phase(lo_EBSD.Nbphase) As Single
        ReDim AverageGrainSizeSurf_phase(lo_EBSD.Nbphase)
        ReDim AverageGrainSize_phase(lo_EBSD.Nbphase)


        Dim Phase_cell As Integer

        ReDim nbgrainhase(lo_EBSD.Nbphase)
        Dim X As Integer, Y As Integer


        ' Each record holds an integer, a pixel count and then that many pixel indices. The whole
        ' record is read so the file position reaches the next cell, even though only the first
        ' pixel is used. Records are read in cell order 1 to nbcell.
        For grain = 1 To nbcell

            FileGet(44, ingrain)
            FileGet(44, nbpix_ingrain) 'nbre de pixels dans la grains

            Dim grain_pix(nbpix_ingrain - 1) As Integer
            FileGet(44, grain_pix)
            Dim ipix As Integer = grain_pix(0)

            ' A linear pixel index maps to column ipix mod NbpixX and row ipix divided by NbpixX;
            ' for example, with NbpixX = 100, index 250 gives X = 50 and Y = 2.
            X = Int(ipix Mod lo_EBSD.NbpixX) 'entier
            Y = Int(ipix / lo_EBSD.NbpixX) 'partie entiere

            Phase_cell = lo_EBSD.Phase(X, Y)

            GrSize_cell(grain) = 2 * Math.Sqrt(surface_cell(grain) / Math.PI)
        Next

        FileClose(44)

    End Sub

End Class

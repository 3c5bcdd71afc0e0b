' Loads nano-indentation curves from a folder of numbered text files, one file per indent, into a
' new lo_NANO object, then derives a default indentation grid from the spread of the recorded
' positions. It also rebuilds the grid overlay layer when the user edits grid settings, and
' assigns each indent to an EBSD grain. The load handler fills per-indent jagged arrays and the
' axis legend, and these must be in place before the grid, grain association and plotting controls
' are used; the panels for those controls are only enabled after a successful load.
Imports System.Data.OleDb
Imports System.Math
Imports NationalInstruments
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the folder dialog returns OK, and replaces lo_NANO on every such run, so any
    ''' earlier data is dropped even if reading later fails.
    ''' </summary>
    Private Sub btn_nano_loaddata_Click(sender As Object, e As EventArgs) Handles btn_nano_loaddata.Click

        FolderBrowserDialog_nano.SelectedPath = ModulepublicDeclarations.DirName_TORVATRO
        If FolderBrowserDialog_nano.ShowDialog = DialogResult.OK Then

            lo_NANO = New NANO

            debut_PGB("importing Nano-Indentation Data", 0, 0)

            Dim folderPath As String = FolderBrowserDialog_nano.SelectedPath

            ' Files come back sorted by their numeric suffix, so file i in the list becomes indent
            ' i in every lo_NANO array.
            Dim fichiersTexte As List(Of String) = LireFichiersTxtAvecSuffixe(folderPath)

            Dim legende_txt As New List(Of String)()

            lo_NANO.nb_nano = fichiersTexte.Count

            ' With an empty folder, nb_nano is 0 and ReDim with an upper bound of -1 gives
            ' zero-length arrays rather than an error.
            ReDim lo_NANO.les_fichiers(lo_NANO.nb_nano - 1)

            For i = 0 To lo_NANO.nb_nano - 1
                Dim filenamewithoutextension As String = Path.GetFileNameWithoutExtension(fichiersTexte.Item(i))
                lo_NANO.les_fichiers(i) = filenamewithoutextension
            Next

            ' Each field allocated here is an outer array with one slot per indent; the inner
            ' arrays are sized per file once its line count is known.
            ReDim lo_NANO.nblignes(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Index(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Phase(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Displacement(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Time(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Pos_X(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Pos_Y(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Pos_Z(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Rot_A(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Rot_B(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Piezo_X(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Force_A(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Force_B(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Gripper(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Voltage_A(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Voltage_B(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Temperature(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Amplitude_force(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Amplitude_pos(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Stiffness(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Phase_shift(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Phase_excitation(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Force_A_raw(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Displacement_raw(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.HMax(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.HMax_raw(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Real_Force(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Real_Stiffness(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Contact_Depth(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Area(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Hardness(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Reduced_Mod(lo_NANO.nb_nano - 1)


            ReDim lo_NANO.X_micron(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Y_micron(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.X_pixel(lo_NANO.nb_nano - 1)
            ReDim lo_NANO.Y_pixel(lo_NANO.nb_nano - 1)

            Dim k As Integer = 4
            ' The min and max start at opposite extremes so the first row read replaces both, and
            ' they accumulate over every row of every file.
            Dim minz As Single = Single.MaxValue
            Dim maxz As Single = Single.MinValue

            Dim miny As Single = Single.MaxValue
            Dim maxy As Single = Single.MinValue

            Dim OK As Boolean = True

            Try
                ' No matching files means nothing to read, so the progress bar is closed and the
                ' panels stay disabled.
                If fichiersTexte.Count = 0 Then
                    fin_PGB()
                    OK = False
                End If

                For i = 0 To fichiersTexte.Count - 1

                    active_PGB(i, fichiersTexte.Count - 1, 0, 0)

                    Dim x As String() = System.IO.File.ReadAllLines(fichiersTexte.Item(i))

                    ' The machine type is read again for each file; if nothing is selected,
                    ' ToString throws and the error message below is shown. Only the one listed
                    ' type is parsed; any other choice leaves the per-file arrays unallocated.
                    Dim candidat = combo_machine_type.SelectedItem.ToString

                    Select Case candidat
                        Case "OXFORD | FT-NMT04 In-Situ SEM"

                            Dim nblignes As Integer = x.Length - k
                            Dim y As String()

                            ' The legend is built from the first file only, so every file is
                            ' assumed to share its column layout.
                            If i = 0 Then

                                y = x(2).Split(New Char() {CType(vbTab, Char)}, StringSplitOptions.RemoveEmptyEntries) 'legende
                                Dim y_unit As String() = x(3).Split(New Char() {CType(vbTab, Char)}, StringSplitOptions.RemoveEmptyEntries) 'legende

                                ' Each legend entry is the column name, a space and its unit, in
                                ' column order, so a combo index matches a data column index; the
                                ' unit row needs at least as many entries as the name row.
                                For j = 0 To y.Length - 1
                                    y_unit(j) = y_unit(j).Replace("�", "°")
                                    legende_txt.Add(y(j) + " " + y_unit(j))
                                Next
                            End If

                            ' For a 104-line file, nblignes is 100 and rows 4 to 103 fill indices
                            ' 0 to 99.
                            lo_NANO.nblignes(i) = nblignes
                            ReDim lo_NANO.Displacement(i)(nblignes - 1)
                            ReDim lo_NANO.Time(i)(nblignes - 1)
                            ReDim lo_NANO.Pos_X(i)(nblignes - 1)
                            ReDim lo_NANO.Pos_Y(i)(nblignes - 1)
                            ReDim lo_NANO.Pos_Z(i)(nblignes - 1)
                            ReDim lo_NANO.Rot_A(i)(nblignes - 1)
                            ReDim lo_NANO.Rot_B(i)(nblignes - 1)
                            ReDim lo_NANO.Piezo_X(i)(nblignes - 1)
                            ReDim lo_NANO.Force_A(i)(nblignes - 1)
                            ReDim lo_NANO.Force_B(i)(nblignes - 1)
                            ReDim lo_NANO.Gripper(i)(nblignes - 1)
                            ReDim lo_NANO.Voltage_A(i)(nblignes - 1)
                            ReDim lo_NANO.Voltage_B(i)(nblignes - 1)
                            ReDim lo_NANO.Temperature(i)(nblignes - 1)
                            ReDim lo_NANO.Amplitude_force(i)(nblignes - 1)
                            ReDim lo_NANO.Amplitude_pos(i)(nblignes - 1)
                            ReDim lo_NANO.Stiffness(i)(nblignes - 1)
                            ReDim lo_NANO.Phase_shift(i)(nblignes - 1)
                            ReDim lo_NANO.Phase_excitation(i)(nblignes - 1)
                            ReDim lo_NANO.Force_A_raw(i)(nblignes - 1)
                            ReDim lo_NANO.Displacement_raw(i)(nblignes - 1)
                            ReDim lo_NANO.HMax(i)(nblignes - 1)
                            ReDim lo_NANO.HMax_raw(i)(nblignes - 1)
                            ReDim lo_NANO.Real_Force(i)(nblignes - 1)
                            ReDim lo_NANO.Real_Stiffness(i)(nblignes - 1)
                            ReDim lo_NANO.Contact_Depth(i)(nblignes - 1)
                            ReDim lo_NANO.Area(i)(nblignes - 1)
                            ReDim lo_NANO.Hardness(i)(nblignes - 1)
                            ReDim lo_NANO.Reduced_Mod(i)(nblignes - 1)

                            For j = 0 To nblignes - 1
                                ' Any of the listed characters splits a field and runs of
                                ' separators give no empty tokens, so column positions depend on
                                ' each value being a single token.
                                y = x(j + k).Split(New Char() {CType(";", Char), CType(vbTab, Char), CType(" ", Char), CType(":", Char), CType("/", Char), CType(",", Char)}, StringSplitOptions.RemoveEmptyEntries) 'decomposition
                                Dim check As Single
                                ' Tokens that do not parse as Single are replaced with "0" so the
                                ' conversions below cannot fail on text; a row with fewer than 31
                                ' tokens still fails on indexing and ends in the error handler.
                                For n = 0 To y.Length - 1
                                    If Not Single.TryParse(y(n), check) Then
                                        y(n) = 0
                                    End If
                                Next

                                ' Index and Phase hold one value per indent and are overwritten on
                                ' every row, so they keep the last row's values.
                                lo_NANO.Index(i) = CInt(y(0))
                                lo_NANO.Phase(i) = CInt(y(1))
                                lo_NANO.Displacement(i)(j) = CSng(y(2))
                                lo_NANO.Time(i)(j) = CSng(y(3))
                                lo_NANO.Pos_X(i)(j) = CSng(y(4))
                                lo_NANO.Pos_Y(i)(j) = CSng(y(5))
                                lo_NANO.Pos_Z(i)(j) = CSng(y(6))
                                lo_NANO.Rot_A(i)(j) = CSng(y(7))
                                lo_NANO.Rot_B(i)(j) = CSng(y(8))
                                lo_NANO.Piezo_X(i)(j) = CSng(y(9))
                                lo_NANO.Force_A(i)(j) = CSng(y(10))
                                lo_NANO.Force_B(i)(j) = CSng(y(11))
                                lo_NANO.Gripper(i)(j) = CSng(y(12))
                                lo_NANO.Voltage_A(i)(j) = CSng(y(13))
                                lo_NANO.Voltage_B(i)(j) = CSng(y(14))
                                lo_NANO.Temperature(i)(j) = CSng(y(15))
                                lo_NANO.Amplitude_force(i)(j) = CSng(y(16))
                                lo_NANO.Amplitude_pos(i)(j) = CSng(y(17))
                                lo_NANO.Stiffness(i)(j) = CSng(y(18))
                                lo_NANO.Phase_shift(i)(j) = CSng(y(19))
                                lo_NANO.Phase_excitation(i)(j) = CSng(y(20))
                                lo_NANO.Force_A_raw(i)(j) = CSng(y(21))
                                lo_NANO.Displacement_raw(i)(j) = CSng(y(22))
                                lo_NANO.HMax(i)(j) = CSng(y(23))
                                lo_NANO.HMax_raw(i)(j) = CSng(y(24))
                                lo_NANO.Real_Force(i)(j) = CSng(y(25))
                                lo_NANO.Real_Stiffness(i)(j) = CSng(y(26))
                                lo_NANO.Contact_Depth(i)(j) = CSng(y(27))
                                lo_NANO.Area(i)(j) = CSng(y(28))
                                lo_NANO.Hardness(i)(j) = CSng(y(29))
                                lo_NANO.Reduced_Mod(i)(j) = CSng(y(30))

                                ' Only the Z and Y positions feed the ranges; Z gives the grid
                                ' width and Y its height below.
                                If minz > lo_NANO.Pos_Z(i)(j) Then minz = lo_NANO.Pos_Z(i)(j)
                                If miny > lo_NANO.Pos_Y(i)(j) Then miny = lo_NANO.Pos_Y(i)(j)

                                If maxz < lo_NANO.Pos_Z(i)(j) Then maxz = lo_NANO.Pos_Z(i)(j)
                                If maxy < lo_NANO.Pos_Y(i)(j) Then maxy = lo_NANO.Pos_Y(i)(j)

                            Next

                    End Select

                Next

            Catch ex As Exception
                ' lo_NANO has already been replaced and may be partly filled, but the panels are
                ' not enabled and the method returns without setting up the grid.
                OK = False
                fin_PGB()
                Dim messageMainTitle As String = "Something went wrong during the reading of the data files" & vbCrLf &
                "The file folder must contain only the data files, no other files"
                Dim MessageBoxResult As DialogResult
                Dim msgEchec As New MessageBox(messageMainTitle, False, False, "echec")
                MessageBoxResult = msgEchec.ShowDialog()

                ' Both possible results are ignored; the dialog only informs the user.
                Select Case MessageBoxResult
                    Case DialogResult.Yes
                    Case DialogResult.No
                End Select

                Return
            End Try

            ' OK is false only for an empty folder, since the error path returns before this
            ' point.
            If OK = True Then

                Panel_NANO_Graph.Enabled = True
                Panel_NANO_IndentationZone.Enabled = True
                Panel_NANO_Grains.Enabled = True
                Panel_NANO_Export.Enabled = True
                Panel_NANO_DisplayLayer.Enabled = True

                ' The ranges are rounded to whole units; for example Z from 5 to 95 gives dimx =
                ' 90, and with a step of 10 that makes 90 / 10 + 1 = 10 points across.
                Dim dimx As Single = Round(Abs(maxz - minz), 0)
                Dim dimy As Single = Round(Abs(maxy - miny), 0)

                lo_NANO.stepX = 10
                lo_NANO.stepY = 10

                lo_NANO.nbPTX = dimx / lo_NANO.stepX + 1
                lo_NANO.nbPTY = dimy / lo_NANO.stepY + 1

                ' The four corners default to a rectangle starting at the origin and spanning the
                ' measured ranges.
                lo_NANO.pt_HG = New Point(0, 0)
                lo_NANO.pt_HD = New Point(dimx, 0)
                lo_NANO.pt_BG = New Point(0, dimy)
                lo_NANO.pt_BD = New Point(dimx, dimy)

                NUD_Nano_NbPtX.Value = lo_NANO.nbPTX
                NUD_Nano_NbPtY.Value = lo_NANO.nbPTY
                NUD_Nano_StepX.Value = lo_NANO.stepX
                NUD_Nano_StepY.Value = lo_NANO.stepY
                NUD_pt1_X.Value = lo_NANO.pt_HG.X
                NUD_pt1_Y.Value = lo_NANO.pt_HG.Y
                NUD_pt2_X.Value = lo_NANO.pt_HD.X
                NUD_pt2_Y.Value = lo_NANO.pt_HD.Y
                NUD_pt3_X.Value = lo_NANO.pt_BG.X
                NUD_pt3_Y.Value = lo_NANO.pt_BG.Y
                NUD_pt4_X.Value = lo_NANO.pt_BD.X
                NUD_pt4_Y.Value = lo_NANO.pt_BD.Y


                Combo_nano_quantities.Items.Clear()
                Combo_nano_Xaxis.Items.Clear()
                Combo_nano_Yaxis.Items.Clear()
                populate_combo_list_quantities(Combo_nano_quantities, legende_txt)
                ' Selecting index 29 needs at least 30 legend entries; it is the column stored
                ' into Hardness, and index 2 below is the one stored into Displacement.
                Combo_nano_quantities.SelectedItem = Combo_nano_quantities.Items(29)

                populate_combo_list_quantities(Combo_nano_Xaxis, legende_txt)
                populate_combo_list_quantities(Combo_nano_Yaxis, legende_txt)

                Combo_nano_Xaxis.SelectedItem = Combo_nano_Xaxis.Items(2)
                Combo_nano_Yaxis.SelectedItem = Combo_nano_Yaxis.Items(29)


                ' factor converts a grid step into layer pixels: image pixels per EBSD pixel along
                ' the longer side, divided by the EBSD step, times the layer scale. For example
                ' 1000 / 500 = 2, divided by 0.5 is 4, times 4 gives 16, so the line thickness is
                ' 16 * 10 / 6, about 2.7.
                If Not (lo_NANO Is Nothing) Then
                    layer_scale = 4 ' it is fixed to 4 
                    Dim factor As Single
                    If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
                        factor = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
                    Else
                        factor = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
                    End If

                    factor = factor / lo_EBSD.stepX * layer_scale

                    ' The line thickness is capped at 10 and the point size at the control's own
                    ' maximum.
                    NUD_nano_line_thick_grid.Value = Min(factor * lo_NANO.stepX / 6, 10)
                    NUD_nano_point_size.Value = Min(factor * lo_NANO.stepX / 3, NUD_nano_point_size.Maximum)

                End If

                fin_PGB()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Appends without clearing, which is why the load handler clears each combo before calling it.
    ''' </summary>
    Public Sub populate_combo_list_quantities(combo As ComboBox, lalist As List(Of String))
        For i = 0 To lalist.Count - 1
            combo.Items.Add(lalist(i))
        Next
    End Sub

    ' Function to filter file from the _1 _2 _3 _4 suffix 
    Function LireFichiersTxtAvecSuffixe(cheminDossier As String) As List(Of String)
        ' Stays empty when the folder is missing or any error occurs; both cases are only reported
        ' on the console, and the caller then sees no files.
        Dim fichiers As New List(Of String)()

        ' The pattern needs an underscore and digits right before the .txt extension, and sorting
        ' converts the digits to integers so _10 comes after _2 rather than after _1; a digit run
        ' too long for an Integer throws inside the Try and leaves the list empty.
        Try
            ' First, test if the folder exists
            If Directory.Exists(cheminDossier) Then

                ' Then we load the list of file in the folder and retain only those with _1 _2 etc.

                ' Retrieve all .txt files in the folder
                Dim fichiersTxt As String() = Directory.GetFiles(cheminDossier, "*.txt")

                ' Define the regular expression pattern to match the desired suffix
                Dim expressionReguliere As New Regex("_([0-9]+)\.txt$")

                ' Filter the files matching the suffix and sort them in ascending order
                fichiers = fichiersTxt.Where(Function(f) expressionReguliere.IsMatch(f)) _
                                  .OrderBy(Function(f) CInt(expressionReguliere.Match(f).Groups(1).Value)) _
                                  .ToList()

            Else
                Console.WriteLine("Le dossier spécifié n'existe pas.")
            End If
        Catch ex As Exception
            Console.WriteLine("Erreur lors de la lecture des fichiers : " & ex.Message)
        End Try

        Return fichiers
    End Function

    'On this panel it is possible to change the position of the nanoindentation grid on the graph 
    'You can change the number of point, the resolution of the indent and the position of the corners
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Copies every grid setting from the numeric controls into lo_NANO, so the redraw uses the
        ' edited values rather than those derived at load time.
        lo_NANO.nbPTX = NUD_Nano_NbPtX.Value
        lo_NANO.nbPTY = NUD_Nano_NbPtY.Value
        lo_NANO.stepX = NUD_Nano_StepX.Value
        lo_NANO.stepY = NUD_Nano_StepY.Value
        lo_NANO.pt_HG.X = NUD_pt1_X.Value
        lo_NANO.pt_HG.Y = NUD_pt1_Y.Value
        lo_NANO.pt_HD.X = NUD_pt2_X.Value
        lo_NANO.pt_HD.Y = NUD_pt2_Y.Value
        lo_NANO.pt_BG.X = NUD_pt3_X.Value
        lo_NANO.pt_BG.Y = NUD_pt3_Y.Value
        lo_NANO.pt_BD.X = NUD_pt4_X.Value
        lo_NANO.pt_BD.Y = NUD_pt4_Y.Value

        ' currentmap is saved and put back around the layer rebuild so the redraw shows the map
        ' that was current before the rebuild.
        Dim oldmap As MAP
        oldmap = currentmap

        create_layer_nanogrid(True)

        currentmap = oldmap

        redraw(currentmap)

    End Sub

    ''' <summary>
    ''' The layer bitmap is the background image size times layer_scale, the same scale the load
    ''' handler used to size lines and points.
    ''' </summary>
    Public Sub create_layer_nanogrid(toshow As Boolean)

        layer_scale = 4

        ' The previous grid layer is taken out of the list and released first; the
        ' null-conditional call covers the first build, when no layer exists yet.
        listlayer.Remove(layer_nano_grid)
        layer_nano_grid?.libere()
        layer_nano_grid = New LAYER

        layer_nano_grid.nommap = "Nano Grid"

        layer_nano_grid.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_nano_grid.legraphic = System.Drawing.Graphics.FromImage(layer_nano_grid.limage)
        draw_nanogrid(layer_nano_grid.legraphic, lo_NANO, 0, 0, layer_scale, True, I_Step_G, N_Step_G)

        ' Removing before adding keeps a single grid entry in the list, placed last.
        listlayer.Remove(layer_nano_grid)
        listlayer.Add(layer_nano_grid)

        CreateMyListView_layer(layer_nano_grid.nommap, toshow)

        ' The progress counters are reset after drawing so later progress reporting starts from
        ' zero.
        N_Step_G = 0
        I_Step_G = 0

        fin_PGB()
    End Sub

    'Associates grain ID with each nano-indentation point

    'Careful if the grain have already been detected nothing is done

    Private Sub btn_associate_to_grains_Click(sender As Object, e As EventArgs) Handles btn_associate_to_grains.Click
        ' Grain detection runs only when GrSize is still Nothing, so grains detected earlier are
        ' reused as they are.
        If GrSize Is Nothing Then
            Dim detection As New Grain_Detection
            N_Step_G += 5
            I_Step_G = 0
            detection.detectgr(False, True, False, True)
        End If

        ' ID_grain gets one slot per indent and is rebuilt on every click; the lookup relies on
        ' X_pixel and Y_pixel holding each indent's pixel position.
        ReDim lo_NANO.ID_grain(lo_NANO.nb_nano - 1)

        For i = 0 To lo_NANO.nb_nano - 1
            lo_NANO.ID_grain(i) = igrain(lo_NANO.X_pixel(i), lo_NANO.Y_pixel(i))
        Next

        ' Runs after ID_grain is filled, since the grain of each indent is now known.
        distance_to_GB_nano()

    End Sub


End Class

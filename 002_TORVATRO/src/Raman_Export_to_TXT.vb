' Exports Raman map data to a delimited text file, either one row per grid pixel or one row per
' detected grain, with the columns chosen by the checked nodes of TreeView_Export_file. Changing
' the mode, the checked nodes or the separator rebuilds a preview from the same header and row
' builders that the export uses, so the preview matches the export. Each export writes a commented
' header ending in "DATA BEGIN", then the rows. The grain mode reads pixel membership from
' PixInGrain2.Bin one record at a time, in grain order, and may run grain detection first if no
' grain data exists yet.
Option Explicit On
Imports System.IO

Public Class Raman_Export_to_TXT
    ''' <summary>
    ''' The separator is set first because the preview and export code read
    ''' CB_separator.SelectedItem, and item 1 stands for a tab. The form then opens in pixel mode.
    ''' </summary>
    Private Sub Raman_Export_to_TXT_Load(sender As Object, e As EventArgs) Handles Me.Load
        '#default separator
        CB_separator.SelectedItem = CB_separator.Items(1) 'tabulation 

        treeviewrefresh_Pixels()
    End Sub
    ''' <summary>
    ''' Writes one row per pixel of the lo_RAMA grid after the header. Rows go row by row: j outer,
    ''' i inner.
    ''' </summary>
    Private Sub export_file_Pixels()
        SaveFileDialog_ebsd_export.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_ebsd_export.FileName = TORVATRO_File_Info.filename_sans_ext & "_EXPORT_PIXELS.txt"
        SaveFileDialog_ebsd_export.Filter = "Text File|*.txt"
        If SaveFileDialog_ebsd_export.ShowDialog() = DialogResult.OK Then
            If SaveFileDialog_ebsd_export.FileName <> String.Empty Then
                ' Item 0 is written as a space and item 1 as a tab. Any other item is used as its
                ' own text.
                Dim sep As String = CB_separator.SelectedItem.ToString
                If CB_separator.SelectedItem = CB_separator.Items(0) Then sep = " "
                If CB_separator.SelectedItem = CB_separator.Items(1) Then sep = vbTab
                Dim thepath As String = SaveFileDialog_ebsd_export.FileName
                Dim fichier As New System.IO.StreamWriter(thepath)
                '#write header file
                fichier.WriteLine(make_header_Pixels())

                ' ID starts at -1 so the first pixel gets 0. This gives ID = j * NbpixX + i; with
                ' NbpixX = 100, pixel (3, 2) gets ID 203.
                Dim ID As Integer = -1
                debut_PGB("Exporting Data", 0, 0)
                For j As Integer = 0 To lo_RAMA.NbpixY - 1
                    ' Progress is reported once per row, from 0 to NbpixY - 1.
                    active_PGB(j, lo_RAMA.NbpixY - 1, 0, 0)
                    For i As Integer = 0 To lo_RAMA.NbpixX - 1
                        Dim ligne As String = ""
                        ID += 1
                        ligne = ID.ToString & sep & i.ToString & sep & j.ToString
                        ' The builder adds one separator before each field, so the ID, X and Y
                        ' columns need no trailing separator here.
                        ligne &= make_une_ligne_Pixels(i, j, sep)
                        fichier.WriteLine(ligne)
                    Next i
                Next j
                fin_PGB()


                Dim titre As String = "The file has been successfully created"
                Dim choix1 As Boolean = False
                Dim choix2 As Boolean = False
                Dim reponse As DialogResult = New MessageBox(titre, choix1, choix2, "succes").ShowDialog()
                If reponse = Windows.Forms.DialogResult.Yes Then

                ElseIf reponse = Windows.Forms.DialogResult.No Then

                End If

                ' The writer is closed only after the success dialog returns, so the file may not
                ' be fully written to disk until the user dismisses the dialog.
                fichier.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes one row per grain, 1 to nbgrain. The pixel list of each grain comes from
    ''' PixInGrain2.Bin under mypath.
    ''' </summary>
    Private Sub export_file_Grains()
        SaveFileDialog_ebsd_export.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_ebsd_export.FileName = TORVATRO_File_Info.filename_sans_ext & "_EXPORT_GRAINS.txt"
        SaveFileDialog_ebsd_export.Filter = "Text File|*.txt"
        If SaveFileDialog_ebsd_export.ShowDialog() = DialogResult.OK Then
            If SaveFileDialog_ebsd_export.FileName <> String.Empty Then
                Dim sep As String = CB_separator.SelectedItem.ToString
                If CB_separator.SelectedItem = CB_separator.Items(0) Then sep = " "
                If CB_separator.SelectedItem = CB_separator.Items(1) Then sep = vbTab
                Dim thepath As String = SaveFileDialog_ebsd_export.FileName
                Dim fichier As New System.IO.StreamWriter(thepath)
                '#write header file
                fichier.WriteLine(make_header_Grains())

                'reading pixel segmentation and fill file
                FileClose(45)
                FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
                Dim ID As Integer
                Dim nb_pix_in_grain, id_grain As Integer
                Dim tabpix() As Integer
                Dim ligne As String = ""

                debut_PGB("Exporting Data", 0, 0)
                ' Each record is read in sequence: the grain id, the pixel count, then that many
                ' integers. The loop must consume every record in file order, or later reads would
                ' be misaligned. The row is labelled with the loop counter ID, not the id_grain
                ' value read from the file.
                For ID = 1 To nbgrain
                    active_PGB(ID, nbgrain, 0, 0)
                    FileGet(45, id_grain)
                    FileGet(45, nb_pix_in_grain)
                    ' The array is sized to the count just read, so that FileGet fills exactly one
                    ' record's pixel list.
                    ReDim tabpix(0 To nb_pix_in_grain - 1)
                    FileGet(45, tabpix)
                    ligne = ID.ToString
                    ligne &= make_une_ligne_Grains(ID, sep, nb_pix_in_grain, tabpix)
                    fichier.WriteLine(ligne)
                Next ID
                FileClose(45)
                fichier.Close()
                fin_PGB()

                Dim titre As String = "The file has been successfully created"
                Dim choix1 As Boolean = False
                Dim choix2 As Boolean = False
                Dim reponse As DialogResult = New MessageBox(titre, choix1, choix2, "succes").ShowDialog()
                If reponse = Windows.Forms.DialogResult.Yes Then

                ElseIf reponse = Windows.Forms.DialogResult.No Then

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the pixel-mode header. It gives the grid size and step, then one "# ColumnN" line per
    ''' output column, in the same order that make_une_ligne_Pixels emits the values.
    ''' </summary>
    Private Function make_header_Pixels() As String
        Dim ligne As String = "# TORVATRO Export file of " & FileSansExt

        ' The combo item text is written here, not the actual character, so a tab separator
        ' appears under its item name.
        ligne &= vbCrLf & "# Separator: " & CB_separator.SelectedItem
        ligne &= vbCrLf & "# X pixels: " & lo_RAMA.NbpixX.ToString
        ligne &= vbCrLf & "# Y pixels: " & lo_RAMA.NbpixY.ToString
        ligne &= vbCrLf & "# X step: " & lo_RAMA.stepX.ToString
        ligne &= vbCrLf & "# Y step: " & lo_RAMA.stepY.ToString
        Dim column As Integer = 0
        column += 1
        ligne &= vbCrLf & "# Column" & column.ToString & ": {ID [Pixel]}"
        column += 1
        ligne &= vbCrLf & "# Column" & column.ToString & ": {X [Pixel]}"
        column += 1
        ligne &= vbCrLf & "# Column" & column.ToString & ": {Y [Pixel]}"


        ' Column numbers keep counting across the checked nodes. A checked node with no matching
        ' entry in listmap_raman adds no column here. It also adds no value in the row builder, so
        ' the header and the rows stay aligned.
        For Each item As TreeNode In TreeView_Export_file.Nodes
            If item.Checked Then
                If item.Text = "Euler Angles Map" Then
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Phi1 [°]}"
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {phi [°]}"
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {phi2 [°]}"
                Else
                    Dim moyec As moy_ecartype
                    For Each amap In listmap_raman
                        If amap.titre = item.Text Then
                            ' Each map column's header shows the mean and standard deviation of
                            ' the whole map in "0.000e0" format, for example 1.235e3.
                            moyec = average2D(amap.lesdonneesdelamap)
                            If amap.unite = "" Then
                                column += 1
                                ligne &= vbCrLf & "# Column" & column.ToString & ": {" & item.Text & "} {average = " & moyec.moy.ToString("0.000e0") & ", S.Dev. = " & moyec.ecartype.ToString("0.000e0") & "}"
                            Else
                                column += 1
                                ligne &= vbCrLf & "# Column" & column.ToString & ": {" & item.Text & " [" & amap.unite & "]} {average = " & moyec.moy.ToString("0.000e0") & ", S.Dev. = " & moyec.ecartype.ToString("0.000e0") & "}"
                            End If
                        End If
                    Next
                End If
            End If
        Next
        ligne &= vbCrLf & "DATA BEGIN"
        Return ligne
    End Function
    ''' <summary>
    ''' Builds the grain-mode header. Angle-bracket names such as &lt;Phi1&gt; mark values averaged
    ''' over a grain's pixels. Fixed grain properties add their own columns, in the same order that
    ''' make_une_ligne_Grains writes them.
    ''' </summary>
    Private Function make_header_Grains() As String
        Dim ligne As String = "# TORVATRO Export file of " & TORVATRO_File_Info.filename_sans_ext

        ligne &= vbCrLf & "# Separator: " & CB_separator.SelectedItem
        ligne &= vbCrLf & "# Nb grains: " & nbgrain.ToString
        Dim column As Integer = 0
        column += 1
        ligne &= vbCrLf & "# Column" & column.ToString & ": {ID grain}"
        For Each item As TreeNode In TreeView_Export_file.Nodes
            If item.Checked Then

                If item.Text = "Euler Angles Map" Then
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {<Phi1> [°]}"
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {<phi> [°]}"
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {<phi2> [°]}"
                ElseIf item.Text = "Number of Neighbors" Then
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Number of Neighbors}"
                ElseIf item.Text = "List of Neighbors" Then
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {List of Neighbors}"
                ElseIf item.Text = "Reference Locations" Then
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Ref_X [px]}"
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Ref_Y [px]}"
                ElseIf item.Text = "Triple Point Locations" Then
                    ' Triple points are computed here on first use. Because the header is always
                    ' built before any grain row, the row builder can then read nbtriplegrain and
                    ' the coordinate lists.
                    If itriple Is Nothing Then triple()
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Number of Triple Points}"
                    column += 1
                    ' This column holds one slash-separated list of XxY coordinates, not one
                    ' column per point.
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Coordinates of Triple Points XxY [px]}"
                ElseIf item.Text = "Surfaces" Then
                    column += 1
                    ligne &= vbCrLf & "# Column" & column.ToString & ": {Surfaces [µm2]}"
                Else
                    For Each amap In listmap_raman
                        If amap.titre = item.Text Then

                            If amap.unite = "" Then
                                column += 1
                                ligne &= vbCrLf & "# Column" & column.ToString & ": {<" & item.Text & ">}"
                            Else
                                column += 1
                                ligne &= vbCrLf & "# Column" & column.ToString & ": {<" & item.Text & "> [" & amap.unite & "]}"
                            End If
                        End If
                    Next
                End If
            End If
        Next
        ligne &= vbCrLf & "DATA BEGIN"
        Return ligne
    End Function
    ''' <summary>
    ''' Fills TB_preview with the header and a sample of rows. At most the first 6 columns and 6
    ''' rows of pixels are shown (indices 0 to 5), so a 100 x 80 grid previews 36 rows with IDs 0 to
    ''' 35.
    ''' </summary>
    Private Sub make_preview_Pixels()
        TB_preview.Text = make_header_Pixels()

        TB_preview.Text &= vbCrLf

        Dim sep As String = CB_separator.SelectedItem.ToString
        If CB_separator.SelectedItem = CB_separator.Items(0) Then sep = " "
        If CB_separator.SelectedItem = CB_separator.Items(1) Then sep = vbTab
        ' IDs here count only the previewed pixels. On grids wider than 6 pixels they therefore
        ' differ from the exported IDs; for example, pixel (0, 1) previews as 6 but exports as
        ' NbpixX.
        Dim ID As Integer = -1

        For j As Integer = 0 To Math.Min(5, lo_RAMA.NbpixY - 1)
            For i As Integer = 0 To Math.Min(5, lo_RAMA.NbpixX - 1)
                Dim ligne As String = ""
                ID += 1
                ligne = ID.ToString & sep & i.ToString & sep & j.ToString
                ligne &= make_une_ligne_Pixels(i, j, sep)

                TB_preview.Text &= ligne & vbCrLf
            Next i
        Next j
        TB_preview.Text &= "..."
    End Sub

    ''' <summary>
    ''' Previews the first min(10, nbgrain) grains. It reads PixInGrain2.Bin from the start, the
    ''' same way the export does.
    ''' </summary>
    Private Sub make_preview_Grains()
        TB_preview.Text = make_header_Grains()

        TB_preview.Text &= vbCrLf

        Dim sep As String = CB_separator.SelectedItem.ToString
        If CB_separator.SelectedItem = CB_separator.Items(0) Then sep = " "
        If CB_separator.SelectedItem = CB_separator.Items(1) Then sep = vbTab
        Dim ID As Integer = 0
        If nbgrain > 10 Then
            ID = 10
        Else
            ID = nbgrain
        End If

        'reading pixel segmentation and fill file
        FileClose(45)
        FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)


        Dim ligne As String = ""
        Dim nb_pix_in_grain, id_grain As Integer

        ' When nbgrain is 0, no record is read, and the preview shows only the header and "...".
        If nbgrain > 0 Then
            Dim tabpix() As Integer

            For ig As Integer = 1 To ID
                FileGet(45, id_grain)
                FileGet(45, nb_pix_in_grain)
                ReDim tabpix(0 To nb_pix_in_grain - 1)
                FileGet(45, tabpix)
                ligne = ig.ToString
                ligne &= make_une_ligne_Grains(ig, sep, nb_pix_in_grain, tabpix)
                TB_preview.Text &= ligne & vbCrLf
            Next ig

        End If
        TB_preview.Text &= "..."
        FileClose(45)
    End Sub

    ''' <summary>
    ''' Returns the checked columns for pixel (i, j), each preceded by sep. The nodes are walked in
    ''' tree order, which must match the header order.
    ''' </summary>
    Private Function make_une_ligne_Pixels(i As Integer, j As Integer, sep As String) As String
        Dim astr As String = ""
        For Each item As TreeNode In TreeView_Export_file.Nodes
            If item.Checked Then
                If item.Text = "Euler Angles Map" Then
                    ' Euler angles are stored in radians and written in degrees, rounded to 4
                    ' decimals; for example, 1.5708 becomes 90.0001.
                    astr &= sep & Math.Round(lo_EBSD.Phi1(i, j) * 180 / Math.PI, 4).ToString & sep & Math.Round(lo_EBSD.Phi0(i, j) * 180 / Math.PI, 4).ToString & sep & Math.Round(lo_EBSD.Phi2(i, j) * 180 / Math.PI, 4).ToString
                ElseIf item.Text = "Burgers Vector Direction" Then
                    For Each amap In listmap
                        If amap.titre = item.Text Then
                            astr &= sep & amap.lesdonneesdelamap2(i, j).ToString
                        End If
                    Next
                Else
                    For Each amap In listmap_raman
                        If amap.titre = item.Text Then
                            ' Raman maps hold their values at the drawn scale; grid pixel (i, j) is read at the ratio, as in Raman_Form.
                            Dim r As Integer = CInt(amap.lesdonneesdelamap.GetLength(0) / lo_RAMA.NbpixX)
                            astr &= sep & amap.lesdonneesdelamap(i * r, j * r).ToString
                        End If
                    Next
                End If

            End If
        Next
        Return astr
    End Function

    ''' <summary>
    ''' Returns the checked columns for grain ig. tabpix holds nbpixgrain linear pixel indices taken
    ''' from the current PixInGrain2.Bin record, and these are used for the averaged map values.
    ''' </summary>
    Private Function make_une_ligne_Grains(ig As Integer, sep As String, nbpixgrain As Integer, tabpix() As Integer) As String
        'sum data
        Dim astr As String = ""
        For Each item As TreeNode In TreeView_Export_file.Nodes
            If item.Checked Then
                If item.Text = "Euler Angles Map" Then
                    astr &= sep & Math.Round(GrEul(ig).fi1 * 180 / Math.PI, 4).ToString & sep & Math.Round(GrEul(ig).fi * 180 / Math.PI, 4).ToString & sep & Math.Round(GrEul(ig).fi2 * 180 / Math.PI, 4).ToString


                ElseIf item.Text = "Number of Neighbors" Then
                    astr &= sep & NbNbg(ig).ToString


                ElseIf item.Text = "Surfaces" Then
                    astr &= sep & surface(ig).ToString

                ElseIf item.Text = "List of Neighbors" Then
                    ' Neighbors.Bin is reopened for each grain and scanned from the start. Each
                    ' record holds a grain id, a count, then that many neighbour ids. The scan
                    ' stops at the record whose id equals ig, so the last list built belongs to
                    ' that grain.
                    Dim astr3 As String
                    FileClose(66)
                    FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                    For i As Integer = 1 To nbgrain
                        Dim igref_read As Integer
                        Dim nbsdgrain_read As Integer
                        Dim listgr() As Integer
                        FileGet(66, igref_read)
                        FileGet(66, nbsdgrain_read)
                        astr3 = ""
                        If nbsdgrain_read > 0 Then
                            ReDim listgr(0 To nbsdgrain_read - 1)
                            FileGet(66, listgr)
                            ' A neighbour list is written as a leading space followed by
                            ' slash-separated ids, for example " 4/9/12". A grain with no
                            ' neighbours gives an empty field.
                            astr3 = " " & listgr(0).ToString
                            For g As Integer = 1 To nbsdgrain_read - 1
                                astr3 &= "/" & listgr(g).ToString
                            Next g
                        End If
                        If igref_read = ig Then
                            Exit For
                        End If
                    Next i
                    FileClose(66)

                    astr &= sep & astr3

                ElseIf item.Text = "Grain Aspect Ratio" Then
                    ' The grain is treated as an ellipse of area surface(ig) with axis ratio
                    ' aspect_ratio(ig). For example, an area of 314.16 and a ratio of 4 give a
                    ' height of sqrt(314.16 / π / 4) = 5 and a width of 20, and π · 20 · 5 =
                    ' 314.16.
                    Dim height As Single = (Math.Sqrt(surface(ig) / Math.PI / aspect_ratio(ig)))
                    Dim width As Single = aspect_ratio(ig) * height

                    For Each amap In listmap
                        If amap.titre = item.Text Then
                            Dim toto2 As Single = 0
                            For k1 As Integer = 0 To nbpixgrain - 1
                                Dim toto As Integer = tabpix(k1)
                                ' A linear index is split into column and row by the lo_EBSD
                                ' width. With a width of 100, index 205 gives x = 5 and y = 2.
                                Dim covertpix2x As Integer = Int(toto Mod lo_EBSD.NbpixX)
                                Dim covertpix2y As Integer = Int(toto / lo_EBSD.NbpixX)
                                toto2 += amap.lesdonneesdelamap(covertpix2x, covertpix2y)
                            Next k1
                            ' The sum is divided by the pixel count, so the value is the mean over
                            ' the grain's pixels.
                            toto2 = toto2 / nbpixgrain
                            astr &= sep & toto2.ToString

                        End If
                    Next
                    ' Width and height follow the map average and fill two columns.
                    astr &= sep & Math.Round(width, 3).ToString & sep & Math.Round(height, 3).ToString
                ElseIf item.Text = "Reference Locations" Then
                    ' The reference point of the grain is converted from length units to pixels
                    ' and rounded. For example, XG = 12.5 with a stepX of 0.5 gives 25.
                    astr &= sep & Math.Round(XG(ig) / lo_EBSD.stepX, 0).ToString & sep & Math.Round(YG(ig) / lo_EBSD.stepY, 0).ToString
                ElseIf item.Text = "Triple Point Locations" Then
                    Dim tristrY As String = ""
                    ' Each triple point adds "/XxY", so two points give something like "/3x4/7x8".
                    For kg As Integer = 0 To nbtriplegrain(ig) - 1
                        tristrY &= "/" & triplelistgrain_X(ig)(kg).ToString & "x" & triplelistgrain_Y(ig)(kg).ToString
                    Next
                    ' A grain with no triple points still gets a "/" field, so the coordinate
                    ' column is never empty.
                    If nbtriplegrain(ig) = 0 Then tristrY = "/"
                    astr &= sep & nbtriplegrain(ig).ToString & sep & tristrY
                Else
                    If item.Text = "Burgers Vector Direction" Then
                        For Each amap In listmap
                            If amap.titre = item.Text Then
                                ' This direction map is sampled at the single reference pixel of
                                ' the grain, not averaged over the grain.
                                astr &= sep & amap.lesdonneesdelamap2(CInt(Math.Round(XG(ig) / lo_EBSD.stepX, 0)), CInt(Math.Round(YG(ig) / lo_EBSD.stepY, 0)))
                            End If
                        Next
                    Else
                        For Each amap In listmap_raman
                            If amap.titre = item.Text Then
                                Dim toto2 As Single = 0
                                ' Raman maps hold their values at the drawn scale; grid pixels are read at the ratio, as for pixels.
                                Dim r As Integer = CInt(amap.lesdonneesdelamap.GetLength(0) / lo_RAMA.NbpixX)
                                For k1 As Integer = 0 To nbpixgrain - 1
                                    Dim toto As Integer = tabpix(k1)
                                    Dim covertpix2x As Integer = Int(toto Mod lo_EBSD.NbpixX)
                                    Dim covertpix2y As Integer = Int(toto / lo_EBSD.NbpixX)
                                    toto2 += amap.lesdonneesdelamap(covertpix2x * r, covertpix2y * r)
                                Next k1
                                ' As above, the sum over the grain's pixels is divided by their
                                ' count to give the mean.
                                toto2 = toto2 / nbpixgrain
                                astr &= sep & toto2.ToString
                            End If
                        Next
                    End If

                End If
            End If
        Next
        Return astr
    End Function
    ''' <summary>
    ''' Lists one node per Raman map, using its title. The titles are what the header and row
    ''' builders compare against.
    ''' </summary>
    Sub treeviewrefresh_Pixels()

        TreeView_Export_file.Nodes.Clear()
        For Each maitre As MAP In listmap_raman
            TreeView_Export_file.Nodes.Add(maitre.titre)
        Next
        TreeView_Export_file.ExpandAll()
    End Sub
    ''' <summary>
    ''' Lists the Raman maps, then the fixed grain properties. These names must match the literal
    ''' strings tested in make_header_Grains and make_une_ligne_Grains.
    ''' </summary>
    Sub treeviewrefresh_Grains()

        TreeView_Export_file.Nodes.Clear()
        For Each maitre As MAP In listmap_raman
            TreeView_Export_file.Nodes.Add(maitre.titre)
        Next
        TreeView_Export_file.Nodes.Add("Number of Neighbors")
        TreeView_Export_file.Nodes.Add("List of Neighbors")
        TreeView_Export_file.Nodes.Add("Reference Locations")
        TreeView_Export_file.Nodes.Add("Triple Point Locations")
        TreeView_Export_file.Nodes.Add("Surfaces")

        TreeView_Export_file.ExpandAll()
    End Sub
    ''' <summary>
    ''' Switching mode rebuilds the node list and the preview. Any exception here is caught and
    ''' ignored, so the form stays open.
    ''' </summary>
    Private Sub RB_On_Pixels_CheckedChanged(sender As Object, e As EventArgs) Handles RB_On_Pixels.CheckedChanged
        Try

            If RB_On_Pixels.Checked Then
                treeviewrefresh_Pixels()
                make_preview_Pixels()
            Else
                'grains
                'detection grain must be performed
                If GrSize Is Nothing Then
                    Dim fgrain = New Grain_Detection
                    N_Step_G = 5
                    I_Step_G = 0
                    fgrain.detectgr(False, True, False, True)
                    N_Step_G = 0
                    I_Step_G = 0
                End If
                treeviewrefresh_Grains()
                make_preview_Grains()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each check or uncheck rebuilds the whole preview for the current mode.
    ''' </summary>
    Private Sub TreeView_instant_plot_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_Export_file.AfterCheck
        Try
            If RB_On_Pixels.Checked Then
                make_preview_Pixels()
            Else
                make_preview_Grains()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The preview is rebuilt so that its rows use the newly chosen separator.
    ''' </summary>
    Private Sub CB_separator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_separator.SelectedIndexChanged
        Try
            If RB_On_Pixels.Checked Then
                make_preview_Pixels()
            Else
                make_preview_Grains()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilding the list clears every check mark. The preview is not rebuilt until the next check
    ''' or separator change.
    ''' </summary>
    Private Sub btn_refresh_list_Click(sender As Object, e As EventArgs) Handles btn_refresh_list.Click
        If RB_On_Pixels.Checked Then
            treeviewrefresh_Pixels()
        Else
            treeviewrefresh_Grains()
        End If
    End Sub

    ''' <summary>
    ''' The export runs in the mode selected by the radio button, using the currently checked nodes.
    ''' </summary>
    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        If RB_On_Pixels.Checked Then
            export_file_Pixels()
        Else
            export_file_Grains()
        End If
    End Sub
End Class

' Builds a text export of EBSD map data, either one row per pixel or one row per grain, from the
' maps in listmap and the grain arrays held elsewhere. The tree view lists the exportable columns,
' and when the mode, the checked nodes or the separator change, a header and a few sample rows are
' rebuilt in TB_preview. The header and row builders walk the same checked nodes in the same
' order, so each "# ColumnN" line matches the Nth value of every row. Grain rows read pixel lists
' one after another from PixInGrain2.Bin under file number 45, and grain mode may first run grain
' detection when GrSize is not yet set. The remaining handlers drag, minimise, maximise and close
' the form.
Imports System.IO
Public Class EBSD_export_maps
    ''' <summary>
    ''' Holds the cursor position, moved by the stored offset, that becomes the form's new top-left
    ''' corner while dragging.
    ''' </summary>
    Dim newpoint As New Point
    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, taken on mouse down and kept constant
    ''' while dragging.
    ''' </summary>
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer
    ''' <summary>
    ''' Toggle for the maximise button: False means the next click fills the primary screen's
    ''' working area, and True means the next click shrinks the form back.
    ''' </summary>
    Dim leresize As Boolean
    ''' <summary>
    ''' Selecting item 1 picks the tab separator and raises SelectedIndexChanged; the tree then
    ''' starts in pixel mode with one node per map.
    ''' </summary>
    Private Sub EBSD_export_maps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CB_separator.SelectedItem = CB_separator.Items.Item(1)
        treeviewrefresh_Pixels()
    End Sub
    ''' <summary>
    ''' Writes one row per pixel in raster order, with row j outer and column i inner, after the
    ''' header from make_header_Pixels.
    ''' </summary>
    Private Sub export_file_Pixels()
        SaveFileDialog_ebsd_export.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_ebsd_export.FileName = TORVATRO_File_Info.filename_sans_ext & "_EXPORT_PIXELS.txt"
        SaveFileDialog_ebsd_export.Filter = "Text File|*.txt"
        If SaveFileDialog_ebsd_export.ShowDialog() = DialogResult.OK Then
            If SaveFileDialog_ebsd_export.FileName <> String.Empty Then
                ' Item 0 maps to a space and item 1 to a tab; any other item is used as its own
                ' text.
                Dim sep As String = CB_separator.SelectedItem.ToString
                If CB_separator.SelectedItem = CB_separator.Items.Item(0) Then sep = " "
                If CB_separator.SelectedItem = CB_separator.Items.Item(1) Then sep = vbTab
                Dim nfil As StreamWriter
                Dim nomfile As String
                nomfile = SaveFileDialog_ebsd_export.FileName
                nfil = New StreamWriter(nomfile)
                nfil.WriteLine(make_header_Pixels())
                ' numpix increments for every pixel, skipped ones included, so the ID equals j *
                ' NbpixX + i; with NbpixX = 100, pixel (3, 2) gets ID 203 whether or not earlier
                ' pixels were dropped.
                Dim numpix As Integer = -1
                debut_PGB("Exporting Data", 0, 0)
                For j As Integer = 0 To lo_EBSD.NbpixY - 1
                    active_PGB(j, lo_EBSD.NbpixY - 1, 0, 0)
                    For i As Integer = 0 To lo_EBSD.NbpixX - 1
                        Dim ligne As String = ""
                        numpix += 1
                        ligne = numpix.ToString & sep & i.ToString & sep & j.ToString
                        ligne += make_une_ligne_Pixels(i, j, sep)
                        ' When the box is ticked, pixels whose Phase value is not above zero are
                        ' left out, and the IDs of kept rows still reflect their raster position.
                        If CB_elimine_non_index.Checked Then
                            If lo_EBSD.Phase(i, j) > 0 Then nfil.WriteLine(ligne)
                        Else
                            nfil.WriteLine(ligne)
                        End If
                    Next i
                Next j
                fin_PGB()
                Dim choice As DialogResult = New MessageBox("The file has been successfully created", False, False, "succes").ShowDialog
                nfil.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes one row per grain, numbered 1 to nbgrain, pairing each row with the next record of
    ''' PixInGrain2.Bin.
    ''' </summary>
    Private Sub export_file_Grains()
        SaveFileDialog_ebsd_export.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_ebsd_export.FileName = TORVATRO_File_Info.filename_sans_ext & "_EXPORT_GRAINS.txt"
        SaveFileDialog_ebsd_export.Filter = "Text File|*.txt"
        If SaveFileDialog_ebsd_export.ShowDialog() = DialogResult.OK Then
            If SaveFileDialog_ebsd_export.FileName <> String.Empty Then
                Dim sep As String = CB_separator.SelectedItem.ToString
                If CB_separator.SelectedItem = CB_separator.Items.Item(0) Then sep = " "
                If CB_separator.SelectedItem = CB_separator.Items.Item(1) Then sep = vbTab
                Dim nfil As StreamWriter
                Dim nomfile As String
                nomfile = SaveFileDialog_ebsd_export.FileName
                nfil = New StreamWriter(nomfile)

                nfil.WriteLine(make_header_Grains())

                ' Releasing file number 45 first frees the number, since the grain preview opens
                ' the same binary file under it.
                FileClose(45)
                FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
                Dim line As String = ""
                Dim numgr0, ncompte As Integer
                Dim pixingrain() As Integer

                debut_PGB("Exporting Data", 0, 0)
                For j As Integer = 1 To nbgrain
                    active_PGB(j, nbgrain, 0, 0)
                    ' Each record is an Integer grain number, an Integer pixel count, then that
                    ' many Integer pixel indices; the grain number is read only to step past it
                    ' and the row ID comes from j, so records must be stored in grain order.
                    FileGet(45, numgr0)
                    FileGet(45, ncompte)
                    ' Sizing the array to the count makes FileGet read exactly ncompte integers
                    ' and leaves the position at the start of the next record.
                    ReDim pixingrain(ncompte - 1)
                    FileGet(45, pixingrain)
                    line = j.ToString
                    line += make_une_ligne_Grains(j, sep, ncompte, pixingrain)
                    nfil.WriteLine(line)
                Next j
                FileClose(45)
                nfil.Close()
                fin_PGB()

                Dim choice As DialogResult = New MessageBox("The file has been successfully created", False, False, "succes").ShowDialog
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the pixel header: file name, separator label, grid size and step, the fixed ID, X and
    ''' Y columns, then one or three columns per checked node.
    ''' </summary>
    Private Function make_header_Pixels() As String
        Dim txt As String = "# TORVATRO Export file of " & TORVATRO_File_Info.filename_sans_ext
        ' The separator line shows the combo item text, not the character actually written.
        txt += vbCrLf & "# Separator: " + CB_separator.SelectedItem
        txt += vbCrLf & "# X pixels: " & lo_EBSD.NbpixX.ToString
        txt += vbCrLf & "# Y pixels: " & lo_EBSD.NbpixY.ToString
        txt += vbCrLf & "# X step: " & lo_EBSD.stepX.ToString
        txt += vbCrLf & "# Y step: " & lo_EBSD.stepY.ToString
        Dim num As Integer = 0
        num += 1
        txt += vbCrLf & "# Column" & num.ToString & ": {ID [Pixel]}"
        num += 1
        txt += vbCrLf & "# Column" & num.ToString & ": {X [Pixel]}"
        num += 1
        txt += vbCrLf & "# Column" & num.ToString & ": {Y [Pixel]}"

        ' Column numbers advance in the same node order and by the same amounts as
        ' make_une_ligne_Pixels appends values, which keeps header and rows aligned.
        For Each node As TreeNode In TreeView_Export_file.Nodes
            If node.Checked = True Then
                ' Euler angles take three columns, in degrees, matching the conversion from
                ' radians in the row builder.
                If node.Text = "Euler Angles Map" Then
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Phi1 [°]}"
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {phi [°]}"
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {phi2 [°]}"
                Else
                    For Each lamap As MAP In listmap
                        If lamap.titre = node.Text Then
                            Dim EquivMoyEcar As moy_ecartype
                            ' Mean and standard deviation come from average2D_nonindex with the
                            ' phase array, printed by the format 0.000e0, so 1500 becomes 1.500e3.
                            EquivMoyEcar = average2D_nonindex(lamap.lesdonneesdelamap, lo_EBSD.Phase)
                            ' The bracketed unit is left out when the map has an empty unit.
                            If lamap.unite = "" Then
                                num += 1
                                txt += vbCrLf & "# Column" & num.ToString & ": {" & node.Text & "} {average = " & EquivMoyEcar.moy.ToString("0.000e0") & ", S.Dev. = " & EquivMoyEcar.ecartype.ToString("0.000e0") & "}"
                            Else
                                num += 1
                                txt += vbCrLf & "# Column" & num.ToString & ": {" & node.Text & " [" & lamap.unite & "]} {average = " & EquivMoyEcar.moy.ToString("0.000e0") & ", S.Dev. = " & EquivMoyEcar.ecartype.ToString("0.000e0") & "}"
                            End If
                        End If
                    Next lamap
                End If
            End If
        Next node
        txt &= vbCrLf & "DATA BEGIN"
        Return txt
    End Function
    ''' <summary>
    ''' Builds the grain header; besides map averages, it handles the fixed nodes added by
    ''' treeviewrefresh_Grains and gives each its own column layout.
    ''' </summary>
    Private Function make_header_Grains() As String
        Dim txt As String = "# TORVATRO Export file of " & TORVATRO_File_Info.filename_sans_ext
        txt += vbCrLf & "# Separator: " + CB_separator.SelectedItem
        txt += vbCrLf & "# Nb grains: " & nbgrain.ToString
        Dim num As Integer = 0
        num += 1
        txt += vbCrLf & "# Column" & num.ToString & ": {ID grain}"

        For Each node As TreeNode In TreeView_Export_file.Nodes
            If node.Checked = True Then
                If node.Text = "Euler Angles Map" Then
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {<Phi1> [°]}"
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {<phi> [°]}"
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {<phi2> [°]}"
                ElseIf node.Text = "Number of Neighbors" Then
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Number of Neighbors}"

                ElseIf node.Text = "List of Neighbors" Then
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {List of Neighbors}"

                ElseIf node.Text = "Reference Locations" Then
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Ref_X [px]}"
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Ref_Y [px]}"
                ElseIf node.Text = "Grain Aspect Ratio" Then
                    ' This node exists only when a map of that title is in listmap, so these three
                    ' columns always come together, just as the row builder appends them.
                    For Each themap As MAP In listmap
                        If themap.titre = node.Text Then
                            num += 1
                            txt += vbCrLf & "# Column" & num.ToString & ": {" & node.Text & " [" & themap.unite & "]}"
                            num += 1
                            txt += vbCrLf & "# Column" & num.ToString & ": {Equivalent ellipse big axis length: [µm]}"
                            num += 1
                            txt += vbCrLf & "# Column" & num.ToString & ": {Equivalent ellipse small axis length: [µm]}"
                        End If
                    Next themap

                ElseIf node.Text = "Triple Point Locations" Then
                    ' triple() runs while the header is built, and both export and preview build
                    ' the header before any row, so it has run before make_une_ligne_Grains reads
                    ' nbtriplegrain and the triple point lists.
                    triple()
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Number of Triple Points}"
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Coordinates of Triple Points XxY [px]}"
                ElseIf node.Text = "Surfaces" Then
                    num += 1
                    txt += vbCrLf & "# Column" & num.ToString & ": {Surfaces [µm2]}"
                Else
                    ' Any other map becomes one column holding its per-grain average, marked with
                    ' angle brackets.
                    For Each lamap As MAP In listmap
                        If lamap.titre = node.Text Then
                            If lamap.unite = "" Then
                                num += 1
                                txt += vbCrLf & "# Column" & num.ToString & ": {<" & node.Text & ">}"
                            Else
                                num += 1
                                txt += vbCrLf & "# Column" & num.ToString & ": {<" & node.Text & "> [" & lamap.unite & "]}"
                            End If
                        End If
                    Next lamap
                End If
            End If
        Next node
        txt &= vbCrLf & "DATA BEGIN"
        Return txt
    End Function
    ''' <summary>
    ''' Previews at most the top-left 6 by 6 block of pixels (indices 0 to 5), or less when the map
    ''' is smaller.
    ''' </summary>
    Private Sub make_preview_Pixels()
        TB_preview.Text = make_header_Pixels()
        TB_preview.Text += vbCrLf
        Dim sep As String = CB_separator.SelectedItem.ToString
        If CB_separator.SelectedItem = CB_separator.Items.Item(0) Then sep = " "
        If CB_separator.SelectedItem = CB_separator.Items.Item(1) Then sep = vbTab
        ' Here numpix counts only previewed pixels, so with a 6 wide block the second row starts
        ' at ID 6.
        Dim numpix As Integer = -1
        For J As Integer = 0 To Math.Min(5, lo_EBSD.NbpixY - 1)
            For I As Integer = 0 To Math.Min(5, lo_EBSD.NbpixX - 1)
                Dim ligne As String = ""
                numpix += 1
                ligne = numpix.ToString & sep & I.ToString & sep & J.ToString
                ligne += make_une_ligne_Pixels(I, J, sep)
                If CB_elimine_non_index.Checked Then
                    If lo_EBSD.Phase(I, J) > 0 Then TB_preview.Text += ligne & vbCrLf
                Else
                    TB_preview.Text += ligne & vbCrLf
                End If
            Next I
        Next J
        TB_preview.Text += "..."
    End Sub
    ''' <summary>
    ''' Previews the first ten grains, or all of them if there are fewer, reading their records from
    ''' the start of PixInGrain2.Bin.
    ''' </summary>
    Private Sub make_preview_Grains()
        TB_preview.Text = make_header_Grains()
        TB_preview.Text += vbCrLf
        Dim sep As String = CB_separator.SelectedItem.ToString
        If CB_separator.SelectedItem = CB_separator.Items.Item(0) Then sep = " "
        If CB_separator.SelectedItem = CB_separator.Items.Item(1) Then sep = vbTab
        Dim preview As Integer = 0
        If nbgrain > 10 Then preview = 10 Else preview = nbgrain

        FileClose(45)
        FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim line As String = ""
        Dim numgr0, ncompte As Integer
        Dim pixingrain() As Integer
        ' With no grains nothing is read, and the preview shows only the header and the ellipsis.
        If nbgrain > 0 Then
            For j As Integer = 1 To preview
                FileGet(45, numgr0)
                FileGet(45, ncompte)
                ReDim pixingrain(ncompte - 1)
                FileGet(45, pixingrain)
                line = j.ToString
                line += make_une_ligne_Grains(j, sep, ncompte, pixingrain)
                TB_preview.Text += line & vbCrLf
            Next j
        End If
        TB_preview.Text += "..."
        ' Closing number 45 here lets the export or the next preview reopen the file from its
        ' first record.
        FileClose(45)
    End Sub
    ''' <summary>
    ''' Returns the checked-node values of pixel (i, j), each prefixed by sep, to follow the ID, X
    ''' and Y fields.
    ''' </summary>
    Private Function make_une_ligne_Pixels(ByVal i As Integer, ByVal j As Integer, ByVal sep As String) As String
        Dim temp As String = ""
        For Each node As TreeNode In TreeView_Export_file.Nodes
            If node.Checked = True Then
                If node.Text = "Euler Angles Map" Then
                    ' Angles are stored in radians; multiplying by 180/π and rounding to four
                    ' decimals gives degrees, so π/2 becomes 90.
                    temp += sep + Math.Round(lo_EBSD.Phi1(i, j) * 180 / Math.PI, 4).ToString + sep + Math.Round(lo_EBSD.Phi0(i, j) * 180 / Math.PI, 4).ToString + sep + Math.Round(lo_EBSD.Phi2(i, j) * 180 / Math.PI, 4).ToString
                ElseIf node.Text = "Burgers Vector Direction" Then
                    For Each lamap As MAP In listmap
                        If lamap.titre = node.Text Then
                            ' Burgers Vector Direction values come from the map's second data
                            ' array instead of lesdonneesdelamap.
                            temp += sep + lamap.lesdonneesdelamap2(i, j).ToString
                        End If
                    Next lamap
                Else
                    ' Each remaining node is matched to its map by title; if several maps share a
                    ' title, each adds a value.
                    For Each lamap As MAP In listmap
                        If lamap.titre = node.Text Then
                            temp += sep + lamap.lesdonneesdelamap(i, j).ToString
                        End If
                    Next lamap
                End If
            End If
        Next node
        Return temp
    End Function
    ''' <summary>
    ''' Returns the checked-node values for grain ig; nbpixgrain and tabpix are that grain's pixel
    ''' count and raster indices read from PixInGrain2.Bin.
    ''' </summary>
    Private Function make_une_ligne_Grains(ByVal ig As Integer, ByVal sep As String, ByVal nbpixgrain As Integer, ByVal tabpix() As Integer) As String
        Dim temp As String = ""
        For Each node As TreeNode In TreeView_Export_file.Nodes
            If node.Checked = True Then
                If node.Text = "Euler Angles Map" Then
                    temp += sep + Math.Round(GrEul(ig).fi1 * 180 / Math.PI, 4).ToString + sep + Math.Round(GrEul(ig).fi * 180 / Math.PI, 4).ToString + sep + Math.Round(GrEul(ig).fi2 * 180 / Math.PI, 4).ToString
                ElseIf node.Text = "Number of Neighbors" Then
                    temp += sep + NbNbg(ig).ToString
                ElseIf node.Text = "Surfaces" Then
                    temp += sep + surface(ig).ToString
                ElseIf node.Text = "List of Neighbors" Then
                    ' Neighbors.Bin is reopened from the start for every grain and scanned record
                    ' by record until the stored index equals ig, so each row costs a pass over
                    ' the earlier records.
                    FileClose(66)
                    Dim chainneighb, str As String
                    Dim neighb() As Integer
                    Dim Ind_neighb, nbneighb As Integer
                    FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)
                    For m As Integer = 1 To nbgrain
                        FileGet(66, Ind_neighb)
                        FileGet(66, nbneighb)
                        str = ""
                        If nbneighb > 0 Then
                            ReDim neighb(nbneighb - 1)
                            FileGet(66, neighb)
                            ' The list is a leading space then indices joined by "/", such as "
                            ' 4/9/12"; a grain with no neighbors gives an empty string.
                            str = " " & neighb(0).ToString
                            For i As Integer = 1 To nbneighb - 1
                                str += "/" & neighb(i).ToString
                            Next i
                        End If
                        If Ind_neighb = ig Then Exit For
                    Next m
                    chainneighb = str
                    FileClose(66)
                    temp += sep + chainneighb
                ElseIf node.Text = "Grain Aspect Ratio" Then
                    Dim demigrandaxe, demipetitaxe As Single
                    ' The grain is taken as an ellipse of area S = π·a·b with a = ratio·b, so b =
                    ' sqrt(S/(π·ratio)); for S = 4π and ratio 4, b = 1 and a = 4, written as
                    ' half-axis lengths.
                    demipetitaxe = Math.Sqrt(surface(ig) / Math.PI / aspect_ratio(ig))
                    demigrandaxe = aspect_ratio(ig) * demipetitaxe
                    For Each themap As MAP In listmap
                        If themap.titre = node.Text Then
                            Dim averageonsurf As Single = 0
                            ' Averages the map over the grain's pixels, splitting raster index pix
                            ' into X = pix Mod NbpixX and Y = floor(pix / NbpixX); with NbpixX =
                            ' 100, pix 250 gives (50, 2).
                            For m As Integer = 0 To nbpixgrain - 1
                                Dim pix As Integer = tabpix(m)
                                Dim PIXX As Integer = Int(pix Mod lo_EBSD.NbpixX)
                                Dim PIXY As Integer = Int(pix / lo_EBSD.NbpixX)
                                averageonsurf += themap.lesdonneesdelamap(PIXX, PIXY)
                            Next
                            averageonsurf /= nbpixgrain
                            temp += sep + averageonsurf.ToString
                        End If
                    Next themap
                    ' The two half-axes follow the map average, rounded to three decimals,
                    ' matching the header's second and third aspect-ratio columns.
                    temp += sep + Math.Round(demigrandaxe, 3).ToString + sep + Math.Round(demipetitaxe, 3).ToString
                ElseIf node.Text = "Reference Locations" Then
                    ' XG and YG divided by the step size and rounded give a pixel position;
                    ' Math.Round rounds halves to even by default, so 24.5 becomes 24.
                    temp += sep + Math.Round(XG(ig) / lo_EBSD.stepX, 0).ToString + sep + Math.Round(YG(ig) / lo_EBSD.stepY, 0).ToString
                ElseIf node.Text = "Triple Point Locations" Then
                    Dim tripleppointXY As String
                    tripleppointXY = ""
                    ' Points are written as "/XxY" pairs, so two points give "/12x30/15x41"; a
                    ' grain without triple points gets a lone "/" after its count of 0.
                    For i As Integer = 0 To nbtriplegrain(ig) - 1
                        tripleppointXY += "/" & triplelistgrain_X(ig)(i).ToString & "x" & triplelistgrain_Y(ig)(i).ToString
                    Next
                    If nbtriplegrain(ig) = 0 Then tripleppointXY = "/"
                    temp += sep + nbtriplegrain(ig).ToString + sep + tripleppointXY
                ElseIf node.Text = "Burgers Vector Direction" Then
                    For Each lamap As MAP In listmap
                        If lamap.titre = node.Text Then
                            ' Takes the second data array at the grain's rounded reference
                            ' location, one value per grain, instead of averaging over its pixels.
                            temp += sep + lamap.lesdonneesdelamap2(Math.Round(XG(ig) / lo_EBSD.stepX, 0), Math.Round(YG(ig) / lo_EBSD.stepY, 0))
                        End If
                    Next lamap
                Else
                    For Each lamap As MAP In listmap
                        If lamap.titre = node.Text Then
                            Dim averageonsurf As Single = 0
                            For m As Integer = 0 To nbpixgrain - 1
                                Dim pix As Integer = tabpix(m)
                                Dim PIXX As Integer = Int(pix Mod lo_EBSD.NbpixX)
                                Dim PIXY As Integer = Int(pix / lo_EBSD.NbpixX)
                                averageonsurf += lamap.lesdonneesdelamap(PIXX, PIXY)
                            Next
                            averageonsurf /= nbpixgrain
                            temp += sep + averageonsurf.ToString
                        End If
                    Next lamap
                End If
            End If
        Next node
        Return temp
    End Function
    ''' <summary>
    ''' Pixel mode offers one unchecked node per map title, so rows hold only ID, X and Y until
    ''' nodes are ticked.
    ''' </summary>
    Public Sub treeviewrefresh_Pixels()
        TreeView_Export_file.Nodes.Clear()
        For Each lamap As MAP In listmap
            TreeView_Export_file.Nodes.Add(lamap.titre)
        Next
        TreeView_Export_file.ExpandAll()
    End Sub
    ''' <summary>
    ''' Grain mode adds five fixed nodes after the map titles; their texts must match the strings
    ''' tested in the header and row builders.
    ''' </summary>
    Public Sub treeviewrefresh_Grains()
        TreeView_Export_file.Nodes.Clear()
        For Each lamap As MAP In listmap
            TreeView_Export_file.Nodes.Add(lamap.titre)
        Next
        TreeView_Export_file.Nodes.Add("Number of Neighbors")
        TreeView_Export_file.Nodes.Add("List of Neighbors")
        TreeView_Export_file.Nodes.Add("Reference Locations")
        TreeView_Export_file.Nodes.Add("Triple Point Locations")
        TreeView_Export_file.Nodes.Add("Surfaces")
        TreeView_Export_file.ExpandAll()
    End Sub
    ''' <summary>
    ''' Fires on both checking and unchecking, so the Else branch handles the switch to grain mode.
    ''' </summary>
    Private Sub RB_On_Pixels_CheckedChanged(sender As Object, e As EventArgs) Handles RB_On_Pixels.CheckedChanged
        ' Any exception while rebuilding the tree or preview is caught and discarded with no
        ' message.
        Try
            If RB_On_Pixels.Checked Then
                treeviewrefresh_Pixels()
                make_preview_Pixels()
                CB_elimine_non_index.Enabled = True
            Else
                ' Grain detection runs only when GrSize has not been built yet; N_Step_G and
                ' I_Step_G are set for that run and reset to zero afterwards.
                If GrSize Is Nothing Then
                    Dim detectgr As New Grain_Detection
                    N_Step_G = 5
                    I_Step_G = 0
                    detectgr.detectgr(False, True, False, True)
                    N_Step_G = 0
                    I_Step_G = 0
                End If
                treeviewrefresh_Grains()
                make_preview_Grains()
                ' Dropping non-indexed points applies only to pixel rows, so the box is disabled
                ' in grain mode.
                CB_elimine_non_index.Enabled = False
            End If
        Catch Ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Checking or unchecking any node rebuilds the preview for the current mode.
    ''' </summary>
    Private Sub TreeView_instant_plot_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_Export_file.AfterCheck
        Try
            If RB_On_Pixels.Checked Then
                make_preview_Pixels()
            Else
                make_preview_Grains()
            End If
        Catch Ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Changing the separator rebuilds the preview so it shows the new delimiter.
    ''' </summary>
    Private Sub CB_separator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_separator.SelectedIndexChanged
        Try
            If RB_On_Pixels.Checked Then
                make_preview_Pixels()
            Else
                make_preview_Grains()
            End If
        Catch Ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilding the node list from listmap clears all checks; the preview is not refreshed here.
    ''' </summary>
    Private Sub btn_refresh_list_Click(sender As Object, e As EventArgs) Handles btn_refresh_list.Click
        If RB_On_Pixels.Checked Then
            treeviewrefresh_Pixels()
        Else
            treeviewrefresh_Grains()
        End If
    End Sub
    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        If RB_On_Pixels.Checked Then
            export_file_Pixels()
        Else
            export_file_Grains()
        End If
    End Sub
    ''' <summary>
    ''' Stores the cursor's offset from the form's corner so the drag keeps the grab point under the
    ''' cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    ''' <summary>
    ''' While the left button is held, the form moves so the cursor keeps its offset: offset (30,
    ''' 10) with the cursor at (200, 300) puts the form at (170, 290).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    ''' <summary>
    ''' Dispose after Close releases the form's resources.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Toggles between filling the primary screen's working area at (0, 0) and a smaller size.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        If leresize = False Then 'resize du form
            Dim leW As Integer = Screen.PrimaryScreen.WorkingArea.Width
            Dim leH As Integer = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = leH
            Me.Width = leW
            leresize = True
        Else
            ' The local leH and leW hide the class fields of the same names and hold the full
            ' bounds of the screen showing the form.
            Dim leH As Integer = Screen.FromControl(Me).Bounds.Size.Height
            Dim leW As Integer = Screen.FromControl(Me).Bounds.Size.Width
            ' The form shrinks by 100 and moves by 40 only when its height is within 80 of the
            ' screen height, such as 1040 against 1080; otherwise only the flag resets.
            If Math.Abs(Me.Height - leH) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

End Class

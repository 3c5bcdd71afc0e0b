' Keeps the form's map and layer views in step with the loaded data and repaints the main picture.
' CreateMyListView fills the map list with thumbnails built from listmap, sorts listmap by name
' and refreshes any companion window that is already open. CreateMyListView_layer rebuilds the
' layer list from listlayer, gives each layer an icon and restores earlier check marks by name.
' redraw paints the chosen map and its decorations and ends with redraw_layers, which composites
' every layer that is both checked and in the to-be-plotted list. Layer items are looked up in
' listlayer by list position, so both layer lists must stay in listlayer's order.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button's BackColor holds the picked colour, as the non-indexed layer colour button does
    ''' when CreateMyListView_layer reads it; the assignment runs whatever the dialog returns.
    ''' </summary>
    Private Sub btn_tallaza_color_GND_Click(sender As Object, e As EventArgs) Handles btn_tallaza_color_GND.Click
        colordialog1.ShowDialog()
        btn_tallaza_color_GND.BackColor = colordialog1.Color
    End Sub

    Private Sub ToolStripMenuItem_export_text_file_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_export_text_file.Click
        SaveFileDialog_ebsd_to_ascii.Filter = "Text files (*.txt)|*.txt"
        ' The default name joins the loaded file's base name and the current map's name, for
        ' example a base of "scan" and a map "IQ" give "scan_IQ.txt".
        SaveFileDialog_ebsd_to_ascii.FileName = FileSansExt & "_" & currentmap.nommap & ".txt"
        If SaveFileDialog_ebsd_to_ascii.ShowDialog = DialogResult.OK Then
            Dim FiletowriteslicedparticuleList_Str As String
            FiletowriteslicedparticuleList_Str = Path.GetFullPath(SaveFileDialog_ebsd_to_ascii.FileName)
            Dim objetstream As StreamWriter
            objetstream = New StreamWriter(FiletowriteslicedparticuleList_Str)
            debut_PGB("Writing Txt file", 0, 0)
            objetstream.WriteLine("X [px]   Y [px]   map value [" & currentmap.unite & "]")
            Dim response As DialogResult
            ' Rows are the outer loop, so the file lists pixels row by row: for a 3 by 2 map the
            ' data lines after the header are (0,0), (1,0), (2,0), (0,1), (1,1), (2,1).
            For i = 0 To lo_EBSD.NbpixY - 1 Step +1
                active_PGB(i, lo_EBSD.NbpixX, 0, 0)
                For j = 0 To lo_EBSD.NbpixX - 1 Step +1
                    ' The map array is indexed (column, row), so j is X and i is Y in each written
                    ' line.
                    objetstream.WriteLine(j.ToString & "  " & i.ToString & "  " & currentmap.lesdonneesdelamap(j, i).ToString)
                Next
            Next
            response = New MessageBox("The txt file" & FiletowriteslicedparticuleList_Str & " has been written successfully.", False, False, "succes").ShowDialog
            If response = DialogResult.Yes Then
            ElseIf response = DialogResult.No Then
            End If
            ' The writer is closed only after the message box is dismissed, so the file stays open
            ' while the message shows.
            objetstream.Close()
            fin_PGB()
        End If
    End Sub
    '################################################################################
    Public Sub CreateMyListView_layer(lenomdelalayer As String, Optional affiche As Boolean = True)
        Dim imageList_layer As New ImageList
        Dim SizeX As Integer = Nothing
        Dim SizeY As Integer = Nothing
        ToolStripMeasure.Checked = False
        Cursor = Cursors.Default
        ' Names of layers checked before the rebuild are saved here because Clear discards the
        ' items; slots past the checked count stay Nothing.
        Dim listelayerchecked(ListView_layers.Items.Count - 1) As String
        Dim Nblayerchecked As Integer = -1
        For Each item As OBJECT In ListView_layers.Items
            If item.checked Then
                Nblayerchecked += 1
                listelayerchecked(Nblayerchecked) = item.text
            End If
        Next
        ListView_layers.Clear()
        ListView_layers.View = View.List
        ListView_layers.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        If lo_EBSD.NbpixX >= lo_EBSD.NbpixY Then
            SizeX = CInt(lo_EBSD.NbpixX / ((lo_EBSD.NbpixX / 128.0F) + 1))
            SizeY = CInt(CSng(lo_EBSD.NbpixY) * SizeX / lo_EBSD.NbpixX + 1)
        Else
            SizeY = CInt(lo_EBSD.NbpixY / ((lo_EBSD.NbpixY / 128.0F) + 1))
            SizeX = CInt(CSng(lo_EBSD.NbpixX) * SizeY / lo_EBSD.NbpixY + 1)
        End If
        ' Layer icons use a fixed 24 by 24 size, so the image list scales down the 60 by 60
        ' bitmaps drawn below.
        imageList_layer.ImageSize = New System.Drawing.Size(24, 24)
        item_layer = New ListViewItem(listlayer.Count - 1) {}
        Dim nom_layer As String = ""
        Dim layer_image As Bitmap = My.Resources.LAYER_TALLAZA_BLACK
        For i = 0 To listlayer.Count - 1
            Try
                ' The first nine characters choose a family icon; a name shorter than nine
                ' characters throws, the exception is ignored, and nom_layer and layer_image keep
                ' their values from the previous layer.
                nom_layer = listlayer(i).nommap.Substring(0, 9)

            Catch ex As Exception
            End Try


            Select Case nom_layer
                Case "Eq. Ellip"
                    layer_image = My.Resources.LAYER_ELLIPSES
                Case "Bound Bla"
                    layer_image = My.Resources.LAYER_TALLAZA_BLACK
                Case "Bound Whi"
                    layer_image = My.Resources.LAYER_TALLAZA_WHITE
                Case "Bound Red"
                    layer_image = My.Resources.LAYER_TALLAZA_RED
                Case "Bound Blu"
                    layer_image = My.Resources.LAYER_TALLAZA_BLUE
                Case "Bound Gre"
                    layer_image = My.Resources.LAYER_TALLAZA_GREEN
                Case "Unit Cell"
                    layer_image = My.Resources.LAYER_UNITCELL
                Case "Bound Axe"
                    layer_image = My.Resources.LAYER_TALLAZA_COLORED
                Case "Bound Dis"
                    layer_image = My.Resources.LAYER_NORMALS
                Case "Non Index"
                    ' The spin box gives transparency in percent, which becomes alpha: 25 gives (1
                    ' - 0.25) * 255 = 191.25, converted to 191, and the result is clamped to
                    ' 0..255.
                    Dim transp As Decimal = (1 - NUD_nonidex_layer_transparency.Value / 100) * 255
                    Dim transparence As Integer = Convert.ToInt32(Math.Max(Math.Min(transp, 255), 0))
                    Dim nonIndex_Color As Color = Color.FromArgb(transparence, btn_nonindex_layer_color.BackColor)

                    Dim br As New SolidBrush(Color.FromArgb(transparence, nonIndex_Color))
                    ' The icon is a 40 by 40 square of the colour centred in a 60 by 60
                    ' transparent bitmap.
                    layer_image = New Bitmap(60, 60)
                    Graphics.FromImage(layer_image).FillRectangle(br, 10, 10, 40, 40)
                Case "Phasis la"
                    ' Phase layer icons are fully opaque squares in the layer's own colour.
                    Dim transparence As Integer = 255
                    Dim couleur As Color = Color.FromArgb(transparence, listlayer(i).lacouleur)

                    Dim br As New SolidBrush(Color.FromArgb(transparence, couleur))
                    layer_image = New Bitmap(60, 60)
                    Graphics.FromImage(layer_image).FillRectangle(br, 10, 10, 40, 40)
                Case Else
            End Select
            ' Matching on the whole name runs after the prefix match, so an exact name overrides
            ' the family icon chosen above.
            Select Case listlayer(i).nommap
                'Define the layer icon
                Case "Bound Phases"
                    layer_image = My.Resources.LAYER_TALLAZA_PHASE
                Case "Normals"
                    layer_image = My.Resources.LAYER_NORMALS
                Case "Bound Colored"
                    layer_image = My.Resources.LAYER_TALLAZA_COLORED
                Case "Bound Special"
                    layer_image = My.Resources.LAYER_CSL
                Case "Bound Consistent/Inconsistent"
                    layer_image = My.Resources.LAYER_SPLIT
                Case "Bound Custom"
                    layer_image = My.Resources.LAYER_TALLAZA_CUSTOM
                Case "Disor. Axes"
                    layer_image = My.Resources.LAYER_NORMALS
                Case "Grains ID"
                    layer_image = My.Resources.LAYER_NUMBER
                Case "Burgers Vector"
                    layer_image = My.Resources.LAYER_NORMALS
                Case "Plan Traces"
                    layer_image = My.Resources.LAYER_TRACES
                Case "Triple Points"
                    layer_image = My.Resources.LAYER_TRIPLE
                Case "Isolines"
                    layer_image = My.Resources.LAYER_ISOLINES
                Case "O.R. Nearest"
                    layer_image = My.Resources.LAYER_OR
                Case "C.S.L."
                    layer_image = My.Resources.LAYER_CSL
                Case "Nano Quantity"
                    layer_image = My.Resources.LAYER_NANOQUANT
                Case "Nano Grid"
                    layer_image = My.Resources.LAYER_NANOGRID
                Case Else
            End Select
            ' Any name starting with "O.R." gets the orientation relationship icon and overrides
            ' both matches; this Substring is outside the Try, so every layer name here must be at
            ' least four characters long.
            If listlayer(i).nommap.Substring(0, 4) = "O.R." Then
                layer_image = My.Resources.LAYER_OR
            End If
            imageList_layer.Images.Add(layer_image)
            ' Image index i points at the icon added just before, because images and items are
            ' added in the same order, and item positions equal listlayer positions.
            item_layer(i) = ListView_layers.Items.Add(listlayer(i).nommap, i)
            item_layer(i).ForeColor = Color.DodgerBlue
        Next
        For ii = 0 To listlayer.Count - 1
            ' The named layer is shown only when affiche is True: it is checked, highlighted and
            ' copied into the to-be-plotted list unless an item with the same text is already
            ' there, so repeated calls add no duplicate.
            If listlayer(ii).nommap = lenomdelalayer And affiche Then
                ListView_layers.Items(ii).Checked = True
                ListView_layers.Items(ii).ForeColor = Color.GreenYellow
                Dim monItem As ListViewItem = ListView_layers.Items(ii).Clone()
                If Not ListView_layer_tobeplotted.Items.Cast(Of ListViewItem).Any(Function(x) x.Text = monItem.Text) Then ListView_layer_tobeplotted.Items.Add(monItem)
            End If
            ' Layers checked before the rebuild are checked again by name, so a renamed or removed
            ' layer loses its check.
            For i = 0 To listelayerchecked.Length - 1
                If listlayer(ii).nommap = listelayerchecked(i) Then
                    ListView_layers.Items(ii).Checked = True
                    ListView_layers.Items(ii).ForeColor = Color.GreenYellow
                End If
            Next
        Next

        ' Setting the list to Nothing first makes the view drop the previous image list before it
        ' takes the new one.
        ListView_layers.SmallImageList = Nothing
        ListView_layers.SmallImageList = imageList_layer

        ' With affiche False the list is rebuilt silently, without switching to the layer view.
        If affiche Then
            active_layer_view()
        End If
    End Sub
    '################################################################################
    Public Sub CreateMyListView()
        Dim imageList_map As New ImageList
        Dim SizeX As Integer = Nothing
        Dim SizeY As Integer = Nothing
        ToolStripMeasure.Checked = False
        Cursor = Cursors.Default
        ListView1.Clear()
        ListView1.View = View.LargeIcon
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        ' The longer side is scaled to about 128 pixels or less and the other side follows the
        ' aspect ratio: a 512 by 256 map gives 512 / (4 + 1) = 102.4, so 102, then 256 * 102 / 512
        ' + 1 = 52, for a 102 by 52 thumbnail.
        If lo_EBSD.NbpixX >= lo_EBSD.NbpixY Then
            SizeX = CInt(lo_EBSD.NbpixX / ((lo_EBSD.NbpixX / 128.0F) + 1))
            SizeY = CInt(CSng(lo_EBSD.NbpixY) * SizeX / lo_EBSD.NbpixX + 1)
        Else
            SizeY = CInt(lo_EBSD.NbpixY / ((lo_EBSD.NbpixY / 128.0F) + 1))
            SizeX = CInt(CSng(lo_EBSD.NbpixX) * SizeY / lo_EBSD.NbpixY + 1)
        End If
        imageList_map.ImageSize = New System.Drawing.Size(SizeX, SizeY)
        ' Thumbnails and items are added in listmap's current order, so image index i belongs to
        ' map i before sorting.
        item = New ListViewItem(listmap.Count - 1) {}
        Dim MM As Bitmap
        For i = 0 To listmap.Count - 1
            MM = listmap.Item(i).limage
            imageList_map.Images.Add(MM)
            item(i) = ListView1.Items.Add(listmap.Item(i).nommap, i)
            item(i).ForeColor = Color.DodgerBlue
        Next
        ListView1.LargeImageList = Nothing
        ListView1.LargeImageList = imageList_map
        ListView1.Sorting = SortOrder.Ascending
        ' listmap is reordered by name like the view; the thumbnails were already bound by index
        ' above, so this does not change which image each item shows, and a picked item is found
        ' in listmap by its name, not by that index.
        listmap = listmap.OrderBy(Function(x) x.nommap).ToList()
        active_map_view()
        ' Companion windows are refreshed only once their handles exist; windows whose handles
        ' have not been created are left alone.
        If EBSD_export_maps.IsHandleCreated Then
            If EBSD_export_maps.RB_On_Pixels.Checked = True Then
                EBSD_export_maps.treeviewrefresh_Pixels()
            Else
                EBSD_export_maps.treeviewrefresh_Grains()
            End If


        End If
        If instantplot.IsHandleCreated Then
            instantplot.treeviewrefresh()
        End If
        If Distrib.IsHandleCreated Then
            Distrib.treeviewrefresh()
        End If
        If Map_Calculator.IsHandleCreated Then
            Map_Calculator.treeviewrefresh_calculator()
        End If
        If EBSD_isolignes.IsHandleCreated Then
            EBSD_isolignes.treeviewrefresh()
        End If

    End Sub
    '###########################################################################################################
    ''' <summary>
    ''' This routine allows the redraw of each layer that user wants superimposed on the current map.
    ''' The layer to be superimposed are picked in the listview "Layers"
    ''' </summary>
    Public Sub redraw_layers()
        Try
            Dim img_redraw As Image
            ' A 32 bpp ARGB bitmap starts fully transparent, so only the drawn layer pixels cover
            ' the map behind the picture box image.
            img_redraw = New Bitmap(PictureBox1.BackgroundImage.Width, PictureBox1.BackgroundImage.Height, PixelFormat.Format32bppArgb)
            Dim gd As Graphics = Graphics.FromImage(img_redraw)
            gd.InterpolationMode = InterpolationMode.NearestNeighbor
            gd.PixelOffsetMode = PixelOffsetMode.HighQuality
            ' The outer loop follows the to-be-plotted list, so its later items are drawn on top;
            ' a layer is drawn only if it is also checked in the layer list.
            For Each item As Object In ListView_layer_tobeplotted.Items
                For Each itm As Object In ListView_layers.CheckedItems
                    If item.text = itm.text Then
                        ' itm.Index is used as the listlayer position, which holds because
                        ' CreateMyListView_layer adds items in listlayer order. Nearest-neighbour
                        ' scaling keeps layer pixels sharp when a layer is resized to the
                        ' background.
                        gd.DrawImage(Resize_une_image(listlayer(itm.Index).limage, PictureBox1.BackgroundImage.Width, PictureBox1.BackgroundImage.Height), 0, 0)
                    End If
                Next
            Next
            ' If any step fails, for example when there is no background image, the exception is
            ' swallowed and the picture box keeps its previous overlay.
            PictureBox1.Image = img_redraw
        Catch ex As Exception
        End Try

    End Sub
    '###########################################################################################################
    ''' <summary>
    ''' This routine allows the redraw of any map. 
    ''' The object to be redrawn is "lamap.image" but also all the objects supperimposed to it (drawn by other routines)
    ''' </summary>
    ''' <param name="lamap"></param>
    Public Sub redraw(lamap As MAP)
        ' This is the most important routine regarding the use of TORVATRO softwares. 
        'Whenever user picks a grain, changes the threshold of a map, ... this "redraw" routine is used.
        'It basically redraw scale_bar +  map + all grain boundaries + points + ....

        PictureBox1.Refresh()           ' this first part clean the picture for redrawing
        Panel43.Refresh()               ' This is the legende panel.
        ' Each stage sits in its own Try, so a failure in one stage, such as a missing map image,
        ' still lets the later stages run.
        Try
            lbl_commentaire_map.Text = lamap.COMMENTAIRE
            actualise_lbl_commentaire_size()
        Catch ex As Exception
        End Try
        Try                             ' Resizing and drawing the map itself
            Dim img_map As Bitmap = lamap.limage
            AutosizeImage_EBSDmap_BKG(img_map, PictureBox1, PictureBoxSizeMode.AutoSize)
        Catch ex As Exception
        End Try
        Try                ' this part draw a grid
            drawgrid()
        Catch ex As Exception
        End Try
        Try            ' this part draw the legend of the map
            Legende(lamap, 1, New Bitmap(10, 10, PixelFormat.Format32bppArgb))
        Catch ex As Exception
        End Try


        Try                       'this part allows to draw the grain boundaries selected
            If pickedgrlist.Count > 0 Then
                Draw_Grains_In_List(pickedgrlist)
            End If
            If pickedgrlist_rem.Count > 0 Then
                Draw_Grains_In_List(pickedgrlist_rem)
            End If
            lbl_add_selected.Text = "Nb. of Grains selected: " & pickedgrlist.Count.ToString
            ' This label counts the grains left after removal: with 500 grains and 20 in the
            ' removal list it shows 480.
            lbl_remove_selected.Text = "Nb. of Grains selected: " & (nbgrain - pickedgrlist_rem.Count).ToString
            lbl_title.Text = lamap.titre
        Catch ex As Exception
        End Try
        ' ##########  add an image as a background. User must pick a picture (*.jpeg, *.bmp...) using the related button and check the box.
        If CB_add_bkg_image.Checked = True Then
            ' This call is not wrapped in a Try, so an exception from it ends the redraw before
            ' the later stages run.
            add_bkg_image(img_bkg_superimposed)   ' draw DIC background

        End If
        ' superimposed two maps
        If ToolStripBtnSuper.Checked = True Then
            If mapsuper.limage IsNot Nothing Then
                Dim img_map As Bitmap = mapsuper.limage
                ' The second map goes into the picture box foreground before superimp blends it.
                AutosizeImage_EBSDmap(img_map, PictureBox1, PictureBoxSizeMode.AutoSize)
                superimp()  'superimposed a second map
            End If
        End If
        Try
            ' The grain map name takes the first seven characters plus "_GR"; a shorter name
            ' throws, which also skips filling the min and max boxes.
            TB_GR_map_name.Text = lamap.nommap.Substring(0, 7) + "_GR"
            TB_min_GRmap.Text = lamap.leMin.ToString
            TB_max_GRmap.Text = lamap.leMax.ToString
        Catch ex As Exception
        End Try

        Try
            ' Layers are composited last, and redraw_layers replaces PictureBox1.Image with its
            ' own composite bitmap.
            redraw_layers()
        Catch ex As Exception
        End Try
    End Sub
End Class

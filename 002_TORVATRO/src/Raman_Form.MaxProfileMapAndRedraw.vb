' Builds a new Raman map by combining two existing maps pixel by pixel, then redraws the map view,
' its thumbnail list and its legend. fait_une_map_max_profile resamples both selected maps onto a
' grid enlarged by the scale factor and applies the chosen operator. It then fixes the colour
' range, names the result through Fais_Nom_Map_Calcul, plots it and stores it in listmap_raman.
' Next it calls CreateMyListView_raman, which rebuilds the thumbnails and every map selector from
' that list, and redraw_raman_map, which shows the map with its aspect corrected and calls Legende
' for the scale bar, statistics and colour bar. The form fields listmap_raman, currentmap_raman,
' map_raman_max_prof and lo_RAMA carry state between these steps.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Accord.Video.FFMPEG
Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the two selected maps, the operator and the scale controls. The result replaces the
    ''' previous computed map in listmap_raman and becomes the current map.
    ''' </summary>
    Private Sub fait_une_map_max_profile()

        Dim utilVar_min As Single
        Dim utilVar_max As Single
        Dim first_prof() As Single = New Single(lo_RAMA.Nbpix - 1) {} 'tableau temporaire des valeurs du Shift
        Dim max_each_profile() As Single = New Single(lo_RAMA.Nbpix - 1) {}
        ' list_som_int_interv is a form field; it is reset here to a zeroed array holding one
        ' value per pixel.
        list_som_int_interv = New Single(lo_RAMA.Nbpix - 1) {}

        ' Int truncates the spinner value, so 2.7 would give 2. Every map dimension below is
        ' multiplied by this factor in both directions.
        Dim ratio_scale As Integer = Int(NuD_Scale.Value)
        Dim smooth_each_profile As Integer = Int(NuD_Smooth_Each_profile.Value)
        Dim leprefixdeLaMap As String = "Peak_map__"
        Dim progression_type As String = colorbar_Max_each_profile.progression_type
        Dim nom_colorbar As String = colorbar_Max_each_profile.name

        ' For each pixel, keeps the highest intensity over all shift channels, starting from
        ' channel 0, so a one-channel spectrum gives that channel's value.
        For i As Integer = 0 To lo_RAMA.Nbpix - 1
            Dim max As Single
            max = lo_RAMA.y_profile(i, 0)
            For jj As Integer = 1 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.y_profile(i, jj) > max Then
                    max = lo_RAMA.y_profile(i, jj)
                End If
            Next
            first_prof(i) = max
        Next

        ' Sized for the enlarged grid. With NbpixX = 50, NbpixY = 40 and scale 2 it holds 100 x 80
        ' = 8000 values, replacing the Nbpix-sized array created above.
        max_each_profile = New Single(lo_RAMA.NbpixX * lo_RAMA.NbpixY * ratio_scale * ratio_scale - 1) {}
        ' If no map in the list carries the selected name, the matching buffer is never written
        ' and stays all zeros, so the operator then works on zeros.
        Dim mapA(lo_RAMA.Nbpix * ratio_scale * ratio_scale - 1) As Single
        Dim mapB(lo_RAMA.Nbpix * ratio_scale * ratio_scale - 1) As Single
        ' copie de la premiere map calcul
        For Each uneMap As MAP In listmap_raman
            ' Names are compared exactly and the first match wins, so duplicate names resolve to
            ' the earlier map in the list.
            If uneMap.nommap = Combo_map1.SelectedItem.ToString Then
                For i As Integer = 0 To lo_RAMA.NbpixX * ratio_scale - 1
                    For j As Integer = 0 To lo_RAMA.NbpixY * ratio_scale - 1
                        ' Copies column-major map data into a row-major flat array of row width
                        ' NbpixX*ratio_scale. With NbpixX = 50 and scale 2, pixel (i=3, j=1) lands
                        ' at index 103. The map is read at its own size (a colour map holds
                        ' NbpixX x NbpixY values), each grid point taking the map pixel under it.
                        mapA(j * lo_RAMA.NbpixX * ratio_scale + i) = uneMap.lesdonneesdelamap(i * uneMap.lesdonneesdelamap.GetLength(0) \ (lo_RAMA.NbpixX * ratio_scale), j * uneMap.lesdonneesdelamap.GetLength(1) \ (lo_RAMA.NbpixY * ratio_scale))
                    Next
                Next
                Exit For
            End If
        Next

        ' copie de la deuxieme map calcul
        For Each unemap As MAP In listmap_raman
            If unemap.nommap = Combo_map2.SelectedItem.ToString Then
                For i As Integer = 0 To lo_RAMA.NbpixX * ratio_scale - 1
                    For j As Integer = 0 To lo_RAMA.NbpixY * ratio_scale - 1
                        ' Uses the same resampling as the first map, so element i of mapA and
                        ' element i of mapB cover the same grid point.
                        mapB(j * lo_RAMA.NbpixX * ratio_scale + i) = unemap.lesdonneesdelamap(i * unemap.lesdonneesdelamap.GetLength(0) \ (lo_RAMA.NbpixX * ratio_scale), j * unemap.lesdonneesdelamap.GetLength(1) \ (lo_RAMA.NbpixY * ratio_scale))
                    Next
                Next
                Exit For
            End If
        Next

        ' operacion aritmetica entre las dos mapas
        For i As Integer = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * ratio_scale * ratio_scale - 1
            ' The operator text is read again for every element. A symbol other than these four
            ' leaves the element at its zero default.
            Select Case Combo_Operators.SelectedItem.ToString
                Case = "+"
                    max_each_profile(i) = mapA(i) + mapB(i)
                Case = "-"
                    max_each_profile(i) = mapA(i) - mapB(i)
                Case = "x"
                    max_each_profile(i) = mapA(i) * mapB(i)
                Case "/"
                    ' A zero divisor gives 0 rather than an infinite or NaN value, so such pixels
                    ' cannot spoil the Min and Max used for the colour range.
                    If (mapB(i) <> 0) Then
                        max_each_profile(i) = mapA(i) / mapB(i)
                    Else
                        max_each_profile(i) = 0
                    End If
            End Select
        Next i

        ' controls del los valores Min y Max para crear la colorbar
        If CB_custom_scale_max_peak.Checked = True Then
            Try
                ' Assigning the text to a Single converts it, and non-numeric text throws. The
                ' Catch then marks both boxes orange-red and falls back to the data range, while
                ' blue marks values that were accepted.
                utilVar_min = TB_custom_scale_max_peak_min.Text
                utilVar_max = TB_custom_scale_max_peak_max.Text
                TB_custom_scale_max_peak_min.BackColor = Color.DodgerBlue
                TB_custom_scale_max_peak_max.BackColor = Color.DodgerBlue
            Catch ex As Exception
                TB_custom_scale_max_peak_min.BackColor = Color.OrangeRed
                TB_custom_scale_max_peak_max.BackColor = Color.OrangeRed
                utilVar_min = max_each_profile.Min
                utilVar_max = max_each_profile.Max
            End Try
        Else
            ' Automatic range: min and max of the combined data, written back to the boxes so they
            ' show the range in use and can be edited for a custom scale later.
            utilVar_min = max_each_profile.Min
            utilVar_max = max_each_profile.Max
            TB_custom_scale_max_peak_min.Text = utilVar_min.ToString
            TB_custom_scale_max_peak_max.Text = utilVar_max.ToString
        End If


        ' Readable title such as "A - B", used for the title and comment; the list name comes from
        ' Fais_Nom_Map_Calcul instead.
        Dim Nom As String = Combo_map1.SelectedItem.ToString & " " & Combo_Operators.SelectedItem.ToString &
            " " & Combo_map2.SelectedItem.ToString

        ' Drops the previous computed map before the field receives a new instance, so only one
        ' result of this method stays in the list.
        listmap_raman.Remove(map_raman_max_prof)

        map_raman_max_prof = New MAP
        map_raman_max_prof.unite = ""
        map_raman_max_prof.titre = Nom
        map_raman_max_prof.COMMENTAIRE = "Comment: " & Nom

        ' The short list name is built from the tails of the two source names; for example
        ' 'Int_ab' / 'Map_c' gives 'ba/c______'.
        Dim Nom_unique_Bis As String = Fais_Nom_Map_Calcul(Combo_map1.SelectedItem.ToString,
                                                           Combo_map2.SelectedItem.ToString, Combo_Operators.SelectedItem.ToString)

        map_raman_max_prof.nommap = Nom_unique_Bis

        ' Plots at the enlarged size with the chosen min and max; the smoothing count, prefix and
        ' colour bar come from values read at the start.
        map_raman_max_prof.plot_map_raman(max_each_profile, lo_RAMA.NbpixX * ratio_scale, lo_RAMA.NbpixY * ratio_scale,
            1, smooth_each_profile, leprefixdeLaMap, progression_type, "Max_each_profile", nom_colorbar, utilVar_min,
            utilVar_max, 0, True, 0, 0)

        ' Removing before adding keeps the new instance in the list exactly once, at its end.
        listmap_raman.Remove(map_raman_max_prof)
        listmap_raman.Add(map_raman_max_prof)

        ' Rebuilding the view also resets both map selectors to their default entries, so the pair
        ' just used is not kept selected.
        CreateMyListView_raman()
        currentmap_raman = map_raman_max_prof
        redraw_raman_map(currentmap_raman)


    End Sub

    ''' <summary>
    ''' Makes a short name from the end of each source name plus the operator. Names whose tail is
    ''' too long or empty get a generic name instead.
    ''' </summary>
    Private Function Fais_Nom_Map_Calcul(ByRef Nom_Map1 As String, ByRef Nom_Map2 As String,
                                         ByRef Nom_Ope As String) As String

        Dim map1_ecart_prefixe As String = Nothing
        Dim map2_ecart_prefixe As String = Nothing
        Dim Nom As String
        Dim nombre_de_caracteres_Map1 As Integer
        Dim nombre_de_caracteres_Map2 As Integer
        nombre_de_caracteres_Map1 = Nom_Map1.Length
        nombre_de_caracteres_Map2 = Nom_Map2.Length


        Dim compteurmap1 As Integer = 0
        Dim compteurmap2 As Integer = 0
        ' Walks back from the last character, gathering characters until an underscore or seven of
        ' them. They are appended in reverse, so 'Int_ab' yields 'ba' with the counter at 2.
        While (Not Mid(Nom_Map1, (nombre_de_caracteres_Map1 - compteurmap1), 1) = "_") And
                    (compteurmap1 < 7)
            map1_ecart_prefixe = map1_ecart_prefixe & Mid(Nom_Map1, (nombre_de_caracteres_Map1 - compteurmap1), 1)
            compteurmap1 = compteurmap1 + 1
        End While
        While (Not Mid(Nom_Map2, (nombre_de_caracteres_Map2 - compteurmap2), 1) = "_") And
                    (compteurmap2 < 7)
            map2_ecart_prefixe = map2_ecart_prefixe & Mid(Nom_Map2, (nombre_de_caracteres_Map2 - compteurmap2), 1)
            compteurmap2 = compteurmap2 + 1
        End While

        ' A tail of more than four characters, or a name ending in an underscore (nothing
        ' gathered), gives 'Calcul___' followed by the operator.
        If compteurmap1 > 4 Or compteurmap2 > 4 Or map1_ecart_prefixe Is Nothing Or map2_ecart_prefixe Is Nothing Then
            Nom = "Calcul___" & Nom_Ope
        Else
            Nom = map1_ecart_prefixe & Nom_Ope & map2_ecart_prefixe
            ' Pads with underscores to at least ten characters, so 'ba/c' becomes 'ba/c______';
            ' longer names are left unchanged.
            While Nom.Length < 10
                Nom = Nom & "_"
            End While

        End If

        Return Nom
    End Function

    ''' <summary>
    ''' Rebuilds the thumbnail list view and the five map selectors from listmap_raman, then sorts
    ''' that list by name and refreshes the dependent forms.
    ''' </summary>
    Sub CreateMyListView_raman()

        Dim lw_wi, lw_re As Integer

        Dim imageListLarge As ImageList
        imageListLarge = New ImageList()

        ToolStripMeasure.Checked = False

        Me.Cursor = Cursors.Default

        ListView1.Clear()

        ' Set the view to show details.
        ListView1.View = View.LargeIcon
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        ' Thumbnail size: the longer side becomes s / (s / 128 + 1), which stays below 128, and
        ' the other side is scaled to match, plus 1. With 200 x 100 pixels and scale 1, the width
        ' is 200 / 2.5625 = 78 and the height 100 * 78 / 200 + 1 = 40.
        If (lo_RAMA.NbpixX >= lo_RAMA.NbpixY) Then
            lw_wi = (CSng(lo_RAMA.NbpixX * NuD_Scale.Value) /
                ((CSng(lo_RAMA.NbpixX * NuD_Scale.Value) / 128) + 1))
            lw_re = (CSng(lo_RAMA.NbpixY * NuD_Scale.Value) * lw_wi /
                CSng(lo_RAMA.NbpixX * NuD_Scale.Value) + 1)
        Else
            lw_re = (CSng(lo_RAMA.NbpixY * NuD_Scale.Value) /
                ((CSng(lo_RAMA.NbpixY * NuD_Scale.Value) / 128) + 1))
            lw_wi = (CSng(lo_RAMA.NbpixX * NuD_Scale.Value) * lw_re /
                CSng(lo_RAMA.NbpixY * NuD_Scale.Value) + 1)
        End If
        imageListLarge.ImageSize = New Size(lw_wi, lw_re)

        ' The item array, list view and selectors are refilled in the list's current order, and
        ' each entry uses its position as its image index.
        ReDim item(listmap_raman.Count - 1)
        Combo_map1.Items.Clear()
        Combo_map2.Items.Clear()
        CB_mixing_map1.Items.Clear()
        CB_mixing_map2.Items.Clear()
        CB_mixing_map3.Items.Clear()
        For ii As Integer = 0 To listmap_raman.Count - 1
            Dim watts As Image = listmap_raman.Item(ii).limage
            imageListLarge.Images.Add(watts)
            item(ii) = ListView1.Items.Add(listmap_raman.Item(ii).nommap, ii)
            item(ii).ForeColor = Color.DodgerBlue

            ' pour mettre les noms dans l'onglet createur de map
            ' disponibles dans une liste deroulante
            Combo_map1.Items.Add(listmap_raman.Item(ii).nommap)
            Combo_map2.Items.Add(listmap_raman.Item(ii).nommap)

            CB_mixing_map1.Items.Add(listmap_raman.Item(ii).nommap)
            CB_mixing_map2.Items.Add(listmap_raman.Item(ii).nommap)
            CB_mixing_map3.Items.Add(listmap_raman.Item(ii).nommap)

        Next ii
        ' Item(0) needs at least one map in the list. By default, map 1 takes the first name and
        ' map 2 the second when there is one; the mixing selectors take the second, third and
        ' fourth names when that many exist.
        Combo_map1.SelectedItem = Combo_map1.Items.Item(0)
        Combo_map2.SelectedItem = Combo_map2.Items.Item(0)
        If Combo_map2.Items.Count > 1 Then Combo_map2.SelectedItem = Combo_map2.Items.Item(1)


        CB_mixing_map1.SelectedItem = CB_mixing_map1.Items.Item(0)
        CB_mixing_map2.SelectedItem = CB_mixing_map2.Items.Item(0)
        CB_mixing_map3.SelectedItem = CB_mixing_map3.Items.Item(0)
        If CB_mixing_map1.Items.Count > 1 Then CB_mixing_map1.SelectedItem =
            CB_mixing_map2.Items.Item(1)
        If CB_mixing_map2.Items.Count > 2 Then CB_mixing_map2.SelectedItem =
            CB_mixing_map2.Items.Item(2)
        If CB_mixing_map3.Items.Count > 3 Then CB_mixing_map3.SelectedItem =
                CB_mixing_map3.Items.Item(3)


        ' The old image list is detached before it is disposed, so the list view never points at a
        ' disposed list.
        Dim oldImageList As ImageList = ListView1.LargeImageList
        ListView1.LargeImageList = Nothing
        If oldImageList IsNot Nothing Then oldImageList.Dispose()
        ListView1.LargeImageList = imageListLarge


        ListView1.Sorting = SortOrder.Ascending

        ' The map list is reordered by name only after the items and thumbnails were built, so
        ' their image indices reflect the order before this sort.
        listmap_raman = listmap_raman.OrderBy(Function(x) x.nommap).ToList

        ' Other forms are refreshed only if their window handle exists, so forms that were never
        ' shown are left alone.
        If Raman_Instant_Plot.IsHandleCreated() Then
            Raman_Instant_Plot.treeviewrefresh()
        End If
        If Raman_Distribution.IsHandleCreated() Then
            Raman_Distribution.treeviewrefresh()
        End If

    End Sub

    ''' <summary>
    ''' Shows a map in PcB_Btmp with its aspect corrected for unequal steps, then draws the legend
    ''' and applies the optional background and superimposition.
    ''' </summary>
    Public Sub redraw_raman_map(ByVal lamap As MAP)

        ' Both Try blocks swallow errors, so a failure while showing the map still lets the
        ' legend, background and superimposition steps run.
        PcB_Btmp.Refresh()
        Panel43.Refresh()

        Try


            lbl_mymaps.Text = "Current Map: " & lamap.nommap

            Dim image_map As Bitmap = lamap.limage

            ' ce bidouillage pour corrriger le ratio de l'image car ne correspond pas tout a fait au nbpix_x / Nbpix_y
            ' j'ai essaye avec Autosize mais c'est mieux comme cela !!!
            Dim ratio_image As Single
            Dim image_ratio_redimensionnee As Bitmap = image_map
            ' Stretches along the axis with the larger step. With stepX = 1 and stepY = 2, a 100 x
            ' 50 bitmap becomes 100 x 100; equal steps keep the original bitmap.
            If lo_RAMA.stepY > lo_RAMA.stepX Then
                ratio_image = lo_RAMA.stepY / lo_RAMA.stepX
                image_ratio_redimensionnee = Resize_une_image_sans_respecter_ratio(image_map,
                                    image_map.Width, image_map.Height * ratio_image)
            End If
            If lo_RAMA.stepY < lo_RAMA.stepX Then
                ratio_image = lo_RAMA.stepX / lo_RAMA.stepY
                image_ratio_redimensionnee = Resize_une_image_sans_respecter_ratio(image_map,
                                    image_map.Width * ratio_image, image_map.Height)
            End If

            AutosizeImage_EBSDmap(image_ratio_redimensionnee, PcB_Btmp, PictureBoxSizeMode.AutoSize)

            lbl_title.Text = lamap.titre


        Catch ex As Exception

        End Try


        Try
            ' A fresh 10 x 10 bitmap is passed as the last argument, while the legend itself is
            ' drawn onto a bitmap sized from PB_legende.
            Legende(lamap, 1, New Bitmap(10, 10, Drawing.Imaging.PixelFormat.Format32bppArgb))
        Catch ex As Exception

        End Try

        ' The background video image and the superimposed map are applied after the map has been
        ' placed in PcB_Btmp.
        If CB_add_bkg_image.Checked Then
            add_bkg_image(lo_RAMA.image_video)
        End If

        If ToolStripBtnSuper.Checked Then
            If mapsuper.limage IsNot Nothing Then
                AutosizeImagebackground(mapsuper.limage, PcB_Btmp, PictureBoxSizeMode.AutoSize)
                superimp()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs the same sequence as redraw_raman_map but shows the stored bitmap without the
    ''' step-ratio stretch, so the image keeps the bitmap's own proportions even when stepX and
    ''' stepY differ.
    ''' </summary>
    Public Sub redraw_raman_map_old(ByVal lamap As MAP)

        PcB_Btmp.Refresh()
        Panel43.Refresh()

        Try


            lbl_mymaps.Text = "Current Map: " & lamap.nommap

            AutosizeImage_EBSDmap(lamap.limage, PcB_Btmp, PictureBoxSizeMode.AutoSize)

            lbl_title.Text = lamap.titre


        Catch ex As Exception

        End Try


        Try
            Legende(lamap, 1, New Bitmap(10, 10, Drawing.Imaging.PixelFormat.Format32bppArgb))
        Catch ex As Exception

        End Try

        If CB_add_bkg_image.Checked Then
            add_bkg_image(lo_RAMA.image_video)
        End If

        If ToolStripBtnSuper.Checked Then
            If mapsuper.limage IsNot Nothing Then
                AutosizeImagebackground(mapsuper.limage, PcB_Btmp, PictureBoxSizeMode.AutoSize)
                superimp()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Draws the scale bar and, for maps with a colour bar or legend type, the statistics line and
    ''' colour bar onto a new bitmap. That bitmap then replaces PB_legende's image.
    ''' </summary>
    Public Sub Legende(lamap As MAP, ByVal type As Integer, ByVal lim As Bitmap)
        Dim lim_PB_legendes As Bitmap = New Bitmap(PB_legende.Width, PB_legende.Height)


        Try
            Dim grfx As Graphics = Graphics.FromImage(lim_PB_legendes)

            PB_legende.Refresh()
            Dim sizeof_lamap As Integer

            Dim offset_x As Integer = 8
            Dim offset_y As Integer = 8
            Dim LaBarre As SolidBrush
            Dim Stylo As Pen
            Dim myFont3 As Font
            Dim myFont4 As Font
            Dim myBrush As SolidBrush
            Dim myFont As Font

            ' Processes pending window messages before the picture box and panel widths are read.
            Application.DoEvents()

            ' Uses the visible map width, which is the smaller of the picture box and its panel.
            If PcB_Btmp.Width > Panel43.Width Then
                sizeof_lamap = Panel43.Width
            Else
                sizeof_lamap = PcB_Btmp.Width
            End If

            Dim Sizeof_scalebar As Single
            Dim ratioum As Single = 1.0

            ' The bar is a fifth of that width, rounded to one leading digit. A width of 640 gives
            ' 128, then CInt(12.8) = 13, so 130; anything from 1000 up becomes 1000.
            Sizeof_scalebar = CInt(CSng(sizeof_lamap / 5.0))
            Sizeof_scalebar = Sizeof_scalebar * ratioum


            If Sizeof_scalebar < 1.0 Then
                Sizeof_scalebar = Sizeof_scalebar
            ElseIf Sizeof_scalebar < 10.0 Then
                Sizeof_scalebar = (CInt(Sizeof_scalebar / 1)) * 1
            ElseIf Sizeof_scalebar < 100.0 Then
                Sizeof_scalebar = (CInt(Sizeof_scalebar / 10)) * 10
            ElseIf Sizeof_scalebar < 1000.0 Then
                Sizeof_scalebar = (CInt(Sizeof_scalebar / 100)) * 100
            Else
                Sizeof_scalebar = 1000.0
            End If

            ' With ratioum at 1, the bar's pixel width equals the number in its label, so 130 px
            ' is labelled 130µm.
            Dim width_of_echelle As Single = Sizeof_scalebar / ratioum

            LaBarre = New SolidBrush(Color.GhostWhite)
            Stylo = New Pen(Color.GhostWhite, 12)

            Dim MyName As String = "Arial"
            Dim MySize As Integer = 10
            myFont3 = New Font(MyName, MySize, FontStyle.Bold)
            myFont4 = New Font(MyName, 9, FontStyle.Bold)
            myBrush = New SolidBrush(Color.GhostWhite)
            myFont = New Font("Arial", 16, FontStyle.Bold)

            '3 -  la barre d'echelle
            grfx.FillRectangle(LaBarre, New Rectangle(offset_x, offset_y - 2, width_of_echelle, 6))

            Sizeof_scalebar = Sizeof_scalebar


            If Sizeof_scalebar < 1.0 Then
                Sizeof_scalebar = Sizeof_scalebar
            ElseIf Sizeof_scalebar < 10.0 Then
                Sizeof_scalebar = (CInt(Sizeof_scalebar / 1)) * 1
            ElseIf Sizeof_scalebar < 100.0 Then
                Sizeof_scalebar = (CInt(Sizeof_scalebar / 10)) * 10
            ElseIf Sizeof_scalebar < 1000.0 Then
                Sizeof_scalebar = (CInt(Sizeof_scalebar / 100)) * 100
            Else
                Sizeof_scalebar = 1000.0
            End If

            ' Values that round to 0 at one decimal are shown with three decimals instead.
            If Math.Round(Sizeof_scalebar, 1) > 0 Then
                grfx.DrawString(" " & Math.Round(Sizeof_scalebar, 1).ToString & "µm", myFont3, myBrush,
                                New Point(offset_x + width_of_echelle, offset_y - 7))

            Else
                grfx.DrawString(" " & Math.Round(Sizeof_scalebar, 3).ToString & "µm", myFont3, myBrush,
                                New Point(offset_x + width_of_echelle, offset_y - 7))

            End If
            Dim couleurBackGround As New SolidBrush(Color.FromArgb(64, 248, 248, 255))
            Dim string_echelle As String = " " & Math.Round(Sizeof_scalebar, 3).ToString & "µm__"
            Dim widthechelle As Integer = grfx.MeasureString(string_echelle, myFont3).Width

            ' trace la colorbar si les maps ident otu ipf
            Dim value_max As Single
            Dim value_min As Single
            ' The colour bar and statistics are drawn only when a colour bar type is set, or when
            ' the legend type is set and is not 'ipf'.
            If lamap.colorbartype <> "" Or (lamap.legendetype <> "" And
                            lamap.legendetype <> "ipf") Then

                value_min = lamap.leMin
                value_max = lamap.leMax

                Dim unmoy_ecartype As moy_ecartype
                unmoy_ecartype = average2D(lamap.lesdonneesdelamap)

                Dim legende As String
                Dim entropie As Single = entropy_from_map(lamap, False)

                ' The statistics line is left empty when the map has zero spread or its title is
                ' 'Phases'.
                If unmoy_ecartype.ecartype = 0 Or lamap.titre = "Phases" Then
                    legende = ""
                Else
                    legende = _mu & ": " & Single_to_string(unmoy_ecartype.moy, lamap) &
                               "   " & _sigma & ": " & Single_to_string(unmoy_ecartype.ecartype, lamap) &
                               "   Min: " & Single_to_string(lamap.leMinABS, lamap) &
                               "   Max: " & Single_to_string(lamap.leMaxABS, lamap) &
                               "   Med: " & Single_to_string(unmoy_ecartype.mediane, lamap) &
                               "   Mod: " & Single_to_string(unmoy_ecartype.mode, lamap) &
                               "   Entropy: " & Math.Round(entropie, 2).ToString
                End If

                grfx.DrawString(" " & legende, myFont4, myBrush, New Point(0, offset_y + 12))

                Dim width_valeur_min As Integer = grfx.MeasureString(lamap.leMin.ToString("0.00e0"), myFont3).Width

                grfx.SmoothingMode = SmoothingMode.AntiAlias

                Dim width_colorbar As Single
                Dim position_abcissecolorbar As Integer
                Dim position_y_colorbar As Integer
                ' The colour bar spans 85% of the legend width starting at 7.5%, so a 400 px
                ' legend gives x = 30, width 340, top at y = 75.
                width_colorbar = PB_legende.Width * (0.85)
                position_abcissecolorbar = CInt(PB_legende.Width * (0.075))
                position_y_colorbar = 80

                trace_une_colorbar_raman(grfx, New Rectangle(position_abcissecolorbar, position_y_colorbar + 0 - 5, width_colorbar, 6), lamap, False, 10, Color.GhostWhite, 1, 4, 2, 30,
                                    CB_add_distribution.Checked, RB_distrib_histo.Checked)

            End If

            couleurBackGround.Dispose()
            LaBarre.Dispose()
            Stylo.Dispose()
            myFont3.Dispose()
            myFont4.Dispose()
            myBrush.Dispose()
            myFont.Dispose()
            grfx.Dispose()

        Catch ex As Exception

        End Try

        ' Runs even when drawing failed, so the legend shows whatever was drawn before the error.
        ' The old image is disposed only after the new one is in place.
        Dim oldLegendImage As Image = PB_legende.Image
        PB_legende.Image = lim_PB_legendes
        If oldLegendImage IsNot Nothing Then oldLegendImage.Dispose()
    End Sub
End Class

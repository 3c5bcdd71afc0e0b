' Event handlers of the Raman form for the map display, the background image, the colour mixing
' map, the tab menu and the exports. Display options only re-run map_preview_raman. An image
' loaded from disk is stored in lo_RAMA and shown behind the map through the background checkbox.
' Three maps picked by name are reduced to native resolution and combined into a new MAP, which
' replaces any earlier mix with the same title in listmap_raman and becomes currentmap_raman. The
' two save routines crop a deep clone of lo_RAMA to the drawn shift range, run
' Normalisation_Profile and then Correction for each pixel in turn, and copy y_profile_Cor into
' the clone before writing it.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these display checkboxes does nothing but rebuild the preview, so adding a new
    ''' option to this Handles list is enough to make it refresh the map.
    ''' </summary>
    Private Sub CB_show_legende_Click(sender As System.Object, e As System.EventArgs) Handles CB_show_legende.Click, CB_legende_shadow.Click, CB_legende_colorbar.Click, CB_legende_Info.Click, CB_legende_titre.Click,
            CB_add_distribution.Click,
            CB_logo.Click, CB_name_date.Click,
            CB_dark_background.Click,
            CB_map_shadow.Click, CB_Map_Only.Click
        map_preview_raman()

    End Sub
    ''' <summary>
    ''' Click is used rather than CheckedChanged, so one user click gives one preview, not one for
    ''' the button losing the check and another for the button gaining it; setting Checked from code
    ''' does not redraw.
    ''' </summary>
    Private Sub RB_Orient_Scale_AUTO_Click(sender As System.Object, e As System.EventArgs) Handles RB_no_legende.Click, RB_grid_legende.Click, RB_classic_legende.Click,
            RB_sci_X10.Click, RB_sci_E.Click,
            RB_distrib_curves.Click, RB_distrib_histo.Click,
            RB_Orient_Scale_HORI.Click, RB_Orient_Scale_VERT.Click, RB_Orient_Scale_AUTO.Click
        map_preview_raman()
    End Sub
    ''' <summary>
    ''' Any code that sets the legend colour button's BackColor also redraws the preview through
    ''' this handler.
    ''' </summary>
    Private Sub btn_legende_color_BackColorChanged(sender As Object, e As EventArgs) Handles btn_legende_color.BackColorChanged
        map_preview_raman()
    End Sub
    ''' <summary>
    ''' Hit-tests the cursor on Chart1 and, over a data point, fills three status labels: the map
    ''' point whose profile is plotted, the 1-based point number, and that point's X and Y values.
    ''' </summary>
    Private Sub Chart1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseMove
        Dim result As HitTestResult = Chart1.HitTest(e.X, e.Y)

        ' PointIndex is -1 when no data point is under the cursor. Point 0 gets a readout too.
        If result.PointIndex >= 0 Then
            ' The hit index is read back in the "Profile Intensity" series, so the readout shows
            ' that series' values at that index.
            Dim datapoint As DataPoint = Chart1.Series("Profile Intensity").Points(result.PointIndex)
            Dim nbp As Integer = result.PointIndex + 1
            ' The "###.0" format drops leading zeros: 12.34 shows as "12.3" and 0.5 as ".5".
            ToolStripStatusLabel_Position.Text = "Current Map point: X=" & Fill_Space(5, Point_map_profile.X.ToString("###.0")) & " Y=" & Fill_Space(5, Point_map_profile.Y.ToString("###.0"))
            ToolStripStatusLabel_Pixel.Text = "Prof. Point number: " & Fill_Space(5, nbp.ToString("G0"))
            ToolStripStatusLabel_currentmapvalue.Text = "Current point: X=" & Fill_Space(6, datapoint.XValue.ToString("###.00")) & " Y=" & Fill_Space(10, datapoint.YValues(0).ToString("######.00")) & " | "

        End If

    End Sub

    ''' <summary>
    ''' Appends the chosen image's folder, full path, extension and bare name to four parallel
    ''' arrays, shows the image in PB_image_video, stores it in lo_RAMA and ticks the background
    ''' checkbox; a cancelled dialog only turns the button back to blue.
    ''' </summary>
    Private Sub btn_add_carto_Click(sender As Object, e As EventArgs) Handles btn_add_carto.Click
        Try


            Me.OpenFileDialogADDMAP.Filter = "*.bmp, *.jpg, *.png, *.tif, *.tiff|*.bmp;*.jpg;*.png;*.tif;*.tiff"
            If Me.OpenFileDialogADDMAP.ShowDialog() = DialogResult.OK Then
                Dim index As Integer
                ' index is the new entry count: 1 for the first image, otherwise old length plus
                ' one, so with two images stored index is 3 and the new entry goes to slot 2.
                If DirNameADDMAP Is Nothing Then
                    index = 1
                Else
                    index = DirNameADDMAP.Length + 1
                End If

                ' The four arrays grow together, so one index describes the same file in all of
                ' them.
                ReDim Preserve DirNameADDMAP(index - 1)
                ReDim Preserve datafilefullADDMAP(index - 1)
                ReDim Preserve FileExtensionADDMAP(index - 1)
                ReDim Preserve FileSansExtADDMAP(index - 1)

                DirNameADDMAP(index - 1) = Path.GetDirectoryName(Me.OpenFileDialogADDMAP.FileName)
                datafilefullADDMAP(index - 1) = Path.GetFullPath(Me.OpenFileDialogADDMAP.FileName)
                ' This takes the extension of the path, without the dot. For example,
                ' "scan.png" gives "png".
                FileExtensionADDMAP(index - 1) = Mid(Path.GetExtension(datafilefullADDMAP(index - 1)), 2)
                FileSansExtADDMAP(index - 1) = Path.GetFileNameWithoutExtension(Me.OpenFileDialogADDMAP.FileName)


                Dim im As Image = Image.FromFile(datafilefullADDMAP(index - 1))
                AutosizeImage_EBSDmap(CType(im, Bitmap), Me.PB_image_video, PictureBoxSizeMode.CenterImage)
                PB_image_video.BorderStyle = BorderStyle.None
                ' If the box is already ticked, ticking it again below raises no CheckedChanged,
                ' so the new image must be applied here; if it is unticked, the event below
                ' applies it instead.
                If CB_add_bkg_image.Checked Then add_bkg_image(im)
                btn_add_carto.BackColor = System.Drawing.Color.GreenYellow
                btn_add_carto.ForeColor = Color.FromArgb(255, 38, 46, 54)
                ' These must be set before the checkbox is ticked, because its CheckedChanged
                ' handler reads lo_RAMA.image_video.
                lo_RAMA.image_video_presente = 1
                lo_RAMA.image_video = im
                CB_add_bkg_image.Enabled = True
                CB_add_bkg_image.Checked = True
            Else
                btn_add_carto.BackColor = System.Drawing.Color.DodgerBlue
                btn_add_carto.ForeColor = System.Drawing.Color.GhostWhite
            End If
        Catch ex As Exception
            Call New MessageBox("The image could not be loaded: " & ex.Message, False, False, "echec").ShowDialog()
        End Try
    End Sub
    Private Sub CB_add_bkg_image_CheckedChanged(sender As Object, e As EventArgs) Handles CB_add_bkg_image.CheckedChanged
        Try


            ' Whichever way the box goes, the measure and superimpose tools are switched off first
            ' and the instant plot window is closed.
            ToolStripMeasure.Checked = False
            lblGrInfo.Visible = False
            ToolStripBtnSuper.Checked = False
            reset_toolstrip_button(ToolStripBtnSuper)
            Me.Cursor = Cursors.Default

            instantplot.Close()
            instantplot.Dispose()

            ' Unticking removes the background, hides the opacity trackbar, shows the legend and
            ' takes the legend height back off Panel43 and the trackbar position; ticking does the
            ' reverse, so the two branches must stay symmetric or the panel drifts on each toggle.
            If Not CB_add_bkg_image.Checked Then
                PcB_Btmp.BackgroundImage = Nothing
                TrackBar_superimposed.Visible = False
                TrackBar_superimposed.Value = 0
                PB_legende.Visible = True
                Panel43.Height = Panel43.Height - PB_legende.Height
                TrackBar_superimposed.Location = New Point(TrackBar_superimposed.Location.X, TrackBar_superimposed.Location.Y - PB_legende.Height)


                redraw_raman_map(currentmap_raman)
            Else
                ' With no stored image, ticking the box changes nothing beyond the tool reset
                ' above.
                If lo_RAMA.image_video IsNot Nothing Then

                    PcB_Btmp.BackgroundImage = lo_RAMA.image_video
                    PcB_Btmp.BackgroundImageLayout = ImageLayout.Stretch
                    TrackBar_superimposed.Visible = True
                    TrackBar_superimposed.Value = 25
                    PB_legende.Visible = False
                    Panel43.Height = Panel43.Height + PB_legende.Height
                    TrackBar_superimposed.Location = New Point(TrackBar_superimposed.Location.X, TrackBar_superimposed.Location.Y + PB_legende.Height)


                    superimp()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets the background and redraws the overlay without touching the trackbar or the panel
    ''' layout; the image loader uses it when the checkbox is already ticked.
    ''' </summary>
    Private Sub add_bkg_image(limage As Image)
        PcB_Btmp.BackgroundImage = limage
        PcB_Btmp.BackgroundImageLayout = ImageLayout.Stretch

        superimp()
    End Sub

    ''' <summary>
    ''' Builds a colour mixing map from the three maps named in the combo boxes, lists it and draws
    ''' it as the current map.
    ''' </summary>
    Private Sub btn_mixing_map_Click(sender As Object, e As EventArgs) Handles btn_mixing_map.Click
        Dim lescouleurs(,) As Color, nommap As String
        Dim Scale As Integer

        ' Each channel is held at native resolution, NbpixX by NbpixY, whatever resolution its
        ' source map was stored at.
        Dim datamap1(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single
        Dim datamap2(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single
        Dim datamap3(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single

        ' If a selected name matches no map, that channel stays all zero and its name joins the
        ' title as an empty string.
        Dim map1name, map2name, map3name As String
        ' All three combo boxes need a selection, or nothing is mixed.
        If CB_mixing_map1.SelectedItem Is Nothing OrElse CB_mixing_map2.SelectedItem Is Nothing OrElse CB_mixing_map3.SelectedItem Is Nothing Then Exit Sub
        ' Only the first map whose nommap equals the selection is read.
        For Each lamap In listmap_raman
            If lamap.nommap = CB_mixing_map1.SelectedItem.ToString Then
                ' The loop runs over the map's own grid, and integer division folds each Scale x
                ' Scale block onto one native pixel. With Scale 3, i = 0, 1, 2 all write to i2 =
                ' 0, and the last one (i = 2) is the value kept. Scale is the map's own: 1 for a
                ' colour map (NbpixX x NbpixY values), the drawn scale for a peak map.
                Scale = lamap.lesdonneesdelamap.GetLength(0) \ lo_RAMA.NbpixX
                For i As Integer = 0 To (lo_RAMA.NbpixX * Scale) - 1
                    For j As Integer = 0 To (lo_RAMA.NbpixY * Scale) - 1
                        Dim i2 As Integer = CInt(i \ Scale)
                        Dim j2 As Integer = CInt(j \ Scale)
                        datamap1(i2, j2) = lamap.lesdonneesdelamap(i, j)
                    Next
                Next
                map1name = lamap.nommap
                Exit For
            End If
        Next

        ' Same reduction as the first channel, for the second map.
        For Each lamap In listmap_raman
            If lamap.nommap = CB_mixing_map2.SelectedItem.ToString Then
                Scale = lamap.lesdonneesdelamap.GetLength(0) \ lo_RAMA.NbpixX
                For i As Integer = 0 To (lo_RAMA.NbpixX * Scale) - 1
                    For j As Integer = 0 To (lo_RAMA.NbpixY * Scale) - 1
                        Dim i2 As Integer = CInt(i \ Scale)
                        Dim j2 As Integer = CInt(j \ Scale)
                        datamap2(i2, j2) = lamap.lesdonneesdelamap(i, j)
                    Next
                Next
                map2name = lamap.nommap
                Exit For
            End If
        Next

        ' Same reduction again, for the third map.
        For Each lamap In listmap_raman
            If lamap.nommap = CB_mixing_map3.SelectedItem.ToString Then
                Scale = lamap.lesdonneesdelamap.GetLength(0) \ lo_RAMA.NbpixX
                For i As Integer = 0 To (lo_RAMA.NbpixX * Scale) - 1
                    For j As Integer = 0 To (lo_RAMA.NbpixY * Scale) - 1
                        Dim i2 As Integer = CInt(i \ Scale)
                        Dim j2 As Integer = CInt(j \ Scale)
                        datamap3(i2, j2) = lamap.lesdonneesdelamap(i, j)
                    Next
                Next
                map3name = lamap.nommap
                Exit For
            End If
        Next

        ' genere_FSD turns the three channels into the colour grid that paints the new map.
        lescouleurs = genere_FSD(datamap1, datamap2, datamap3)

        nommap = "Mixing: " & map1name & " / " & map2name & " / " & map3name


        'updating or creating new MAP()
        nb_map_raman += 1
        ' ReDim without Preserve empties map_raman, so only the new slot is filled; earlier maps
        ' stay reachable through listmap_raman.
        ReDim map_raman(nb_map_raman - 1)

        'To manage mixing, we've to remove all map witht the same milling degres, otherwise the new one will,not be selectionned
        'first, exist?
        Try
            For Each themap In listmap_raman
                ' Matching is on titre, which carries the three source names, because every mixing
                ' map shares the nommap "Mixing____".
                If themap.titre = nommap Then
                    listmap_raman.Remove(themap)
                End If
            Next
        Catch ex As Exception

        End Try

        'add new map to the collection and bin it
        listmap_raman.Remove(map_raman(nb_map_raman - 1))
        map_raman(nb_map_raman - 1) = New MAP
        map_raman(nb_map_raman - 1).unite = ""

        map_raman(nb_map_raman - 1).titre = nommap
        map_raman(nb_map_raman - 1).COMMENTAIRE = "Comment: " & nommap

        map_raman(nb_map_raman - 1).nommap = "Mixing____"
        ' The PNG name takes at most the first 8 characters of FileSansExt.
        map_raman(nb_map_raman - 1).faitunemapcolor_RAMAN(lescouleurs, 1, DirName_TORVATRO & "\Mixing____" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", False, Color.FromArgb(255, 0, 0, 0), True, 0, 0)
        ' Removing before adding keeps the new map in the list once, at the end.
        listmap_raman.Remove(map_raman(nb_map_raman - 1))
        listmap_raman.Add(map_raman(nb_map_raman - 1))

        ' The list view is rebuilt before the map is made current and drawn, so the new entry is
        ' present when it is selected.
        CreateMyListView_raman()
        currentmap_raman = map_raman(nb_map_raman - 1)
        redraw_raman_map(currentmap_raman)

    End Sub
    ''' <summary>
    ''' Shared by the six menu buttons: every button in FlowLayoutPanel10 is reset to white text
    ''' with no border, then the clicked one is highlighted and its tab selected.
    ''' </summary>
    Private Sub Btn_My_Data_Click(sender As Object, e As EventArgs) Handles Btn_menu_My_Data.Click, Btn_menu_Profiles.Click, Btn_menu_Peak.Click, Btn_menu_Miscellaneaous.Click, Btn_menu_Statistic.Click, Btn_menu_Option.Click
        Try
            color_bouton_menu(FlowLayoutPanel10, 0)
            For Each Bouton In FlowLayoutPanel10.Controls
                If TypeOf Bouton Is Button Then
                    Bouton.ForeColor = Color.GhostWhite
                    Bouton.FlatAppearance.BorderSize = 0
                End If
            Next

            Dim button_actif As Button
            Dim couleur As Color
            ' The handler is wired only to buttons, so sender is treated as a Button.
            button_actif = sender
            ' Keeps the RGB of the button's back colour with alpha forced to 255, so a translucent
            ' back colour still gives opaque text and border.
            couleur = Color.FromArgb(255, button_actif.BackColor)
            button_actif.ForeColor = couleur
            button_actif.FlatAppearance.BorderColor = couleur
            button_actif.FlatAppearance.BorderSize = 1
            ' lel active tab 

            Select Case button_actif.Name
                Case "Btn_menu_My_Data"
                    Tab_Control_RAMAN.SelectedTab = TAB_My_Data
                Case "Btn_menu_Profiles"
                    Tab_Control_RAMAN.SelectedTab = TAB_Profiles
                Case "Btn_menu_Peak"
                    Tab_Control_RAMAN.SelectedTab = TAB_Peak
                Case "Btn_menu_Miscellaneaous"
                    Tab_Control_RAMAN.SelectedTab = TAB_Miscellaneous
                Case "Btn_menu_Statistic"
                    Tab_Control_RAMAN.SelectedTab = TAB_Statistics
                Case "Btn_menu_Option"
                    Tab_Control_RAMAN.SelectedTab = TAB_Options
            End Select


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Asks for an .xlsx path and writes Chart1 to it through ExportChartToExcel, with a progress
    ''' bar around the export and a success message after it.
    ''' </summary>
    Private Sub ExportGraphToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportGraphToExcelToolStripMenuItem.Click

        Using dialogue_excel As New SaveFileDialog()
            ' Set properties for SaveFileDialog
            dialogue_excel.Filter = "Excel File (*.xlsx)|*.xlsx"
            dialogue_excel.Title = "Save Excel File"
            dialogue_excel.DefaultExt = "xlsx"
            ' Generate a filename with the current timestamp
            dialogue_excel.FileName = H5TORVATRO_File_Info.filename_sans_ext & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".xlsx"

            ' Show the SaveFileDialog
            If dialogue_excel.ShowDialog() = DialogResult.OK Then
                debut_PGB("Exporting to Excel", 0, 0)
                ' Call the function to export chart to Excel
                ExportChartToExcel(Chart1, dialogue_excel.FileName)
                fin_PGB()
                Dim result As DialogResult
                result = (New MessageBox("The file: " & dialogue_excel.FileName & " has been saved in your working directory.", True, True, "succes")).ShowDialog()

                If result = DialogResult.Yes Then
                    Exit Sub
                ElseIf result = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End Using
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        lo_RAMA.test_les_routines()
    End Sub

    ' Not wired to SaveFileDialog_Raman, which now only serves the profile export ("Save as new" goes through Save_un_dataset_h5).
    Private Sub SaveFileDialog_Raman_FileOk(sender As Object, e As CancelEventArgs)
        ' Crops the spectra to the drawn bounds, corrects each pixel and writes the result to the
        ' chosen file with Writeatex_Raman.
        debut_PGB("Saving in progress", 0, 0)
        ' on rentre ici si on a choisi de sauvegarder dans un nouveau fichier 
        Dim Fichier_Sav As String
        Fichier_Sav = Path.GetFullPath(SaveFileDialog_Raman.FileNames(0))

        Dim indice_courant As Integer
        'recupere l'Indice borne inf et sup= valeur utilisateur

        For indice_courant = 0 To lo_RAMA.x_profile.Length - 1 ' recupere l'Indice cb 1 la boufla croissante
            ' The loop stops at the first shift above the lower bound; if none exceeds it, VB
            ' leaves the counter at Length.
            If lo_RAMA.x_profile(indice_courant) > NuD_Masq_Draw_Inf.Value Then Exit For
        Next
        ' This stores the first index above the bound, which is one past the first saved index
        ' unless it is 0.
        Indice_Raman_Draw_Inf = indice_courant
        Dim i_inf As Integer
        ' One point below the bound is kept: with x_profile 100, 200, 300, 400, 500 and a lower
        ' bound of 250 the loop stops at 2 and i_inf is 1 (x = 200); a bound below every shift
        ' gives 0.
        i_inf = Math.Max(indice_courant - 1, 0)

        For indice_courant = 0 To lo_RAMA.x_profile.Length - 1
            If lo_RAMA.x_profile(indice_courant) > NuD_Masq_Draw_Sup.Value Then Exit For
        Next
        Indice_Raman_Draw_Sup = indice_courant
        Dim i_sup As Integer
        ' With an upper bound of 350 the loop stops at 3 and i_sup is 2, so shifts 200 and 300 are
        ' saved; if no shift exceeds the bound, i_sup is the last index.
        i_sup = indice_courant - 1

        Dim Save_RAMA As New RAMA
        ' The clone is what gets cropped and written; lo_RAMA keeps its full range, though its
        ' indice_profile_courant is left at the last pixel.
        Save_RAMA = lo_RAMA.DeepClone
        If Save_RAMA IsNot Nothing Then

            Save_RAMA.Comment = lo_RAMA.Comment & " -Normalization: " & lo_RAMA.Normalisation & " -Base line: " & lo_RAMA.Correction_Bkg & " -Spikes: " & lo_RAMA.Correction_Spike & " -Smooth: " & lo_RAMA.Correction_Smooth

            'Normalisation applique au profils
            Normalisation_Profile()

            ' Second dimension upper bound i_sup - i_inf holds exactly i_sup - i_inf + 1 points.
            ReDim Save_RAMA.y_profile_orig(lo_RAMA.Nbpix - 1, i_sup - i_inf)
            For indice_map = 0 To lo_RAMA.Nbpix - 1
                active_PGB(indice_map, lo_RAMA.Nbpix - 1, 0, 0)
                indice_courant = -1

                ' The pixel index is set before Correction, and y_profile_Cor is read right after
                ' it, so that array must hold this pixel's corrected profile when the copy runs.
                lo_RAMA.indice_profile_courant = indice_map

                ' applique les corrections activees
                Correction()

                For i = i_inf To i_sup
                    indice_courant += 1
                    Save_RAMA.y_profile_orig(indice_map, indice_courant) = lo_RAMA.y_profile_Cor(i)
                Next
            Next

            indice_courant = -1
            ' The clone's x_profile is overwritten from index 0 and then truncated to the saved
            ' count, which never exceeds its original length.
            For i = i_inf To i_sup
                indice_courant += 1
                Save_RAMA.x_profile(indice_courant) = lo_RAMA.x_profile(i)
            Next
            Save_RAMA.Nb_schift = indice_courant + 1
            ReDim Preserve Save_RAMA.x_profile(Save_RAMA.Nb_schift - 1)

            ' The image saved is the one shown in PB_image_video, not the one stored in lo_RAMA.
            If PB_image_video.Image IsNot Nothing Then
                Save_RAMA.image_video_presente = 1
                Save_RAMA.image_video = PB_image_video.Image
            End If

            Save_RAMA.Writeatex_Raman(Fichier_Sav)
            fin_PGB()

            Dim result As DialogResult
            result = (New MessageBox(Fichier_Sav & " file has been created in your working directory, you can now open it", False, True, "succes")).ShowDialog()
            ' Yes opens the newly written file at once; No just returns.
            If result = DialogResult.Yes Then
                MAIN.OPEN_TORVATRO_FILE(Fichier_Sav, Nothing)
            ElseIf result = DialogResult.No Then


            End If


        End If

    End Sub
    ''' <summary>
    ''' Same cropping, normalisation and per-pixel correction as the routine above, but the clone is
    ''' handed to Save_un_dataset_h5 instead of being written to a path chosen here.
    ''' </summary>
    Private Sub save_un_RAMA()
        'on va ajouter les nouvelles proprietes au fichier RAMA en cours        

        debut_PGB("Saving in progress", 0, 0)
        ' on rentre ici si on a choisi de sauvegarder dans un nouveau fichier 

        Dim indice_courant As Integer
        'recupere l'Indice borne inf et sup= valeur utilisateur

        For indice_courant = 0 To lo_RAMA.x_profile.Length - 1 ' recupere l'Indice cb 1 la boufla croissante
            If lo_RAMA.x_profile(indice_courant) > NuD_Masq_Draw_Inf.Value Then Exit For
        Next
        Indice_Raman_Draw_Inf = indice_courant
        Dim i_inf As Integer
        ' Lower bound rule as above: one point below the first shift that exceeds
        ' NuD_Masq_Draw_Inf is kept, floored at 0.
        i_inf = Math.Max(indice_courant - 1, 0)

        For indice_courant = 0 To lo_RAMA.x_profile.Length - 1
            If lo_RAMA.x_profile(indice_courant) > NuD_Masq_Draw_Sup.Value Then Exit For
        Next
        Indice_Raman_Draw_Sup = indice_courant
        Dim i_sup As Integer
        ' Upper bound rule as above: the last shift not above NuD_Masq_Draw_Sup, or the final
        ' index if none exceeds it.
        i_sup = indice_courant - 1

        Dim Save_RAMA As New RAMA
        Save_RAMA = lo_RAMA.DeepClone
        If Save_RAMA IsNot Nothing Then

            Save_RAMA.Comment = lo_RAMA.Comment & " -Normalization: " & lo_RAMA.Normalisation & " -Base line: " & lo_RAMA.Correction_Bkg & " -Spikes: " & lo_RAMA.Correction_Spike & " -Smooth: " & lo_RAMA.Correction_Smooth

            'Normalisation applique au profils
            Normalisation_Profile()

            ReDim Save_RAMA.y_profile_orig(lo_RAMA.Nbpix - 1, i_sup - i_inf)
            For indice_map = 0 To lo_RAMA.Nbpix - 1
                active_PGB(indice_map, lo_RAMA.Nbpix - 1, 0, 0)
                indice_courant = -1

                ' Correction reads the pixel index set here and must refill y_profile_Cor before
                ' the copy below.
                lo_RAMA.indice_profile_courant = indice_map

                ' applique les corrections activees
                Correction()

                For i = i_inf To i_sup
                    indice_courant += 1
                    Save_RAMA.y_profile_orig(indice_map, indice_courant) = lo_RAMA.y_profile_Cor(i)
                Next
            Next

            indice_courant = -1
            For i = i_inf To i_sup
                indice_courant += 1
                Save_RAMA.x_profile(indice_courant) = lo_RAMA.x_profile(i)
            Next
            Save_RAMA.Nb_schift = indice_courant + 1
            ReDim Preserve Save_RAMA.x_profile(Save_RAMA.Nb_schift - 1)

            If PB_image_video.Image IsNot Nothing Then
                Save_RAMA.image_video_presente = 1
                Save_RAMA.image_video = PB_image_video.Image
            End If

            ' Save_un_dataset_h5 asks for the file name itself.
            Save_un_dataset_h5(Save_RAMA, True)
            ' The progress bar is closed only after Save_un_dataset_h5 returns, which includes the
            ' time its file dialog is open.
            fin_PGB()

        End If
    End Sub
End Class

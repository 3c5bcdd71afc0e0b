' Turns the ODF sections shown on this form into exported outputs: an MP4 movie and HDF5 image
' lists, both spanning every orientation set, a PowerPoint slide, a text table and a binary file.
' The movie and slide paths both build one composite bitmap by tiling each displayed section, plus
' the reference-frame section when enabled, into a grid that follows the on-screen
' FlowLayoutPanel. The movie handler loops over orientation sets, recomputing and redrawing the
' sections for each one before capturing frames. The global counters I_Step_G and N_Step_G drive
' the progress bar opened by debut_PGB and closed by fin_PGB. The remaining handlers keep toolbar
' state in step, redraw on level changes or compute section statistics.
Imports HDF.PInvoke
Imports System.Collections.Generic
Imports Accord.Video.FFMPEG

Imports System.Runtime.InteropServices
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is to make movie orientation set, it could also interesting to make a movie showing evolution of R-constraint variation.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_makemovie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_makemovie.Click
        ' The min and max levels are stored before the loop so every frame of the movie is drawn
        ' with the same intensity range.
        intens_min_movie = NUD_minlevel.Value
        intens_max_movie = NUD_maxlevel.Value
        Dim facteurimage As Single = le_facteur_Euler_Print
        Dim i_sect_modul As Integer = -1
        Dim bmp1 As Bitmap
        Dim NB_of_Spl_To_Plot As Integer = 0
        Dim id As Integer
        Dim nbseq_id As Integer
        Dim listofimages As New List(Of Bitmap)
        ' One list per section, not per visible section, so the later index controlindex stays
        ' inside the array only while visible PictureBoxes do not outnumber sections.
        Dim listofimages_for_h5(lo_ODF_Sections.Les_Sections.Count - 1) As List(Of Bitmap)
        For i = 0 To (lo_ODF_Sections.Les_Sections.Count - 1)
            listofimages_for_h5(i) = New List(Of Bitmap)
        Next
        ' The orientation-set selector is disabled for the whole run because the loop drives its
        ' value itself, and it is re-enabled only at the end.
        NUD_Select_Orientation_Set.Enabled = False

        Dim size As Integer = CInt(NUD_nblevel.Value)
        Dim Po_set_gene(size - 1) As Single
        Dim colorsset(size - 1) As Color

        ' The nested tests fall through from the innermost matching level outward, so a level
        ' count N fills indices N-1 down to 0. For example, N = 3 fails the "<> 3" test, skips
        ' everything deeper, then fills indices 2, 1 and 0 from TextBox3 to TextBox1 and Button3
        ' to Button1.
        If NUD_nblevel.Value <> 1 Then
            If NUD_nblevel.Value <> 2 Then
                If NUD_nblevel.Value <> 3 Then
                    If NUD_nblevel.Value <> 4 Then
                        If NUD_nblevel.Value <> 5 Then
                            If NUD_nblevel.Value <> 6 Then
                                If NUD_nblevel.Value <> 7 Then
                                    If NUD_nblevel.Value <> 8 Then
                                        If NUD_nblevel.Value <> 9 Then
                                            If NUD_nblevel.Value <> 10 Then
                                                If NUD_nblevel.Value <> 11 Then
                                                    Po_set_gene(11) = CSng(TextBox12.Text)
                                                    colorsset(11) = Button12.BackColor
                                                End If
                                                Po_set_gene(10) = CSng(TextBox11.Text)
                                                colorsset(10) = Button11.BackColor
                                            End If
                                            Po_set_gene(9) = CSng(TextBox10.Text)
                                            colorsset(9) = Button10.BackColor
                                        End If
                                        Po_set_gene(8) = CSng(TextBox9.Text)
                                        colorsset(8) = Button9.BackColor
                                    End If
                                    Po_set_gene(7) = CSng(TextBox8.Text)
                                    colorsset(7) = Button8.BackColor
                                End If
                                Po_set_gene(6) = CSng(TextBox7.Text)
                                colorsset(6) = Button7.BackColor
                            End If
                            Po_set_gene(5) = CSng(TextBox6.Text)
                            colorsset(5) = Button6.BackColor
                        End If
                        Po_set_gene(4) = CSng(TextBox5.Text)
                        colorsset(4) = Button5.BackColor
                    End If
                    Po_set_gene(3) = CSng(TextBox4.Text)
                    colorsset(3) = Button4.BackColor
                End If
                Po_set_gene(2) = CSng(TextBox3.Text)
                colorsset(2) = Button3.BackColor
            End If
            Po_set_gene(1) = CSng(TextBox2.Text)
            colorsset(1) = Button2.BackColor
        End If
        Po_set_gene(0) = CSng(TextBox1.Text)
        colorsset(0) = Button1.BackColor
        ' Clone gives the section its own copies, so later edits to the section's arrays do not
        ' change Po_set_gene, which is reused on every loop pass.
        lo_ODF_Sections.Les_Sections(0).Levels = CType(Po_set_gene.Clone(), Single())
        lo_ODF_Sections.Les_Sections(0).Couleurs = CType(colorsset.Clone(), Color())

        'nb de plot
        NB_of_Spl_To_Plot = 0
        For i_sect_modul = 0 To (lo_ODF_Sections.Les_Sections.Count - 1)
            If lo_ODF_Sections.Les_Sections(i_sect_modul).Affiche_section = True Then
                NB_of_Spl_To_Plot = NB_of_Spl_To_Plot + 1
            End If
        Next
        'determination dimensions du flowlayout related to the selected sections...
        Dim nb_im_X As Integer = 1
        ' This first estimate counts columns by walking along the first row until a control is not
        ' to the right of its predecessor, and rows the same way along Y. Both values are replaced
        ' after the distinct-position scan below.
        For id = 1 To NB_of_Spl_To_Plot - 1
            If FlowLayoutPanel1.Controls(id).Location.X > FlowLayoutPanel1.Controls(id - 1).Location.X Then
                nb_im_X = nb_im_X + 1
            Else
                Exit For
            End If
        Next
        Dim nb_im_Y As Integer = 1
        For id = 1 To NB_of_Spl_To_Plot - 1
            If FlowLayoutPanel1.Controls(id).Location.Y > FlowLayoutPanel1.Controls(id - 1).Location.Y Then
                nb_im_Y = nb_im_Y + 1
            Else
                Exit For
            End If
        Next
        ' determination du nombre de seq differentes a analyser
        'nb de seq differentes
        Dim locitex(FlowLayoutPanel1.Controls.Count) As Integer
        Dim locitey(FlowLayoutPanel1.Controls.Count) As Integer
        'nb de seq differentes
        id = -1
        For Each c1 As Control In FlowLayoutPanel1.Controls
            If c1.Visible Then
                id = id + 1
                locitex(id) = c1.Location.X
                locitey(id) = c1.Location.Y
            End If
        Next
        ' The grid size is taken from the number of distinct X and Y positions among the visible
        ' controls, minus one. These values size the composite bitmap and set the wrap width for
        ' the tiles.
        nb_im_X = locitex.Distinct().Count() - 1
        nb_im_Y = locitey.Distinct().Count() - 1
        Dim niamax As Integer = lo_VPSC.Nb_Orli
        ' For each orientation set, the selector is moved, the set is converted to ORLI, the ODF
        ' is rebuilt, and the sections are recomputed and redrawn before anything is captured.
        For nbseq_id = 1 To niamax
            NUD_Select_Orientation_Set.Value = nbseq_id
            lo_ORLI = lo_VPSC.Convert_to_ORLI(nbseq_id)
            ODF_CLMN.ORLI_to_XIPF()
            Calcul_sections()
            Trace_Figure()
            ' The user's levels and colours are stored again on the first section after each
            ' recalculation, so every frame carries the same settings.
            lo_ODF_Sections.Les_Sections(0).Levels = CType(Po_set_gene.Clone(), Single())
            lo_ODF_Sections.Les_Sections(0).Couleurs = CType(colorsset.Clone(), Color())

            If CB_make_movie.Checked = True Then
                ' The composite canvas takes its cell size from the first section's angular limits
                ' scaled by the print factor, so all tiles are assumed to share that size.
                Dim local_Bitmap As New Bitmap(CInt(lo_ODF_Sections.Les_Sections(0).Ang1_Limit * facteurimage * nb_im_X), CInt(lo_ODF_Sections.Les_Sections(0).Ang2_Limit * facteurimage * nb_im_Y), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Dim Ed As Graphics = Graphics.FromImage(local_Bitmap)
                i_sect_modul = 0
                For Each sect_i As Une_Euler_Section In lo_ODF_Sections.Les_Sections
                    If sect_i.Affiche_section = True Then
                        i_sect_modul = i_sect_modul + 1
                        bmp1 = New Bitmap(CInt(sect_i.Ang1_Limit * facteurimage), CInt(sect_i.Ang2_Limit * facteurimage), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                        bmp1 = Trace_Figure_Papier(sect_i, True)
                        ' Tile p (0-based) lands at column p Mod nb_im_X and row Int(p / nb_im_X).
                        ' With 3 columns, the fifth tile (p = 4) goes to column 1, row 1.
                        Ed.DrawImage(bmp1, New Rectangle(((i_sect_modul - 1) Mod nb_im_X) * bmp1.Width, Int((i_sect_modul - 1) / nb_im_X) * bmp1.Height, bmp1.Width, bmp1.Height))

                    End If
                Next
                If lo_ODF_Sections.Les_Sections(0).Affiche_Repere = True Then
                    bmp1 = New Bitmap(CInt(lo_ODF_Sections.Les_Sections(0).Ang1_Limit * facteurimage), CInt(lo_ODF_Sections.Les_Sections(0).Ang2_Limit * facteurimage), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                    ' La_Section_Marque is set to 1220 only for the duration of drawing the
                    ' reference frame, then reset to 1 so normal section drawing is not affected.
                    La_Section_Marque = 1220
                    bmp1 = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections(0), True)
                    i_sect_modul = i_sect_modul + 1
                    ' The reference frame takes the next tile position after the last displayed
                    ' section.
                    Ed.DrawImage(bmp1, New Rectangle(((i_sect_modul - 1) Mod nb_im_X) * bmp1.Width, Int((i_sect_modul - 1) / nb_im_X) * bmp1.Height, bmp1.Width, bmp1.Height))
                    La_Section_Marque = 1
                End If
                Ed.Dispose()
                ' Each composite bitmap becomes one movie frame, in orientation-set order.
                listofimages.Add(local_Bitmap)
            End If
            If CB_add_images_in_h5.Checked = True Then
                Dim controlindex As Integer = -1
                ' The images currently held by the visible PictureBoxes are collected per panel
                ' position, so list k gathers panel k's image for every orientation set.
                For Each controle As Control In FlowLayoutPanel1.Controls
                    If TypeOf controle Is PictureBox And controle.Visible = True Then
                        controlindex += 1
                        Dim le_bmp As Image = CType(controle, PictureBox).Image
                        listofimages_for_h5(controlindex).Add(CType(le_bmp, Bitmap))
                    End If
                Next
            End If
        Next
        'make movie -part end
        If CB_make_movie.Checked = True Then
            ' The frames are encoded only after the loop, at the frames-per-second value chosen on
            ' the form.
            make_mpg4_from_image(listofimages, "Euler_section.mp4", NUD_Orientation_Set_Frames_per_sec.Value)
        End If
        'save images in h5_file.
        debut_PGB("Saving the Images in h5atex file", 0, 0)
        Dim compteur_sect As Integer = 0
        For Each sect_i As Une_Euler_Section In lo_ODF_Sections.Les_Sections
            If sect_i.Affiche_section = True Then
                compteur_sect = compteur_sect + 1
            End If
        Next
        ' The progress total is the number of displayed sections, one step per HDF5 image list.
        N_Step_G = compteur_sect
        If CB_add_images_in_h5.Checked = True Then
            ' The file is opened read-write and the images go under the MOVIE group of the
            ' currently selected dataset.
            Dim file_id = HDF5Compat.H5FOpenUTF8(datafilefull_TORVATRO, H5F.ACC_RDWR, H5P.DEFAULT)
            Dim group_id = H5G.open(file_id, "/" & H5_data_set_to_be_open & "/MOVIE/", H5P.DEFAULT)
            For j = 0 To compteur_sect - 1
                I_Step_G = j + 1
                Dim inter As Integer = 1
                ' Existing lists named ImageList_Euler_Sections_1 to _2000 are counted to pick the
                ' next free suffix. If _1 and _2 exist, inter becomes 3. The count is redone for
                ' each section, so each written list takes the following number.
                For i = 1 To 2000
                    If H5L.exists(group_id, "ImageList_Euler_Sections_" & i.ToString, H5P.DEFAULT) > 0 Then
                        inter += 1
                    End If
                Next
                ' Empty lists are skipped, which happens when the h5 option produced no images for
                ' that panel.
                If listofimages_for_h5(j).Count > 0 Then
                    write_imagelist(group_id, "ImageList_Euler_Sections_" & inter.ToString, listofimages_for_h5(j))
                End If
            Next
            H5G.close(group_id)
            h5_function_viewer.H5_CloseAllObjects(file_id)
        End If

        NUD_Select_Orientation_Set.Enabled = True

        ' The progress counters are cleared before fin_PGB so the next progress run starts from
        ' zero.
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub
    Private Sub btn_plot_gradient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plot_gradient.Click
        ' Redraws the sections with the current settings.
        Trace_Figure()
    End Sub
    ''' <summary>
    ''' Show color bar dialog to update the gradient one.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_colorbar_gradient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_colorbar_gradient.Click
        ' The colour-bar dialog works through the shared lacolorbaractuelle and lacolorbar values:
        ' the gradient bar is handed in before ShowDialog and read back after it closes.
        lacolorbaractuelle = colorbar_ODF_grad
        Colorbars.ShowDialog()
        colorbar_ODF_grad = lacolorbar
        ' The button shows the horizontal image of the chosen colour bar.
        btn_colorbar_gradient.BackgroundImage = colorbar_ODF_grad.Image_Colorbar_H
    End Sub
    ''' <summary>
    ''' Draw_Stability
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_draw_stability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_draw_stability.Click
        ' The stability calculation reports progress over three steps. The counters are cleared
        ' and the progress bar closed afterwards, then the texture results are refreshed.
        N_Step_G = 3
        I_Step_G = 0
        Calcul_sections_stability()
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()
        EBSD_Interface.actualise_results_texture()
    End Sub
    Private Sub ExportToPowerpointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToPowerpointToolStripMenuItem.Click
        EULER_to_PPT()
    End Sub
    ''' <summary>
    ''' Save the figure into powerpoint file previously selected by the user.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EULER_to_PPT()
        ' Same tiling as the movie path, but done once for the current state and with the second
        ' argument of Trace_Figure_Papier set to False.
        Dim facteurimage As Single = le_facteur_Euler_Print
        Dim i_sect_modul As Integer = -1
        Dim bmp1 As Bitmap
        Dim NB_of_Spl_To_Plot As Integer = 0
        Dim id As Integer
        ' select file
        Using file_save_path As New SaveFileDialog
            file_save_path.Filter = "PowerPoint File (*.pptx)|*.pptx"
            file_save_path.Title = "Save PowerPoint File"
            file_save_path.DefaultExt = "pptx"
            ' The default name is the data file's base name followed by a yyyyMMdd_HHmmss
            ' timestamp, so repeated exports do not collide.
            file_save_path.FileName = H5TORVATRO_File_Info.filename_sans_ext & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pptx"
            If (file_save_path.ShowDialog() = DialogResult.OK) Then
                Dim listofimages As New List(Of Bitmap)
                'nb de plot
                NB_of_Spl_To_Plot = 0
                For i_sect_modul = 0 To (lo_ODF_Sections.Les_Sections.Count - 1)
                    If lo_ODF_Sections.Les_Sections(i_sect_modul).Affiche_section = True Then
                        NB_of_Spl_To_Plot = NB_of_Spl_To_Plot + 1
                    End If
                Next
                'determination dimensions du flowlayout related to the selected sections...
                Dim nb_im_X As Integer = 1
                For id = 1 To NB_of_Spl_To_Plot - 1
                    If FlowLayoutPanel1.Controls(id).Location.X > FlowLayoutPanel1.Controls(id - 1).Location.X Then
                        nb_im_X = nb_im_X + 1
                    Else
                        Exit For
                    End If
                Next
                Dim nb_im_Y As Integer = 1
                For id = 1 To NB_of_Spl_To_Plot - 1
                    If FlowLayoutPanel1.Controls(id).Location.Y > FlowLayoutPanel1.Controls(id - 1).Location.Y Then
                        nb_im_Y = nb_im_Y + 1
                    Else
                        Exit For
                    End If
                Next
                ' determination du nombre de seq differentes a analyser
                'nb de seq differentes
                Dim locitex(FlowLayoutPanel1.Controls.Count) As Integer
                Dim locitey(FlowLayoutPanel1.Controls.Count) As Integer
                'nb de seq differentes
                id = -1
                For Each c1 As Control In FlowLayoutPanel1.Controls
                    If c1.Visible Then
                        id = id + 1
                        locitex(id) = c1.Location.X
                        locitey(id) = c1.Location.Y
                    End If
                Next
                nb_im_X = locitex.Distinct().Count() - 1
                nb_im_Y = locitey.Distinct().Count() - 1
                Dim local_Bitmap As New Bitmap(CInt(lo_ODF_Sections.Les_Sections(0).Ang1_Limit * facteurimage * nb_im_X), CInt(lo_ODF_Sections.Les_Sections(0).Ang2_Limit * facteurimage * nb_im_Y), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Dim Ed As Graphics = Graphics.FromImage(local_Bitmap)
                i_sect_modul = 0
                For Each sect_i As Une_Euler_Section In lo_ODF_Sections.Les_Sections
                    If sect_i.Affiche_section = True Then
                        i_sect_modul = i_sect_modul + 1
                        bmp1 = New Bitmap(CInt(sect_i.Ang1_Limit * facteurimage), CInt(sect_i.Ang2_Limit * facteurimage), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                        bmp1 = Trace_Figure_Papier(sect_i, False)
                        Ed.DrawImage(bmp1, New Rectangle(((i_sect_modul - 1) Mod nb_im_X) * bmp1.Width, Int((i_sect_modul - 1) / nb_im_X) * bmp1.Height, bmp1.Width, bmp1.Height))

                    End If
                Next
                If lo_ODF_Sections.Les_Sections(0).Affiche_Repere = True Then
                    bmp1 = New Bitmap(CInt(lo_ODF_Sections.Les_Sections(0).Ang1_Limit * facteurimage), CInt(lo_ODF_Sections.Les_Sections(0).Ang2_Limit * facteurimage), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                    La_Section_Marque = 1220
                    bmp1 = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections(0), False)
                    i_sect_modul = i_sect_modul + 1

                    Ed.DrawImage(bmp1, New Rectangle(((i_sect_modul - 1) Mod nb_im_X) * bmp1.Width, Int((i_sect_modul - 1) / nb_im_X) * bmp1.Height, bmp1.Width, bmp1.Height))
                    La_Section_Marque = 1
                End If
                ' The on-screen figure is redrawn after the off-screen rendering.
                Trace_Figure()
                listofimages.Add(local_Bitmap)
                ' The list holds a single composite bitmap, which is passed to the PowerPoint
                ' export along with the chosen path.
                ExportBitmapsToPowerPoint(listofimages, file_save_path.FileName)
                Dim reponse_msg As DialogResult
                Dim msg As String = "The file: " & file_save_path.FileName & " has been saved in your working directory."
                Dim MessageToBeAsked As New MessageBox(msg, True, True, "succes")
                reponse_msg = MessageToBeAsked.ShowDialog()
                ' Both answers are accepted with no further action, so the dialog only reports the
                ' saved path.
                If reponse_msg = DialogResult.Yes Then
                ElseIf reponse_msg = DialogResult.No Then
                End If
            End If
        End Using
    End Sub
    Private Sub CB_ShowCompo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_ShowCompo.CheckedChanged
        ' The toolbar item mirrors the checkbox in both Checked and CheckState, then
        ' checkcheckstate applies the resulting combination.
        If CB_ShowCompo.Checked = True Then
            ToolStrip_Compo.Checked = True
            ToolStrip_Compo.CheckState = CheckState.Checked
        Else
            ToolStrip_Compo.Checked = False
            ToolStrip_Compo.CheckState = CheckState.Unchecked
        End If
        checkcheckstate()
    End Sub
    Private Sub NUD_maxlevel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_maxlevel.ValueChanged
        ' Any failure while refreshing the level panel or redrawing, for example before a section
        ' exists, is turned into a prompt to plot a section first.
        Try
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
            Trace_Figure()
        Catch ex As Exception
            MsgBox("Please plot an ODF section before adapting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub
    ''' <summary>
    ''' Structure used to calculate stdev for Orientation Density Function evaluation.
    ''' </summary>
    ''' <remarks></remarks>
    Structure statis
        ''' <summary>
        ''' Mean, variance and standard deviation, filled together by calcecartype.
        ''' </summary>
        Dim Moyenne As Single
        Dim Variance As Single
        Dim Ecartype As Single
    End Structure
    ''' <summary>
    ''' Calcul of the mean, variance and Stdev of an array of values.
    ''' </summary>
    ''' <param name="tab"></param>
    ''' <param name="arraysize"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function calcecartype(ByVal tab() As Single, ByVal arraysize As Integer) As statis
        'calcule l'ecart type du tableau de float tab de taille arraysize
        Dim result As statis
        ' arraysize is the last index, not the element count. The loops cover arraysize + 1
        ' values, the mean divides by arraysize + 1 and the variance by arraysize, giving the n-1
        ' sample variance. For {2, 4, 6} with arraysize 2, the mean is 12/3 = 4, the variance is
        ' (4 + 0 + 4)/2 = 4 and the deviation is 2.
        Dim moy As Single = 0.0
        Dim var As Single = 0.0
        Dim eca As Single = 0.0
        For t As Integer = 0 To arraysize
            moy = moy + tab(t)
        Next
        moy = moy / (arraysize + 1)
        For t As Integer = 0 To arraysize
            var = var + ((tab(t) - moy) ^ 2)
        Next
        var = var / arraysize
        eca = Math.Sqrt(var)
        result.Moyenne = moy
        result.Variance = var
        result.Ecartype = eca
        Return result
    End Function
    ''' <summary>
    ''' Not used anymore
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CB_DirProj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Instant plotting is unavailable while direct projection is selected and available
        ' otherwise.
        If RB_DirProj.Checked = True Then
            ToolStrip_InstantPlot.Enabled = False
        Else
            ToolStrip_InstantPlot.Enabled = True
        End If
    End Sub
    Private Sub ToolStripodfexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripodfexport.Click
        'save  ODF to text file... to be later imported into Labview...or Excel
        Dim le_fichier As String = DirName_TORVATRO & "\" & FileSansExt & "_ODF.txt"
        Dim Ecrivain As New IO.StreamWriter(le_fichier)
        Ecrivain.WriteLine("phi1  phi  phi2  f(g)")
        With lo_ODF_Sections
            ' phi1 is the outer loop and phi2 the inner one. Angles are index times step while fgt
            ' is read with 1-based indices, so with Pas_Phi1 = 5, i = 2 prints phi1 = 10 with
            ' fgt(3, j+1, k+1).
            For i As Integer = 0 To .Nb_Phi1 - 1
                For j As Integer = 0 To .Nb_Phi0 - 1
                    For k As Integer = 0 To .Nb_Phi2 - 1
                        Ecrivain.WriteLine((i * .Pas_Phi1).ToString() & "  " & (j * .Pas_Phi0).ToString() & "  " & (k * .Pas_Phi2).ToString() & "  " & .fgt(i + 1, j + 1, k + 1).ToString())
                    Next
                Next
            Next
        End With
        ' The writer is closed before the message so the file is complete when the user is told it
        ' exists.
        Ecrivain.Close()
        Dim reponse_msg As DialogResult
        Dim msg As String = le_fichier & " file has been created in your working directory"
        Dim MessageToBeAsked As New MessageBox(msg, False, True, "succes")
        reponse_msg = MessageToBeAsked.ShowDialog()
        If reponse_msg = DialogResult.Yes Then
        ElseIf reponse_msg = DialogResult.No Then
        End If
    End Sub
    Private Sub ExportODFToBinaryFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportODFToBinaryFileToolStripMenuItem.Click
        'to perspectives... in order to save ODF in a binary file format.
        'pas on conserve le format des .dat originaux...
        Dim le_fichier As String = DirName_TORVATRO & "\" & FileSansExt & "_ODF.FDO"
        Dim Headerline As String
        ' The binary layout is a 4-character tag, 80 default-valued Char fields, the three grid
        ' counts, the three steps, then the fgt values.
        Headerline = "FDO "
        Dim blazzligne(79) As Char
        Dim n As Integer = FreeFile()
        FileOpen(n, le_fichier, OpenMode.Binary, OpenAccess.Write)

        FilePut(n, Headerline)

        For l As Integer = 0 To 79
            FilePut(n, blazzligne(l))
        Next
        FilePut(n, lo_ODF_Sections.Nb_Phi1)
        FilePut(n, lo_ODF_Sections.Nb_Phi0)
        FilePut(n, lo_ODF_Sections.Nb_Phi2)
        FilePut(n, lo_ODF_Sections.Pas_Phi1)
        FilePut(n, lo_ODF_Sections.Pas_Phi0)
        FilePut(n, lo_ODF_Sections.Pas_Phi2)

        With lo_ODF_Sections
            ' Unlike the text export, phi1 varies fastest and phi2 slowest here, so a reader must
            ' loop k, j, i in that order to rebuild the grid.
            For k = 0 To .Nb_Phi2 - 1
                For j = 0 To .Nb_Phi0 - 1
                    For i = 0 To .Nb_Phi1 - 1
                        FilePut(n, .fgt(i + 1, j + 1, k + 1))
                    Next i
                Next j
            Next k
        End With

        ' The file number from FreeFile is released here. Any exception before this point leaves
        ' it open.
        FileClose(n)
    End Sub
End Class

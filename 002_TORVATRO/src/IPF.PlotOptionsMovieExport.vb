' Event handlers for the IPF form. They keep the plot-option panels and the three drawing-style
' check boxes consistent, and redraw or recompute on request. They also export inverse pole
' figures as a video, HDF5 image lists, a PowerPoint slide or a text grid. Most paths share
' form-level state. An orientation set is converted into lo_ORLI, turned into XIPF data by
' ODF_CLMN.ORLI_to_XIPF, then drawn by Routine_EXE, whose results are read back from
' Lo_xipf_trace.Les_figure_pole_inverse. The step counters N_Step_G and I_Step_G are set before
' long work and zeroed before fin_PGB.
Partial Public Class IPF
    Inherits System.Windows.Forms.Form

    Private Sub CB_colorchannel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_colorchannel.SelectedIndexChanged
        ' For EBSD or E_3D data with the first colour channel selected, the direct-projection
        ' colour bar button and its label are hidden. Any other data type or channel shows them.
        If ((TORVATRO_TYPE = "EBSD" Or TORVATRO_TYPE = "E_3D") And (CB_colorchannel.SelectedIndex = 0)) Then
            Me.btn_colorbar_InvPoleFig_Direct_Proj.Visible = False
            Me.Lbl_Colorbar_DirectProj.Visible = False
        Else
            Me.btn_colorbar_InvPoleFig_Direct_Proj.Visible = True
            Me.Lbl_Colorbar_DirectProj.Visible = True
        End If
    End Sub

    Private Sub RB_ODF_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ODF.CheckedChanged
        ' The ODF and direct-projection option panels are exclusive, so exactly one of them is
        ' visible after each change.
        If Me.RB_ODF.Checked = True Then
            Me.Panel_PlotOptions_ODF.Visible = True
            Me.Panel_PlotOptions_DirProj.Visible = False
        Else
            Me.Panel_PlotOptions_ODF.Visible = False
            Me.Panel_PlotOptions_DirProj.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Circle is exclusive with isolines and filled, which may be combined. Setting the other boxes
    ''' here re-enters their handlers. When circle is checked, isolines is cleared, and its handler
    ''' then sees circle already checked, so its all-off guard does not fire.
    ''' </summary>
    Private Sub CB_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_circle.CheckedChanged
        If Me.CB_circle.Checked = True Then
            Me.CB_Isolines.Checked = False
            Me.CB_Filled.Checked = False
        End If
        ' If the user clears the last remaining style, it is checked again, so at least one of the
        ' three styles always stays on.
        If Me.CB_Isolines.Checked = False And Me.CB_Filled.Checked = False And Me.CB_circle.Checked = False Then
            Me.CB_circle.Checked = True
        End If
    End Sub

    Private Sub CB_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Isolines.CheckedChanged
        If Me.CB_Isolines.Checked = True Then
            Me.CB_circle.Checked = False
        End If

        ' The level controls apply only to isolines. The ODF panel grows from 233 to 416 pixels to
        ' show them and shrinks when isolines is off.
        If Me.CB_Isolines.Checked = False Then
            Me.Panel_levels.Enabled = False
            Me.Panel_PlotOptions_ODF.Height = 233
        Else
            Me.Panel_levels.Enabled = True
            Me.Panel_PlotOptions_ODF.Height = 416
        End If

        ' This is the same all-off guard as for circle. Re-checking re-enters this handler, and
        ' the height is set to the taller value as well.
        If Me.CB_Isolines.Checked = False And Me.CB_Filled.Checked = False And Me.CB_circle.Checked = False Then
            Me.CB_Isolines.Checked = True
            Me.Panel_PlotOptions_ODF.Height = 416
        End If
    End Sub
    Private Sub CB_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Filled.CheckedChanged
        If Me.CB_Filled.Checked = True Then
            Me.CB_circle.Checked = False
        End If
        ' Filled keeps the same rule: clearing it while the other two styles are off checks it
        ' again.
        If Me.CB_Isolines.Checked = False And Me.CB_Filled.Checked = False And Me.CB_circle.Checked = False Then
            Me.CB_Filled.Checked = True
        End If
    End Sub

    Private Sub btn_redraw_2_Click(sender As Object, e As EventArgs) Handles btn_redraw_2.Click
        ' This button reruns the full Routine_EXE, while the four buttons below only call
        ' Trace_Figure.
        Call Routine_EXE()
    End Sub

    Private Sub btn_redraw_3_Click(sender As Object, e As EventArgs) Handles btn_redraw_1.Click, btn_redraw_4.Click, btn_redraw_3.Click, btn_redraw_6.Click
        Call Trace_Figure()
    End Sub

    Private Sub btn_Calculate_Click(sender As Object, e As EventArgs) Handles btn_Calculate.Click

        ' The step counters are set to three steps before Routine_EXE and cleared afterwards,
        ' before fin_PGB closes the progress display.
        N_Step_G = 3
        I_Step_G = 0
        Call Routine_EXE()
        N_Step_G = 0
        I_Step_G = 0
        Call fin_PGB()
    End Sub

    Private Sub CB_ShowCompo_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowCompo.CheckedChanged
        ' The menu item mirrors this check box, and both Checked and CheckState are set before
        ' checkcheckstate runs.
        If CB_ShowCompo.Checked = True Then
            Me.ToolStrip_Compo.Checked = True
            Me.ToolStrip_Compo.CheckState = CheckState.Checked
        Else
            Me.ToolStrip_Compo.Checked = False
            Me.ToolStrip_Compo.CheckState = CheckState.Unchecked
        End If
        Call checkcheckstate()
    End Sub

    Private Sub Add_all_one_image_Click(sender As Object, e As EventArgs) Handles Add_all_one_image.Click
        Call Add_all_one_image_report()
    End Sub

    Private Sub Btn_menu_Plotting_Click(sender As Object, e As EventArgs) Handles Btn_menu_Options.Click, Btn_menu_Plotting.Click
        Try
            ' Every button in the menu panel is reset to GhostWhite text with no border. Then the
            ' clicked button gets a one-pixel border and text in its own back colour. Any
            ' exception, such as a sender that is not a Button, is swallowed.
            Call color_bouton_menu(Me.FlowLayoutPanel10, 0)
            For Each Ctrl As Object In Me.FlowLayoutPanel10.Controls
                If TypeOf Ctrl Is Button Then
                    Ctrl.ForeColor = Color.GhostWhite
                    Ctrl.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim Bouton As Button = CType(sender, Button)
            ' FromArgb with 255 keeps the RGB of the back colour but forces it fully opaque.
            Dim la_couleur As Color = Color.FromArgb(255, Bouton.BackColor)
            Bouton.ForeColor = la_couleur
            Bouton.FlatAppearance.BorderColor = la_couleur
            Bouton.FlatAppearance.BorderSize = 1
            Select Case Bouton.Name
                Case "Btn_menu_Plotting"
                    Tab_Control_IPF.SelectedTab = Me.Tab_Plotting
                Case "Btn_menu_Options"
                    Tab_Control_IPF.SelectedTab = Me.Tab_Options
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btn_plot_list_Click(sender As Object, e As EventArgs) Handles btn_plot_list.Click
        ' The order matters because each call consumes the state the previous one left. The
        ' selected set becomes lo_ORLI, that becomes XIPF data, and only then can Routine_EXE draw
        ' it.
        lo_ORLI = lo_vpsc.Convert_to_ORLI(Me.NUD_Select_Orientation_Set.Value)
        Call ODF_CLMN.ORLI_to_XIPF()
        Call Routine_EXE()
    End Sub
    Private Sub CB_keep_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_keep_scale.CheckedChanged
        ' Each toggle, checked or not, records the current minimum and maximum levels as the movie
        ' intensity range.
        Me.intens_min_movie = Me.NUD_minlevel.Value
        Me.intens_max_movie = Me.NUD_maxlevel.Value
    End Sub

    Private Sub btn_makemovie_Click(sender As Object, e As EventArgs) Handles btn_makemovie.Click
        ' The current level range is captured before the loop changes the selected orientation
        ' set.
        Me.intens_min_movie = Me.NUD_minlevel.Value
        Me.intens_max_movie = Me.NUD_maxlevel.Value

        Dim Figure_Bit As Bitmap
        Dim La_Figure_Bit_A_Imprimer As Bitmap
        Dim i As Integer

        Dim Lo_List_Of_Images_to_Save As New List(Of Bitmap)


        ' One image list is made per inverse pole figure. It is filled in the order of the visible
        ' picture boxes and later written as one HDF5 image list per figure.
        Dim Lo_List_Of_Images_to_Save_H5(Lo_xipf_trace.Les_figure_pole_inverse.Count - 1) As List(Of Bitmap)
        For i = 0 To Lo_xipf_trace.Les_figure_pole_inverse.Count - 1
            Lo_List_Of_Images_to_Save_H5(i) = New List(Of Bitmap)
        Next


        ' The selector is disabled while the loop below drives its value through every orientation
        ' set, and it is re-enabled at the end.
        Me.NUD_Select_Orientation_Set.Enabled = False

        ' The level values and colours have as many entries as the chosen number of levels, up to
        ' twelve text box and button pairs. The text is converted implicitly to Single, so
        ' non-numeric text throws.
        Dim nb_iso_val As Integer = Me.NUD_nblevel.Value
        Dim values_compo As Single() = New Single(nb_iso_val - 1) {}
        Dim colors_compo As Color() = New Color(nb_iso_val - 1) {}

        ' The nested tests fall through from the highest needed index down to zero. With 3 levels,
        ' the tests against 1 and 2 pass and the test against 3 fails, so indexes 2, 1 and 0 are
        ' filled.
        If Me.NUD_nblevel.Value <> 1 Then
            If Me.NUD_nblevel.Value <> 2 Then
                If Me.NUD_nblevel.Value <> 3 Then
                    If Me.NUD_nblevel.Value <> 4 Then
                        If Me.NUD_nblevel.Value <> 5 Then
                            If Me.NUD_nblevel.Value <> 6 Then
                                If Me.NUD_nblevel.Value <> 7 Then
                                    If Me.NUD_nblevel.Value <> 8 Then
                                        If Me.NUD_nblevel.Value <> 9 Then
                                            If Me.NUD_nblevel.Value <> 10 Then
                                                If Me.NUD_nblevel.Value <> 11 Then
                                                    values_compo(11) = Me.TextBox12.Text
                                                    colors_compo(11) = Me.Button12.BackColor
                                                End If
                                                values_compo(10) = Me.TextBox11.Text
                                                colors_compo(10) = Me.Button11.BackColor
                                            End If
                                            values_compo(9) = Me.TextBox10.Text
                                            colors_compo(9) = Me.Button10.BackColor
                                        End If
                                        values_compo(8) = Me.TextBox9.Text
                                        colors_compo(8) = Me.Button9.BackColor
                                    End If
                                    values_compo(7) = Me.TextBox8.Text
                                    colors_compo(7) = Me.Button8.BackColor
                                End If
                                values_compo(6) = Me.TextBox7.Text
                                colors_compo(6) = Me.Button7.BackColor
                            End If
                            values_compo(5) = Me.TextBox6.Text
                            colors_compo(5) = Me.Button6.BackColor
                        End If
                        values_compo(4) = Me.TextBox5.Text
                        colors_compo(4) = Me.Button5.BackColor
                    End If
                    values_compo(3) = Me.TextBox4.Text
                    colors_compo(3) = Me.Button4.BackColor
                End If
                values_compo(2) = Me.TextBox3.Text
                colors_compo(2) = Me.Button3.BackColor
            End If
            values_compo(1) = Me.TextBox2.Text
            colors_compo(1) = Me.Button2.BackColor
        End If
        values_compo(0) = Me.TextBox1.Text
        colors_compo(0) = Me.Button1.BackColor

        ' Each orientation set, numbered from 1, is selected, converted and fully redrawn before
        ' its frame and images are captured.
        For i = 1 To lo_vpsc.Nb_Orli

            Me.NUD_Select_Orientation_Set.Value = i
            lo_ORLI = lo_vpsc.Convert_to_ORLI(i)
            Call ODF_CLMN.ORLI_to_XIPF()
            Call Routine_EXE()

            If Me.CB_make_movie.Checked = True Then

                ' The arrays have one more slot than there are controls, so at least one slot
                ' stays 0. The minus one on the distinct counts discounts that zero. For example,
                ' visible controls at X 3, 303 and 603 in one row give 3 columns and 1 row.
                Dim X01 As Integer() = New Integer(Me.FlowLayoutPanel1.Controls.Count) {}
                Dim Y01 As Integer() = New Integer(Me.FlowLayoutPanel1.Controls.Count) {}
                Dim J As Integer = -1
                For Each Ctrls As Control In Me.FlowLayoutPanel1.Controls
                    If (Ctrls.Visible = True) Then
                        J += 1
                        X01(J) = Ctrls.Location.X
                        Y01(J) = Ctrls.Location.Y
                    End If
                Next
                Dim L_Comp01 = X01.Distinct().Count - 1
                Dim C_Comp01 = Y01.Distinct().Count - 1

                ' The frame canvas holds one print-sized cell per column and row of the on-screen
                ' layout.
                Figure_Bit = New Bitmap(la_taille_FdP_Print.Width * L_Comp01, la_taille_FdP_Print.Height * C_Comp01, Imaging.PixelFormat.Format32bppArgb)
                Dim G1 As Graphics = Graphics.FromImage(Figure_Bit)
                Dim compt02 = 0
                For Each La_Figure_Pole_Inverse As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse

                    ' Each figure gets its own copies of the level and colour arrays rather than
                    ' sharing one array.
                    La_Figure_Pole_Inverse.Levels = CType(values_compo.Clone(), Single())
                    La_Figure_Pole_Inverse.Couleurs = CType(colors_compo.Clone(), Color())

                    compt02 += 1

                    La_Figure_Bit_A_Imprimer = Me.Trace_Figure_papier(La_Figure_Pole_Inverse)
                    ' Figure k, counted from 1, is tiled at column (k-1) Mod columns and row
                    ' Int((k-1)/columns). With 3 columns, the fourth figure lands at column 0, row
                    ' 1.
                    G1.DrawImage(La_Figure_Bit_A_Imprimer, New Rectangle(((compt02 - 1) Mod L_Comp01) * La_Figure_Bit_A_Imprimer.Width, CInt(Int((compt02 - 1) / L_Comp01) * La_Figure_Bit_A_Imprimer.Height), La_Figure_Bit_A_Imprimer.Width, La_Figure_Bit_A_Imprimer.Height))
                    ' Each printed bitmap is freed once drawn. The composite frames are all kept
                    ' in memory until the video is written.
                    La_Figure_Bit_A_Imprimer.Dispose()

                Next
                G1.Dispose()
                Lo_List_Of_Images_to_Save.Add(Figure_Bit)
            End If

            If Me.CB_add_images_in_h5.Checked = True Then
                Dim u = -1
                For Each Ctrls As Control In Me.FlowLayoutPanel1.Controls
                    ' The u-th visible picture box feeds the u-th per-figure list. Its displayed
                    ' Image object is added as the bitmap for this orientation set.
                    If TypeOf Ctrls Is PictureBox And Ctrls.Visible = True Then
                        u += 1
                        Dim Fig_tanp = CType(Ctrls, PictureBox).Image
                        Lo_List_Of_Images_to_Save_H5(u).Add(CType(Fig_tanp, Bitmap))
                    End If
                Next
            End If
        Next

        If Me.CB_make_movie.Checked = True Then
            ' One frame per orientation set is encoded into Inverse_Pole_Figures.mp4 at the chosen
            ' frames per second.
            Call TORVATRO_Video.make_mpg4_from_image(Lo_List_Of_Images_to_Save, "Inverse_Pole_Figures.mp4", CInt(Me.NUD_Orientation_Set_Frames_per_sec.Value))
        End If

        Call debut_PGB("Saving the Images in h5atex file", 0, 0)
        ' The progress total is the number of figures, and I_Step_G below counts them from 1.
        N_Step_G = Lo_xipf_trace.Les_figure_pole_inverse.Count

        If Me.CB_add_images_in_h5.Checked = True Then

            ' The data file is opened read-write, and the MOVIE group under the current data set
            ' is opened. That group must already exist.
            Dim filgroupe = H5FOpenUTF8(datafilefull_TORVATRO, HDF.PInvoke.H5F.ACC_RDWR, 0)
            Dim groupe = HDF.PInvoke.H5G.open(filgroupe, "/" + H5_data_set_to_be_open + "/MOVIE/")


            For i01 = 0 To Lo_xipf_trace.Les_figure_pole_inverse.Count - 1

                I_Step_G = i01 + 1

                ' The new name number is one more than the count of existing names
                ' ImageList_Inverse_Pole_Figures_1 to _2000. If _1 and _2 exist, this figure's
                ' list is written as _3. It is recomputed for each figure, so consecutive figures
                ' get consecutive numbers.
                Dim numero_image_h5 As Integer = 1
                For i02 = 1 To 2000
                    If HDF.PInvoke.H5L.exists(groupe, "ImageList_Inverse_Pole_Figures_" + i02.ToString) > 0 Then
                        numero_image_h5 += 1
                    End If
                Next
                write_imagelist(groupe, "ImageList_Inverse_Pole_Figures_" + numero_image_h5.ToString, Lo_List_Of_Images_to_Save_H5(i01))
            Next
            ' The group handle is closed before the file and any objects still open on it.
            HDF.PInvoke.H5G.close(groupe)
            Call H5_CloseAllObjects(filgroupe)
        End If


        Me.NUD_Select_Orientation_Set.Enabled = True

        I_Step_G = 0
        N_Step_G = 0
        Call fin_PGB()
    End Sub


    Private Sub ExportToPowerpointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToPowerpointToolStripMenuItem.Click
        Call IPF_to_PPT()
    End Sub

    Private Sub IPF_to_PPT()
        Dim Figure_Bit As Bitmap
        Dim La_Figure_Bit_A_Imprimer As Bitmap
        Dim compt02 As Integer

        Using lo_Dialog = New SaveFileDialog()

            lo_Dialog.Filter = "PowerPoint File (*.pptx)|*.pptx"
            lo_Dialog.Title = "Save PowerPoint File"
            lo_Dialog.DefaultExt = "pptx"
            ' The default file name is the data file name without extension followed by a
            ' yyyyMMdd_HHmmss timestamp.
            lo_Dialog.FileName = H5TORVATRO_File_Info.filename_sans_ext + DateTime.Now.ToString("yyyyMMdd_HHmmss") + ".pptx"

            If lo_Dialog.ShowDialog() = DialogResult.OK Then

                Dim Lo_List_Of_Images_to_Save As New List(Of Bitmap)

                ' All figures go in a single row, one column per figure. The canvas is the IPF
                ' print size wide times the figure count.
                Dim L_Comp01 = 1
                Dim C_Comp01 = Lo_xipf_trace.Les_figure_pole_inverse.Count

                Figure_Bit = New Bitmap(la_taille_IPF_Print.Width * C_Comp01, la_taille_IPF_Print.Height * L_Comp01, Imaging.PixelFormat.Format32bppArgb)
                Dim G1 As Graphics = Graphics.FromImage(Figure_Bit)
                compt02 = 0
                For Each La_Figure_Pole_Inverse In Lo_xipf_trace.Les_figure_pole_inverse
                    compt02 += 1

                    La_Figure_Bit_A_Imprimer = Me.Trace_Figure_papier(La_Figure_Pole_Inverse)
                    ' Figure k, counted from 1, is drawn at x = (k-1) times the figure width, with
                    ' y fixed at 0.
                    G1.DrawImage(La_Figure_Bit_A_Imprimer, New Rectangle((compt02 - 1) * La_Figure_Bit_A_Imprimer.Width, 0, La_Figure_Bit_A_Imprimer.Width, La_Figure_Bit_A_Imprimer.Height))
                    La_Figure_Bit_A_Imprimer.Dispose()

                Next
                G1.Dispose()

                ' The list holds one combined bitmap, which is passed to the PowerPoint export.
                Lo_List_Of_Images_to_Save.Add(Figure_Bit)

                To_powerpoint.ExportBitmapsToPowerPoint(Lo_List_Of_Images_to_Save, lo_Dialog.FileName)

                Dim ttext = "The file: " + lo_Dialog.FileName + " has been saved in your working directory."
                Dim use_my_yes_no = True
                Dim show_canceled_button = True
                ' A custom MessageBox class, constructed with yes/no and cancel options, is used
                ' to confirm the saved file.
                Dim mess = New MessageBox(ttext, use_my_yes_no, show_canceled_button, "succes")
                Dim Reponse = mess.ShowDialog()
                If Reponse = DialogResult.Yes Then

                ElseIf Reponse = DialogResult.No Then
                    Return
                End If


            End If
        End Using
    End Sub


    Private Sub SaveAsTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsTextFileToolStripMenuItem.Click

        SaveFileDialog_IPF.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog_IPF.InitialDirectory = DirName_TORVATRO
        ' The default name takes the first eight characters of the base file name, then "_IPF_",
        ' then the three xyz components of the marked figure joined together. Components 0, 0 and
        ' 1 give a name ending in _IPF_001.txt.
        SaveFileDialog_IPF.FileName = Strings.Left(FileSansExt, 8) + "_IPF_" + Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1).xyz(0).ToString + Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1).xyz(1).ToString + Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1).xyz(2).ToString + ".txt"

        If SaveFileDialog_IPF.ShowDialog = DialogResult.OK Then
            Dim FlotW As New System.IO.StreamWriter(SaveFileDialog_IPF.FileName)
            FlotW.WriteLine("phi ; khi ; intens ")
            ' La_Figure_Marque is 1-based, so the figure at index minus one is the one exported.
            With Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1)
                ' After a header line, one row is written per grid cell, over Nbe_Cour by
                ' Nbe_Cases cells, both counted from 1. Each row gives phi, khi and intensity
                ' separated by " ; ".
                For i = 1 To .Nbe_Cour
                    For j = 1 To .Nbe_Cases
                        FlotW.WriteLine(.Phi_reg(i, j).ToString + " ; " + .khi_reg(i, j).ToString + " ; " + .intensite_reg(i, j).ToString)
                    Next j
                Next i
            End With
            ' Closing the writer flushes the buffered rows to the file.
            FlotW.Close()
        End If
    End Sub

End Class

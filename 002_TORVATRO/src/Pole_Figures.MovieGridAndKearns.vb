' Provides the pole-figure window's handlers for its side menu, its orientation-set playback, a
' movie and HDF5 image export, grid validation and Kearns factors. Changing orientation set always
' runs the same chain: lo_VPSC.Convert_to_ORLI fills lo_ORLI, ODF_CLMN.ORLI_to_XIPF is called, and
' Routine_EXE redraws the figures shown in FlowLayoutPanel1. btn_makemovie_Click repeats that
' chain for every set and collects the redrawn figures, either as tiled frames for an MP4 or as
' per-figure image lists written into the open HDF5 file. Calcul_Kearns integrates the basal pole
' figure of a hexagonal phase over its regular grid.
Imports System.Drawing.Imaging
Imports HDF.PInvoke

Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    'phase en erreur.
    Structure statis
        Public Moyenne As Single
        Public Variance As Single
        Public Ecartype As Single
    End Structure
    ''' <summary>
    ''' One handler serves three menu buttons; it resets the look of every button in
    ''' FlowLayoutPanel10 and then highlights only the clicked one, so exactly one menu appears
    ''' selected.
    ''' </summary>
    Private Sub Btn_menu_Plotting_Click(sender As System.Object, e As System.EventArgs) Handles Btn_menu_Plotting.Click, Btn_menu_Options.Click, Btn_menu_Factor.Click
        'grise tous les menus
        Try
            color_bouton_menu(FlowLayoutPanel10, 0)
            For Each Ctrl_menu As Object In FlowLayoutPanel10.Controls
                If TypeOf Ctrl_menu Is Button Then
                    Ctrl_menu.ForeColor = Color.GhostWhite
                    Ctrl_menu.FlatAppearance.BorderSize = 0
                End If
            Next
            'puis colore le menu sélectionné par l"utilisateur
            Dim Btn As Button
            Btn = CType(sender, Button)
            Dim Clr_Fore As Color
            ' Reuses the button's back color with alpha forced to 255, so the highlighted text and
            ' border are opaque even if BackColor is translucent.
            Clr_Fore = Color.FromArgb(255, Btn.BackColor)
            Btn.ForeColor = Clr_Fore
            Btn.FlatAppearance.BorderColor = Clr_Fore
            Btn.FlatAppearance.BorderSize = 1

            ' Dispatch on the control name, so a button renamed in the designer would still be
            ' highlighted but would no longer switch tabs.
            Select Case Btn.Name
                Case "Btn_menu_Plotting"
                    Tab_Control_PF.SelectedTab = Plotting
                Case "Btn_menu_Options"
                    Tab_Control_PF.SelectedTab = Advanced_Plotting
                Case "Btn_menu_Factor"
                    Tab_Control_PF.SelectedTab = Orientation_Factor
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_Select_Orientation_Set_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Select_Orientation_Set.ValueChanged
    End Sub

    ''' <summary>
    ''' Same three-step chain as btn_plot_list_Click, run for the set number currently in
    ''' NUD_Select_Orientation_Set.
    ''' </summary>
    Private Sub Btn_Select_Orientation_Set_Click(sender As System.Object, e As System.EventArgs)
        lo_ORLI = lo_VPSC.Convert_to_ORLI(NUD_Select_Orientation_Set.Value)
        ODF_CLMN.ORLI_to_XIPF()
        Routine_EXE()
    End Sub

    Private Sub btn_plot_list_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plot_list.Click
        lo_ORLI = lo_VPSC.Convert_to_ORLI(NUD_Select_Orientation_Set.Value)
        ODF_CLMN.ORLI_to_XIPF()
        Routine_EXE()
    End Sub

    ''' <summary>
    ''' Copies the current min and max level spinners into the movie intensity range when the
    ''' checkbox is toggled.
    ''' </summary>
    Private Sub CB_keep_scale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_keep_scale.CheckedChanged
        intens_min_movie = NUD_minlevel.Value
        intens_max_movie = NUD_maxlevel.Value
    End Sub

    ''' <summary>
    ''' Steps through every orientation set, redraws the figures for each, and optionally assembles
    ''' movie frames and per-figure image lists; the set selector is disabled for the duration and
    ''' re-enabled at the end.
    ''' </summary>
    Private Sub btn_makemovie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_makemovie.Click
        intens_min_movie = NUD_minlevel.Value
        intens_max_movie = NUD_maxlevel.Value
        Dim bmpout As Bitmap
        Dim top_layout_bmp As Bitmap
        Dim ncol, nrow As Integer

        Dim ImgListmv As New List(Of Bitmap)
        ' One image list per pole figure; index n later receives the n-th visible PictureBox of
        ' each redraw.
        Dim ImgListListH5(Lo_xipf_trace.Les_figure_pole.Count - 1) As List(Of Bitmap)
        For a = 0 To Lo_xipf_trace.Les_figure_pole.Count - 1
            ImgListListH5(a) = New List(Of Bitmap)()
        Next
        NUD_Select_Orientation_Set.Enabled = False
        Dim nlevel As Integer
        nlevel = NUD_nblevel.Value
        Dim lelevel(nlevel - 1) As Single
        Dim lescouleurs(nlevel - 1) As Color
        ' Nested tests fill the level and color arrays from the highest used index down to 0; for
        ' NUD_nblevel = 3 the tests against 1 and 2 pass and the one against 3 fails, so indices
        ' 2, 1 and 0 are filled from boxes 3, 2 and 1. The level text is converted implicitly to
        ' Single.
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
                                                    lelevel(11) = TB_Isoline_Level_12.Text
                                                    lescouleurs(11) = Btn_Isoline_Color_12.BackColor
                                                End If
                                                lelevel(10) = TB_Isoline_Level_11.Text
                                                lescouleurs(10) = Btn_Isoline_Color_11.BackColor
                                            End If
                                            lelevel(9) = TB_Isoline_Level_10.Text
                                            lescouleurs(9) = Btn_Isoline_Color_10.BackColor
                                        End If
                                        lelevel(8) = TB_Isoline_Level_9.Text
                                        lescouleurs(8) = Btn_Isoline_Color_9.BackColor
                                    End If
                                    lelevel(7) = TB_Isoline_Level_8.Text
                                    lescouleurs(7) = Btn_Isoline_Color_8.BackColor
                                End If
                                lelevel(6) = TB_Isoline_Level_7.Text
                                lescouleurs(6) = Btn_Isoline_Color_7.BackColor
                            End If
                            lelevel(5) = TB_Isoline_Level_6.Text
                            lescouleurs(5) = Btn_Isoline_Color_6.BackColor
                        End If
                        lelevel(4) = TB_Isoline_Level_5.Text
                        lescouleurs(4) = Btn_Isoline_Color_5.BackColor
                    End If
                    lelevel(3) = TB_Isoline_Level_4.Text
                    lescouleurs(3) = Btn_Isoline_Color_4.BackColor
                End If
                lelevel(2) = TB_Isoline_Level_3.Text
                lescouleurs(2) = Btn_Isoline_Color_3.BackColor
            End If
            lelevel(1) = TB_Isoline_Level_2.Text
            lescouleurs(1) = Btn_Isoline_Color_2.BackColor
        End If
        lelevel(0) = TB_Isoline_Level_1.Text
        lescouleurs(0) = Btn_Isoline_Color_1.BackColor

        For i = 1 To lo_VPSC.Nb_Orli
            ' Setting the spinner value raises its ValueChanged event before the set is converted
            ' and redrawn.
            NUD_Select_Orientation_Set.Value = i
            lo_ORLI = lo_VPSC.Convert_to_ORLI(i)
            ODF_CLMN.ORLI_to_XIPF()
            Routine_EXE()
            'si j'assemble les figures de pole en une seule image pour faire la movie
            If CB_make_movie.Checked = True Then
                ' Arrays get one slot more than there are controls, so at least one slot is never
                ' written and stays 0.
                Dim tab_posx(FlowLayoutPanel1.Controls.Count) As Integer
                Dim tab_posy(FlowLayoutPanel1.Controls.Count) As Integer
                Dim nfig As Integer = -1

                For Each transfert_figure_controler As Control In FlowLayoutPanel1.Controls
                    If transfert_figure_controler.Visible Then
                        nfig += 1
                        tab_posx(nfig) = transfert_figure_controler.Location.X
                        tab_posy(nfig) = transfert_figure_controler.Location.Y
                    End If
                Next
                ' The untouched 0 entries are one of the distinct values, hence the subtraction;
                ' visible figures at x = 3 and 300 give {3, 300, 0}, three distinct values and
                ' ncol = 2.
                ncol = tab_posx.Distinct.Count - 1
                nrow = tab_posy.Distinct.Count - 1
                top_layout_bmp = New Bitmap(la_taille_FdP_Print.Width * ncol, la_taille_FdP_Print.Height * nrow, PixelFormat.Format32bppArgb)
                Dim top_layout_G As Graphics = Graphics.FromImage(top_layout_bmp)
                Dim a_fig As Integer = 0
                For Each fig In Lo_xipf_trace.Les_figure_pole
                    ' Each figure gets its own copy of the level and color arrays, so no two
                    ' figures share one array.
                    fig.Levels = CType(lelevel.Clone, Single())
                    fig.Couleurs = CType(lescouleurs.Clone, System.Drawing.Color())
                    a_fig += 1
                    bmpout = Plot_PF_Papier(fig, True)
                    top_layout_G.DrawImage(bmpout, _
                       New Rectangle(((a_fig - 1) Mod ncol) * bmpout.Width, Int((a_fig - 1) / ncol) * bmpout.Height, bmpout.Width, bmpout.Height))
                    ' The per-figure bitmap is released once copied, while the assembled frame is
                    ' kept in ImgListmv for the video.
                    bmpout.Dispose()
                Next
                top_layout_G.Dispose()
                ImgListmv.Add(top_layout_bmp)
            End If
            If CB_add_images_in_h5.Checked = True Then
                Dim pt As PictureBox
                Dim nfig As Integer = -1
                For Each ctrl_fig As Control In FlowLayoutPanel1.Controls
                    ' Only visible PictureBoxes count, and their order in the panel decides which
                    ' figure's list receives the image.
                    If TypeOf ctrl_fig Is PictureBox And ctrl_fig.Visible Then
                        nfig += 1
                        pt = ctrl_fig
                        Dim PF_Image As Image
                        PF_Image = pt.Image
                        ImgListListH5(nfig).Add(PF_Image)
                    End If
                Next
            End If
        Next
        If CB_make_movie.Checked = True Then
            ' Frames are encoded in the order the orientation sets were visited, at the spinner's
            ' frame rate.
            make_mpg4_from_image(ImgListmv, "Pole_Figures.mp4", NUD_Orientation_Set_Frames_per_sec.Value)
        End If
        debut_PGB("Saving the Images in h5atex file", 0, 0)
        N_Step_G = Lo_xipf_trace.Les_figure_pole.Count
        If CB_add_images_in_h5.Checked = True Then
            ' The data file is opened read-write and images go under the MOVIE group of the
            ' selected data set.
            Dim file As Int64 = HDF5Compat.H5FOpenUTF8(datafilefull_TORVATRO, H5F.ACC_RDWR, 0)
            Dim loc_id_img_list As Int64 = H5G.open(file, "/" + H5_data_set_to_be_open + "/MOVIE/")
            For pn As Integer = 0 To Lo_xipf_trace.Les_figure_pole.Count - 1
                I_Step_G = pn + 1
                Dim image_group_title_cpt As Integer = 1
                ' Counts existing ImageList_Pole_Figures_1 to _2000 links and names the new group
                ' one past that count; with _1 and _2 present the new group is _3. Each write adds
                ' a group, so the next figure gets the following number.
                For l As Integer = 1 To 2000
                    If H5L.exists(loc_id_img_list, "ImageList_Pole_Figures_" + l.ToString) > 0 Then
                        image_group_title_cpt += 1
                    End If
                Next
                write_imagelist(loc_id_img_list, "ImageList_Pole_Figures_" + image_group_title_cpt.ToString, ImgListListH5(pn))
            Next
            H5G.close(loc_id_img_list)
            Call h5_function_viewer.H5_CloseAllObjects(file)
        End If
        NUD_Select_Orientation_Set.Enabled = True
        ' Progress counters are reset whether or not images were written.
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub

    Private Sub ExportToPowerpointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToPowerpointToolStripMenuItem.Click
        PF_to_PPT()
    End Sub

    ''' <summary>
    ''' Rebuilds the level panel from the current max and min, then redraws; errors are ignored.
    ''' </summary>
    Private Sub CB_levelcolor_Textures_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Trace_Figure()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' arraysize is the last index, so arraysize + 1 values are averaged and the variance divides
    ''' by one fewer. For {1, 2, 3} with arraysize = 2: mean 6 / 3 = 2, variance (1 + 0 + 1) / 2 =
    ''' 1, standard deviation 1.
    ''' </summary>
    Private Function calcecartype(ByVal tab() As Single, ByVal arraysize As Integer) As statis
        Dim moyenne As Single
        Dim variance As Single
        Dim ecartype As Single
        moyenne = 0
        variance = 0
        ecartype = 0
        'calcul de la moyenne
        For j = 0 To arraysize 'on parcourt tous les elements de la colonnes cad tous les hkl
            moyenne = moyenne + tab(j)
        Next j
        moyenne = moyenne / (arraysize + 1)
        'calcul de la variance
        For j = 0 To arraysize 'on parcourt tous les elements de la colonnes cad tous les hkl
            variance = variance + (tab(j) - moyenne) ^ 2
        Next j
        variance = variance / (arraysize)
        'calcul de lecarttype
        ecartype = Math.Sqrt(variance)

        calcecartype.Moyenne = moyenne
        calcecartype.Variance = variance
        calcecartype.Ecartype = ecartype

    End Function

    ''' <summary>
    ''' Checks that the first three rows of every column hold numbers forming a non-zero vector,
    ''' painting cells blue when accepted and red at the first failure. The result is True only if
    ''' all columns pass; an empty grid or an early exit leaves the function value at its default
    ''' False, and a grid with fewer than three rows throws and yields False.
    ''' </summary>
    Public Function CtrldataGridView(ByVal la_DataGridView As DataGridView) As Boolean

        Dim strval As String
        Dim ctrlsomme As Single
        Dim ok_ctrl As Boolean
        ok_ctrl = False
        ' errphase is cleared up front and set to 1 on each rejection path.
        errphase = 0
        Try
            If la_DataGridView.ColumnCount = 0 Or la_DataGridView.RowCount = 0 Then
                Exit Function
            End If
            'on balaie toutes les colonnes
            For icol = 0 To la_DataGridView.ColumnCount - 1
                ctrlsomme = 0
                ' on balaie toutres lignes d'une colonne
                For iRow = 0 To 2
                    ok_ctrl = False
                    strval = CType(la_DataGridView.Rows(iRow).Cells(icol).Value, String)
                    If Not IsNumeric(strval) Then
                        errphase = 1
                        la_DataGridView.Rows(iRow).Cells(icol).Style.BackColor = Color.OrangeRed
                        Exit Function
                    Else
                        la_DataGridView.Rows(iRow).Cells(icol).Style.BackColor = Color.DodgerBlue
                    End If
                    ' Sum of squares of the three components; a column (0, 0, 0) falls under the
                    ' 0.001 threshold below, while (1, 0, 0) gives 1 and passes.
                    ctrlsomme += CType(strval, Double) * CType(strval, Double)
                    ok_ctrl = True
                Next
                If ctrlsomme < 0.001 Then
                    errphase = 1
                    la_DataGridView.Rows(0).Cells(icol).Style.BackColor = Color.OrangeRed
                    la_DataGridView.Rows(1).Cells(icol).Style.BackColor = Color.OrangeRed
                    la_DataGridView.Rows(2).Cells(icol).Style.BackColor = Color.OrangeRed
                    Exit Function
                Else
                    la_DataGridView.Rows(0).Cells(icol).Style.BackColor = Color.DodgerBlue
                    la_DataGridView.Rows(1).Cells(icol).Style.BackColor = Color.DodgerBlue
                    la_DataGridView.Rows(2).Cells(icol).Style.BackColor = Color.DodgerBlue
                End If
                ok_ctrl = True
            Next
        Catch ex As Exception
            ok_ctrl = False
        End Try
        CtrldataGridView = ok_ctrl
    End Function

    ''' <summary>
    ''' Any validated edit in the pole-figure grid turns off the redraw button.
    ''' </summary>
    Private Sub DataGridView_PoleFig_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_PoleFig.CellValidated
        ToolStripBtn_Redraw.Enabled = False
        'disable redraw button
    End Sub

    Private Sub ToolStripTB_Export_PF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fichPF As String
        Dim writer As System.IO.StreamWriter
        Dim question_creation As String
        fichPF = DirName_TORVATRO + "\" + FileSansExt + "_PF.txt"
        ' Opening and closing the writer at once leaves an empty file at that path, replacing any
        ' earlier content.
        writer = New System.IO.StreamWriter(fichPF)

        writer.Close()

        question_creation = fichPF + " file has been created in your working directory"
        Dim resultat As System.Windows.Forms.DialogResult
        Dim possib_Close As Boolean = False
        Dim possib_OK As Boolean = True

        ' Uses the project's own four-argument MessageBox dialog; every result simply ends the
        ' handler.
        Dim quest As New MessageBox(question_creation, possib_Close, possib_OK, "succes")
        resultat = quest.ShowDialog
        If resultat = System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        ElseIf resultat = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each factor stays at -1 unless there is at least one pole figure, the phase is Hexagonal and
    ''' a basal figure is found. The sums approximate the integral of intensity times the squared
    ''' direction cosine over the hemisphere, doubled for the full sphere and divided by 4π. Since
    ''' cos²χ + sin²χ(sin²φ + cos²φ) = 1, the three results add up to the plain normalized integral.
    ''' </summary>
    Private Sub Calcul_Kearns(ByRef Kearns_ND As Single, ByRef Kearns_TD As Single, ByRef Kearns_RD As Single)
        Kearns_ND = -1
        Kearns_TD = -1
        Kearns_RD = -1
        Dim hook_basal As Boolean = False
        Dim Fig_hook_Basal As Pole_Figure

        If Lo_xipf_trace.Les_figure_pole.Count >= 1 Then
            If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then
                For Each Fig As Pole_Figure In Lo_xipf_trace.Les_figure_pole
                    ' A figure counts as basal when its first two indices are 0 and its fourth is
                    ' positive; if several match, the last one is kept.
                    If Fig.hkl(0) = 0 AndAlso Fig.hkl(1) = 0 AndAlso Fig.hkl(3) > 0 Then
                        hook_basal = True
                        ' The regression arrays are reduced to 1×1 on the listed figure itself
                        ' before the deep clone is taken, so the original figure loses those
                        ' contents too.
                        ReDim Fig.bdf_inf_reg(0, 0)
                        ReDim Fig.bdf_sup_reg(0, 0)
                        ReDim Fig.Coef_Cor_reg(0, 0)
                        Fig_hook_Basal = Fig.DeepClone
                    End If
                Next
                If hook_basal Then
                    'calcul de Kearns ND
                    Dim somme As Double = 0
                    Dim sommeKHI As Double
                    For j As Integer = 1 To Fig_hook_Basal.Nbe_Cour
                        sommeKHI = 0
                        ' Trapezoid average of neighbouring cells around the ring, wrapping the
                        ' last cell onto the first; for four cells 1, 2, 3, 4 the terms are 1.5,
                        ' 2.5, 3.5, 2.5, which add up to 10, the plain sum.
                        For i = 1 To Fig_hook_Basal.Nbe_Cases 'cette partie permet de faire la moyenne
                            If i = Fig_hook_Basal.Nbe_Cases Then
                                sommeKHI += (Fig_hook_Basal.intensite_reg(j, i) + Fig_hook_Basal.intensite_reg(j, 1)) / 2
                            Else
                                sommeKHI += (Fig_hook_Basal.intensite_reg(j, i) + Fig_hook_Basal.intensite_reg(j, i + 1)) / 2
                            End If
                        Next
                        ' The ring's χ is read from column 1 of row j; cos²χ is the ND direction
                        ' cosine squared and sinχ the area weight.
                        somme += sommeKHI * Math.Cos(Fig_hook_Basal.khi_reg(j, 1) * rad) ^ 2 * Math.Sin(Fig_hook_Basal.khi_reg(j, 1) * rad)
                    Next
                    ' Multiplies by both angular steps scaled by rad to form the area element,
                    ' doubles for the other hemisphere and divides by 4π.
                    Kearns_ND = somme * 2 * Fig_hook_Basal.PasKhi * rad * Fig_hook_Basal.PasPhi * rad / 4 / Math.PI

                    'calcul de Kearns TD
                    somme = 0
                    For j As Integer = 1 To Fig_hook_Basal.Nbe_Cour
                        sommeKHI = 0
                        For i = 1 To Fig_hook_Basal.Nbe_Cases
                            If i = Fig_hook_Basal.Nbe_Cases Then
                                ' Each averaged pair is evaluated at the midpoint angle Phi_reg +
                                ' PasPhi / 2, matching the pair of cells it averages.
                                sommeKHI += (Fig_hook_Basal.intensite_reg(j, i) + Fig_hook_Basal.intensite_reg(j, 1)) / 2 * Math.Sin((Fig_hook_Basal.Phi_reg(j, i) + Fig_hook_Basal.PasPhi / 2) * rad) ^ 2
                            Else
                                sommeKHI += (Fig_hook_Basal.intensite_reg(j, i) + Fig_hook_Basal.intensite_reg(j, i + 1)) / 2 * Math.Sin((Fig_hook_Basal.Phi_reg(j, i) + Fig_hook_Basal.PasPhi / 2) * rad) ^ 2
                            End If
                        Next
                        ' The TD cosine squared is sin²χ sin²φ; with the sinχ area weight this
                        ' gives sin³χ, while the sin²φ factor was applied inside the ring sum.
                        somme += sommeKHI * Math.Sin(Fig_hook_Basal.khi_reg(j, 1) * rad) ^ 3
                    Next
                    Kearns_TD = somme * 2 * Fig_hook_Basal.PasKhi * rad * Fig_hook_Basal.PasPhi * rad / 4 / Math.PI

                    'calcul de Kearns RD
                    somme = 0
                    For j As Integer = 1 To Fig_hook_Basal.Nbe_Cour
                        sommeKHI = 0
                        For i = 1 To Fig_hook_Basal.Nbe_Cases
                            If i = Fig_hook_Basal.Nbe_Cases Then
                                sommeKHI += (Fig_hook_Basal.intensite_reg(j, i) + Fig_hook_Basal.intensite_reg(j, 1)) / 2 * Math.Cos((Fig_hook_Basal.Phi_reg(j, i) + Fig_hook_Basal.PasPhi / 2) * rad) ^ 2
                            Else
                                ' RD uses cos²φ in place of sin²φ; otherwise the sums are
                                ' identical to the TD pass.
                                sommeKHI += (Fig_hook_Basal.intensite_reg(j, i) + Fig_hook_Basal.intensite_reg(j, i + 1)) / 2 * Math.Cos((Fig_hook_Basal.Phi_reg(j, i) + Fig_hook_Basal.PasPhi / 2) * rad) ^ 2
                            End If
                        Next
                        somme += sommeKHI * Math.Sin(Fig_hook_Basal.khi_reg(j, 1) * rad) ^ 3
                    Next
                    Kearns_RD = somme * 2 * Fig_hook_Basal.PasKhi * rad * Fig_hook_Basal.PasPhi * rad / 4 / Math.PI
                End If
            End If
        End If
    End Sub
End Class

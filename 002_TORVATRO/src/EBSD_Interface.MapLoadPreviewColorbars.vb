' Event handlers for the EBSD_Interface form. Eight frame buttons each store a rotation matrix in
' mat_rot_frame and a code string in Oper_frame_deriv. One button reads saved maps from a results
' file into listmap. Legend and display controls redraw a map preview built from currentmap, and
' three check boxes start grain detection on demand. Colorbar buttons pass the current colorbar to
' the Colorbars dialog through lacolorbaractuelle and read the edited one back from lacolorbar, so
' the handlers share form-level fields instead of passing values to each other.
Imports System.Data.OleDb

Imports PureHDF
Imports Accord.Math
Imports Accord.Statistics
Imports System.IO


Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Each frame button follows the same order. frame_in_bleu first gives every button its _BLEU
    ''' image, then only the clicked button gets its _VERT image, so one button is marked at a time.
    ''' The EULER1D matrix goes through clean_mat_rot with a 1e-6 threshold before it is stored, and
    ''' btn_ref_PF shows the same code as Oper_frame_deriv. Here all three angles are 0.
    ''' </summary>
    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1_XG_YB_ZS.Click
        frame_in_bleu()
        btn_1_XG_YB_ZS.BackgroundImage = My.Resources._6_XG_YB_ZS_VERT
        mat_rot_frame = EULER1D(0, 0, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "6_XG_YB_ZS"
        btn_ref_PF.BackgroundImage = My.Resources._6_XG_YB_ZS_BLEU
    End Sub
    ''' <summary>
    ''' The four ZS buttons differ only in the first angle, stepping 0, PI/2, PI and -PI/2 in button
    ''' order. The second and third angles stay 0.
    ''' </summary>
    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2_XB_YD_ZS.Click
        frame_in_bleu()
        btn_2_XB_YD_ZS.BackgroundImage = My.Resources._5_XB_YD_ZS_VERT
        mat_rot_frame = EULER1D(PI / 2, 0, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "5_XB_YD_ZS"
        btn_ref_PF.BackgroundImage = My.Resources._5_XB_YD_ZS_BLEU
    End Sub
    Private Sub btn_3_Click(sender As Object, e As EventArgs) Handles btn_3_XD_YH_ZS.Click
        frame_in_bleu()
        btn_3_XD_YH_ZS.BackgroundImage = My.Resources._7_XD_YH_ZS_VERT
        mat_rot_frame = EULER1D(PI, 0, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "7_XD_YH_ZS"
        btn_ref_PF.BackgroundImage = My.Resources._7_XD_YH_ZS_BLEU
    End Sub
    Private Sub btn_4_Click(sender As Object, e As EventArgs) Handles btn_4_XH_YG_ZS.Click
        frame_in_bleu()
        btn_4_XH_YG_ZS.BackgroundImage = My.Resources._8_XH_YG_ZS_VERT
        mat_rot_frame = EULER1D(-PI / 2, 0, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "8_XH_YG_ZS"
        btn_ref_PF.BackgroundImage = My.Resources._8_XH_YG_ZS_BLEU
    End Sub
    ''' <summary>
    ''' The four ZR buttons set the second angle to PI and use first angles PI/2, PI, -PI/2 and 0 in
    ''' button order.
    ''' </summary>
    Private Sub btn_5_Click(sender As Object, e As EventArgs) Handles btn_5_XB_YG_ZR.Click
        frame_in_bleu()
        btn_5_XB_YG_ZR.BackgroundImage = My.Resources._2_XB_YD_ZR_VERT
        mat_rot_frame = EULER1D(PI / 2, PI, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "2_XB_YD_ZR"
        btn_ref_PF.BackgroundImage = My.Resources._2_XB_YD_ZR_BLEU
    End Sub
    Private Sub btn_6_Click(sender As Object, e As EventArgs) Handles btn_6_XD_YB_ZR.Click
        frame_in_bleu()
        btn_6_XD_YB_ZR.BackgroundImage = My.Resources._1_XD_YB_ZR_VERT
        mat_rot_frame = EULER1D(PI, PI, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "1_XD_YB_ZR"
        btn_ref_PF.BackgroundImage = My.Resources._1_XD_YB_ZR_BLEU
    End Sub
    Private Sub btn_7_Click(sender As Object, e As EventArgs) Handles btn_7_XH_YD_ZR.Click
        frame_in_bleu()
        btn_7_XH_YD_ZR.BackgroundImage = My.Resources._3_XH_YD_ZR_VERT
        mat_rot_frame = EULER1D(-PI / 2, PI, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "3_XH_YD_ZR"
        btn_ref_PF.BackgroundImage = My.Resources._3_XH_YD_ZR_BLEU
    End Sub
    Private Sub btn_8_Click(sender As Object, e As EventArgs) Handles btn_8_XG_YH_ZR.Click
        frame_in_bleu()
        btn_8_XG_YH_ZR.BackgroundImage = My.Resources._4_XG_YH_ZR_VERT
        mat_rot_frame = EULER1D(0, PI, 0)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)
        Oper_frame_deriv = "4_XG_YH_ZR"
        btn_ref_PF.BackgroundImage = My.Resources._4_XG_YH_ZR_BLEU

    End Sub

    ''' <summary>
    ''' Must run before the clicked button's image is set. Otherwise the button chosen before would
    ''' keep its _VERT image beside the new one.
    ''' </summary>
    Private Sub frame_in_bleu()
        btn_1_XG_YB_ZS.BackgroundImage = My.Resources._6_XG_YB_ZS_BLEU
        btn_2_XB_YD_ZS.BackgroundImage = My.Resources._5_XB_YD_ZS_BLEU
        btn_3_XD_YH_ZS.BackgroundImage = My.Resources._7_XD_YH_ZS_BLEU
        btn_4_XH_YG_ZS.BackgroundImage = My.Resources._8_XH_YG_ZS_BLEU

        btn_5_XB_YG_ZR.BackgroundImage = My.Resources._2_XB_YD_ZR_BLEU
        btn_6_XD_YB_ZR.BackgroundImage = My.Resources._1_XD_YB_ZR_BLEU
        btn_7_XH_YD_ZR.BackgroundImage = My.Resources._3_XH_YD_ZR_BLEU
        btn_8_XG_YH_ZR.BackgroundImage = My.Resources._4_XG_YH_ZR_BLEU

    End Sub

    ''' <summary>
    ''' Reads a results file field by field with FileGetObject on file number 55. Each read must
    ''' match the file layout in both type and order: one wrong type shifts every later read and
    ''' breaks the remaining maps.
    ''' </summary>
    Private Sub btn_load_maps_Click(sender As Object, e As EventArgs) Handles btn_load_maps.Click
        Dim tailletypemap As Integer
        Dim taillebitmap As Integer
        Dim COOULA, COULR, COULV, COULB As Byte
        OpenFileDialog_resu_ebsd.Multiselect = False
        OpenFileDialog_resu_ebsd.Filter = "TORVATRO files (*.resu.torvatro)|*.resu.torvatro"
        OpenFileDialog_resu_ebsd.InitialDirectory = DirName_TORVATRO
        If OpenFileDialog_resu_ebsd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim photodirname As String = Path.GetDirectoryName(OpenFileDialog_resu_ebsd.FileName)
            Dim photoname As String = Path.GetFullPath(OpenFileDialog_resu_ebsd.FileName)
            Dim extension As String = Mid(photoname, Len(photoname) - 2, 4)

            ' Closes file number 55 in case an earlier read left it open, because FileOpen fails
            ' on a file number that is already in use.
            FileClose(55)
            Dim ma_string As String
            Dim nom_nosuffix As String = Path.GetFileNameWithoutExtension(OpenFileDialog_resu_ebsd.FileName)
            Dim ches As String = photoname
            FileOpen(55, ches, OpenMode.Binary)
            Try
            ma_string = ""
            ' The first stored object must be the string "ATEXFILE" and the second the results
            ' tag. On either mismatch a message is shown and Exit Sub leaves, and the Finally
            ' block still closes the file.
            FileGetObject(55, ma_string)
            If ma_string <> "ATEXFILE" Then
                Dim TEST001 = (New MessageBox("This file is not a TORVATRO file", False, False, "echec")).ShowDialog()
                Select Case TEST001
                    Case Windows.Forms.DialogResult.Yes

                    Case Windows.Forms.DialogResult.No

                End Select
                Exit Sub
            End If
            FileGetObject(55, ma_string)
            If ma_string <> "CODE_TORVATRO_DEB RESU" Then
                Dim TEST001 = (New MessageBox("This file is not a TORVATRO results file", False, False, "echec")).ShowDialog()
                Select Case TEST001
                    Case Windows.Forms.DialogResult.Yes

                    Case Windows.Forms.DialogResult.No

                End Select
                Exit Sub
            End If

            Dim lecodefich As Single
            ' The stored Single code ties the results to the data set in lo_EBSD. The exact
            ' inequality test rejects the file on any difference.
            FileGetObject(55, lecodefich)
            If lecodefich <> lo_EBSD.lecodefichier Then
                Dim TEST001 = (New MessageBox("This results does not match with the openned data", False, False, "echec")).ShowDialog()
                Select Case TEST001
                    Case Windows.Forms.DialogResult.Yes

                    Case Windows.Forms.DialogResult.No

                End Select
                Exit Sub
            End If

            ' The progress display starts only after all three checks pass, so a rejected file
            ' never opens it.
            Call debut_PGB("Loading maps", 0, 0)
            Dim largeur_de_l_image As Integer
            ' The image size, pixel size and both tailletef values are read here only so the
            ' stream reaches the map count.
            FileGetObject(55, largeur_de_l_image)
            Dim hauteur_de_l_image As Integer
            FileGetObject(55, hauteur_de_l_image)
            Dim taillepx As Single
            FileGetObject(55, taillepx)
            Dim tailletefw As Single
            FileGetObject(55, tailletefw)
            Dim tailletefh As Integer
            FileGetObject(55, tailletefh)
            Dim nb_de_maps As Integer
            FileGetObject(55, nb_de_maps)
            ''_______________________________________________________
            'MAP
            For m = 0 To nb_de_maps - 1
                ' The progress maximum is nb_de_maps - 1, so with 4 maps the position runs 0, 1,
                ' 2, 3.
                Call active_PGB(m, nb_de_maps - 1, 0, 0)
                Dim M_map_n As New MAP

                ' This string and tailletypemap are read to keep the stream aligned. The map's own
                ' name comes from nommap further down.
                FileGetObject(55, ma_string)

                FileGetObject(55, tailletypemap)

                FileGetObject(55, M_map_n.leMin)
                FileGetObject(55, M_map_n.leMax)
                FileGetObject(55, M_map_n.lamoy)
                FileGetObject(55, taillebitmap)

                ' The buffer is filled with taillebitmap spaces because FileGet of a String in
                ' binary mode reads as many characters as the string already holds. A size of 5000
                ' reads exactly 5000 characters, which StringToImage turns into the map image.
                Dim buffer_chaine As String = New String(" ", taillebitmap)
                FileGet(55, buffer_chaine)
                M_map_n.limage = StringToImage(buffer_chaine)
                FileGetObject(55, M_map_n.colorbartype)
                FileGetObject(55, M_map_n.pathmap)
                FileGetObject(55, M_map_n.nommap)
                FileGetObject(55, M_map_n.unite)
                FileGetObject(55, M_map_n.titre)
                FileGetObject(55, M_map_n.legendetype)

                FileGetObject(55, M_map_n.nbcolorbound)
                FileGetObject(55, M_map_n.IPFcolorcode)
                FileGetObject(55, M_map_n.leMinDelaMap)
                FileGetObject(55, M_map_n.leMaxDelaMap)
                FileGetObject(55, M_map_n.lamoyDelaMap)

                FileGetObject(55, M_map_n.lesdonneesdelamap)

                ' The colour array is sized to the data grid. For example, data of 200 by 150
                ' gives indices 0..199 by 0..149. It is only allocated here, not filled.
                ReDim M_map_n.lescouleurdelamap(M_map_n.lesdonneesdelamap.GetLength(0) - 1, M_map_n.lesdonneesdelamap.GetLength(1) - 1)

                ' taillebitmap is reused here as the colour count. Each colour is four bytes in
                ' alpha, red, green, blue order, matching the argument order of Color.FromArgb. A
                ' count of 0 gives an empty array and skips the loop.
                FileGetObject(55, taillebitmap)
                ReDim M_map_n.scale_couleurs(taillebitmap - 1)
                For CO = 0 To taillebitmap - 1
                    FileGetObject(55, COOULA)
                    FileGetObject(55, COULR)
                    FileGetObject(55, COULV)
                    FileGetObject(55, COULB)
                    M_map_n.scale_couleurs(CO) = Color.FromArgb(COOULA, COULR, COULV, COULB)
                Next CO
                FileGetObject(55, M_map_n.scale_intervals)

                ' A map whose nommap already exists in listmap is not added, so the copy loaded
                ' first is kept. Its record has still been read in full above, so the next map
                ' starts at the right place in the stream.
                Dim map_deja_existante As Boolean = False
                For Each map_ As MAP In listmap
                    If M_map_n.nommap = map_.nommap Then
                        map_deja_existante = True
                    End If
                Next
                If map_deja_existante = False Then
                    listmap.Add(M_map_n)
                End If
                M_map_n = Nothing
            Next
            ' The list view is rebuilt once, after every map has been read.
            CreateMyListView()
            Finally
                FileClose(55)
            End Try
        End If

        ' The Exit Sub paths above return before this line, and also before debut_PGB was called.
        Call fin_PGB()
    End Sub

    ''' <summary>
    ''' Detection runs only when the box becomes checked while GrSize is still Nothing; unchecking
    ''' does nothing. N_Step_G and I_Step_G are set to 5 and 0 before the call and both reset to 0
    ''' after it.
    ''' </summary>
    Private Sub CB_Show_Aver_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Aver.CheckedChanged
        If GrSize Is Nothing And CB_Show_Aver.Checked = True Then
            Dim detect_gr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            detect_gr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
    End Sub

    ''' <summary>
    ''' This handler also fires when CB_local_info_show_lattice changes, but it tests
    ''' CB_Show_Grav.Checked. Changing the lattice box therefore starts detection only if
    ''' CB_Show_Grav is already checked and GrSize is Nothing.
    ''' </summary>
    Private Sub CB_Show_Grav_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Grav.CheckedChanged, CB_local_info_show_lattice.CheckedChanged
        If GrSize Is Nothing And CB_Show_Grav.Checked = True Then
            Dim detect_gr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            detect_gr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
    End Sub
    ''' <summary>
    ''' Same guard and step counters as the two handlers above, keyed to CB_Show_AllP.
    ''' </summary>
    Private Sub CB_Show_AllP_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_AllP.CheckedChanged
        If GrSize Is Nothing And CB_Show_AllP.Checked = True Then
            Dim detect_gr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            detect_gr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the preview from currentmap with savemapasclipboard2. Only the fourth argument
    ''' follows a control, CB_Map_Only, and the other flags are fixed. Any exception is discarded
    ''' before the assignment, so the picture box keeps its previous image.
    ''' </summary>
    Private Sub map_preview()

        Try
            PB_map_preview.Refresh()
            PB_map_preview.BackgroundImage = savemapasclipboard2(currentmap, False, True, CB_Map_Only.Checked, False)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every legend, shadow, map-only, notation, distribution, name and logo box shares this
    ''' handler, so each click redraws the whole preview.
    ''' </summary>
    Private Sub CB_show_legende_Click(sender As Object, e As EventArgs) Handles CB_legende_titre.Click, CB_legende_colorbar.Click, CB_legende_Info.Click, CB_show_legende.Click, CB_legende_shadow.Click, CB_map_shadow.Click, CB_Map_Only.Click, RB_sci_X10.Click, RB_sci_E.Click, CB_add_distribution.Click, CB_name_date.Click, CB_logo.Click
        map_preview()
    End Sub
    ''' <summary>
    ''' Scale orientation, distribution style and legend type radio buttons redraw on click, not on
    ''' checked change.
    ''' </summary>
    Private Sub RB_distribution_scale_Click(sender As Object, e As EventArgs) Handles RB_Orient_Scale_HORI.Click, RB_Orient_Scale_VERT.Click, RB_Orient_Scale_AUTO.Click, RB_distrib_curves.Click, RB_grid_legende.Click, RB_classic_legende.Click, RB_no_legende.Click, RB_distrib_histo.Click
        map_preview()
    End Sub
    ''' <summary>
    ''' Font size controls redraw on every value change, so each up/down step rebuilds the preview
    ''' image.
    ''' </summary>
    Private Sub NUD_legende_scale_font_ValueChanged(sender As Object, e As EventArgs) Handles NUD_legende_scale_font.ValueChanged
        map_preview()
    End Sub
    Private Sub NUD_legende_info_font_ValueChanged(sender As Object, e As EventArgs) Handles NUD_legende_info_font.ValueChanged
        map_preview()
    End Sub
    Private Sub NUD_legende_colorbar_font_ValueChanged(sender As Object, e As EventArgs) Handles NUD_legende_colorbar_font.ValueChanged
        map_preview()
    End Sub
    Private Sub NUD_legende_titre_font_ValueChanged(sender As Object, e As EventArgs) Handles NUD_legende_titre_font.ValueChanged
        map_preview()
    End Sub

    ''' <summary>
    ''' Forces a redraw without changing any option.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        map_preview()
    End Sub

    ''' <summary>
    ''' Each colorbar button uses the same hand-off. lacolorbaractuelle is set before the modal
    ''' dialog opens. ShowDialog blocks, so lacolorbar is read only after the dialog closes, and the
    ''' button then shows the horizontal image of the result. Reading lacolorbar before the dialog
    ''' would return an older colorbar.
    ''' </summary>
    Private Sub btn_normGND_colorbar_Click(sender As Object, e As EventArgs) Handles btn_normGND_colorbar.Click
        lacolorbaractuelle = colorbar_GNDnorm
        Colorbars.ShowDialog()
        colorbar_GNDnorm = lacolorbar
        btn_normGND_colorbar.BackgroundImage = colorbar_GNDnorm.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Same hand-off, storing the result in colorbar_GNDaij.
    ''' </summary>
    Private Sub btn_GNDaij_colorbar_Click(sender As Object, e As EventArgs) Handles btn_GNDaij_colorbar.Click
        lacolorbaractuelle = colorbar_GNDaij
        Colorbars.ShowDialog()
        colorbar_GNDaij = lacolorbar
        btn_GNDaij_colorbar.BackgroundImage = colorbar_GNDaij.Image_Colorbar_H
    End Sub

    Private Sub btn_desoint_colorbar_Click(sender As Object, e As EventArgs) Handles btn_desoint_colorbar.Click
        lacolorbaractuelle = colorbar_desoint
        Colorbars.ShowDialog()
        colorbar_desoint = lacolorbar
        btn_desoint_colorbar.BackgroundImage = colorbar_desoint.Image_Colorbar_H
    End Sub

    Private Sub btn_desointcompo_colorbar_Click(sender As Object, e As EventArgs) Handles btn_desointcompo_colorbar.Click
        lacolorbaractuelle = colorbar_desointcompo
        Colorbars.ShowDialog()
        colorbar_desointcompo = lacolorbar
        btn_desointcompo_colorbar.BackgroundImage = colorbar_desointcompo.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Same hand-off for the grain map colorbar.
    ''' </summary>
    Private Sub btn_colorbar_grainmap_Click(sender As Object, e As EventArgs) Handles btn_colorbar_grainmap.Click
        lacolorbaractuelle = colorbar_grainmap
        Colorbars.ShowDialog()
        colorbar_grainmap = lacolorbar
        btn_colorbar_grainmap.BackgroundImage = colorbar_grainmap.Image_Colorbar_H
    End Sub

    Private Sub btn_colorbar_discli_Click(sender As Object, e As EventArgs) Handles btn_colorbar_discli.Click
        lacolorbaractuelle = colorbar_discli
        Colorbars.ShowDialog()
        colorbar_discli = lacolorbar
        btn_colorbar_discli.BackgroundImage = colorbar_discli.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Same hand-off for colorbar_TALLAZA, the last of the colorbar buttons.
    ''' </summary>
    Private Sub btn_colorbar_TALLAZA_Click(sender As Object, e As EventArgs) Handles btn_colorbar_TALLAZA.Click
        lacolorbaractuelle = colorbar_TALLAZA
        Colorbars.ShowDialog()
        colorbar_TALLAZA = lacolorbar
        btn_colorbar_TALLAZA.BackgroundImage = colorbar_TALLAZA.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Opens two reference documents with Process.Start, each in the default handler for its
    ''' address.
    ''' </summary>
    Private Sub btn_ref_bf12_Click(sender As Object, e As EventArgs) Handles btn_ref_bf12.Click
        Process.Start("http://www.papers.example/papers/BF19.pdf")
        Process.Start("http://www.papers.example/papers/CDB14.pdf")
    End Sub

    ''' <summary>
    ''' drw_completion draws on a Graphics from CreateGraphics, which is disposed straight after.
    ''' The control does not keep this drawing, so its next repaint erases it.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim le_g As Graphics
        le_g = PictureBox1.CreateGraphics
        drw_completion(le_g)
        le_g.Dispose()
    End Sub

    Private Sub CB_GB_only_B_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' When checked, the minimum is replaced by its absolute value, e.g. "-2.5e-3" becomes
    ''' "0.0025". CType throws if the text cannot be read as a Single in the current culture.
    ''' </summary>
    Private Sub CB_GND_Log_Scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GND_Log_Scale.CheckedChanged
        If CB_GND_Log_Scale.Checked = True Then
            lbl_aij.Text = "|aij|"
            lbl_aij.ForeColor = Color.GreenYellow
            TB_gnd_aij_min.Text = Math.Abs(CType(TB_gnd_aij_min.Text, Single))
            TB_gnd_aij_min.BackColor = Color.GreenYellow
        Else
            lbl_aij.Text = "aij"
            lbl_aij.ForeColor = Color.DodgerBlue
            TB_gnd_aij_min.BackColor = Color.DodgerBlue
        End If
        ' val_gnd_min_max runs after the absolute value is written, so it sees the adjusted text.
        val_gnd_min_max()
        ' Every box is rewritten in the "0.00e0" format: 0.0025 shows as "2.50e-3", and only a
        ' negative exponent gets a sign.
        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")
        ' The WBV boxes reuse the normal-GND range rather than a range of their own.
        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        ' The plotting threshold is twice the normal minimum, e.g. 1.00e-4 gives "2.00e-4".
        TB_min_WBV_to_be_plotted.Text = (2 * val_nud_nor_min).ToString("0.00e0")
    End Sub
End Class

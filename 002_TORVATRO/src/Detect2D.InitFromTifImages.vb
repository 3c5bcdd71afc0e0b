' Prepares the 2D detector form to show a series of TIFF images held in Lo_X_2D. Init_Detec2D_TIF
' resets display flags and toolbar state, passes each hkl, gamma and phase row control through
' checkhkl or checkNUD, and builds colorbars for two layers. It then reads the first image, fills
' the image list, sizes the intensity arrays and computes angles. From the 2θ table and the
' intensity range it sets default integration limits and contour levels, then runs Corrige_tout,
' Trace_tout and drawPF. Lo_X_2D must be assigned before the call; the result is False if it is
' not, if the first read fails or if anything throws.
Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    Private Function Init_Detec2D_TIF() As Boolean

        Try
            ' With no dataset loaded nothing can be set up, so the method returns False before any
            ' control is touched.
            If Lo_X_2D Is Nothing Then
                Init_Detec2D_TIF = False
                Exit Function
            End If

            ' These mode flags are cleared before the new data is shown.
            Extended_MES = False
            flagsomme = False
            Flag_Calcul_Auto = False

            Lbl_Filename.Text = Lo_X_2D.FileName_Sans_Ext + "." + Lo_X_2D.FileName_Ext
            ToolStripStatusLabel1.Text = Lo_X_2D.FileName_Sans_Ext + "." + Lo_X_2D.FileName_Ext
            ToolStrip_lbl_localval.Visible = True
            ToolStrip_lbl_localval.ForeColor = Color.GhostWhite
            ToolStrip_lbl_localval.Text = "  "
            ' Tooltip timings are in milliseconds: the tooltip appears after 0.1 s and stays for
            ' 10 s.
            ToolTip_2theta.AutoPopDelay = 10000
            ToolTip_2theta.InitialDelay = 100
            ToolTip_2theta.ReshowDelay = 100

            ToolStripBtn_2Theta_Limits.Checked = True
            ToolStripBtn_2Theta_Axis.Checked = True
            ToolStripBtn_Integration_Limits.Checked = True
            ToolStripBtn_InstantGraph.Checked = True

            ' Ten rows indexed 0 to 9 each pass their h, k and l controls through checkhkl, then
            ' their lower gamma, upper gamma and phase controls through checkNUD.
            checkhkl(NUD_h_0, NUD_k_0, NUD_l_0)
            checkhkl(NUD_h_1, NUD_k_1, NUD_l_1)
            checkhkl(NUD_h_2, NUD_k_2, NUD_l_2)
            checkhkl(NUD_h_3, NUD_k_3, NUD_l_3)
            checkhkl(NUD_h_4, NUD_k_4, NUD_l_4)
            checkhkl(NUD_h_5, NUD_k_5, NUD_l_5)
            checkhkl(NUD_h_6, NUD_k_6, NUD_l_6)
            checkhkl(NUD_h_7, NUD_k_7, NUD_l_7)
            checkhkl(NUD_h_8, NUD_k_8, NUD_l_8)
            checkhkl(NUD_h_9, NUD_k_9, NUD_l_9)

            checkNUD(NUD_gamInf_0)
            checkNUD(NUD_gamInf_1)
            checkNUD(NUD_gamInf_2)
            checkNUD(NUD_gamInf_3)
            checkNUD(NUD_gamInf_4)
            checkNUD(NUD_gamInf_5)
            checkNUD(NUD_gamInf_6)
            checkNUD(NUD_gamInf_7)
            checkNUD(NUD_gamInf_8)
            checkNUD(NUD_gamInf_9)


            checkNUD(NUD_gamSup_0)
            checkNUD(NUD_gamSup_1)
            checkNUD(NUD_gamSup_2)
            checkNUD(NUD_gamSup_3)
            checkNUD(NUD_gamSup_4)
            checkNUD(NUD_gamSup_5)
            checkNUD(NUD_gamSup_6)
            checkNUD(NUD_gamSup_7)
            checkNUD(NUD_gamSup_8)
            checkNUD(NUD_gamSup_9)

            checkNUD(NUD_Ph_0)
            checkNUD(NUD_Ph_1)
            checkNUD(NUD_Ph_2)
            checkNUD(NUD_Ph_3)
            checkNUD(NUD_Ph_4)
            checkNUD(NUD_Ph_5)
            checkNUD(NUD_Ph_6)
            checkNUD(NUD_Ph_7)
            checkNUD(NUD_Ph_8)
            checkNUD(NUD_Ph_9)

            ' Both layers start from identical settings: 300 by 100, linear, with colors read from
            ' the buttons on the Colorbars form.
            colorbar_Detec2D_Layer1 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")

            btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Detec2D_Layer1.Image_Colorbar_H
            btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch

            colorbar_Detec2D_Layer2 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")

            btn_colorbar_X2D_Layer2.BackgroundImage = colorbar_Detec2D_Layer2.Image_Colorbar_H
            btn_colorbar_X2D_Layer2.BackgroundImageLayout = ImageLayout.Stretch

            ' Update_Slider runs only after both colorbars exist.
            Update_Slider()

            Dim custo_color1() As Color
            Dim custo_inter1() As Single
            Dim custo_color2() As Color
            Dim custo_inter2() As Single

            ' Each With block calls Get_Colorbars_Structure twice with the same arguments but
            ' Reverse flipped, once for its colors and once for its intervals. These arrays later
            ' feed Map_colorbar for the contour colors.
            With colorbar_Detec2D_Layer1
                custo_color1 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                custo_inter1 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            With colorbar_Detec2D_Layer2
                custo_color2 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                custo_inter2 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            Type_fichier = "tif"


            Lo_X_2D.Complement_Khi = False
            Lo_X_2D.Flag_Traite_Tout = False

            ' Cliche source

            Dim les_noms As String

            ' Lecture du cliche source

            les_noms = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(0).Nom_Fichier
            ' The first entry of Les_Cliches is read from Dirname. If the read returns False, the
            ' method stops before the list view and the image list are built.
            If Lo_X_2D.Read_Premier_Cliche(les_noms, False) = False Then
                Init_Detec2D_TIF = False
                Exit Function
            End If

            CreateMyListView_TIF()
            Init_cliches_TIFF()

            ' Binning is forced to 1 and mirrored into NUD_Binning.
            Lo_X_2D.Les_Parametres.Binning = 1
            NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
            Button1.BackColor = jetcolorbar(1, 1, 1)

            ' When no phase came with the file, one default phase from Five_Phases(0) is added and
            ' the count and labels are updated. Otherwise the phases read from the TIFF are kept
            ' and only a message is shown.
            If Lo_X_2D.Les_Phases.Count < 1 Then
                Lo_X_2D.Les_Phases.Clear()
                Lo_X_2D.Les_Phases.Add(Five_Phases(0))

                Lo_X_2D.Nb_Phases = Lo_X_2D.Les_Phases.Count
                NUD_nbphase.Value = Lo_X_2D.Les_Phases.Count
                Rempli_Label_Phase()
            Else
                MsgBox("Situation très rare, les phases sont lues dans le fichier TIFF.")
            End If
            '----------------------------------------------
            Current_Pattern = 0
            ' The first image is read again through Read_Cliche, this time as the current pattern
            ' at index 0.
            les_noms = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
            Lo_X_2D.Read_Cliche(Current_Pattern, les_noms, False)


            ' Both intensity arrays are sized to binned width times binned height. For 1024 by
            ' 1024 binned pixels the indices run from 0 to 1048575. ReDim without Preserve
            ' discards the old contents.
            ReDim Lo_X_2D.Le_Cliche_Courant.Intensite_Bin((Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin) - 1)
            ReDim Lo_X_2D.Le_Cliche_Courant.Intensite((Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin) - 1)

            ' Calcul des angles


            Lo_X_2D.Calcul_Angles()

            ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
            TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
            affiche_data_premier_TIFF(Current_Pattern)

            ' Dead-pixel bounds are capped at the last unbinned CCD pixel index.
            NUD_DeadPix_X_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
            NUD_DeadPix_Y_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1

            NUD_DeadPix_X_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
            NUD_DeadPix_Y_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1

            If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then
                CB_Mask.Checked = True
            Else
                CB_Mask.Checked = False
            End If

            ' The edge mask is centred on the unbinned CCD with a radius of half its width. For
            ' 2048 by 2048 this gives radius 1024 and centre (1024, 1024).
            Lo_X_2D.Les_Parametres.Masque_bord_rayon = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2
            Lo_X_2D.Les_Parametres.Masque_bord_X_C = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2
            Lo_X_2D.Les_Parametres.Masque_bord_Y_C = Lo_X_2D.le_Detecteur.NbpixY_CCD / 2

            NUD_Mask_Radius.Value = Lo_X_2D.Les_Parametres.Masque_bord_rayon
            NUD_Mask_X_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_X_C
            NUD_Mask_Y_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_Y_C


            '*******************************************
            'Affichage valeurs limites bornes integration
            '*******************************************
            With Lo_X_2D.Le_Cliche_Courant


                Dim indice_inf As Single
                Dim indice_sup As Single

                ' Each flat index is row times NbpixX_bin plus column, where the row is the
                ' truncated beam-centre Y in pixels and the columns lie 5% and 95% across. For
                ' example, Y centre 50 mm, pixel 0.1 mm and width 1000 give row 500 and indices
                ' 500050 and 500950.
                indice_inf = Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) * Lo_X_2D.le_Detecteur.NbpixX_bin + 0.05 * Lo_X_2D.le_Detecteur.NbpixX_bin
                indice_sup = Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) * Lo_X_2D.le_Detecteur.NbpixX_bin + 0.95 * Lo_X_2D.le_Detecteur.NbpixX_bin

                ' If either index runs past the last pixel, both move to the middle row and the
                ' beam centre is reset to the detector middle in mm.
                If indice_inf > Lo_X_2D.le_Detecteur.NbpixX_bin * Lo_X_2D.le_Detecteur.NbpixY_bin - 1 Or
                indice_sup > Lo_X_2D.le_Detecteur.NbpixX_bin * Lo_X_2D.le_Detecteur.NbpixY_bin - 1 Then
                    indice_inf = Int(0.5 * Lo_X_2D.le_Detecteur.NbpixY_bin) * Lo_X_2D.le_Detecteur.NbpixX_bin + 0.05 * Lo_X_2D.le_Detecteur.NbpixX_bin
                    indice_sup = Int(0.5 * Lo_X_2D.le_Detecteur.NbpixY_bin) * Lo_X_2D.le_Detecteur.NbpixX_bin + 0.95 * Lo_X_2D.le_Detecteur.NbpixX_bin
                    Lo_X_2D.le_Detecteur.X_centre_mm_bin = 0.5 * Lo_X_2D.le_Detecteur.NbpixX_bin * Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin
                    Lo_X_2D.le_Detecteur.Y_centre_mm_bin = 0.5 * Lo_X_2D.le_Detecteur.NbpixY_bin * Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin
                End If
                ' Clamping to the last index keeps the Tab_2T lookups in range even after the
                ' fallback.
                indice_inf = Math.Min(Lo_X_2D.le_Detecteur.NbpixX_bin * Lo_X_2D.le_Detecteur.NbpixY_bin - 1, indice_inf)
                indice_sup = Math.Min(Lo_X_2D.le_Detecteur.NbpixX_bin * Lo_X_2D.le_Detecteur.NbpixY_bin - 1, indice_sup)


                ' Int truncates 2θ down to one decimal, so 34.27 becomes 34.2.
                NUD_2theta_Inf.Value = Int(.Tab_2T(indice_inf) * 10) / 10
                NUD_2theta_Sup.Value = Int(.Tab_2T(indice_sup) * 10) / 10

                ' If the limits are inverted they are swapped, with Dtheta_Inf used as the
                ' temporary holder, so the lower limit never exceeds the upper.
                If NUD_2theta_Inf.Value > NUD_2theta_Sup.Value Then
                    Lo_X_2D.Les_Parametres.Dtheta_Inf = NUD_2theta_Inf.Value
                    NUD_2theta_Inf.Value = NUD_2theta_Sup.Value
                    NUD_2theta_Sup.Value = Lo_X_2D.Les_Parametres.Dtheta_Inf
                End If


                NUD_Pas_2theta.Value = 0.1

                Lo_X_2D.Les_Parametres.Dtheta_Inf = NUD_2theta_Inf.Value
                Lo_X_2D.Les_Parametres.Dtheta_Sup = NUD_2theta_Sup.Value
                Lo_X_2D.Les_Parametres.Dtheta_Step = NUD_Pas_2theta.Value

                ' The default gamma window runs from 80 to 100 in steps of 5 and is written both
                ' to the controls and to the parameters.
                NUD_Gamma_Inf.Value = 80
                NUD_Gamma_Sup.Value = 100
                NUD_Pas_Gamma.Value = 5

                Lo_X_2D.Les_Parametres.Gamma_Inf = 80
                Lo_X_2D.Les_Parametres.Gamma_Sup = 100
                Lo_X_2D.Les_Parametres.Gamma_Step = 5

            End With

            With Lo_X_2D
                .Plot_Carto = True
                .Plot_Dtheta_Axe = True
                .Plot_Limites_FDP = True
                .Plot_Gamma_Zone = True

                .Color_Channel = 1
                .Color_Fill = 1


                ' The display range comes from the raw CCD intensities. Intensite then receives a
                ' new array copied from Intensite_CCD, so later work on Intensite leaves
                ' Intensite_CCD untouched.
                .minscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel.Min()
                .maxscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel.Max()

                .Le_Cliche_Courant.Intensite = .Le_Cliche_Courant.Intensite_CCD.Clone()

                ' Affichage des bornes

                NUD_Interest_max.Value = Math.Min(.maxscale, NUD_Interest_max.Maximum)
                NUD_Interest_min.Value = Math.Max(.minscale, NUD_Interest_min.Minimum)

                NUD_Piedestal.Value = Lo_X_2D.Le_Cliche_Courant.Detect_BgPedestral


                ' Seven levels are spaced evenly above the minimum, and the last one equals the
                ' maximum. With min 0 and max 700 they are 100, 200, up to 700, each colored
                ' through layer 1's colorbar.
                .Nb_Niveaux = 7
                For i = 0 To .Nb_Niveaux - 1
                    .Levels(i) = .minscale + (.maxscale - .minscale) * (i + 1) / .Nb_Niveaux
                    .Couleurs(i) = Map_colorbar(.minscale, .maxscale, .Levels(i), custo_color1, custo_inter1, colorbar_Detec2D_Layer1.progression_type)
                Next
                .Contour_Pen = New Pen(Color.Blue, 1)


                .Layer_Nb_Niveaux = 7
                For i = 0 To .Layer_Nb_Niveaux - 1
                    ' The second layer's levels use Layer_minscale and Layer_maxscale, which this
                    ' method does not set, with layer 2's colors.
                    .Layer_Levels(i) = .Layer_minscale + (.Layer_maxscale - .Layer_minscale) * (i + 1) / .Layer_Nb_Niveaux
                    .Layer_Couleurs(i) = Map_colorbar(.Layer_minscale, .Layer_maxscale, .Layer_Levels(i), custo_color2, custo_inter2, colorbar_Detec2D_Layer2.progression_type)
                Next
                .Layer_Contour_Pen = New Pen(Color.Blue, 1)


                '*********************************************************
                Corrige_tout()
                Trace_tout()
                drawPF()
                '*********************************************************


                Intens_max = .Le_Cliche_Courant.Intensite.AsParallel.Max()
                Intens_min = .Le_Cliche_Courant.Intensite.AsParallel.Min()

            End With

        Catch ex As Exception
            ' Any exception from any step ends in one generic message and False; the exception
            ' details are not shown.
            MsgBox("Fatal error in 'init detec 2D TIF'")
            Return False
        End Try

        ' True is returned only when every step has run.
        Return True

    End Function

End Class

' Prepares the 2D-detector form for a "torvatro" image series, working on the shared Lo_X_2D
' object. It resets the form's flags and builds two colour bars, then derives the binned detector
' geometry and reads the first image of Lo_X_2D.Les_Cliches. Next it computes the angles and
' copies the stored mask, range, phase, window and correction settings into the controls, filling
' in defaults where none are stored. Last it sets the intensity scale and contour levels, applies
' the corrections and redraws. The order matters: the image is read before its arrays are sized
' and its angles computed, and the final scale is taken from the corrected intensities.
Imports Accord.Math.Optimization.Losses
Imports Accord.Statistics.Kernels
Imports System.Data.Common
Imports System.Windows
Imports System.Windows.Interop
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports HDF.PInvoke

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the whole setup has run, and False after showing a message box if any step
    ''' throws. A failure part-way leaves the form and Lo_X_2D partly initialised, and
    ''' Flag_Calcul_Auto is left False.
    ''' </summary>
    Private Function Init_Detec2D_H5TORVATRO() As Boolean
        Try

            Extended_MES = False
            flagsomme = False
            ' Flag_Calcul_Auto stays False while the controls below are filled, and is switched on
            ' again only at the end of a successful run.
            Flag_Calcul_Auto = False
            Lbl_Filename.Text = Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext
            ToolStripStatusLabel1.Text = Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext
            ToolStrip_lbl_localval.Visible = True
            ToolStrip_lbl_localval.ForeColor = Color.GhostWhite
            ToolStrip_lbl_localval.Text = "  "


            ToolTip_2theta.AutoPopDelay = 10000
            ToolTip_2theta.InitialDelay = 100
            ToolTip_2theta.ReshowDelay = 100
            ToolStripBtn_2Theta_Limits.Checked = True
            ToolStripBtn_2Theta_Axis.Checked = True
            ToolStripBtn_Integration_Limits.Checked = True
            ToolStripBtn_InstantGraph.Checked = True


            ' Both layers start from the same "TORVATRO" colour bar, using the custom and
            ' monochrome colours currently chosen on the Colorbars form.
            colorbar_Detec2D_Layer1 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Detec2D_Layer1.Image_Colorbar_H
            btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch
            colorbar_Detec2D_Layer2 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_X2D_Layer2.BackgroundImage = colorbar_Detec2D_Layer2.Image_Colorbar_H
            btn_colorbar_X2D_Layer2.BackgroundImageLayout = ImageLayout.Stretch

            Update_Slider()

            Dim couleurs() As Color
            Dim intervals() As Single

            Dim couleurs_Layer() As Color
            Dim intervals_Layer() As Single

            ' Each line calls Get_Colorbars_Structure twice with the layer's settings and Reverse
            ' flipped, once for the colour stops and once for the matching intervals. The later
            ' contour-level colours are mapped from these arrays.
            With colorbar_Detec2D_Layer1 : couleurs = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs : intervals = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals : End With
            With colorbar_Detec2D_Layer2 : couleurs_Layer = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs : intervals_Layer = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals : End With

            Type_fichier = "torvatro"

            Dim Le_Fichier_Image As String
            Le_Fichier_Image = (Lo_X_2D.Dirname & "\" & Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext)
            Dim Chemin_Sans_Ext As String = Lo_X_2D.FileName_Sans_Ext

            CB_Complement_Khi.Checked = Lo_X_2D.Complement_Khi

            Lo_X_2D.Flag_Traite_Tout = False

            ' The image path is rebuilt from the directory and each image's own file name, so the
            ' name typed in the label above is only used for display.
            Le_Fichier_Image = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(0).Nom_Fichier

            CreateMyListView_MES()

            ' The binning is taken from the detector's Y binning, and a value of 0 is treated as 1
            ' so the divisions below never divide by zero. Example: 2048 CCD pixels of 0.1 mm with
            ' binning 2 give 1024 binned pixels of 0.2 mm.
            Lo_X_2D.Les_Parametres.Binning = Lo_X_2D.le_Detecteur.binning_Y_CCD
            If Lo_X_2D.Les_Parametres.Binning = 0 Then Lo_X_2D.Les_Parametres.Binning = 1
            Lo_X_2D.le_Detecteur.NbpixX_bin = Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning
            Lo_X_2D.le_Detecteur.NbpixY_bin = Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning
            Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm * Lo_X_2D.Les_Parametres.Binning
            Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm * Lo_X_2D.Les_Parametres.Binning
            NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
            Button1.BackColor = jetcolorbar(1, 1, 1)

            Current_Pattern = 0
            Le_Fichier_Image = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier

            ' Read_Cliche is called with False for any extension containing "tif" (tif, tiff) and
            ' with True for every other extension.
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(Current_Pattern, Le_Fichier_Image, False)
            Else
                Lo_X_2D.Read_Cliche(Current_Pattern, Le_Fichier_Image, True)
            End If


            ' Both arrays hold one value per pixel, with upper bound X*Y-1. For example, a 1024 x
            ' 1024 image gives 1,048,576 elements. The sizes come from the image that was just
            ' read, so this must follow Read_Cliche.
            ReDim Lo_X_2D.Le_Cliche_Courant.Intensite_Bin(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y - 1)
            ReDim Lo_X_2D.Le_Cliche_Courant.Intensite(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y - 1)
            Lo_X_2D.Calcul_Angles()

            ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
            TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description

            affiche_data_premier_torvatro(Current_Pattern)

            ' Dead-pixel bounds are zero-based indices on the unbinned CCD grid, so the largest
            ' allowed value is the pixel count minus one.
            NUD_DeadPix_X_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
            NUD_DeadPix_Y_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1
            NUD_DeadPix_X_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
            NUD_DeadPix_Y_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1

            ' Stored mask settings are kept only when Masque_bord is 1. Otherwise the mask is
            ' centred on the detector with a radius of 0.55 times the X pixel count. For example,
            ' 2048 x 2048 gives centre (1024, 1024) and radius 1126.4.
            If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then
                CB_Mask.Checked = True
            Else
                CB_Mask.Checked = False
                Lo_X_2D.Les_Parametres.Masque_bord_rayon = Lo_X_2D.le_Detecteur.NbpixX_CCD * 0.55
                Lo_X_2D.Les_Parametres.Masque_bord_X_C = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2
                Lo_X_2D.Les_Parametres.Masque_bord_Y_C = Lo_X_2D.le_Detecteur.NbpixY_CCD / 2
            End If
            NUD_Mask_Radius.Value = Lo_X_2D.Les_Parametres.Masque_bord_rayon
            NUD_Mask_X_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_X_C
            NUD_Mask_Y_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_Y_C

            NUD_2theta_Inf.Value = Lo_X_2D.Les_Parametres.Dtheta_Inf
            NUD_2theta_Sup.Value = Lo_X_2D.Les_Parametres.Dtheta_Sup
            NUD_Pas_2theta.Value = Lo_X_2D.Les_Parametres.Dtheta_Step
            NUD_Integration.Value = Lo_X_2D.Les_Parametres.Integration_Method

            NUD_Gamma_Inf.Value = Lo_X_2D.Les_Parametres.Gamma_Inf
            NUD_Gamma_Sup.Value = Lo_X_2D.Les_Parametres.Gamma_Sup
            NUD_Pas_Gamma.Value = Lo_X_2D.Les_Parametres.Gamma_Step

            ' Because the format is set to 2 just before the Select, the DT2 radio button is the
            ' one that ends up checked.
            Lo_X_2D.Les_Parametres.Output_Format = 2

            Select Case Lo_X_2D.Les_Parametres.Output_Format
                Case 1
                    RdB_Format_CRM.Checked = True
                Case 2
                    RdB_format_DT2.Checked = True
                Case 3
            End Select

            ' At least one phase always exists, since Five_Phases(0) is added when the list is
            ' empty. Each phase is then deep-cloned into Five_Phases, so edits in the form do not
            ' touch Lo_X_2D's own phase objects.
            If Lo_X_2D.Les_Phases.Count < 1 Then Lo_X_2D.Les_Phases.Add(Five_Phases(0))
            Lo_X_2D.Nb_Phases = Lo_X_2D.Les_Phases.Count
            For i = 0 To Lo_X_2D.Les_Phases.Count - 1
                Five_Phases(i) = Lo_X_2D.Les_Phases(i).DeepClone
                Rempli_Label_Phase()
            Next
            NUD_nbphase.Value = Lo_X_2D.Nb_Phases

            ' When windows are already defined, only the unused slots from FDP_Nb up to 9 get a
            ' default gamma range of 60 to 120. Otherwise a single default window is created:
            ' phase 1, reflection (1 1 1), 2theta 20 to 22, gamma 60 to 120, drawn in green.
            If Lo_X_2D.Les_Parametres.FDP_Nb > 0 Then
                For i = Lo_X_2D.Les_Parametres.FDP_Nb To 9
                    Lo_X_2D.Les_Parametres.FDP_Gamma_inf(i) = 60
                    Lo_X_2D.Les_Parametres.FDP_Gamma_sup(i) = 120
                Next
                Ecriture_NUD()

            Else
                With Lo_X_2D.Les_Parametres
                    .FDP_Nb = 1
                    .FDP_index_phase(0) = 1
                    .FDP_Xh(0) = 1
                    .FDP_Xk(0) = 1
                    .FDP_Xl(0) = 1
                    .FDP_thetai(0) = 20
                    .FDP_thetaf(0) = 22
                    .FDP_Gamma_inf(0) = 60
                    .FDP_Gamma_sup(0) = 120
                    .FDP_couleurdroites(0) = Color.FromArgb(255, 0, 230, 10)
                End With
                Ecriture_NUD()
            End If
            SplitContainer1.SplitterDistance = SplitContainer1.Height * 2 / 3

            With Lo_X_2D
                .Plot_Carto = True
                .Plot_Dtheta_Axe = True
                .Plot_Limites_FDP = True
                .Plot_Gamma_Zone = True

                .Color_Channel = 1 'Intensity Channel
                .Color_Fill = 1 'LUT intensity channel

                ' The first scale comes from the raw CCD intensities. Intensite is replaced by a
                ' copy of them, so later corrections change the copy and leave the raw data alone.
                .minscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel.Min()
                .maxscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel.Max()
                .Le_Cliche_Courant.Intensite = .Le_Cliche_Courant.Intensite_CCD.Clone

                ' The maximum is clamped to the control's Maximum and the minimum to the control's
                ' Minimum before being assigned.
                NUD_Interest_max.Value = System.Math.Min(.maxscale, Convert.ToSingle(NUD_Interest_max.Maximum))
                NUD_Interest_min.Value = System.Math.Max(.minscale, Convert.ToSingle(NUD_Interest_min.Minimum))

                NUD_Piedestal.Value = .Le_Cliche_Courant.Detect_BgPedestral

                'Calcul des niveaux
                .Nb_Niveaux = 7
                ' There are seven levels, evenly spaced above minscale, and the top level equals
                ' maxscale. For example, with minscale 0 and maxscale 700 the levels are 100, 200,
                ' ... , 700.
                For i = 0 To .Nb_Niveaux - 1
                    .Levels(i) = .minscale + (.maxscale - .minscale) * (i + 1) / .Nb_Niveaux
                    .Couleurs(i) = Map_colorbar(.minscale, .maxscale, .Levels(i), couleurs, intervals, colorbar_Detec2D_Layer1.progression_type)
                Next
                .Contour_Pen = New Pen(Color.Blue, 1)

                .Layer_Nb_Niveaux = 7
                ' The second layer uses Layer_minscale and Layer_maxscale as they already stand,
                ' since they are not set in this method, together with the second colour bar's
                ' stops.
                For i = 0 To .Layer_Nb_Niveaux - 1
                    .Layer_Levels(i) = .Layer_minscale + (.Layer_maxscale - .Layer_minscale) * (i + 1) / .Layer_Nb_Niveaux
                    .Layer_Couleurs(i) = Map_colorbar(.Layer_minscale, .Layer_maxscale, .Layer_Levels(i), couleurs_Layer, intervals_Layer, colorbar_Detec2D_Layer2.progression_type)
                Next
                .Layer_Contour_Pen = New Pen(Color.Blue, 1)

                If .Corrections.OutLayers_mode = 1 Then
                    CB_OutLayers.Checked = True
                    NUD_OutLayers_Value.Value = .Corrections.OutLayers_Value
                    NUD_OutLayers_Threshold.Value = .Corrections.OutLayers_Threshold
                Else
                    CB_OutLayers.Checked = False
                End If

                ' When the pedestal correction is active, the stored correction value replaces the
                ' detector pedestal that was put in NUD_Piedestal above.
                If .Corrections.Piedestal_mode = 1 Then
                    CB_Remove_Piedestal.Checked = True
                    NUD_Piedestal.Value = .Corrections.Piedestal_Value
                Else
                    CB_Remove_Piedestal.Checked = False
                End If

                Select Case .Corrections.Back_Ground_mode
                    Case 0
                        RdB_Background_None.Checked = True
                    Case 1
                        RdB_Background_Filter.Checked = True
                        NUD_BkG_Threshold.Value = .Corrections.Back_Ground_Threshold
                    Case 2
                        RdB_Background_Roll_Ball.Checked = True
                        NUD_Roll_Ball_Binning.Value = .Corrections.Roll_Ball_Binning
                        NUD_Roll_Ball_Radius.Value = .Corrections.Roll_Ball_Size
                    Case 3
                End Select

                ' Lecture_Param runs after every control has been filled, and Corrige_tout then
                ' applies the corrections to Intensite.
                Lecture_Param()

                Corrige_tout()

                ' The scale is taken again from the corrected intensities, with the minimum
                ' floored at 0. For example, a corrected range of -15 to 900 gives a scale of 0 to
                ' 900.
                Intens_max = .Le_Cliche_Courant.Intensite.AsParallel.Max
                Intens_min = .Le_Cliche_Courant.Intensite.AsParallel.Min

                Intens_min = Math.Max(Intens_min, 0)

                .maxscale = Intens_max
                .minscale = Intens_min

                NUD_Interest_max.Value = System.Math.Min(.maxscale, Convert.ToSingle(NUD_Interest_max.Maximum))
                NUD_Interest_min.Value = System.Math.Max(.minscale, Convert.ToSingle(NUD_Interest_min.Minimum))

                ' Redrawing happens only after the final scale has been pushed back into the
                ' interest controls.
                Trace_tout()
                drawPF()

            End With

            ' Automatic recalculation and redraw are enabled only once setup has completed.
            Flag_Calcul_Auto = True
            CB_Auto_Redraw.Checked = True


            RdB_Canal_Intensite.Checked = True

            Init_Detec2D_H5TORVATRO = True

            Return Init_Detec2D_H5TORVATRO

        Catch ex As Exception

            MsgBox("erreur dans init detec 2D H5TORVATRO")
            Return False
        End Try
    End Function

End Class

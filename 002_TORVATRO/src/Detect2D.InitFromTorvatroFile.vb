' Loads the first image of the dataset already described by Lo_X_2D into the Detect2D form and
' draws it. Toolbar and colorbars are set up first. Binned detector sizes are derived next, then
' the first cliché is read and Calcul_Angles is run on it. The form controls are then filled from
' the stored parameters, phases, FDP settings and correction modes. Last, lecture_param,
' Corrige_tout, a rescale, Trace_tout and drawPF run in that order. Flag_Calcul_Auto stays False
' throughout and is set True only after drawing; any exception shows a message and returns False.
Imports System.Math
Imports System.IO.Compression
Imports TORVATRO.Structure_Plan_Figure
Imports TORVATRO.ModulepublicDeclarations
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.FileIO


Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    Private Function Init_Detec2D_TORVATRO() As Boolean
        Try
            Extended_MES = False
            flagsomme = False
            Flag_Calcul_Auto = False
            Lbl_Filename.Text = Lo_X_2D.FileName_Sans_Ext + "." + Lo_X_2D.FileName_Ext
            ToolStripStatusLabel1.Text = Lo_X_2D.FileName_Sans_Ext + "." + Lo_X_2D.FileName_Ext
            ToolStrip_lbl_localval.Visible = True
            ToolStrip_lbl_localval.ForeColor = Color.GhostWhite
            Me.ToolStrip_lbl_localval.Text = "  "
            ' Parametrage de l affichage des infotools
            ToolTip_2theta.AutoPopDelay = 10000
            ToolTip_2theta.InitialDelay = 100
            ToolTip_2theta.ReshowDelay = 100

            ToolStripBtn_2Theta_Limits.Checked = True
            ToolStripBtn_2Theta_Axis.Checked = True
            ToolStripBtn_Integration_Limits.Checked = True
            ToolStripBtn_InstantGraph.Checked = True

            ' recuperer les colorbars
            colorbar_Detec2D_Layer1 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Detec2D_Layer1.Image_Colorbar_H
            btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch
            colorbar_Detec2D_Layer2 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_X2D_Layer2.BackgroundImage = colorbar_Detec2D_Layer2.Image_Colorbar_H
            btn_colorbar_X2D_Layer2.BackgroundImageLayout = ImageLayout.Stretch
            Update_Slider()
            Dim Ocolors1(), Ocolors2() As Color
            Dim Oint1(), Oint2() As Single
            ' Colours and intervals come from two separate calls with identical arguments. Passing
            ' Not Reverse asks for the opposite orientation to the stored colorbar, and these
            ' arrays later colour the contour levels through Map_colorbar.
            Ocolors1 = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer1.name, Not colorbar_Detec2D_Layer1.Reverse, colorbar_Detec2D_Layer1.custom_color1, colorbar_Detec2D_Layer1.custom_color2, colorbar_Detec2D_Layer1.mono_color, colorbar_Detec2D_Layer1.progression_type).couleurs
            Oint1 = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer1.name, Not colorbar_Detec2D_Layer1.Reverse, colorbar_Detec2D_Layer1.custom_color1, colorbar_Detec2D_Layer1.custom_color2, colorbar_Detec2D_Layer1.mono_color, colorbar_Detec2D_Layer1.progression_type).intervals
            Ocolors2 = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer2.name, Not colorbar_Detec2D_Layer2.Reverse, colorbar_Detec2D_Layer2.custom_color1, colorbar_Detec2D_Layer2.custom_color2, colorbar_Detec2D_Layer2.mono_color, colorbar_Detec2D_Layer2.progression_type).couleurs
            Oint2 = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer2.name, Not colorbar_Detec2D_Layer2.Reverse, colorbar_Detec2D_Layer2.custom_color1, colorbar_Detec2D_Layer2.custom_color2, colorbar_Detec2D_Layer2.mono_color, colorbar_Detec2D_Layer2.progression_type).intervals


            ' lire le fichier HDF5
            Dim flag As Boolean
            Type_fichier = "torvatro"

            Dim nom_complet As String = Lo_X_2D.Dirname + "\" + Lo_X_2D.FileName_Sans_Ext + "." + Lo_X_2D.FileName_Ext
            Dim djtraitement_Sc_0_string As String = Lo_X_2D.FileName_Sans_Ext
            Me.CB_Complement_Khi.Checked = Lo_X_2D.Complement_Khi
            Lo_X_2D.Flag_Traite_Tout = False

            Dim nom_fich As String = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches.Item(0).Nom_Fichier

            CreateMyListView_MES()
            Lo_X_2D.Les_Parametres.Binning = Lo_X_2D.le_Detecteur.binning_Y_CCD
            ' A stored binning of 0 is treated as 1, which keeps the divisions below finite.
            If Lo_X_2D.Les_Parametres.Binning = 0 Then
                Lo_X_2D.Les_Parametres.Binning = 1
            End If
            ' CInt rounds half to even, so a 2047-pixel axis with binning 2 gives 1023.5, which
            ' becomes 1024. Pixel sizes scale the other way: 0.1 mm with binning 2 becomes 0.2 mm.
            Lo_X_2D.le_Detecteur.NbpixX_bin = CInt(Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning)
            Lo_X_2D.le_Detecteur.NbpixY_bin = CInt(Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning)
            Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm * Lo_X_2D.Les_Parametres.Binning
            Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm * Lo_X_2D.Les_Parametres.Binning
            NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
            Button1.BackColor = jetcolorbar(1, 1, 1)
            Current_Pattern = 0
            nom_fich = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches.Item(Current_Pattern).Nom_Fichier
            ' Any extension containing "tif" in any case, such as "TIFF", reads the file with
            ' False as the third argument; every other extension passes True.
            If InStr(Lo_X_2D.FileName_Ext.ToLower(), "tif") > 0 Then
                Lo_X_2D.Read_Cliche(Current_Pattern, nom_fich, False)
            Else : Lo_X_2D.Read_Cliche(Current_Pattern, nom_fich, True)
            End If
            ' ReDim without Preserve gives both flat Nb_Pixel_X * Nb_Pixel_Y arrays zeroed
            ' contents. Intensite is replaced again further down by a copy of Intensite_CCD.
            ReDim Lo_X_2D.Le_Cliche_Courant.Intensite_Bin(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y - 1)
            ReDim Lo_X_2D.Le_Cliche_Courant.Intensite(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y - 1)
            Lo_X_2D.Calcul_Angles()

            ' affichage premier cliché
            ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches.Item(Current_Pattern).Nom_Fichier
            TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
            affiche_data_premier_torvatro(Current_Pattern)
            ' Lowering Maximum also pulls the current Value down to it. The X and Y limits both
            ' stop at the last pixel index.
            NUD_DeadPix_X_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
            NUD_DeadPix_Y_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1
            NUD_DeadPix_X_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
            NUD_DeadPix_Y_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1
            If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then
                CB_Mask.Checked = True
            Else
                CB_Mask.Checked = False
                ' The default mask circle is centred on the detector with a radius of 0.55 times
                ' its width. For example, 2048 pixels gives radius 1126.4 centred at X 1024, so
                ' the circle reaches past the left and right edges.
                Lo_X_2D.Les_Parametres.Masque_bord_rayon = Lo_X_2D.le_Detecteur.NbpixX_CCD * 0.55
                Lo_X_2D.Les_Parametres.Masque_bord_X_C = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2.0
                Lo_X_2D.Les_Parametres.Masque_bord_Y_C = Lo_X_2D.le_Detecteur.NbpixY_CCD / 2.0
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

            ' Any format other than 1 or 2 leaves both radio buttons as they are.
            Select Case Lo_X_2D.Les_Parametres.Output_Format
                Case 1
                    RdB_Format_CRM.Checked = True
                Case 2
                    RdB_format_DT2.Checked = True
                Case 3
            End Select

            ' An empty phase list gets Five_Phases(0) so at least one phase always exists.
            ' Five_Phases then receives deep clones of every phase, so it needs at least as many
            ' slots as Les_Phases.
            If Lo_X_2D.Les_Phases.Count < 1 Then
                Lo_X_2D.Les_Phases.Add(Five_Phases(0))
            End If
            Lo_X_2D.Nb_Phases = Lo_X_2D.Les_Phases.Count
            For ii As Integer = 0 To Lo_X_2D.Les_Phases.Count - 1
                Five_Phases(ii) = Lo_X_2D.Les_Phases.Item(ii).DeepClone
                Rempli_Label_Phase()
            Next
            NUD_nbphase.Value = Lo_X_2D.Nb_Phases

            ' param FDP

            If Lo_X_2D.Les_Parametres.FDP_Nb > 0 Then
                ' Unused FDP slots from FDP_Nb up to index 9 get the 60 to 120 gamma range; with
                ' FDP_Nb = 3 that is slots 3 through 9. A count above 9 skips the loop.
                For ii As Integer = Lo_X_2D.Les_Parametres.FDP_Nb To 9
                    Lo_X_2D.Les_Parametres.FDP_Gamma_inf(ii) = 60.0
                    Lo_X_2D.Les_Parametres.FDP_Gamma_sup(ii) = 120.0
                Next
                ' parametres lus dans le h5
                Ecriture_NUD()
            Else
                ' With no stored FDP, a single default is created: phase 1, reflection (1 1 1),
                ' theta 20 to 22 and gamma 60 to 120.
                With Lo_X_2D.Les_Parametres
                    .FDP_Nb = 1
                    .FDP_index_phase(0) = 1
                    .FDP_Xh(0) = 1
                    .FDP_Xk(0) = 1
                    .FDP_Xl(0) = 1
                    .FDP_thetai(0) = 20.0
                    .FDP_thetaf(0) = 22.0
                    .FDP_Gamma_inf(0) = 60.0
                    .FDP_Gamma_sup(0) = 120.0
                    .FDP_couleurdroites(0) = Color.FromArgb(255, 0, 230, 10)
                End With

                Ecriture_NUD()
            End If
            ' The splitter is placed at two thirds of the height, so a height of 600 gives 400.
            SplitContainer1.SplitterDistance = SplitContainer1.Height * 2 / 3
            With Lo_X_2D
                ' pour commencer avec canal d'intensité
                .Plot_Carto = True
                .Plot_Dtheta_Axe = True
                .Plot_Limites_FDP = True
                .Plot_Gamma_Zone = True
                .Color_Channel = 1
                .Color_Fill = 1
                ' These are the raw CCD extremes, computed in parallel. An empty Intensite_CCD
                ' makes Min throw, which ends in the Catch.
                .minscale = Aggregate C1 In .Le_Cliche_Courant.Intensite_CCD.AsParallel Into Min(C1)
                .maxscale = Aggregate C1 In .Le_Cliche_Courant.Intensite_CCD.AsParallel Into Max(C1)
                ' Intensite gets its own array, so later writes to Intensite leave Intensite_CCD
                ' unchanged.
                .Le_Cliche_Courant.Intensite = DirectCast(.Le_Cliche_Courant.Intensite_CCD.Clone(), Single())
                ' The values are clamped to the control limits because a NumericUpDown throws when
                ' assigned a value outside Minimum..Maximum.
                NUD_Interest_max.Value = Min(.maxscale, NUD_Interest_max.Maximum)
                NUD_Interest_min.Value = Max(.minscale, NUD_Interest_min.Minimum)
                NUD_Piedestal.Value = .Le_Cliche_Courant.Detect_BgPedestral

                .Nb_Niveaux = 7
                For ii As Integer = 0 To .Nb_Niveaux - 1
                    ' Levels are evenly spaced above minscale, and the top level equals maxscale.
                    ' With min 0, max 700 and 7 levels they are 100, 200, ..., 700.
                    .Levels(ii) = .minscale + (.maxscale - .minscale) * (ii + 1) / .Nb_Niveaux
                    .Couleurs(ii) = Map_colorbar(.minscale, .maxscale, .Levels(ii), Ocolors1, Oint1, colorbar_Detec2D_Layer1.progression_type)
                Next
                .Contour_Pen = New Pen(Color.Blue, 1.0)
                .Layer_Nb_Niveaux = 7
                For ii As Integer = 0 To .Layer_Nb_Niveaux - 1
                    ' Layer_minscale and Layer_maxscale are not set here, so these levels use
                    ' whatever values Lo_X_2D already holds.
                    .Layer_Levels(ii) = .Layer_minscale + (.Layer_maxscale - .Layer_minscale) * (ii + 1) / .Layer_Nb_Niveaux
                    .Layer_Couleurs(ii) = Map_colorbar(.Layer_minscale, .Layer_maxscale, .Layer_Levels(ii), Ocolors2, Oint2, colorbar_Detec2D_Layer2.progression_type)
                Next
                .Layer_Contour_Pen = New Pen(Color.Blue, 1.0)
                If .Corrections.OutLayers_mode = 1 Then
                    Me.CB_OutLayers.Checked = True
                    ' The outlier value and threshold controls are only written when the mode is
                    ' 1; otherwise they keep their current values.
                    Me.NUD_OutLayers_Value.Value = .Corrections.OutLayers_Value
                    Me.NUD_OutLayers_Threshold.Value = .Corrections.OutLayers_Threshold
                Else
                    Me.CB_OutLayers.Checked = False
                End If
                If .Corrections.Piedestal_mode = 1 Then
                    Me.CB_Remove_Piedestal.Checked = True
                    ' In pedestal mode 1, the value set earlier from Detect_BgPedestral is
                    ' replaced by the stored correction value.
                    Me.NUD_Piedestal.Value = .Corrections.Piedestal_Value
                Else
                    Me.CB_Remove_Piedestal.Checked = False
                End If
                ' Only modes 1 and 2 copy their numeric settings into the controls; mode 3 and
                ' unknown modes leave all the background radio buttons untouched.
                Select Case .Corrections.Back_Ground_mode
                    Case 0
                        Me.RdB_Background_None.Checked = True
                    Case 1
                        Me.RdB_Background_Filter.Checked = True
                        Me.NUD_BkG_Threshold.Value = .Corrections.Back_Ground_Threshold
                    Case 2
                        Me.RdB_Background_Roll_Ball.Checked = True
                        Me.NUD_Roll_Ball_Binning.Value = .Corrections.Roll_Ball_Binning
                        Me.NUD_Roll_Ball_Radius.Value = .Corrections.Roll_Ball_Size
                    Case 3
                        ' nothing
                End Select

                lecture_param()
                Corrige_tout()
                ' The scale is recomputed from Intensite after Corrige_tout, and the minimum is
                ' floored at 0. For example, a minimum of -12.5 becomes 0 while the maximum is
                ' kept as is.
                Intens_max = (Aggregate C1 In .Le_Cliche_Courant.Intensite.AsParallel Into Max(C1))
                Intens_min = Max((Aggregate C1 In .Le_Cliche_Courant.Intensite.AsParallel Into Min(C1)), 0.0F)
                .maxscale = Intens_max
                .minscale = Intens_min
                NUD_Interest_max.Value = Min(.maxscale, NUD_Interest_max.Maximum)
                NUD_Interest_min.Value = Max(.minscale, NUD_Interest_min.Minimum)
                ' Drawing happens only after the scale and controls have been refreshed, so the
                ' first display uses the rescaled range.
                Trace_tout()
                drawPF()


            End With
            ' Automatic calculation is switched on only once the whole image has been drawn.
            Flag_Calcul_Auto = True
            CB_Auto_Redraw.Checked = True
            RdB_Canal_Intensite.Checked = True

        Catch ex As Exception
            ' The form may be left partly initialised at this point; the caller only sees False.
            MsgBox("erreur dans init detec 2D TORVATRO")
            Return False
        End Try
        Return True
    End Function

End Class

' Prepares the Detect2D form to show a "mes" file: it reads the file and its first image through
' Lo_X_2D, then sets default 2θ, gamma, mask, phase and FDP settings, builds contour levels,
' applies corrections and draws. The order matters. Read_Mes supplies the image list that is read
' next, and Calcul_Angles fills Tab_2T before the 2θ bounds are taken from it. The scales are
' computed again after Corrige_tout, so the display uses corrected intensities. Flag_Calcul_Auto
' is held False for the whole setup and is set True only once everything is filled and drawn.
Imports System.Math
Imports Accord.Video.FFMPEG

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    'pendant les lectures de plusieurs clichés

#Region "Initialisations"
    ''' <summary>
    ''' Returns False at once if Lo_X_2D is Nothing, and returns False if the first image cannot be
    ''' read; otherwise it returns True after drawing. Lo_X_2D must already hold Dirname and both
    ''' file name parts.
    ''' </summary>
    Private Function Init_Detec2D_MES() As Boolean
        Init_Detec2D_MES = True
        If Lo_X_2D Is Nothing Then
            Init_Detec2D_MES = False
            Exit Function
        End If

        ' Because Extended_MES is forced to False here, the default 2θ and gamma block further
        ' down always runs.
        Extended_MES = False ' les initalisations sur les image en ligne de Arti/Ti/Po/Zpp/Cu/T maps sont temporairement désactivées donc inutiles
        flagsomme = False
        ' Kept False while the controls are being filled; it becomes True only after Trace_tout
        ' and drawPF.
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

        ' Both layers start from the same default colorbar built from the Colorbars buttons, and
        ' its horizontal image is shown on each layer button.
        colorbar_Detec2D_Layer1 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Detec2D_Layer1.Image_Colorbar_H
        btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch
        colorbar_Detec2D_Layer2 = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_X2D_Layer2.BackgroundImage = colorbar_Detec2D_Layer2.Image_Colorbar_H
        btn_colorbar_X2D_Layer2.BackgroundImageLayout = ImageLayout.Stretch

        Update_Slider()

        ' These four calls each rebuild a whole colorbar structure with Reverse inverted, keeping
        ' only its colours or intervals. Map_colorbar uses the arrays later to colour the contour
        ' levels.
        Dim couleurs_L1() As Color = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer1.name, Not (colorbar_Detec2D_Layer1.Reverse), colorbar_Detec2D_Layer1.custom_color1, colorbar_Detec2D_Layer1.custom_color2, colorbar_Detec2D_Layer1.mono_color, colorbar_Detec2D_Layer1.progression_type).couleurs 'type statiques
        Dim intervals_L1() As Single = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer1.name, Not (colorbar_Detec2D_Layer1.Reverse), colorbar_Detec2D_Layer1.custom_color1, colorbar_Detec2D_Layer1.custom_color2, colorbar_Detec2D_Layer1.mono_color, colorbar_Detec2D_Layer1.progression_type).intervals 'type statiques
        Dim couleurs_L2() As Color = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer2.name, Not (colorbar_Detec2D_Layer2.Reverse), colorbar_Detec2D_Layer2.custom_color1, colorbar_Detec2D_Layer2.custom_color2, colorbar_Detec2D_Layer2.mono_color, colorbar_Detec2D_Layer2.progression_type).couleurs 'type statiques
        Dim intervals_L2() As Single = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer2.name, Not (colorbar_Detec2D_Layer2.Reverse), colorbar_Detec2D_Layer2.custom_color1, colorbar_Detec2D_Layer2.custom_color2, colorbar_Detec2D_Layer2.mono_color, colorbar_Detec2D_Layer2.progression_type).intervals 'type statiques

        Type_fichier = "mes"
        Dim Nom_Fichier_Complet As String = Lo_X_2D.Dirname & "\" & Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext

        Dim Dir_Phases As String = Lo_X_2D.FileName_Sans_Ext

        Lo_X_2D.Complement_Khi = True
        Lo_X_2D.Flag_Traite_Tout = False
        ' Les_Cliches(0) is indexed on the next line, so it must have at least one entry after
        ' this read.
        Lo_X_2D.Read_Mes(Nom_Fichier_Complet)

        Dim Nom_Fichier_Image As String = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(0).Nom_Fichier

        ' On failure the function returns False, but the labels, tooltips and colorbars set above
        ' stay changed.
        If Not (Lo_X_2D.Read_Premier_Cliche(Nom_Fichier_Image, True)) Then
            Init_Detec2D_MES = False
            Exit Function
        End If

        CreateMyListView_MES()


        Lo_X_2D.Les_Parametres.Binning = 1
        NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
        Button1.BackColor = jetcolorbar(1, 1, 1)

        Current_Pattern = 0
        Nom_Fichier_Image = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier

        ' InStr returns 0 when "tif" is absent, so any extension that contains it, such as "tiff"
        ' or "TIF" after ToLower, gets False as the third argument.
        If InStr(Lo_X_2D.FileName_Ext.ToLower(), "tif") > 0 Then
            Lo_X_2D.Read_Cliche(Current_Pattern, Nom_Fichier_Image, False)
        Else
            Lo_X_2D.Read_Cliche(Current_Pattern, Nom_Fichier_Image, True)
        End If


        'Ouvre la première image

        ReDim Lo_X_2D.Le_Cliche_Courant.Intensite_Bin(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin - 1)
        ' Both buffers are sized to the binned pixel count; for example, 1024×1024 gives indexes 0
        ' to 1048575. Calcul_Angles then supplies the Tab_2T values that are indexed below.
        ReDim Lo_X_2D.Le_Cliche_Courant.Intensite(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin - 1)
        Lo_X_2D.Calcul_Angles()
        ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier


        TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description

        affiche_data_premier_mes(Current_Pattern)


        If Not (Extended_MES) Then
            Dim ind_2T_Inf As Integer
            ' Takes the pixel row at the beam centre, Int(Y_centre_mm / pixel_size_Y_mm),
            ' multiplies it by the row width and adds 5% of the width. For example, 10 mm / 0.1 mm
            ' gives row 100, and with a width of 1000 the index is 100×1000 + 50 = 100050.
            ind_2T_Inf = Int(Lo_X_2D.le_Detecteur.Y_centre_mm / Lo_X_2D.le_Detecteur.pixel_size_Y_mm) * Lo_X_2D.le_Detecteur.NbpixX_bin + Lo_X_2D.le_Detecteur.NbpixX_bin * 0.05
            ' Clamping keeps a centre that lies outside the image from indexing past either end of
            ' Tab_2T.
            ind_2T_Inf = Max(ind_2T_Inf, 0)
            ind_2T_Inf = Min(ind_2T_Inf, Lo_X_2D.Le_Cliche_Courant.Tab_2T.Length - 1)

            ' Truncates to one decimal, for example 23.47 → 234.7 → 234 → 23.4. Int floors, so
            ' negative angles move down.
            Lo_X_2D.Les_Parametres.Dtheta_Inf = Int(Lo_X_2D.Le_Cliche_Courant.Tab_2T(ind_2T_Inf) * 10) / 10

            Dim ind_2T_Sup As Integer

            ' Uses the same row at 95% of its width to get the upper 2θ bound.
            ind_2T_Sup = Int(Lo_X_2D.le_Detecteur.Y_centre_mm / Lo_X_2D.le_Detecteur.pixel_size_Y_mm) * Lo_X_2D.le_Detecteur.NbpixX_bin + Lo_X_2D.le_Detecteur.NbpixX_bin * 0.95
            ind_2T_Sup = Min(Lo_X_2D.Le_Cliche_Courant.Tab_2T.Length - 1, ind_2T_Sup)
            ind_2T_Sup = Max(ind_2T_Sup, 0)

            Lo_X_2D.Les_Parametres.Dtheta_Sup = Int(Lo_X_2D.Le_Cliche_Courant.Tab_2T(ind_2T_Sup) * 10) / 10
            ' When 2θ falls along the row, the two bounds are swapped so that Inf ≤ Sup always
            ' holds.
            If (Lo_X_2D.Les_Parametres.Dtheta_Sup < Lo_X_2D.Les_Parametres.Dtheta_Inf) Then
                Dim dcopie As Single
                dcopie = Lo_X_2D.Les_Parametres.Dtheta_Sup
                Lo_X_2D.Les_Parametres.Dtheta_Sup = Lo_X_2D.Les_Parametres.Dtheta_Inf
                Lo_X_2D.Les_Parametres.Dtheta_Inf = dcopie
            End If
            ' Sets a 0.1° step in 2θ and a fixed gamma window from 85 to 95 in steps of 5.
            Lo_X_2D.Les_Parametres.Dtheta_Step = 100 / 1000

            Lo_X_2D.Les_Parametres.Gamma_Inf = 85
            Lo_X_2D.Les_Parametres.Gamma_Sup = 95
            Lo_X_2D.Les_Parametres.Gamma_Step = 5
        End If

        Lo_X_2D.Les_Parametres.Binning = 1
        NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
        Button1.BackColor = jetcolorbar(1, 1, 1)


        ' Dead-pixel limits use unbinned CCD indexes, so 2048 pixels give a maximum of 2047.
        NUD_DeadPix_X_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
        NUD_DeadPix_Y_Min_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1
        NUD_DeadPix_X_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixX_CCD - 1
        NUD_DeadPix_Y_Max_0.Maximum = Lo_X_2D.le_Detecteur.NbpixY_CCD - 1

        If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then CB_Mask.Checked = True Else CB_Mask.Checked = False

        ' The default edge mask is a circle centred on the CCD with a radius of half the X width;
        ' for example, 2048×2048 gives a radius of 1024 at (1024, 1024).
        Lo_X_2D.Les_Parametres.Masque_bord_rayon = CInt(Lo_X_2D.le_Detecteur.NbpixX_CCD / 2)
        Lo_X_2D.Les_Parametres.Masque_bord_X_C = CSng(Lo_X_2D.le_Detecteur.NbpixX_CCD / 2) 'en pixels
        Lo_X_2D.Les_Parametres.Masque_bord_Y_C = CSng(Lo_X_2D.le_Detecteur.NbpixY_CCD / 2) 'en pixels
        NUD_Mask_Radius.Value = Lo_X_2D.Les_Parametres.Masque_bord_rayon
        NUD_Mask_X_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_X_C
        NUD_Mask_Y_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_Y_C

        ' Setting a NumericUpDown value outside its Minimum and Maximum throws, so these
        ' parameters must lie within the control ranges.
        NUD_2theta_Inf.Value = Lo_X_2D.Les_Parametres.Dtheta_Inf
        NUD_2theta_Sup.Value = Lo_X_2D.Les_Parametres.Dtheta_Sup
        NUD_Pas_2theta.Value = Lo_X_2D.Les_Parametres.Dtheta_Step

        NUD_Integration.Value = Lo_X_2D.Les_Parametres.Integration_Method
        NUD_Gamma_Inf.Value = Lo_X_2D.Les_Parametres.Gamma_Inf
        NUD_Gamma_Sup.Value = Lo_X_2D.Les_Parametres.Gamma_Sup
        NUD_Pas_Gamma.Value = Lo_X_2D.Les_Parametres.Gamma_Step

        ' Format 3 and any other value leave both radio buttons unchanged.
        Select Case Lo_X_2D.Les_Parametres.Output_Format
            Case 1
                RdB_Format_CRM.Checked = True
            Case 2
                RdB_format_DT2.Checked = True
            Case 3
        End Select

        ' The phase list is reset to a single entry, the first of Five_Phases.
        Lo_X_2D.Nb_Phases = 1
        Lo_X_2D.Les_Phases.Clear()
        Lo_X_2D.Les_Phases.Add(Five_Phases(0))
        NUD_nbphase.Value = Lo_X_2D.Nb_Phases
        Rempli_Label_Phase()

        ' Entries from FDP_Nb to 9 get gamma limits of 60–120, so the FDP arrays need at least 10
        ' slots. If FDP_Nb is above 9, the loop does nothing.
        If Lo_X_2D.Les_Parametres.FDP_Nb > 0 Then ' on remplit le reste des FDPs qui aurait y avoir une valeur (sinon ça fait vraiment vBug)
            Dim k As Integer
            For k = Lo_X_2D.Les_Parametres.FDP_Nb To 9
                Lo_X_2D.Les_Parametres.FDP_Gamma_inf(k) = 60
                Lo_X_2D.Les_Parametres.FDP_Gamma_sup(k) = 120
            Next k
            Ecriture_NUD()
        Else  'si vide on remplit avec des valeurs par défaut
            ' With no FDP defined, one is created with hkl (1,1,1), θ from 20 to 22, gamma from 60
            ' to 120 and a green line colour.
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


        ' Places the splitter at two thirds of the height, for example 400 for a height of 600.
        SplitContainer1.SplitterDistance = SplitContainer1.Height * 2 / 3
        With Lo_X_2D
            .Plot_Carto = True
            .Plot_Dtheta_Axe = True
            .Plot_Limites_FDP = True
            .Plot_Gamma_Zone = True
            .Color_Channel = 1

            .Color_Fill = 1
            ' The first scale comes from the raw CCD intensities. Clone gives Intensite its own
            ' array, so later work on Intensite leaves Intensite_CCD as read.
            .minscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel().Min()
            .maxscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel().Max()
            .Le_Cliche_Courant.Intensite = CType(.Le_Cliche_Courant.Intensite_CCD.Clone(), Single())

            ' Clamping to the control bounds keeps these assignments from throwing on very bright
            ' or negative images.
            NUD_Interest_max.Value = Min(.maxscale, CSng(NUD_Interest_max.Maximum))
            NUD_Interest_min.Value = Max(.minscale, CSng(NUD_Interest_min.Minimum))
            NUD_Piedestal.Value = .Le_Cliche_Courant.Detect_BgPedestral

            .Nb_Niveaux = 7
            For i As Integer = 0 To .Nb_Niveaux - 1
                ' Seven evenly spaced levels above minscale, with the last equal to maxscale; for
                ' example, min 0 and max 700 give 100, 200, …, 700.
                .Levels(i) = .minscale + (.maxscale - .minscale) * (i + 1) / .Nb_Niveaux
                .Couleurs(i) = Map_colorbar(.minscale, .maxscale, .Levels(i), couleurs_L1, intervals_L1, colorbar_Detec2D_Layer1.progression_type)
            Next
            .Contour_Pen = New Pen(Color.Blue, 1)

            .Layer_Nb_Niveaux = 7
            For i As Integer = 0 To .Layer_Nb_Niveaux - 1
                ' Uses Layer_minscale and Layer_maxscale as they already stand, because this
                ' function does not set them.
                .Layer_Levels(i) = .Layer_minscale + (.Layer_maxscale - .Layer_minscale) * (i + 1) / .Layer_Nb_Niveaux
                .Layer_Couleurs(i) = Map_colorbar(.Layer_minscale, .Layer_maxscale, .Layer_Levels(i), couleurs_L2, intervals_L2, colorbar_Detec2D_Layer2.progression_type)
            Next
            .Layer_Contour_Pen = New Pen(Color.Blue, 1)
            ' The Flip text is checked in upper and lower case for X, Y and XY; any other value
            ' leaves all three buttons unchanged.
            If .Corrections.Flip = "X" Or .Corrections.Flip = "x" Then RdB_Flip_X.Checked = True
            If .Corrections.Flip = "Y" Or .Corrections.Flip = "y" Then RdB_Flip_Y.Checked = True
            If .Corrections.Flip = "XY" Or .Corrections.Flip = "xy" Then RdB_Flip_XY.Checked = True
            lecture_param()
            Corrige_tout()
            ' The scale is recomputed from the corrected intensities, and the minimum is floored
            ' at 0.
            Intens_max = .Le_Cliche_Courant.Intensite.AsParallel().Max()
            Intens_min = Max(.Le_Cliche_Courant.Intensite.AsParallel().Min(), 0)

            .maxscale = Intens_max
            .minscale = Intens_min
            NUD_Interest_max.Value = Min(.maxscale, CSng(NUD_Interest_max.Maximum))
            NUD_Interest_min.Value = Max(.minscale, CSng(NUD_Interest_min.Minimum))
            ' Drawing runs only after the scales and controls hold their final values.
            Trace_tout()
            drawPF()
        End With

        Flag_Calcul_Auto = True
        CB_Auto_Redraw.Checked = True

        'initialisation du canal pour l'affichage de l'intensité
        RdB_Canal_Intensite.Checked = True
        ' Replaces the Color_Channel value of 1 set earlier, so intensity display is the state
        ' left when the function ends.
        Lo_X_2D.Color_Channel = Color_Channels.color_Intensity

        Init_Detec2D_MES = True
    End Function
#End Region

End Class

' Initialises the 2D detector window from the already-loaded Lo_X_2D object: it resets flags,
' fills labels and toolbar states, passes the hkl, gamma and phase spin boxes through their check
' routines, and builds both colour bars. It then branches on the file extension. The "tif", "mes"
' and "torvatro" branches read the first pattern, size its intensity buffers, compute diffraction
' angles and fill the controls, "ge5" hands over to read_ge5, and "dat" returns at once. Only
' "torvatro" restores saved integration and pole-figure settings, builds contour levels, and runs
' Corrige_tout, Trace_tout and drawPF before enabling automatic recalculation. Any exception ends
' in a single message box, so a failure partway leaves the form partly initialised.
Imports Accord.Imaging.Converters
Imports Accord.Video.FFMPEG
Imports TORVATRO.Frame_3D
Imports NationalInstruments.Restricted.DAQmxBindings

Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Threading
Imports System.Drawing.Imaging

Imports TORVATRO.ModulepublicDeclarations

Partial Public Class Detect2D
    Inherits Form

    ''' <summary>
    ''' Lo_X_2D must already hold the parsed file when this runs; if it is Nothing the method
    ''' returns before touching any control.
    ''' </summary>
    Private Sub Init_Detec2D()
        Try

            '******************************************
            '
            ' Initialisation de tout (principalement interface et objets)
            '
            '******************************************

            If Lo_X_2D Is Nothing Then Exit Sub

            ' Flag_Calcul_Auto stays False for the whole setup. Only the "torvatro" branch sets it
            ' True, and only after the first full correction and drawing.
            Extended_MES = False
            flagsomme = False
            Flag_Calcul_Auto = False
            ' The label and the status bar both show the full file name; the tif, mes and torvatro
            ' branches later replace the status bar text with the name of the first pattern.
            Lbl_Filename.Text = Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext
            ToolStripStatusLabel1.Text = Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext
            ' The local-value label is made visible but holds only two spaces, so it shows nothing
            ' until a value is written into it.
            ToolStrip_lbl_localval.Visible = True
            ToolStrip_lbl_localval.ForeColor = Color.GhostWhite
            ToolStrip_lbl_localval.Text = "  "

            ' The ToolTip delays are in milliseconds: the 2θ tooltip stays up for 10 seconds and
            ' appears or reappears after 0.1 second.
            ToolTip_2theta.AutoPopDelay = 10000
            ToolTip_2theta.InitialDelay = 100
            ToolTip_2theta.ReshowDelay = 100

            ' These four toolbar toggles always start checked; the torvatro branch separately sets
            ' Lo_X_2D's Plot_* flags to True.
            ToolStripBtn_2Theta_Limits.Checked = True
            ToolStripBtn_2Theta_Axis.Checked = True
            ToolStripBtn_Integration_Limits.Checked = True
            ToolStripBtn_InstantGraph.Checked = True

            ''''''''manage hkl
            checkhkl(NUD_h_0, NUD_k_0, NUD_l_0)
            ' Each of the ten rows (0 to 9) passes its h, k and l controls to checkhkl before any
            ' saved values are loaded; the torvatro branch later writes these controls' Values
            ' directly.
            checkhkl(NUD_h_1, NUD_k_1, NUD_l_1)
            checkhkl(NUD_h_2, NUD_k_2, NUD_l_2)
            checkhkl(NUD_h_3, NUD_k_3, NUD_l_3)
            checkhkl(NUD_h_4, NUD_k_4, NUD_l_4)
            checkhkl(NUD_h_5, NUD_k_5, NUD_l_5)
            checkhkl(NUD_h_6, NUD_k_6, NUD_l_6)
            checkhkl(NUD_h_7, NUD_k_7, NUD_l_7)
            checkhkl(NUD_h_8, NUD_k_8, NUD_l_8)
            checkhkl(NUD_h_9, NUD_k_9, NUD_l_9)

            '''''''''manage gamma
            checkNUD(NUD_gamInf_0)
            ' The ten lower and ten upper gamma controls go through checkNUD; the NUD_pic_sta and
            ' NUD_pic_end controls are not passed through it.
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

            ''''''''manage Ph
            checkNUD(NUD_Ph_0)
            ' The ten phase selectors get the same checkNUD treatment as the gamma controls.
            checkNUD(NUD_Ph_1)
            checkNUD(NUD_Ph_2)
            checkNUD(NUD_Ph_3)
            checkNUD(NUD_Ph_4)
            checkNUD(NUD_Ph_5)
            checkNUD(NUD_Ph_6)
            checkNUD(NUD_Ph_7)
            checkNUD(NUD_Ph_8)
            checkNUD(NUD_Ph_9)


            ' Both layers start with the same 300 × 100 "TORVATRO" linear colour bar, not reversed, so
            ' they look identical until changed.
            colorbar_Detec2D_Layer1 = Get_Colorbars_Structure(300, 100, "TORVATRO", False _
                                                               , Colorbars.btn_color1.BackColor _
                                                               , Colorbars.btn_color2.BackColor _
                                                               , Colorbars.btn_monochrome.BackColor, "linear")

            ' The horizontal colour-bar image is stretched over the button so that the whole
            ' 300-pixel bar fits the button's size.
            btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Detec2D_Layer1.Image_Colorbar_H
            btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch


            ' Layer 2 gets its own structure, so its settings can later change without affecting
            ' layer 1.
            colorbar_Detec2D_Layer2 = Get_Colorbars_Structure(300, 100, "TORVATRO", False _
                                                       , Colorbars.btn_color1.BackColor _
                                                       , Colorbars.btn_color2.BackColor _
                                                       , Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_X2D_Layer2.BackgroundImage = colorbar_Detec2D_Layer2.Image_Colorbar_H
            btn_colorbar_X2D_Layer2.BackgroundImageLayout = ImageLayout.Stretch


            ' Update_Slider runs after both colour bars are assigned and before any file data is
            ' read.
            Update_Slider()

            ' The full picture path is always built as Dirname & "\" & the pattern's Nom_Fichier
            ' and is rebuilt before each read.
            Dim nom_du_cliche_complet As String
            ' Traitement en fonction du type de fichier
            Dim col1() As Color
            Dim int1() As Single
            Dim col2() As Color
            Dim int2() As Single
            ' Get_Colorbars_Structure is called twice per layer with identical arguments; one
            ' result supplies .couleurs and the other .intervals, and each colours/intervals pair
            ' must stay together when passed to Map_colorbar.
            With colorbar_Detec2D_Layer1
                ' The contour colour tables are built with the opposite of each layer's Reverse
                ' flag. Only the "torvatro" branch uses col1/int1 and col2/int2.
                col1 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                int1 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With
            With colorbar_Detec2D_Layer2
                col2 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                int2 = Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            ' An extension that matches no Case leaves the window with only the common setup done
            ' above.
            Select Case Lo_X_2D.FileName_Ext
                Case "tif"        ' fichiers cliches standards janvier 2008
                    ' Type_fichier records which branch ran, so the rest of the form can tell the
                    ' file types apart.
                    Type_fichier = "tif"
                    Lo_X_2D.Complement_Khi = False
                    Lo_X_2D.Flag_Traite_Tout = False
                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(0).Nom_Fichier

                    ' If the first picture cannot be read, the method returns silently, and the
                    ' list view, mask and 2θ controls stay unfilled.
                    If Lo_X_2D.Read_Premier_Cliche(nom_du_cliche_complet, False) = False Then Exit Sub      '' Lecture d'un cliche supplementaire

                    ' The list view is created first, then the TIFF pattern entries are
                    ' initialised.
                    CreateMyListView_TIF()
                    Init_cliches_TIFF()
                    ' Binning is forced to 1 whatever value was loaded, and the spin box is then
                    ' synchronised with it.
                    Lo_X_2D.Les_Parametres.Binning = 1
                    NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
                    ' In the "torvatro" branch this colour is overwritten by FDP_couleurdroites(0)
                    ' when figure settings exist.
                    Button1.BackColor = Public_Functions.jetcolorbar(1.0F, 1.0F, 1.0F)

                    ' The first pattern is read again through Read_Cliche, which makes it the
                    ' current pattern used by Calcul_Angles and the display.
                    Current_Pattern = 0
                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
                    Lo_X_2D.Read_Cliche(Current_Pattern, nom_du_cliche_complet, False)

                    With Lo_X_2D.Le_Cliche_Courant
                        ' An upper bound of X*Y-1 gives exactly X*Y elements; for example, 2048 ×
                        ' 2048 binned pixels gives indices 0 to 4194303. ReDim without Preserve
                        ' discards any previous contents.
                        ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                        ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                    End With

                    ' Angles must be computed after the buffers are sized and before Tab_2T is
                    ' indexed below to derive the 2θ limits.
                    Lo_X_2D.Calcul_Angles()     ' Calcul des angles de diffraction
                    ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
                    TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
                    affiche_data_premier_TIFF(Current_Pattern)

                    ' Only a Masque_bord value of exactly 1 checks the mask box; any other value
                    ' leaves it unchecked.
                    If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then CB_Mask.Checked = True Else CB_Mask.Checked = False
                    ' The edge mask is centred on the CCD and its radius is half the X pixel
                    ' count; for example, 2048 × 2048 pixels gives radius 1024 and centre (1024,
                    ' 1024). These values overwrite whatever mask geometry was loaded.
                    Lo_X_2D.Les_Parametres.Masque_bord_rayon = CInt(Lo_X_2D.le_Detecteur.NbpixX_CCD / 2)
                    Lo_X_2D.Les_Parametres.Masque_bord_X_C = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2
                    Lo_X_2D.Les_Parametres.Masque_bord_Y_C = Lo_X_2D.le_Detecteur.NbpixY_CCD / 2
                    ' Setting a NumericUpDown Value outside its Minimum/Maximum throws
                    ' ArgumentOutOfRangeException, which jumps straight to the Catch below.
                    NUD_Mask_Radius.Value = Lo_X_2D.Les_Parametres.Masque_bord_rayon
                    NUD_Mask_X_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_X_C
                    NUD_Mask_Y_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_Y_C

                    ' The pixel index is the beam-centre row, Int(Y_centre_mm / pixel_size_Y_mm),
                    ' times the row width NbpixX_bin, plus 5% (lower limit) or 95% (upper limit)
                    ' of that width. For example, centre 50 mm, pixel 0.1 mm and 1000 pixels per
                    ' row give row 500 and indices 500050 and 500950. Int(x*10)/10 truncates the
                    ' angle to 0.1°, so 23.47 becomes 23.4.
                    With Lo_X_2D.Le_Cliche_Courant
                        ' le zfro est a une valeur environ egal a 5% du max

                        NUD_2theta_Inf.Value = Int(.Tab_2T(Int(Lo_X_2D.le_Detecteur.Y_centre_mm / Lo_X_2D.le_Detecteur.pixel_size_Y_mm) _
                                                    * Lo_X_2D.le_Detecteur.NbpixX_bin + Lo_X_2D.le_Detecteur.NbpixX_bin * 0.05) * 10) / 10

                        NUD_2theta_Sup.Value = Int(.Tab_2T(Int(Lo_X_2D.le_Detecteur.Y_centre_mm / Lo_X_2D.le_Detecteur.pixel_size_Y_mm) * Lo_X_2D.le_Detecteur.NbpixX_bin _
                                                    + Lo_X_2D.le_Detecteur.NbpixX_bin * 0.95) * 10) / 10
                        ' The 2θ step is fixed at 0.1° for TIFF files.
                        NUD_Pas_2theta.Value = 0.1
                    End With

                ' The ge5 branch only calls read_ge5; no list view, binning, mask or 2θ limits are
                ' set here.
                Case "ge5"
                    Type_fichier = "ge5"
                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(0).Nom_Fichier
                    read_ge5(nom_du_cliche_complet)


                ' For "dat", Current_Pattern is set to 1 and the method returns without reading
                ' any file.
                Case "dat"
                    Type_fichier = "dat"
                    Current_Pattern = 1
                    Exit Sub
                Case "mes"
                    Type_fichier = "mes"
                    ' This is the path of the .mes file itself, not of a picture listed in it.
                    Dim nom_du_fichier_complet As String = Lo_X_2D.Dirname & "\" & Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext
                    Dim nom_codename As String = Lo_X_2D.FileName_Sans_Ext
                    ' The "mes" type sets Complement_Khi True and "tif" sets it False, while
                    ' "torvatro" leaves its previous value.
                    Lo_X_2D.Complement_Khi = True
                    Lo_X_2D.Flag_Traite_Tout = False

                    ' Read_Mes must fill Les_Cliches before index 0 is used on the next line.
                    Lo_X_2D.Read_Mes(nom_du_fichier_complet)      ' Lecture du fichier *.mes

                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(0).Nom_Fichier
                    ' Read_Premier_Cliche gets True here, whereas the tif branch passes False.
                    If Lo_X_2D.Read_Premier_Cliche(nom_du_cliche_complet, True) = False Then Exit Sub      '' Lecture d'un cliche supplementaire

                    ' Unlike the tif branch, only the list view is built; Init_cliches_TIFF is not
                    ' called.
                    CreateMyListView_MES()


                    Lo_X_2D.Les_Parametres.Binning = 1
                    NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
                    Button1.BackColor = Public_Functions.jetcolorbar(1.0F, 1.0F, 1.0F)

                    Current_Pattern = 0
                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
                    Lo_X_2D.Read_Cliche(Current_Pattern, nom_du_cliche_complet, True)

                    With Lo_X_2D.Le_Cliche_Courant
                        ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                        ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)

                    End With
                    Lo_X_2D.Calcul_Angles()     ' Calcul des angles de diffraction
                    ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
                    TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
                    ' The mes branch sets no mask geometry or 2θ limits, so those controls keep
                    ' their previous values.
                    affiche_data_premier_mes(Current_Pattern)
                Case "torvatro"

                    'the file is parsed. Every pattern information has been read.
                    If Lo_X_2D.Nb_Phases > 0 Then
                        NUD_nbphase.Value = Lo_X_2D.Nb_Phases
                        For i = 0 To Lo_X_2D.Nb_Phases - 1
                            Five_Phases(i) = Lo_X_2D.Les_Phases(i)
                        Next
                    End If
                    Rempli_Label_Phase()

                    Type_fichier = "torvatro"
                    Dim nom_du_fichier_complet As String = Lo_X_2D.Dirname & "\" & Lo_X_2D.FileName_Sans_Ext & "." & Lo_X_2D.FileName_Ext
                    Dim nom_codename As String = Lo_X_2D.FileName_Sans_Ext

                    Lo_X_2D.Flag_Traite_Tout = False

                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(0).Nom_Fichier
                    ' No Read_Mes or Read_Premier_Cliche call is made here, so Les_Cliches must
                    ' already be filled when the torvatro file is parsed; the path built just
                    ' above is rebuilt before it is used.
                    CreateMyListView_MES()


                    Lo_X_2D.Les_Parametres.Binning = 1
                    NUD_Binning.Value = Lo_X_2D.Les_Parametres.Binning
                    Button1.BackColor = Public_Functions.jetcolorbar(1.0F, 1.0F, 1.0F)

                    Current_Pattern = 0
                    nom_du_cliche_complet = Lo_X_2D.Dirname & "\" & Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
                    Lo_X_2D.Read_Cliche(Current_Pattern, nom_du_cliche_complet, True)

                    With Lo_X_2D.Le_Cliche_Courant
                        ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                        ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)

                    End With
                    Lo_X_2D.Calcul_Angles()     ' Calcul des angles de diffraction
                    ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Current_Pattern).Nom_Fichier
                    TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
                    ' The current pattern is read, its buffers sized and its angles computed in
                    ' the same order as in the other branches before it is displayed.
                    affiche_data_premier_torvatro(Current_Pattern)

                    If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then CB_Mask.Checked = True Else CB_Mask.Checked = False
                    Lo_X_2D.Les_Parametres.Masque_bord_rayon = CInt(Lo_X_2D.le_Detecteur.NbpixX_CCD / 2)
                    Lo_X_2D.Les_Parametres.Masque_bord_X_C = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2
                    Lo_X_2D.Les_Parametres.Masque_bord_Y_C = Lo_X_2D.le_Detecteur.NbpixY_CCD / 2
                    NUD_Mask_Radius.Value = Lo_X_2D.Les_Parametres.Masque_bord_rayon
                    NUD_Mask_X_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_X_C
                    NUD_Mask_Y_C.Value = Lo_X_2D.Les_Parametres.Masque_bord_Y_C

                    ' Parametres d'integration
                    NUD_2theta_Inf.Value = Lo_X_2D.Les_Parametres.Dtheta_Inf
                    ' Saved integration limits replace the 5%/95% derivation used for TIFF files;
                    ' each value must fit its control's range or the Catch is reached.
                    NUD_2theta_Sup.Value = Lo_X_2D.Les_Parametres.Dtheta_Sup
                    NUD_Pas_2theta.Value = Lo_X_2D.Les_Parametres.Dtheta_Step
                    NUD_Integration.Value = Lo_X_2D.Les_Parametres.Integration_Method
                    NUD_Gamma_Inf.Value = Lo_X_2D.Les_Parametres.Gamma_Inf
                    NUD_Gamma_Sup.Value = Lo_X_2D.Les_Parametres.Gamma_Sup
                    NUD_Pas_Gamma.Value = Lo_X_2D.Les_Parametres.Gamma_Step

                    ' Format 1 selects CRM and 2 selects DT2; 3 or any other value changes no
                    ' radio button, so the previous selection stays.
                    Select Case Lo_X_2D.Les_Parametres.Output_Format
                        Case 1        ' CRM
                            RdB_Format_CRM.Checked = True
                        Case 2
                            RdB_format_DT2.Checked = True
                        Case 3
                    End Select

                    ' Lens de figures de diffraction
                    If Lo_X_2D.Les_Parametres.FDP_Nb > 0 Then
                        ' When FDP_Nb is positive, all ten rows (indices 0 to 9) are filled
                        ' whatever FDP_Nb is, so every FDP_* array here must have at least ten
                        ' elements.
                        With Lo_X_2D.Les_Parametres
                            NUD_nbfigure.Value = .FDP_Nb
                            NUD_Ph_0.Value = .FDP_picPhase(0)
                            NUD_Ph_1.Value = .FDP_picPhase(1)
                            NUD_Ph_2.Value = .FDP_picPhase(2)
                            NUD_Ph_3.Value = .FDP_picPhase(3)
                            NUD_Ph_4.Value = .FDP_picPhase(4)
                            NUD_Ph_5.Value = .FDP_picPhase(5)
                            NUD_Ph_6.Value = .FDP_picPhase(6)
                            NUD_Ph_7.Value = .FDP_picPhase(7)
                            NUD_Ph_8.Value = .FDP_picPhase(8)
                            NUD_Ph_9.Value = .FDP_picPhase(9)
                            NUD_h_0.Value = .FDP_Xh(0)
                            NUD_h_1.Value = .FDP_Xh(1)
                            NUD_h_2.Value = .FDP_Xh(2)
                            NUD_h_3.Value = .FDP_Xh(3)
                            NUD_h_4.Value = .FDP_Xh(4)
                            NUD_h_5.Value = .FDP_Xh(5)
                            NUD_h_6.Value = .FDP_Xh(6)
                            NUD_h_7.Value = .FDP_Xh(7)
                            NUD_h_8.Value = .FDP_Xh(8)
                            NUD_h_9.Value = .FDP_Xh(9)

                            NUD_k_0.Value = .FDP_Xk(0)
                            NUD_k_1.Value = .FDP_Xk(1)
                            NUD_k_2.Value = .FDP_Xk(2)
                            NUD_k_3.Value = .FDP_Xk(3)
                            NUD_k_4.Value = .FDP_Xk(4)
                            NUD_k_5.Value = .FDP_Xk(5)
                            NUD_k_6.Value = .FDP_Xk(6)
                            NUD_k_7.Value = .FDP_Xk(7)
                            NUD_k_8.Value = .FDP_Xk(8)
                            NUD_k_9.Value = .FDP_Xk(9)

                            NUD_l_0.Value = .FDP_Xl(0)
                            NUD_l_1.Value = .FDP_Xl(1)
                            NUD_l_2.Value = .FDP_Xl(2)
                            NUD_l_3.Value = .FDP_Xl(3)
                            NUD_l_4.Value = .FDP_Xl(4)
                            NUD_l_5.Value = .FDP_Xl(5)
                            NUD_l_6.Value = .FDP_Xl(6)
                            NUD_l_7.Value = .FDP_Xl(7)
                            NUD_l_8.Value = .FDP_Xl(8)
                            NUD_l_9.Value = .FDP_Xl(9)

                            NUD_pic_sta_0.Value = .FDP_thetai(0)
                            NUD_pic_sta_1.Value = .FDP_thetai(1)
                            NUD_pic_sta_2.Value = .FDP_thetai(2)
                            NUD_pic_sta_3.Value = .FDP_thetai(3)
                            NUD_pic_sta_4.Value = .FDP_thetai(4)
                            NUD_pic_sta_5.Value = .FDP_thetai(5)
                            NUD_pic_sta_6.Value = .FDP_thetai(6)
                            NUD_pic_sta_7.Value = .FDP_thetai(7)
                            NUD_pic_sta_8.Value = .FDP_thetai(8)
                            NUD_pic_sta_9.Value = .FDP_thetai(9)

                            NUD_pic_end_0.Value = .FDP_thetaf(0)
                            NUD_pic_end_1.Value = .FDP_thetaf(1)
                            NUD_pic_end_2.Value = .FDP_thetaf(2)
                            NUD_pic_end_3.Value = .FDP_thetaf(3)
                            NUD_pic_end_4.Value = .FDP_thetaf(4)
                            NUD_pic_end_5.Value = .FDP_thetaf(5)
                            NUD_pic_end_6.Value = .FDP_thetaf(6)
                            NUD_pic_end_7.Value = .FDP_thetaf(7)
                            NUD_pic_end_8.Value = .FDP_thetaf(8)
                            NUD_pic_end_9.Value = .FDP_thetaf(9)

                            NUD_gamInf_0.Value = .FDP_Gamma_inf(0)
                            NUD_gamInf_1.Value = .FDP_Gamma_inf(1)
                            NUD_gamInf_2.Value = .FDP_Gamma_inf(2)
                            NUD_gamInf_3.Value = .FDP_Gamma_inf(3)
                            NUD_gamInf_4.Value = .FDP_Gamma_inf(4)
                            NUD_gamInf_5.Value = .FDP_Gamma_inf(5)
                            NUD_gamInf_6.Value = .FDP_Gamma_inf(6)
                            NUD_gamInf_7.Value = .FDP_Gamma_inf(7)
                            NUD_gamInf_8.Value = .FDP_Gamma_inf(8)
                            NUD_gamInf_9.Value = .FDP_Gamma_inf(9)

                            NUD_gamSup_0.Value = .FDP_Gamma_sup(0)
                            NUD_gamSup_1.Value = .FDP_Gamma_sup(1)
                            NUD_gamSup_2.Value = .FDP_Gamma_sup(2)
                            NUD_gamSup_3.Value = .FDP_Gamma_sup(3)
                            NUD_gamSup_4.Value = .FDP_Gamma_sup(4)
                            NUD_gamSup_5.Value = .FDP_Gamma_sup(5)
                            NUD_gamSup_6.Value = .FDP_Gamma_sup(6)
                            NUD_gamSup_7.Value = .FDP_Gamma_sup(7)
                            NUD_gamSup_8.Value = .FDP_Gamma_sup(8)
                            NUD_gamSup_9.Value = .FDP_Gamma_sup(9)

                            ' Only nine colour buttons exist, fed from FDP_couleurdroites(0) to
                            ' (8); index 9 is not read here.
                            Button1.BackColor = .FDP_couleurdroites(0)
                            Button2.BackColor = .FDP_couleurdroites(1)
                            Button3.BackColor = .FDP_couleurdroites(2)
                            Button4.BackColor = .FDP_couleurdroites(3)
                            Button5.BackColor = .FDP_couleurdroites(4)
                            Button6.BackColor = .FDP_couleurdroites(5)
                            Button7.BackColor = .FDP_couleurdroites(6)
                            Button8.BackColor = .FDP_couleurdroites(7)
                            Button9.BackColor = .FDP_couleurdroites(8)
                        End With
                    End If


                    ' The splitter gives the upper panel two thirds of the height; for example,
                    ' 600 pixels gives 400.
                    SplitContainer1.SplitterDistance = CInt(SplitContainer1.Height * 2 / 3)
                    With Lo_X_2D
                        ' All four plot overlays are switched on before the first drawing.
                        .Plot_Carto = True
                        .Plot_Dtheta_Axe = True
                        .Plot_Limites_FDP = True
                        .Plot_Gamma_Zone = True

                        ' Channel 1 matches RdB_Canal_Intensite, which is checked at the end of
                        ' this branch.
                        .Color_Channel = 1
                        .Color_Fill = 1
                        ' The scale limits come from the raw CCD intensities, computed in parallel
                        ' through PLINQ.
                        .minscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel.Min
                        .maxscale = .Le_Cliche_Courant.Intensite_CCD.AsParallel.Max
                        ' Cloning a Single array copies its values, so the later corrections work
                        ' on Intensite while Intensite_CCD keeps the raw data; this replaces the
                        ' array sized with ReDim above.
                        .Le_Cliche_Courant.Intensite = CType(.Le_Cliche_Courant.Intensite_CCD.Clone, Single())

                        ' limite donnees
                        NUD_Interest_max.Value = CDec(Min(.maxscale, NUD_Interest_max.Maximum))
                        ' Like the maximum just above, which is capped at the control's Maximum,
                        ' the minimum is raised to at least the control's Minimum, so out-of-range
                        ' data cannot throw here.
                        NUD_Interest_min.Value = CDec(Max(.minscale, NUD_Interest_min.Minimum))
                        NUD_Piedestal.Value = CDec(.Le_Cliche_Courant.Detect_BgPedestral)

                        ' Cartographie
                        .Nb_Niveaux = 7       ' Nb Niveaux pour la carto
                        ' Levels are spaced evenly above minscale, and the top level equals
                        ' maxscale; for example, min 0 and max 700 give 100, 200, …, 700. Each
                        ' level's colour comes from layer 1's reversed colour table.
                        For i = 0 To .Nb_Niveaux - 1      ' Niveaux pour la carto
                            .Levels(i) = .minscale + (.maxscale - .minscale) * (i + 1) / .Nb_Niveaux
                            .Couleurs(i) = Map_colorbar(.minscale, .maxscale, .Levels(i), col1, int1, colorbar_Detec2D_Layer1.progression_type)
                        Next

                        ' Both layers draw their contours with a blue pen 1 pixel wide.
                        .Contour_Pen = New Pen(Color.Blue, 1)

                        ' couche 2
                        ' Cartographie
                        .Layer_Nb_Niveaux = 7       ' Nb Niveaux pour la carto
                        ' Layer_minscale and Layer_maxscale are not set in this method, so layer
                        ' 2's levels use whatever values they already hold; if the two are equal,
                        ' all seven levels equal that value.
                        For i = 0 To .Layer_Nb_Niveaux - 1      ' Niveaux pour la carto
                            .Layer_Levels(i) = .Layer_minscale + (.Layer_maxscale - .Layer_minscale) * (i + 1) / .Layer_Nb_Niveaux
                            .Layer_Couleurs(i) = Map_colorbar(.Layer_minscale, .Layer_maxscale, .Layer_Levels(i), col2, int2, colorbar_Detec2D_Layer2.progression_type)
                        Next

                        .Layer_Contour_Pen = New Pen(Color.Blue, 1)

                        ' The order matters: the correction runs first, then the drawing, then the
                        ' pole figures, and all of them run while Flag_Calcul_Auto is still False.
                        Corrige_tout()
                        Trace_tout()
                        drawPF()


                        ' These extremes are read after Corrige_tout, so they describe the
                        ' corrected Intensite, not the raw CCD values used for minscale and
                        ' maxscale.
                        Intens_max = .Le_Cliche_Courant.Intensite.AsParallel.Max
                        Intens_min = .Le_Cliche_Courant.Intensite.AsParallel.Min
                    End With

                    Flag_Calcul_Auto = True
                    ' The checkbox is checked only after Flag_Calcul_Auto is True, so automatic
                    ' calculation is already enabled at this point.
                    CB_Auto_Redraw.Checked = True
                    RdB_Canal_Intensite.Checked = True
                    ' Color_Channel is set to 1 again, keeping it consistent with the radio button
                    ' just checked.
                    Lo_X_2D.Color_Channel = 1

            End Select

        Catch ex As Exception
            ' The message does not include ex.Message; every setting made before the failing line
            ' stays in place, and Flag_Calcul_Auto remains False if the torvatro branch failed
            ' before enabling it.
            MsgBox("erreur dans init detec 2D")
        End Try

    End Sub

End Class

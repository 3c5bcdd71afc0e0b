' Runs one texture analysis from a loaded data file and writes its outputs: the form is set up,
' corrected pole figures are plotted, the texture is computed, and then ODF sections, components,
' optional Lankford and yield-surface results, images and reports are produced. ANALYSE drives the
' whole chain in a fixed order, and CREATION_DES_SORTIES closes every successful run. The routines
' pass data through shared form state rather than parameters: PREFIXE, FileSansExt, the output
' paths, the Lo_xipf structures, lo_ORLI and the progress counters I_Step_G and N_Step_G. The
' analysis button is disabled during a run and re-enabled on each exit path shown.
Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    Private Sub Initialisation()
        ' Places the form just to the right of the MAIN window, with a 20-pixel gap.
        Me.Location = New Point(MAIN.Size.Width + 20, 20)
        Nom_Fichier_Compo = mypath + "\components.dat"
        Nom_Fichier_Param = mypath + "\parametres.jalrotec"

        ' Flat buttons with a 1-pixel fixed item height hide the tab headers, so pages change only
        ' from code, as SelectTab does in ANALYSE.
        Tab_Control_JALROTEC.Appearance = TabAppearance.FlatButtons
        Tab_Control_JALROTEC.ItemSize = New Size(0, 1)
        Tab_Control_JALROTEC.SizeMode = TabSizeMode.Fixed

        Btn_menu_Home.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)
        CB_SampleSym.SelectedItem = CB_SampleSym.Items(0)

        NUDNbPole.Value = 4
        ' The default table has four columns, each read down its three rows as one triple: 111,
        ' 100, 110 and 112. The column count comes from NUDNbPole, so a larger default needs
        ' matching cell values here.
        DataGridView_PoleFig.RowCount = 3
        DataGridView_PoleFig.ColumnCount = NUDNbPole.Value
        DataGridView_PoleFig.Rows(0).Cells(0).Value = 1
        DataGridView_PoleFig.Rows(1).Cells(0).Value = 1
        DataGridView_PoleFig.Rows(2).Cells(0).Value = 1
        DataGridView_PoleFig.Rows(0).Cells(1).Value = 1
        DataGridView_PoleFig.Rows(1).Cells(1).Value = 0
        DataGridView_PoleFig.Rows(2).Cells(1).Value = 0
        DataGridView_PoleFig.Rows(0).Cells(2).Value = 1
        DataGridView_PoleFig.Rows(1).Cells(2).Value = 1
        DataGridView_PoleFig.Rows(2).Cells(2).Value = 0
        DataGridView_PoleFig.Rows(0).Cells(3).Value = 1
        DataGridView_PoleFig.Rows(1).Cells(3).Value = 1
        DataGridView_PoleFig.Rows(2).Cells(3).Value = 2
        For a As Integer = 0 To NUDNbPole.Value - 1
            DataGridView_PoleFig.Columns(a).HeaderText = "# " + (a + 1).ToString
            DataGridView_PoleFig.Columns(a).Width = 30
            DataGridView_PoleFig.Columns(a).SortMode = DataGridViewColumnSortMode.NotSortable
        Next a

        CB_evol_Textures.SelectedItem = CB_evol_Textures.Items(0)
        CB_evol_ODF.SelectedItem = CB_evol_Textures.Items(0)

        ' Fill bars use the "TORVATRO_EXT" scheme and isoline bars use "BLACKANDWHITE" with the
        ' flag set to True. Pole figures and ODF sections each get their own pair, built at 300 by
        ' 100 pixels.
        colorbar_PF_jalrotec_fill = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_PoleFig.BackgroundImage = colorbar_PF_jalrotec_fill.Image_Colorbar_H
        btn_colorbar_PoleFig.BackgroundImageLayout = ImageLayout.Stretch
        colorbar_PF_jalrotec_isoline = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PF_jalrotec_isoline.Image_Colorbar_H
        btn_colorbar_PoleFig_Levels.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_EUL_jalrotec_fill = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_ODF.BackgroundImage = colorbar_EUL_jalrotec_fill.Image_Colorbar_H
        btn_colorbar_ODF.BackgroundImageLayout = ImageLayout.Stretch
        colorbar_EUL_jalrotec_isoline = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_ODF_Levels.BackgroundImage = colorbar_EUL_jalrotec_isoline.Image_Colorbar_H
        btn_colorbar_ODF_Levels.BackgroundImageLayout = ImageLayout.Stretch

        ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)

        ' Each of the four phase holders gets its own new structure with cubic defaults. Any of
        ' them can then be used before a data file sets the real phase.
        Lo_xipf_JALROTEC.Lo_Sample.la_Phase = New Structure_Phase()
        Lo_xipf_JALROTEC.Lo_Sample.la_Phase.Set_Phase_to_default_Cubic()
        Lo_xipf_JALROTEC.l_ODF.la_phase = New Structure_Phase()
        Lo_xipf_JALROTEC.l_ODF.la_phase.Set_Phase_to_default_Cubic()
        lo_ODF_Sections_JALROTEC.l_ODF.la_phase = New Structure_Phase()
        lo_ODF_Sections_JALROTEC.l_ODF.la_phase.Set_Phase_to_default_Cubic()
        Lo_PF_Param_Screen.la_phase = New Structure_Phase()
        Lo_PF_Param_Screen.la_phase.Set_Phase_to_default_Cubic()
        btn_load_corr_file.Enabled = False
        btn_load_defuck_file.Enabled = False

        NUD_odfmaxphi1.Value = 360
        NUD_odfmaxphi0.Value = 90
        NUD_odfmaxphi2.Value = 90

        ' With all three rotation angles at zero, ANALYSE skips both the rotation and the
        ' confirmation dialog.
        NUD_Rotation_Phi1.Value = 0.0
        NUD_Rotation_PHI.Value = 0.0
        NUD_Rotation_Phi2.Value = 0.0

        ' Reconstructed figures can be shown only after ANALYSE has computed them, and ANALYSE
        ' enables this button at that point.
        RBtn_show_PF_REC.Enabled = False

        NUD_NbOr.Value = 1000
        NUD_AngRes.Value = 10
        NUD_Regul.Value = 10
        NUD_PoidsCst.Value = 10
        NUD_random.Value = 1000

        ' Worked example with 1000 orientations: 2916000/1000 = 2916, and its cube root is about
        ' 14.29°.
        lbl_nbor.Text = "Expected minimum disorientation: " + Math.Round((2916000 / NUD_NbOr.Value) ^ (1 / 3), 2).ToString + "°"
        ' With a resolution of 10: 62/10 = 6.2, and 6.2³ = 238.328, which Int truncates to 238.
        lbl_angres.Text = "Expected orientations: " + Int((62 / (NUD_AngRes.Value)) ^ 3).ToString
        ' Exponentiation binds before division, so this is 2916000/(10³) = 2916 for the default of
        ' 10.
        lbl_regul.Text = "Expected number of orientations: " + Int(2916000 / NUD_Regul.Value ^ 3).ToString
    End Sub

#Region "COMMUN"

    ''' <summary>
    ''' Plots every figure whose PF_Type equals Type_FDP. The first, second and later matching
    ''' figures go into controls 0, 1 and onward of FlowLayoutPanel1. Display settings come from
    ''' Lo_PF_Param_Screen.
    ''' </summary>
    Private Sub Trace_PF_Screen(ByRef Lo_figures As List(Of Pole_Figure), Type_FDP As String)

        ' Counts matching figures only, so the panel needs at least as many controls as there are
        ' figures of this type.
        Dim i As Integer = -1
        PREFIXE = TB_output_files_prefix.Text
        ' FileSansExt is swapped for a prefix-based name during plotting and restored after the
        ' loop. The restore also runs after the Exit For on a bad level.
        Dim name_temp As String = FileSansExt
        FileSansExt = PREFIXE + "12345"

        For Each f In Lo_figures
            If f.PF_Type = Type_FDP Then

                i += 1
                ''PREPARATION DES PARAMETRES A RECUPERER
                With Lo_PF_Param_Screen
                    f.Nb_Niveaux = .Nb_Niveaux
                    ' Both arrays are resized to the level count of the screen parameters. The
                    ' Couleurs copied below must therefore hold at least that many entries.
                    ReDim f.Levels(0 To f.Nb_Niveaux - 1)
                    ReDim f.Couleurs(0 To f.Nb_Niveaux - 1)
                    If f.PF_Type = "EXP" Then
                        For p = 0 To f.Nb_Niveaux - 1
                            f.Couleurs(p) = .Couleurs(p)
                        Next p
                        For p = 0 To f.Nb_Niveaux - 1
                            ' Even steps from 1.1*Min, scaled by Norme. Min=10, Max=110, 5 levels
                            ' gives 11, 33.25, 55.5, 77.75, 100 before division. With one level
                            ' the only level is 1.1*Min.
                            f.Levels(p) = f.Intens_Min * 1.1 + (f.Intens_Max * 0.9 - f.Intens_Min) / Math.Max(f.Nb_Niveaux - 1, 1) * p
                            f.Levels(p) = f.Levels(p) / f.Norme
                        Next p
                    Else
                        For p = 0 To f.Nb_Niveaux - 1
                            f.Couleurs(p) = .Couleurs(p)
                        Next p
                        ' Levels come from the text boxes through implicit conversion, so
                        ' non-numeric text stops the plotting with a message. Case Else fills exactly twelve; any level above
                        ' twelve stays 0 from the ReDim.
                        Try
                        Select Case f.Nb_Niveaux
                            Case 1
                                f.Levels(0) = TextBox1.Text
                            Case 2
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                            Case 3
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                            Case 4
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                            Case 5
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                            Case 6
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                            Case 7
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                                f.Levels(6) = TextBox7.Text
                            Case 8
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                                f.Levels(6) = TextBox7.Text
                                f.Levels(7) = TextBox8.Text
                            Case 9
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                                f.Levels(6) = TextBox7.Text
                                f.Levels(7) = TextBox8.Text
                                f.Levels(8) = TextBox9.Text
                            Case 10
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                                f.Levels(6) = TextBox7.Text
                                f.Levels(7) = TextBox8.Text
                                f.Levels(8) = TextBox9.Text
                                f.Levels(9) = TextBox10.Text
                            Case 11
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                                f.Levels(6) = TextBox7.Text
                                f.Levels(7) = TextBox8.Text
                                f.Levels(8) = TextBox9.Text
                                f.Levels(9) = TextBox10.Text
                                f.Levels(10) = TextBox11.Text
                            Case Else
                                f.Levels(0) = TextBox1.Text
                                f.Levels(1) = TextBox2.Text
                                f.Levels(2) = TextBox3.Text
                                f.Levels(3) = TextBox4.Text
                                f.Levels(4) = TextBox5.Text
                                f.Levels(5) = TextBox6.Text
                                f.Levels(6) = TextBox7.Text
                                f.Levels(7) = TextBox8.Text
                                f.Levels(8) = TextBox9.Text
                                f.Levels(9) = TextBox10.Text
                                f.Levels(10) = TextBox11.Text
                                f.Levels(11) = TextBox12.Text
                        End Select
                        Catch ex As InvalidCastException
                            MsgBox("Invalid contour level value: " + ex.Message)
                            Exit For
                        End Try
                    End If
                    ' The remaining display options come from the screen parameters. Brushes and
                    ' pens are new GhostWhite objects for each figure, and the line widths are
                    ' then taken from Epaisseur_traits.
                    f.Affiche_Wulf = .Affiche_Wulf
                    f.Wulf_Pas = .Wulf_Pas
                    f.Wulf_Brush = New SolidBrush(Color.FromArgb(255, 98, 106, 114))
                    f.Wulf_Trait = .Wulf_Trait
                    f.Wulf_Rot = .Wulf_Rot
                    f.Wulf_axe.X = .Wulf_axe.X
                    f.Wulf_axe.Y = .Wulf_axe.Y
                    f.Wulf_axe.Z = .Wulf_axe.Z
                    f.Plot_Direct = .Plot_Direct
                    f.Color_Fill = 1
                    colorbar_PoleFig = colorbar_PF_jalrotec_fill
                    colorbar_PoleFig_Levels = colorbar_PF_jalrotec_isoline
                    f.Label_Axe_X = .Label_Axe_X
                    f.Label_Axe_Y = .Label_Axe_Y
                    f.Affiche_Repere = True
                    f.Label_Ax_X_North = .Label_Ax_X_North
                    f.Label_Axe_Y_West = .Label_Axe_Y_West
                    f.Affiche_Colorbar = True
                    f.Affiche_Axes = True
                    f.Affiche_Max_Min = True
                    f.Affiche_Stereo = .Affiche_Stereo
                    f.Plot_Contour = .Plot_Contour
                    f.Plot_Fill = .Plot_Fill
                    f.Plot_Points = .Plot_Points
                    f.Ecriture_Brush = New SolidBrush(Color.GhostWhite)
                    f.Ecriture_FontSize = .Ecriture_FontSize
                    f.Repere_Pen = New System.Drawing.Pen(Color.GhostWhite, 1)
                    f.Repere_Pen.Width = .Epaisseur_traits
                    f.Contour_Pen = New System.Drawing.Pen(Color.GhostWhite, 1)
                    f.Contour_Pen.Width = .Epaisseur_traits
                End With
                colorbar_PoleFig = colorbar_PF_jalrotec_Screen
                colorbar_PoleFig_Levels = colorbar_PF_jalrotec_Screen
                ' The bitmap has the exact size of the target control, so the figure is drawn at
                ' its display size.
                Dim image_polefigure As New Bitmap(FlowLayoutPanel1.Controls(i).Width * 1, FlowLayoutPanel1.Controls(i).Height * 1, Imaging.PixelFormat.Format32bppArgb)
                f.Le_graphics = Graphics.FromImage(image_polefigure)
                f.la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
                f.plot_Graphics()
                ' Lets the UI repaint after each figure, so figures appear one by one during a
                ' long run.
                Application.DoEvents()
                AutosizeImagePF(image_polefigure, FlowLayoutPanel1.Controls(i), PictureBoxSizeMode.Normal)
            End If
        Next
        FileSansExt = name_temp
    End Sub
#End Region

#Region "Analyse"


    ''' <summary>
    ''' Builds every output path by appending a name to FILE_DATA(0).folder without a separator, so
    ''' the folder string must already end with one. Each path except the ODFTAY file carries
    ''' PREFIXE, so it must run after PREFIXE is set.
    ''' </summary>
    Private Sub fais_les_paths()
        FichPath_FDP_RAW = FILE_DATA(0).folder + "OUT_FDP_RAW_" + PREFIXE + ".png" 'PF_jalrotec_RAW
        FichPath_FDP_COR = FILE_DATA(0).folder + "OUT_FDP_COR_" + PREFIXE + ".png" 'PF_jalrotec_COR
        FichPath_FDP_REC = FILE_DATA(0).folder + "OUT_FDP_REC_" + PREFIXE + ".png" 'PF_jalrotec_REC

        FichPath_EULER_S = FILE_DATA(0).folder + "OUT_Eul_SEC_" + PREFIXE + ".png" 'Eul_jalrotec_SEC
        FichPath_GRPAH_C = FILE_DATA(0).folder + "OUT_GPH_COM_" + PREFIXE + ".png" ' Graph_jalrotec_COM

        FichPath__REPORT = FILE_DATA(0).folder + "OUT__REPORT_" + PREFIXE + ".pdf" ' report_PDF
        FichPath_____CSV = FILE_DATA(0).folder + "OUT_COMPVAL_" + PREFIXE + ".csv" ' csv_PDF

        FichPath_CSV_BIS = FILE_DATA(0).folder + "OUT_COMPVAL_" + PREFIXE + "_bis.csv"

        FichPath_ODF_CSV = FILE_DATA(0).folder + "OUT_ODF_CSV_" + PREFIXE + ".csv"
        FichPath_ODF_GRD = FILE_DATA(0).folder + "OUT_ODF_GRD_" + PREFIXE + ".csv"
        ' This name has no prefix, so runs with different prefixes in the same folder overwrite
        ' it.
        FichPath_ODF_TAY = FILE_DATA(0).folder + "ODFTAY_TORVATRO.DAT"
        FichPath_CLM_CSV = FILE_DATA(0).folder + "OUT_CLM_CSV_" + PREFIXE + ".csv"

        FichPath_____ODF = FILE_DATA(0).folder + "OUT_____ODF_" + PREFIXE + ".codf.torvatro" 'TORVATRO_EULER
        FichPath____XIPF = FILE_DATA(0).folder + "OUT____XIPF_" + PREFIXE + ".xipf.torvatro" 'TORVATRO_PF
        FichPath____ORLI = FILE_DATA(0).folder + "OUT____ORLI_" + PREFIXE + ".orli.torvatro"

        FichPath_LANKCSV = FILE_DATA(0).folder + "OUT_LANKR02_" + PREFIXE + ".csv"
        FichPath_GRAPH_L = FILE_DATA(0).folder + "OUT_GPH_LNK_" + PREFIXE + ".png"

    End Sub

    ''' <summary>
    ''' Runs the whole analysis in a fixed order: validate the input, correct and plot the pole
    ''' figures, and save the XIPF file. It then computes the texture and saves it, applies an
    ''' optional rotation and reconstructs the pole figures. After that come the ODF sections and
    ''' components, then the optional Lankford step, then the outputs.
    ''' </summary>
    Private Sub ANALYSE()
        ' Read before the checks so that fais_les_paths and the plotting routines see the current
        ' prefix.
        PREFIXE = TB_output_files_prefix.Text
        N_Step_G = 0
        I_Step_G = 0
        btn_start_analysis.Text = "Analysis in progress"
        btn_start_analysis.BackColor = Color.OrangeRed
        btn_start_analysis.Enabled = False

        ''on charge les données
        ' The level boxes that the plots read must hold numbers, or the run would stop half way
        ' with an exception; any other text stops it here with a message.
        Dim niveaux_faux As Boolean = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12}.Take(CInt(Math.Max(NUD_nblevel.Value, Lo_PF_Param_Screen.Nb_Niveaux))).Any(Function(t) Not IsNumeric(t.Text))
        If niveaux_faux Then MsgBox("Invalid contour level value.")
        ' The label still showing its initial prompt means no data file is loaded, so the run is
        ' abandoned and the button restored.
        If lbl_PF.Text = "Load Data File" OrElse niveaux_faux Then
            btn_start_analysis.Text = "Start the Analysis"
            btn_start_analysis.BackColor = Color.GreenYellow
            btn_start_analysis.Enabled = True
            Exit Sub
        End If

        ''on lance le diagramme de progression 
        debut_PGB("Calculation start", I_Step_G, N_Step_G)
        fais_les_paths()
        ' The pole figures must be corrected before they are plotted as "COR" and saved to the
        ' XIPF file.
        Corrige_PF()

        'trace des figures de pole experimentales apres correction
        Trace_PF_Screen(Lo_xipf_JALROTEC.Les_figure_pole, "COR")
        RBtn_show_PF_COR.Checked = True

        ''sauvegarde du fichier de resultat .xipf.torvatro
        Save_XIPF(FichPath____XIPF)
        ' The analysis parameters are read from the form only after the XIPF file is saved, just
        ' before Analyse_Texture_VB uses them.
        Read_Parametres_ANALYSE()
        Lo_xipf_JALROTEC.Analyse_Texture_VB(mypath, FILE_DATA(0).folder)
        Save_Torvatro(FichPath_____ODF)
        Save_Torvatro_txt(FichPath_CLM_CSV)

        ''applique une rotation
        If NUD_Rotation_Phi1.Value <> 0 Or NUD_Rotation_PHI.Value <> 0 Or NUD_Rotation_Phi2.Value <> 0 Then
            ' Worked example: inputs of 30, 10 and 0 are passed as 150, 10 and 180. The first and
            ' third angles are subtracted from 180, and the second passes unchanged.
            Lo_xipf_JALROTEC.Calcul_CLMN_ROT_VB(mypath, FILE_DATA(0).folder, 180 - NUD_Rotation_Phi1.Value, NUD_Rotation_PHI.Value, 180 - NUD_Rotation_Phi2.Value)
        End If
        ''initialise la structure des results PF reconstruites
        Initialise_PF_REC(Lo_xipf_trace_PF_JALROTEC)
        Lo_xipf_trace_PF_JALROTEC.l_ODF = Lo_xipf_JALROTEC.l_ODF
        Lo_xipf_trace_PF_JALROTEC.Lo_Sample = Lo_xipf_JALROTEC.Lo_Sample

        ''calcule les figures de pole reconstruites
        Lo_xipf_trace_PF_JALROTEC.Calcul_PF_VB(mypath, FILE_DATA(0).folder)
        Read_parametres_POLE_FIGURES(Lo_xipf_trace_PF_JALROTEC)
        RBtn_show_PF_REC.Enabled = True
        ' The reconstructed figures are shown and confirmed only when a rotation was applied;
        ' without one, the run goes straight on.
        If NUD_Rotation_Phi1.Value <> 0 Or NUD_Rotation_PHI.Value <> 0 Or NUD_Rotation_Phi2.Value <> 0 Then
            Tab_Control_JALROTEC.SelectTab(Tab_calculation)
            RBtn_show_PF_REC.Checked = True
            Trace_PF_Screen(Lo_xipf_trace_PF_JALROTEC.Les_figure_pole, "REC")


            Dim result_message As DialogResult = (New MessageBox("Do you agree with the results ?", True, True, "succes") With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .AutoSize = False, .MinimizeBox = True}).ShowDialog
            ' Only No aborts: it closes the progress bar and restores the button. Yes and any
            ' other result continue the run.
            If result_message = DialogResult.Yes Then
            ElseIf result_message = DialogResult.No Then
                fin_PGB()
                btn_start_analysis.Text = "Start the Analysis"
                btn_start_analysis.BackColor = Color.GreenYellow
                btn_start_analysis.Enabled = True
                Exit Sub
            End If
        End If

        ' The Euler section data is cleared before the sections are recomputed from the current
        ' ODF.
        Nettoyage_Lecture_Euler()
        lo_ODF_Sections_JALROTEC.Calcul_Sections_CLMN_VB(mypath, FILE_DATA(0).folder)
        ' Discretisation runs only when the option is checked, and after the sections exist.
        If CB_ODF_discr_file.Checked Then
            vazydiscretise()
        End If

        Read_parametres_EULER_SECTIONS(False)
        ' The three component calculations run after the section parameters are read, and always
        ' in this order.
        Calcul_composantes_CLMN_JALROTEC()
        Calcul_composantes_num_JALROTEC()
        Calcul_composantes_num_JALROTEC_3()

        ''on ferme le diagramme de progression 
        fin_PGB()

        ' Both branches normally end in CREATION_DES_SORTIES, which closes the Lankford progress bar before
        ' opening its own. A busy solver stops the run before anything is read.
        If CB_lankford.Checked Then
            debut_PGB("Calculating Lankford", I_Step_G, N_Step_G)
            If CheckIfRunning("sc") = True Then
                VPSC_lankford()
                fin_PGB()
                btn_start_analysis.Text = "Start the Analysis"
                btn_start_analysis.BackColor = Color.GreenYellow
                btn_start_analysis.Enabled = True
                Exit Sub
            End If
            VPSC_lankford()
            read_lankford()
            VPSC_yieldsurface()
            read_yieldsurface()
            plot_lankford_et_R02()
            CREATION_DES_SORTIES()
        Else
            CREATION_DES_SORTIES()
        End If

    End Sub

#End Region

#Region "Calculs suppl"

    ''' <summary>
    ''' Closes whatever progress bar is open and opens one for plotting and reports. It writes the
    ''' Lankford csv when that option is on, then the images, then the PDF and CSV reports as
    ''' selected. Finally it offers to open the PDF and restores the button.
    ''' </summary>
    Private Sub CREATION_DES_SORTIES()
        fin_PGB()
        debut_PGB("Plotting Results And Report", I_Step_G, N_Step_G)
        If CB_lankford.Checked Then
            ' Any exception while writing is reported with its message, and the run goes on
            ' to the images.
            Try
                write_sortie_lankfordr02()
            Catch ex As Exception
                MsgBox("The Lankford csv file could not be written: " + ex.Message)
            End Try
        End If

        ' The prefix-based FileSansExt applies only while Make_Images runs. The original name is
        ' back before the reports are made.
        Dim name_temp As String = FileSansExt
        FileSansExt = PREFIXE + "12345"
        'trace des figures des figures rayon d'erreurs
        active_PGB(50, 100, I_Step_G, N_Step_G)
        Make_Images()
        active_PGB(80, 100, I_Step_G, N_Step_G)
        FileSansExt = name_temp
        If CB_PDF_file.Checked Then
            Make_Report()
        End If
        If CB_TXT_file.Checked Then
            Make_Report_CSV()
        End If
        active_PGB(100, 100, I_Step_G, N_Step_G)
        fin_PGB()
        N_Step_G = 0
        I_Step_G = 0
        If CB_PDF_file.Checked Then
            ' The report is opened only when a PDF was requested and the answer is Yes.
            ' Process.Start opens the file with its associated application.
            Dim result_message As DialogResult = (New MessageBox("The calculation Is successfully over" + vbCrLf + "Do you want To open the report ?", True, True, "succes")).ShowDialog
            If result_message = DialogResult.Yes Then
                System.Diagnostics.Process.Start(FichPath__REPORT)
            ElseIf result_message = DialogResult.No Then
            ElseIf result_message = DialogResult.Cancel Then
            End If
        Else
            ' Only a notice; the answer has no effect.
            Dim result_message As DialogResult = (New MessageBox("The calculation Is successfully over", False, False, "succes")).ShowDialog
            If result_message = DialogResult.Yes Then
            ElseIf result_message = DialogResult.No Then
            End If
        End If

        btn_start_analysis.Text = "Start the Analysis"
        btn_start_analysis.BackColor = Color.GreenYellow
        btn_start_analysis.Enabled = True
    End Sub

#Region "VPSC"
    ''' <summary>
    ''' Runs the Lankford simulation unless another "sc" process is found. In that case both answers
    ''' return with nothing computed, and ANALYSE stops the run.
    ''' </summary>
    Private Sub VPSC_lankford()


        'retroaction directe sur le materiau 
        NUD_nbincrem.Value = 5
        ' The increment count is set to 5 before this check, so the field holds 5 even when the
        ' solver does not run.
        If CheckIfRunning("sc") = True Then
            Dim result_message As DialogResult = (New MessageBox("Another calculation Is running, please wait for its end before launch another." + vbCrLf + "We also recommand to don't have the sets of date in the same folder", False, False, "echec")).ShowDialog
            If result_message = DialogResult.Yes Then
                Exit Sub
            ElseIf result_message = DialogResult.No Then
                Exit Sub
            End If
        Else
            ' A Lankford control file is written, the solver runs, and its results are read right
            ' away.
            writeCTL_new("lankford")
            Dim monvpsc As New VPSC_Fortran
            monvpsc.Calcul_VPSC_Fortran(outputtextbox, False, False)
            read_lankford()
        End If
    End Sub

    ''' <summary>
    ''' Runs the solver with a yield-surface control file after the same busy check. It does not
    ''' read the results; ANALYSE calls read_yieldsurface afterwards.
    ''' </summary>
    Private Sub VPSC_yieldsurface()


        'retroaction directe sur le materiau 
        If CheckIfRunning("sc") = True Then
            Dim result_message As DialogResult = (New MessageBox("Another calculation Is running, please wait for its end before launch another." + vbCrLf + "We also recommand to don't have the sets of date in the same folder", False, False, "echec")).ShowDialog
            If result_message = DialogResult.Yes Then
                Exit Sub
            ElseIf result_message = DialogResult.No Then
                Exit Sub
            End If
        Else
            writeCTL_new("yieldsurface")
            Dim monvpsc As New VPSC_Fortran
            monvpsc.Calcul_VPSC_Fortran(outputtextbox, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Reads file 66 as binary, block after block, until a 9-character "ENDOFFILE" trailer or end
    ''' of file. It then replaces texin.dat in the vpsc folder with the orientations of lo_ORLI.
    ''' </summary>
    Private Sub write_fichier_texture(lefichier As String)

        'traitement ODF
        Dim i As Integer
        Dim inp As Char
        Dim texte As String
        Dim retr(15) As Char
        ' Finally closes file 66 even when reading or writing throws, so the file number is free
        ' for the next call.
        FileOpen(66, lefichier, OpenMode.Binary)
        Try
        texte = ""
        ' Reads the 8-character header. Eight characters can never equal the 9-character
        ' "ENDOFFILE", so the loop is entered unless the file is already at its end.
        For i = 0 To 7
            FileGet(66, inp)
            texte = texte + inp
        Next i
        While (texte <> "ENDOFFILE") And Not (EOF(66))
            ''on lit un ODF 
            texte = ""
            ' Skips 18 characters and keeps the next 4, which are not used afterwards.
            For i = 0 To (17 + 4)
                FileGet(66, inp)
                If i > 17 Then
                    texte = texte + inp
                End If
            Next i

            ' A new ORLI replaces the old one for each block, so only the last block read remains
            ' for writesmt.
            lo_ORLI = New ORLI
            ' read_orli reads from file 66 as well. It must leave the position just before the
            ' 31-character trailer read below.
            lo_ORLI.read_orli(66)

            texte = ""
            'then 7 retour + texte de fin
            For i = 0 To (21 + 9)
                FileGet(66, inp)
                If i > 21 Then
                    texte = texte + inp
                End If
            Next i
        End While
        deletefichier(mypath + "\vpsc\texin.dat")
        writesmt(mypath + "\vpsc\texin.dat")
        Finally
            FileClose(66)
        End Try

    End Sub
    ''' <summary>
    ''' Writes lo_ORLI as a text file: three header lines, a "B  " line with the count, and one line
    ''' per orientation. Each line holds three angles in degrees and the volume fraction.
    ''' </summary>
    Public Sub writesmt(nomfichier As String)

        Dim fichier As System.IO.StreamWriter
        Dim i As Integer


        ' The cap changes nbpoint_orli on lo_ORLI itself, so later users of lo_ORLI also see at
        ' most 200000 orientations.
        If (lo_ORLI.nbpoint_orli > 200000) Then
            lo_ORLI.nbpoint_orli = 200000
            Dim result_message As DialogResult = (New MessageBox("The number of orientations exceeds the maximum. Only the 200000 first orientations will be considered.)", False, False, "info")).ShowDialog
            If result_message = DialogResult.Yes Then
            ElseIf result_message = DialogResult.No Then
            End If
        End If

        fichier = New StreamWriter(nomfichier)
        fichier.WriteLine(" file created from TORVATRO software file")
        fichier.WriteLine("  ")
        fichier.WriteLine("  ")
        fichier.WriteLine("B  " + lo_ORLI.nbpoint_orli.ToString)
        For i = 0 To lo_ORLI.nbpoint_orli - 1
            ' Angles are stored in radians and written in degrees, so π/2 becomes 90. ToString
            ' uses the current culture's number format.
            fichier.WriteLine((lo_ORLI.phi1(i) * 180 / Math.PI).ToString + "  " + (lo_ORLI.phi0(i) * 180 / Math.PI).ToString + "  " + (lo_ORLI.phi2(i) * 180 / Math.PI).ToString + "  " + (lo_ORLI.volfrac(i)).ToString)
        Next i



        fichier.Close()
    End Sub

#End Region
#End Region
End Class

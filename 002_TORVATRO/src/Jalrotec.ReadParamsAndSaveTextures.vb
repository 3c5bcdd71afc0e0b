' Transfers settings from the form's controls into the pole-figure and Euler-section drawing
' objects, and writes texture data out as HDF5 datasets or semicolon-separated text. The pole
' figures of an XIPF object receive Wulf net, level, colour, pen and texture-component settings.
' The Euler sections held in lo_ODF_Sections_JALROTEC are first rebuilt, one per entry of
' ListView_ODF_Sections. A second pass then styles them and relies on that shared order. Both
' level readers fill their Levels and Couleurs arrays by jumping into a chain of labels that falls
' through to index 0, and Save_ODF reads the grid counts and steps that Nettoyage_Lecture_Euler
' stores.
Imports TORVATRO.ComboBox
Imports TORVATRO.Pole_Figure
Imports TORVATRO.Public_Functions
Imports System.IO
Imports System.Drawing.Text
Imports Accord.Math
Imports Accord.Statistics
Imports PureHDF
Imports System.Drawing.Imaging
Imports Accord.Imaging

Partial Public Class Jalrotec
    Inherits Form

    ''' <summary>
    ''' Configures each pole figure of Lo_xipf in place from the form controls. The level and colour
    ''' values typed in the panel are later replaced for EXP figures, and for COR and REC figures
    ''' when CB_Own_Intensity is checked.
    ''' </summary>
    Private Sub Read_parametres_POLE_FIGURES(ByRef Lo_xipf As XIPF)
        For Each La_PF In Lo_xipf.Les_figure_pole
            With La_PF
                .Repere_Pen = New Pen(Color:=Color.GhostWhite, Width:=1)
                .Contour_Pen = New Pen(Color:=Color.Blue, Width:=1)
                .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
                ' CSng on a text box throws an InvalidCastException when its text is not a number
                ' in the current culture.
                .Wulf_axe.X = CSng(TB_Wulfax1.Text)
                .Wulf_axe.Y = CSng(TB_Wulfax2.Text)
                .Wulf_axe.Z = CSng(TB_Wulfax3.Text)
                .Wulf_Rot = CSng(TB_Wulfrot.Text)
                .Wulf_Pas = 10
                .Wulf_Brush = New SolidBrush(Color.GhostWhite)
                .Wulf_Trait = CType(NUD_taille_wulf.Value, Single)
                .Plot_Direct = False
                .Color_Fill = 1
                ' These shared form fields receive the same colour bars on every pass of the loop.
                colorbar_PoleFig = colorbar_PF_jalrotec_fill
                colorbar_PoleFig_Levels = colorbar_PF_jalrotec_isoline

                If CB_Show_Wulf.Checked = True Then
                    .Affiche_Wulf = True
                Else
                    .Affiche_Wulf = False
                End If

                .Label_Axe_X = TB_lbl_X.Text
                .Label_Axe_Y = TB_lbl_Y.Text
                .Affiche_Repere = True
                .Label_Ax_X_North = CB_north.Checked
                .Label_Axe_Y_West = CB_west.Checked
                .Affiche_Colorbar = True

                .Affiche_Axes = True
                .Affiche_Max_Min = True
                .Affiche_Stereo = True

                .Plot_Contour = CB_Isolines.Checked
                .Plot_Fill = CB_Filled.Checked
                .Plot_Points = CB_circle.Checked
                Dim nbniveaux As Integer = CInt(NUD_nblevel.Value)
                ' ReDim discards earlier contents, so both arrays restart with exactly Nb_Niveaux
                ' entries; a count of 3 gives indices 0 to 2.
                ReDim .Levels(0 To nbniveaux - 1)
                ReDim .Couleurs(0 To nbniveaux - 1)
                .Nb_Niveaux = nbniveaux
                ' The jump lands at the label for the chosen count, and execution then falls
                ' through every lower label. A count of 3 therefore fills indices 2, 1 and 0 from
                ' TextBox3 to TextBox1 and Button3 to Button1. A count with no matching test falls
                ' straight into the calculcouleur12 block.
                If NUD_nblevel.Value = 1 Then GoTo calculcouleur1
                If NUD_nblevel.Value = 2 Then GoTo calculcouleur2
                If NUD_nblevel.Value = 3 Then GoTo calculcouleur3
                If NUD_nblevel.Value = 4 Then GoTo calculcouleur4
                If NUD_nblevel.Value = 5 Then GoTo calculcouleur5
                If NUD_nblevel.Value = 6 Then GoTo calculcouleur6
                If NUD_nblevel.Value = 7 Then GoTo calculcouleur7
                If NUD_nblevel.Value = 8 Then GoTo calculcouleur8
                If NUD_nblevel.Value = 9 Then GoTo calculcouleur9
                If NUD_nblevel.Value = 10 Then GoTo calculcouleur10
                If NUD_nblevel.Value = 11 Then GoTo calculcouleur11
                If NUD_nblevel.Value = 12 Then GoTo calculcouleur12

calculcouleur12:
                .Levels(11) = CSng(TextBox12.Text)
                .Couleurs(11) = Button12.BackColor

calculcouleur11:
                .Levels(10) = CSng(TextBox11.Text)
                .Couleurs(10) = Button11.BackColor

calculcouleur10:
                .Levels(9) = CSng(TextBox10.Text)
                .Couleurs(9) = Button10.BackColor

calculcouleur9:
                .Levels(8) = CSng(TextBox9.Text)
                .Couleurs(8) = Button9.BackColor

calculcouleur8:
                .Levels(7) = CSng(TextBox8.Text)
                .Couleurs(7) = Button8.BackColor

calculcouleur7:
                .Levels(6) = CSng(TextBox7.Text)
                .Couleurs(6) = Button7.BackColor

calculcouleur6:
                .Levels(5) = CSng(TextBox6.Text)
                .Couleurs(5) = Button6.BackColor

calculcouleur5:
                .Levels(4) = CSng(TextBox5.Text)
                .Couleurs(4) = Button5.BackColor

calculcouleur4:
                .Levels(3) = CSng(TextBox4.Text)
                .Couleurs(3) = Button4.BackColor

calculcouleur3:
                .Levels(2) = CSng(TextBox3.Text)
                .Couleurs(2) = Button3.BackColor

calculcouleur2:
                .Levels(1) = CSng(TextBox2.Text)
                .Couleurs(1) = Button2.BackColor

calculcouleur1:
                .Levels(0) = CSng(TextBox1.Text)
                .Couleurs(0) = Button1.BackColor


                ' Only EXP, COR and REC get type-specific handling; any other PF_Type keeps the
                ' panel levels and colours.
                Select Case .PF_Type
                    ' Experimental figures always get levels recomputed from their own intensity
                    ' range, the increment and the selected evolution mode, and they are never
                    ' filled.
                    Case "EXP"
                        ' Calcul des niveaux avec Levels = actualiselevel(Nb_Niveaux, Intens_Max, Intens_Min, Nb_Evolution, Echelle_log)
                        .Levels = actualiselevel(CInt(NUD_nblevel.Value), .Intens_Max, .Intens_Min, CSng(NUD_Increment.Value), CB_evol_Textures.SelectedItem.ToString)

                        .Plot_Fill = False
                    Case "COR"

                        If CB_Own_Intensity.Checked Then
                            ' When both bounds are effectively zero (max below 1e-4, min below
                            ' 1e-5), the range falls back to 4 and 0.7. For example, Math.Max(4,
                            ' 0.00005) gives 4 and Math.Max(0.7, 0.000001) gives 0.7. Both
                            ' operands of And are always evaluated.
                            If Math.Abs(.Intens_Max) < 0.0001 And Math.Abs(.Intens_Min) < 0.00001 Then
                                .Intens_Max = Math.Max(4, La_PF.Intens_Max)
                                .Intens_Min = Math.Max(0.7, La_PF.Intens_Min)
                            End If

                            ' Corrected figures are levelled on intensities divided by Norme; with
                            ' max 4, min 0.7 and Norme 2, the range passed is 2 to 0.35.
                            .Levels = actualiselevel(CInt(NUD_nblevel.Value), .Intens_Max / .Norme, .Intens_Min / .Norme, CSng(NUD_Increment.Value), CB_evol_Textures.SelectedItem.ToString)
                        End If

                        .Plot_Fill = False
                    Case "REC"


                        If CB_Own_Intensity.Checked Then
                            If Math.Abs(.Intens_Max) < 0.0001 And Math.Abs(.Intens_Min) < 0.00001 Then
                                .Intens_Max = Math.Max(4, La_PF.Intens_Max)
                                .Intens_Min = Math.Max(0.7, La_PF.Intens_Min)
                            End If
                            ' Recalculated figures use the raw intensities clamped to at least
                            ' 0.1, so a minimum of 0.05 is passed as 0.1.
                            .Levels = actualiselevel(CInt(NUD_nblevel.Value), Math.Max(0.1, .Intens_Max), Math.Max(0.1, .Intens_Min), CSng(NUD_Increment.Value), CB_evol_Textures.SelectedItem.ToString)
                        End If

                        ' Only REC figures can stay filled here. Each level's colour is replaced
                        ' by its position on a black-and-white colour bar spanning the clamped
                        ' intensity range, overriding the button colours read above.
                        If .Plot_Fill Then
                            ' compute color
                            Dim my_cb() As Color
                            Dim intervals_cb() As Single
                            my_cb = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", False,
                                                                colorbar_PF_jalrotec_fill.custom_color1,
                                                                colorbar_PF_jalrotec_fill.custom_color2,
                                                                colorbar_PF_jalrotec_fill.mono_color,
                                                                colorbar_PF_jalrotec_fill.progression_type).couleurs
                            ' The same call is made again with identical arguments to take its
                            ' intervals member, which Map_colorbar needs alongside the colours.
                            intervals_cb = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", False,
                                                                     colorbar_PF_jalrotec_fill.custom_color1,
                                                                     colorbar_PF_jalrotec_fill.custom_color2,
                                                                     colorbar_PF_jalrotec_fill.mono_color,
                                                                     colorbar_PF_jalrotec_fill.progression_type).intervals

                            ' NUD_nblevel.Value is read again here, so it must still equal the
                            ' Nb_Niveaux used to size Couleurs.
                            For ki = 0 To NUD_nblevel.Value - 1
                                .Couleurs(ki) = Map_colorbar(Math.Max(0.1, .Intens_Min), Math.Max(0.1, .Intens_Max), .Levels(ki), my_cb, intervals_cb, colorbar_PF_jalrotec_fill.progression_type)
                            Next
                        End If

                End Select
                ' The pens and brush are recreated after the type handling. As a result, the blue
                ' contour pen set at the top is replaced by a GhostWhite one before its width is
                ' applied.
                .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
                .Repere_Pen = New Pen(Color:=Color.GhostWhite, Width:=1)
                .Contour_Pen = New Pen(Color:=Color.GhostWhite, Width:=1)
                .Epaisseur_traits = CSng(NUD_LineThick.Value)
                .Contour_Pen.Width = CSng(NUD_LineThick.Value)
                .Repere_Pen.Width = CSng(NUD_LineThick.Value)

                .Ecriture_FontSize = NUD_Font_Size.Value

                ' composantes textures
                If CB_ShowCompo.Checked = True Then
                    .Plot_Composantes = True
                    .Composantes_Taille = CSng(NUD_compsize.Value)
                    .Affiche_Composantes_Nom = False
                    .Affiche_Composantes_Symbol = False
                    .Affiche_Composantes_Points = False
                    ' Exactly one display mode is chosen: symbol, points, or, when neither radio
                    ' button is checked, name plus points.
                    If RB_symbol.Checked Then
                        .Affiche_Composantes_Symbol = True
                    ElseIf RB_Points.Checked Then
                        .Affiche_Composantes_Points = True
                    Else
                        .Affiche_Composantes_Nom = True
                        .Affiche_Composantes_Points = True
                    End If
                    ' Component-only mode switches off contour, direct, fill and fill-contour
                    ' drawing, but it leaves Plot_Points as set from CB_circle.
                    If CB_ShowCompo_Only.Checked Then
                        .Plot_Contour = False
                        .Plot_Direct = False
                        .Plot_Fill = False
                        .Plot_Fill_Contour = False
                    End If
                Else
                    .Plot_Composantes = False
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the Euler-section container: it empties it, resets the grid and ODF parameters,
    ''' then adds one fresh section per entry in ListView_ODF_Sections, so that afterwards the
    ''' section list and the list view share indices.
    ''' </summary>
    Private Sub Nettoyage_Lecture_Euler()
        ' Removal runs from the last index down, so each RemoveAt index stays valid as the list
        ' shrinks.
        For ii = lo_ODF_Sections_JALROTEC.Les_Sections.Count To 1 Step -1
            lo_ODF_Sections_JALROTEC.Les_Sections.RemoveAt(ii - 1)
        Next

        With lo_ODF_Sections_JALROTEC

            ' The angular step is never below 3 degrees; an entry of 1 becomes 3.
            .Pas_Phi1 = CSng(Math.Max(3, NUD_ODFangstep.Value))
            .Pas_Phi0 = CSng(Math.Max(3, NUD_ODFangstep.Value))
            .Pas_Phi2 = CSng(Math.Max(3, NUD_ODFangstep.Value))

            .Type = ComboBoxType_Sections.SelectedIndex

            .Phi0_Limit = 90
            .Phi1_Limit = 360
            .Phi2_Limit = 90


            ' Node counts include both ends of each range: with a 5-degree step, 90/5+1 gives 19
            ' and 360/5+1 gives 73. CInt rounds non-integral results, so a 7-degree step gives
            ' 90/7+1 = 13.86, which rounds to 14.
            .Nb_Phi0 = CInt(.Phi0_Limit / .Pas_Phi0 + 1)
            .Nb_Phi1 = CInt(.Phi1_Limit / .Pas_Phi1 + 1)
            .Nb_Phi2 = CInt(.Phi2_Limit / .Pas_Phi2 + 1)

            .l_ODF.Isotropic_Part = CSng(NUD_Isotropic_Part.Value)
            .l_ODF.Lmaxp = CInt(NUD_rang1a.Value)
            .l_ODF.lmaxpp = CInt(NUD_rang1b.Value)
            .l_ODF.lmaxi = CInt(NUD_rang2.Value)
            .l_ODF.Sample_Symetry = CStr(CB_SampleSym.SelectedItem)
            ' The coefficient arrays are cloned, so later element changes in Lo_xipf_JALROTEC's
            ' arrays do not reach the sections' ODF through these references.
            .l_ODF.CLMN_R = DirectCast(Lo_xipf_JALROTEC.l_ODF.CLMN_R.Clone(), Single())
            .l_ODF.CLMN_I = DirectCast(Lo_xipf_JALROTEC.l_ODF.CLMN_I.Clone(), Single())

        End With

        ' Each new section gets the same steps, section type and component settings; its drawing
        ' settings are applied later by Read_parametres_EULER_SECTIONS.
        For i = 0 To ListView_ODF_Sections.Items.Count - 1
            Dim nouvelle_section As Une_Euler_Section
            nouvelle_section = New Une_Euler_Section
            nouvelle_section.Composantes_Taille = CType(NUD_compsize_EUL.Value, Single)
            nouvelle_section.Plot_Composantes = CB_ShowCompo_EUL.Checked
            nouvelle_section.Affiche_Composantes_Points = CB_ShowCompo_Only_EUL.Checked

            nouvelle_section.Type_Coupe = ComboBoxType_Sections.SelectedIndex
            nouvelle_section.Pas_Ang0 = CSng(Math.Max(3, NUD_ODFangstep.Value))
            nouvelle_section.Pas_Ang1 = CSng(Math.Max(3, NUD_ODFangstep.Value))
            nouvelle_section.Pas_Ang2 = CSng(Math.Max(3, NUD_ODFangstep.Value))


            lo_ODF_Sections_JALROTEC.Les_Sections.Add(nouvelle_section)
        Next

    End Sub

    ''' <summary>
    ''' Applies drawing settings from the form to each Euler section. Passing update_level as False
    ''' keeps the current level panel instead of resetting it from the first section's f(g) range.
    ''' </summary>
    Private Sub Read_parametres_EULER_SECTIONS(Optional update_level As Boolean = True)

        ' Requires at least one section in Les_Sections, which Nettoyage_Lecture_Euler provides
        ' when the list view has entries.
        lo_ODF_Sections_JALROTEC.Les_Sections(0).Affiche_Repere = True
        Dim li_section As Integer = -1
        For Each section In lo_ODF_Sections_JALROTEC.Les_Sections
            ' li_section is advanced before the skip below, so it keeps matching the
            ' ListView_ODF_Sections row even for skipped sections.
            li_section += 1
            With section
                If .Pas_Ang0 < 0 Then
                    Continue For
                End If


                .Repere_Pen = New Pen(Color:=Color.GhostWhite, Width:=1)
                .Contour_Pen = New Pen(Color:=Color.Blue, Width:=1)
                .Ecriture_Brush = New SolidBrush(Color.GhostWhite)

                .Affiche_section = ListView_ODF_Sections.Items(li_section).Checked


                .Type_Coupe = lo_ODF_Sections_JALROTEC.Type
                ' Each section type picks which two maximum-angle controls bound its axes; a type
                ' outside 0 to 2 keeps the previous limits.
                Select Case .Type_Coupe
                    Case 0
                        .Ang1_Limit = CSng(NUD_odfmaxphi1.Value)
                        .Ang2_Limit = CSng(NUD_odfmaxphi2.Value)
                    Case 1
                        .Ang1_Limit = CSng(NUD_odfmaxphi2.Value)
                        .Ang2_Limit = CSng(NUD_odfmaxphi0.Value)
                    Case 2
                        .Ang1_Limit = CSng(NUD_odfmaxphi1.Value)
                        .Ang2_Limit = CSng(NUD_odfmaxphi0.Value)
                End Select

                .Affiche_Grille = False

                .Label_Axe_X = "X"
                .Label_Axe_Y = "Y"
                .Affiche_Repere = True
                .Affiche_Colorbar = False

                .Affiche_Max_Min = False
                .Affiche_Axes = True
                .Affiche_Domaine_Fond = False

                If CB_Fond_Domain.Checked Then
                    .Affiche_Domaine_Fond = True
                End If

                .Plot_Contour = CB_Isolines_EUL.Checked
                .Plot_Fill = CB_Filled_EUL.Checked
                ' Filled contours are drawn only when both fill and isolines are checked.
                .Plot_Fill_Contour = CB_Filled_EUL.Checked And CB_Isolines_EUL.Checked

                If CB_circle_EUL.Checked Then
                    .Taille_Projection_Directe = 12
                    .Plot_Points = True
                Else
                    .Plot_Points = False
                End If

                .Plot_Direct = False
                .Color_Fill = 1

                colorbar_ODF = colorbar_EUL_jalrotec_fill
                colorbar_ODF_Level = colorbar_EUL_jalrotec_isoline


                Dim nbniveaux As Integer = CInt(NUD_nblevel_EUL.Value)
                ReDim .Levels(0 To nbniveaux - 1)
                ReDim .Couleurs(0 To nbniveaux - 1)
                .Nb_Niveaux = nbniveaux
                ' An empty evolution choice is replaced by the first item, which requires
                ' CB_evol_ODF to have at least one item.
                If CB_evol_ODF.SelectedItem Is Nothing Then
                    CB_evol_ODF.SelectedItem = CB_evol_ODF.Items(0)
                End If

                ' This runs inside the loop, so for every section the level controls are reset
                ' from section 0's Fdg_Max and its Fdg_Min floored at 0.7.
                ' actualise_Panel_levels_eul is then called with those bounds before the TB_
                ' values are read below.
                If update_level Then
                    NUD_maxlevel_EUL.Value = CDec(lo_ODF_Sections_JALROTEC.Les_Sections(0).Fdg_Max)
                    NUD_minlevel_EUL.Value = CDec(Math.Max(0.7, lo_ODF_Sections_JALROTEC.Les_Sections(0).Fdg_Min))
                    actualise_Panel_levels_eul(CSng(NUD_maxlevel_EUL.Value), CSng(NUD_minlevel_EUL.Value))
                End If

                ' This uses the same fall-through as the pole-figure reader: a count of 2 jumps to
                ' calculcouleur2 and fills indices 1 and 0 from TB_2, TB_1, btn_2 and btn_1.
                If NUD_nblevel_EUL.Value = 1 Then GoTo calculcouleur1
                If NUD_nblevel_EUL.Value = 2 Then GoTo calculcouleur2
                If NUD_nblevel_EUL.Value = 3 Then GoTo calculcouleur3
                If NUD_nblevel_EUL.Value = 4 Then GoTo calculcouleur4
                If NUD_nblevel_EUL.Value = 5 Then GoTo calculcouleur5
                If NUD_nblevel_EUL.Value = 6 Then GoTo calculcouleur6
                If NUD_nblevel_EUL.Value = 7 Then GoTo calculcouleur7
                If NUD_nblevel_EUL.Value = 8 Then GoTo calculcouleur8
                If NUD_nblevel_EUL.Value = 9 Then GoTo calculcouleur9
                If NUD_nblevel_EUL.Value = 10 Then GoTo calculcouleur10
                If NUD_nblevel_EUL.Value = 11 Then GoTo calculcouleur11
                If NUD_nblevel_EUL.Value = 12 Then GoTo calculcouleur12

calculcouleur12:
                .Levels(11) = CSng(TB_12.Text)
                .Couleurs(11) = btn_12.BackColor

calculcouleur11:
                .Levels(10) = CSng(TB_11.Text)
                .Couleurs(10) = btn_11.BackColor

calculcouleur10:
                .Levels(9) = CSng(TB_10.Text)
                .Couleurs(9) = btn_10.BackColor

calculcouleur9:
                .Levels(8) = CSng(TB_9.Text)
                .Couleurs(8) = btn_9.BackColor

calculcouleur8:
                .Levels(7) = CSng(TB_8.Text)
                .Couleurs(7) = btn_8.BackColor

calculcouleur7:
                .Levels(6) = CSng(TB_7.Text)
                .Couleurs(6) = btn_7.BackColor

calculcouleur6:
                .Levels(5) = CSng(TB_6.Text)
                .Couleurs(5) = btn_6.BackColor

calculcouleur5:
                .Levels(4) = CSng(TB_5.Text)
                .Couleurs(4) = btn_5.BackColor

calculcouleur4:
                .Levels(3) = CSng(TB_4.Text)
                .Couleurs(3) = btn_4.BackColor

calculcouleur3:
                .Levels(2) = CSng(TB_3.Text)
                .Couleurs(2) = btn_3.BackColor

calculcouleur2:
                .Levels(1) = CSng(TB_2.Text)
                .Couleurs(1) = btn_2.BackColor

calculcouleur1:
                .Levels(0) = CSng(TB_1.Text)
                .Couleurs(0) = btn_1.BackColor

                ' Here the pens created at the top of the loop are kept, so the contour pen stays
                ' blue and only its width changes.
                .Epaisseur_traits = CSng(NUD_LineThick_EUL.Value)
                .Contour_Pen.Width = CSng(NUD_LineThick_EUL.Value)
                .Repere_Pen.Width = CSng(NUD_LineThick_EUL.Value)
                .Ecriture_FontSize = CInt(NUD_fontsize_EUL.Value)


                ' composantes textures
                If CB_ShowCompo_EUL.Checked Then

                    .Plot_Composantes = True
                    .Composantes_Taille = CType(NUD_compsize_EUL.Value, Single)
                    .Affiche_Composantes_Nom = False
                    .Affiche_Composantes_Symbol = False
                    .Affiche_Composantes_Points = False
                    If RB_symbol_EUL.Checked Then
                        .Affiche_Composantes_Symbol = True
                    ElseIf RB_Points_EUL.Checked Then
                        .Affiche_Composantes_Points = True
                    Else
                        .Affiche_Composantes_Nom = True
                        .Affiche_Composantes_Points = True
                    End If

                    ' Component-only mode here also turns off Plot_Points, unlike in the
                    ' pole-figure reader.
                    If CB_ShowCompo_Only_EUL.Checked Then
                        .Plot_Contour = False
                        .Plot_Fill = False
                        .Plot_Fill_Contour = False
                        .Plot_Points = False

                    End If
                Else
                    .Plot_Composantes = False
                End If

            End With

            ' The container's maximum angles are written on every pass with the same values.
            lo_ODF_Sections_JALROTEC.Phi1MaxVal = CSng(NUD_odfmaxphi1.Value)
            lo_ODF_Sections_JALROTEC.Phi0MaxVal = CSng(NUD_odfmaxphi0.Value)
            lo_ODF_Sections_JALROTEC.Phi2MaxVal = CSng(NUD_odfmaxphi2.Value)

        Next

    End Sub

    ''' <summary>
    ''' Gives the shared ODF minimal placeholder expansion data, then writes the pole figures of
    ''' Lo_xipf_JALROTEC as an EXPF dataset through torvatro_HDF5. Nom_Fichier is used only as each
    ''' figure's Sample label.
    ''' </summary>
    Private Sub Save_XIPF(ByRef Nom_Fichier As String)

        ' Specifier l'odf ici entree: Lo_xipf_JALROTEC : composantes Lo_xipf_JALROTEC.l_ODF
        Lo_xipf_JALROTEC.l_ODF.la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase

        With Lo_xipf_JALROTEC.l_ODF
            ' The orders and spectra are reset to minimal sizes (lmaxpp 2, one-element spectra,
            ' one iteration). The per-figure arrays are sized to Nb_Fig_Exp, so Nb_Fig_Exp must
            ' already be set; a value of 0 leaves them empty.
            .lmaxi = 0
            .Lmaxp = 0
            .lmaxpp = 2
            ReDim .Spectre_Imag(0)
            ReDim .Spectre_Reel(0)
            .Nb_Iteration = 1
            ReDim .Sum_Neg_Values(0)
            .Sum_Neg_Values(0) = 0
            .Texture_Index = 0
            ReDim .hkl(0 To .Nb_Fig_Exp - 1)
            ReDim .Exp_Max(0 To .Nb_Fig_Exp - 1)
            ReDim .Exp_Min(0 To .Nb_Fig_Exp - 1)
            ReDim .Rec_Max(0 To .Nb_Fig_Exp - 1)
            ReDim .Rec_Min(0 To .Nb_Fig_Exp - 1)
            ReDim .Rp(0 To .Nb_Fig_Exp - 1)
            ReDim .RP1(0 To .Nb_Fig_Exp - 1)
            For ff As Integer = 0 To .Nb_Fig_Exp - 1
                .hkl(ff) = "unknwon"
            Next

        End With

        lo_EXPF = New EXPF
        lo_EXPF.List_PF = New List(Of Pole_Figure)

        For Each la_PF In Lo_xipf_JALROTEC.Les_figure_pole
            With la_PF
                .Origine_Data = "Pole Figures"
                .Sample = Nom_Fichier
                .la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase

                lo_EXPF.List_PF.Add(la_PF)
            End With

        Next

        lo_EXPF.la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
        ' Nb_Pole_Fig is taken from the built list, so it equals the number of figures in
        ' Les_figure_pole.
        lo_EXPF.Nb_Pole_Fig = lo_EXPF.List_PF.Count
        ' The path here is built from DirName_TORVATRO and FileSansExt, not from Nom_Fichier.
        deletefichier(DirName_TORVATRO & "\" & FileSansExt & ".h5atex")
        ' The dataset is saved after any earlier file at that path has been deleted.
        torvatro_HDF5.Save_un_dataset_h5(lo_EXPF, False)


    End Sub

    ''' <summary>
    ''' Writes the ODF held in Lo_xipf_JALROTEC.l_ODF through torvatro_HDF5; any placeholder values
    ''' set by Save_XIPF are saved as they stand.
    ''' </summary>
    Private Sub Save_Torvatro(ByRef Nom_Fichier As String)
        torvatro_HDF5.Save_un_dataset_h5(Lo_xipf_JALROTEC.l_ODF, False)
    End Sub

    ''' <summary>
    ''' Writes the C(l,mu,nu) series coefficients of Lo_xipf_JALROTEC.l_ODF as semicolon-separated
    ''' text, with one real line and one imaginary line per (l, mu) row.
    ''' </summary>
    Private Sub Save_Torvatro_txt(ByRef Nom_Fichier As String)
        Dim flux As StreamWriter = New StreamWriter(Nom_Fichier)
        Dim chain_ligne As String
        Dim il As Integer, im As Integer, in1 As Integer, inb As Integer

        ' Premier element traité
        Dim k1 As Integer = -1
        ' Ordre max
        Dim lmaxpp As Integer = 46
        ' indice_l holds how many mu rows are written for each order l, up to 46.
        Dim indice_l(0 To lmaxpp) As Integer

        Dim ClmNR(0 To lmaxpp, 0 To lmaxpp, 0 To lmaxpp + 1) As Double
        Dim ClmNI(0 To lmaxpp, 0 To lmaxpp, 0 To lmaxpp + 1) As Double
        ' The flat arrays are unpacked with il varying fastest, then im, then in1. The flat index
        ' is (in1-1)*2116 + (im-1)*46 + (il-1), so il=2, im=1, in1=1 reads element 1. All 47*46*46
        ' = 99452 elements are read, so CLMN_R and CLMN_I must hold at least that many.
        For in1 = 1 To 47
            For im = 1 To 46
                For il = 1 To 46
                    ' le 0 de l'element n'est pas stocke
                    k1 += 1
                    ClmNR(il, im, in1) = Lo_xipf_JALROTEC.l_ODF.CLMN_R(k1)
                    ClmNI(il, im, in1) = Lo_xipf_JALROTEC.l_ODF.CLMN_I(k1)
                Next
            Next
        Next

        ' nombre d'element d'une ligne de clmn (associe a l_)
        indice_l(1) = 0
        indice_l(2) = 0
        indice_l(3) = 0
        indice_l(4) = 1
        indice_l(5) = 0
        indice_l(6) = 1
        indice_l(7) = 0
        indice_l(8) = 1
        indice_l(9) = 1
        indice_l(10) = 1
        indice_l(11) = 0
        indice_l(12) = 2
        ' Beyond l=12, the row count repeats with period 12, plus one: indice_l(16) =
        ' indice_l(4)+1 = 2, and indice_l(24) = indice_l(12)+1 = 3.
        For in1 = 13 To lmaxpp
            indice_l(in1) = indice_l(in1 - 12) + 1
        Next in1

        flux.WriteLine("Serie expansion coefficients: C(l,mu,nu)")
        ' Orders run from 2 to l_ODF.lmaxpp, which must not exceed 46 because indice_l ends there.
        ' Orders whose count is 0 (2, 3, 5, 7 and 11) write no lines, so with lmaxpp 2 only the
        ' header appears.
        For il = 2 To Lo_xipf_JALROTEC.l_ODF.lmaxpp
            ' Each row lists l+1 values, with the third index running from 1 to l+1; the stored
            ' third dimension reaches 47, enough for l=46.
            inb = il + 1

            For in1 = 1 To indice_l(il)
                ' l is padded to two digits, so 4 prints as 04.
                chain_ligne = "  L ;" + il.ToString("#00") + "; mu ; " + in1.ToString("#0") + "; real ; "
                For im = 1 To inb
                    ' The "#.00000" format drops the leading zero, so 0.5 prints as .50000 and 0
                    ' as .00000; the decimal separator follows the current culture.
                    chain_ligne += ClmNR(il, in1, im).ToString("#.00000") + " ; "
                Next im

                flux.WriteLine(chain_ligne)
                chain_ligne = "             imag ; "
                For im = 1 To inb
                    chain_ligne += ClmNI(il, in1, im).ToString("#.00000") + " ; "
                Next im

                flux.WriteLine(chain_ligne)
            Next in1

        Next il

        flux.Close()

    End Sub

    ''' <summary>
    ''' Writes the section grid's f(g) values as text, one line per node, with phi1 outermost and
    ''' phi2 innermost.
    ''' </summary>
    Private Sub Save_ODF(ByRef Nom_Fichier As String)
        Dim flux As StreamWriter = New StreamWriter(Nom_Fichier)

        flux.WriteLine("phi1 ; phi ; phi2 ; f(g)")
        With lo_ODF_Sections_JALROTEC
            For ii = 0 To .Nb_Phi1 - 1
                For i0 = 0 To .Nb_Phi0 - 1
                    For i2 = 0 To .Nb_Phi2 - 1
                        ' Angles are the index times the step, and fgt is read 1-based, so node
                        ' (0,0,0) is fgt(1,1,1) at angles 0 ; 0 ; 0. With 5-degree steps this
                        ' gives 73*19*19 = 26353 data lines. The numbers use the current culture's
                        ' format.
                        flux.WriteLine((ii * .Pas_Phi1).ToString + " ; " +
                                       (i0 * .Pas_Phi0).ToString + " ; " +
                                       (i2 * .Pas_Phi2).ToString + " ; " +
                                       .fgt(ii + 1, i0 + 1, i2 + 1).ToString)

                    Next i2

                Next i0
            Next ii
        End With
        flux.Close()
    End Sub

End Class

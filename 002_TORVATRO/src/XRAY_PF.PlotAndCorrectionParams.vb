' Moves pole-figure settings between this form's controls and the Pole_Figure entries of
' lo_XIPF.Les_figure_pole, picked by the index lafig. Read_Plot_Param_PF copies display choices
' into a figure and then builds its contour levels and level colours with actualiselevel,
' Get_Colorbars_Structure and Map_colorbar. Set_Corr_Param_PF loads a figure's stored correction
' codes into radio buttons and numeric fields, and Read_Corr_Param_PF writes them back with the
' same integer codes, so the two must change together. Trouve_Z_rot searches for a sample rotation
' and puts it in NUD_Rotation_Z, the field Read_Corr_Param_PF saves into Lo_Sample.Rotation_Z for
' EXP and MXP figures.
Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    'Lis les paramètres d'une figure de pole
    Private Sub Read_Plot_Param_PF(ByVal lafig As Integer)
        Dim laPF As Pole_Figure
        laPF = lo_XIPF.Les_figure_pole(lafig)
        ' New pens and a new brush are made on every call; the two pen widths are reset from
        ' NUD_LineThick near the end of the method.
        laPF.Repere_Pen = New Pen(Color.GhostWhite, 1)
        laPF.Contour_Pen = New Pen(Color.Blue, 1)
        laPF.Ecriture_Brush = New SolidBrush(Color.GhostWhite)

        ' CSng on text box text throws if the box holds something that is not a number, leaving
        ' the figure partly updated.
        laPF.Wulf_axe.X = CSng(TB_Wulfax1.Text)
        laPF.Wulf_axe.Y = CSng(TB_Wulfax2.Text)
        laPF.Wulf_axe.Z = CSng(TB_Wulfax3.Text)
        laPF.Wulf_Rot = CSng(TB_Wulfrot.Text)
        laPF.Wulf_Pas = 10
        laPF.Wulf_Brush = New SolidBrush(Color.GhostWhite)
        laPF.Wulf_Trait = CSng(NUD_taille_wulf.Value)
        If ToolStripBtn_Wulf.Checked = True Then
            laPF.Affiche_Wulf = True
        Else
            laPF.Affiche_Wulf = False
        End If

        ' These four types count as experimental. The flag decides below which group of checkboxes
        ' (Exp or Rec) is read and which branch computes the level range.
        If laPF.PF_Type = "EXP" Or laPF.PF_Type = "COR" Or laPF.PF_Type = "ENO" Or laPF.PF_Type = "MXP" Then
            laPF.Experimental = True
        Else
            laPF.Experimental = False
        End If
        ' Axis labels are copied only while the reference frame is shown; otherwise the figure
        ' keeps its previous labels.
        If ToolStripBtn_RefSys.Checked = True Then
            laPF.Label_Axe_X = TB_lbl_X.Text
            laPF.Label_Axe_Y = TB_lbl_Y.Text
            laPF.Affiche_Repere = True
        Else
            laPF.Affiche_Repere = False
        End If
        laPF.Label_Ax_X_North = CBool(CB_north.Checked)
        laPF.Label_Axe_Y_West = CBool(CB_west.Checked)
        laPF.Affiche_Colorbar = CBool(ToolStripBtn_colorbar.Checked)
        laPF.Affiche_Axes = CBool(ToolStripBtn_axes.Checked)
        laPF.Affiche_Max_Min = CBool(ToolStrip_MinMax.Checked)
        laPF.Affiche_Composantes_Points = CBool(ToolStrip_Compo.Checked)
        laPF.Affiche_Stereo = CBool(RBtn_Stereo.Checked)

        If laPF.Experimental Then
            If CB_Exp_Isolines.Checked Then
                laPF.Plot_Contour = True
            Else
                laPF.Plot_Contour = False
            End If
            If CB_Exp_Filled.Checked Then
                laPF.Plot_Fill = True
                ' Fill and points both set Color_Fill to 1, and nothing resets it when both are
                ' unchecked.
                laPF.Color_Fill = 1
            Else
                laPF.Plot_Fill = False
            End If
            If CB_Exp_circle.Checked Then
                laPF.Plot_Points = True
                laPF.Color_Fill = 1
            Else
                laPF.Plot_Points = False
            End If
            ' With normalisation off, Norme is forced to 1 so that the later divisions by Norme
            ' leave values unchanged.
            laPF.Normalized = CBool(CB_Normalise.Checked)
            If CB_Normalise.Checked Then
                laPF.Normalise_FDP()
            Else
                laPF.Norme = 1
            End If

            ' Grid figures always trace intensity, whatever radio button is chosen. Their
            ' Intens_Max and Intens_Min are not set here and keep their earlier values.
            If laPF.Regular_Grid Then
                laPF.Trace_Intens = True
                laPF.Trace_FWHM = False
                laPF.Trace_BKG = False
                laPF.Trace_d2T = False
                laPF.Trace_FormFact = False
                laPF.Trace_WRP = False
                laPF.Trace_Dyss = False
            Else
                ' Each checked button below sets its own flag and clears the others, while each
                ' unchecked button clears only its own flag. If none is checked, every flag ends
                ' false and the range is left as before.
                laPF.Trace_Dyss = False
                If RB_INTENS.Checked Then
                    laPF.Trace_Intens = True
                    laPF.Trace_FWHM = False
                    laPF.Trace_BKG = False
                    laPF.Trace_d2T = False
                    laPF.Trace_FormFact = False
                    laPF.Trace_WRP = False
                    laPF.Trace_Dyss = False
                    ' Only the intensity range is divided by Norme; the other quantities keep
                    ' their raw min and max. Example: Int_crm max 500 with Norme 2 gives
                    ' Intens_Max 250.
                    laPF.Intens_Max = laPF.Int_crm.Max / laPF.Norme
                    laPF.Intens_Min = laPF.Int_crm.Min / laPF.Norme
                Else
                    laPF.Trace_Intens = False
                End If
                If RB_FWHM.Checked Then
                    laPF.Trace_Intens = False
                    laPF.Trace_FWHM = True
                    laPF.Trace_BKG = False
                    laPF.Trace_d2T = False
                    laPF.Trace_FormFact = False
                    laPF.Trace_WRP = False
                    laPF.Trace_Dyss = False
                    ' Max and Min throw on an empty sequence, so each of these arrays must hold at
                    ' least one value when its button is chosen.
                    laPF.Intens_Max = laPF.FWHM_crm.AsParallel.Max
                    laPF.Intens_Min = laPF.FWHM_crm.AsParallel.Min
                Else
                    laPF.Trace_FWHM = False
                End If
                If RB_BkGd.Checked Then
                    laPF.Trace_Intens = False
                    laPF.Trace_FWHM = False
                    laPF.Trace_BKG = True
                    laPF.Trace_d2T = False
                    laPF.Trace_FormFact = False
                    laPF.Trace_WRP = False
                    laPF.Trace_Dyss = False
                    laPF.Intens_Max = laPF.BkG_crm.AsParallel.Max
                    laPF.Intens_Min = laPF.BkG_crm.AsParallel.Min
                Else
                    laPF.Trace_BKG = False
                End If
                If RB_D2T.Checked Then
                    laPF.Trace_Intens = False
                    laPF.Trace_FWHM = False
                    laPF.Trace_BKG = False
                    laPF.Trace_d2T = True
                    laPF.Trace_FormFact = False
                    laPF.Trace_WRP = False
                    laPF.Trace_Dyss = False
                    laPF.Intens_Max = laPF.d2T_crm.AsParallel.Max
                    laPF.Intens_Min = laPF.d2T_crm.AsParallel.Min
                Else
                    laPF.Trace_d2T = False
                End If
                If RB_SHAPE.Checked Then
                    laPF.Trace_Intens = False
                    laPF.Trace_FWHM = False
                    laPF.Trace_BKG = False
                    laPF.Trace_d2T = False
                    laPF.Trace_FormFact = True
                    laPF.Trace_WRP = False
                    laPF.Trace_Dyss = False
                    laPF.Intens_Max = laPF.FormFact_crm.AsParallel.Max
                    laPF.Intens_Min = laPF.FormFact_crm.AsParallel.Min
                Else
                    laPF.Trace_FormFact = False
                End If
                If RB_WRP.Checked Then
                    laPF.Trace_Intens = False
                    laPF.Trace_FWHM = False
                    laPF.Trace_BKG = False
                    laPF.Trace_d2T = False
                    laPF.Trace_FormFact = False
                    laPF.Trace_WRP = True
                    laPF.Trace_Dyss = False
                    laPF.Intens_Max = laPF.WRP_crm.AsParallel.Max
                    laPF.Intens_Min = laPF.WRP_crm.AsParallel.Min
                Else
                    laPF.Trace_WRP = False
                End If
                If RB_DYSS.Checked Then
                    laPF.Trace_Intens = False
                    laPF.Trace_FWHM = False
                    laPF.Trace_BKG = False
                    laPF.Trace_d2T = False
                    laPF.Trace_FormFact = False
                    laPF.Trace_WRP = False
                    laPF.Trace_Dyss = True
                    laPF.Intens_Max = laPF.Dyss_crm.AsParallel.Max
                    laPF.Intens_Min = laPF.Dyss_crm.AsParallel.Min
                Else
                    laPF.Trace_Dyss = False
                End If
            End If
        Else
            ' Non-experimental figures read the Rec checkboxes and keep their trace flags and
            ' range untouched.
            If CB_Rec_Isolines.Checked Then
                laPF.Plot_Contour = True
            Else
                laPF.Plot_Contour = False
            End If
            If CB_Rec_Filled.Checked Then
                laPF.Plot_Fill = True
                laPF.Color_Fill = 1
            Else
                laPF.Plot_Fill = False
            End If
            If CB_Rec_circle.Checked Then
                laPF.Plot_Points = True
                laPF.Color_Fill = 1
            Else
                laPF.Plot_Points = False
            End If
        End If

        ' Levels and Couleurs are sized from the level count. A count of 0 makes empty arrays, and
        ' the colour loops below then do nothing.
        Dim nbl As Integer = CInt(NUD_nblevel.Value)
        ReDim laPF.Levels(0 To nbl - 1)
        ReDim laPF.Couleurs(0 To nbl - 1)
        laPF.Nb_Niveaux = nbl

        If laPF.Experimental Then
            ' There are four cases: experimental or not, crossed with one shared range from the
            ' numeric fields or the figure's own Intens_Min..Intens_Max.
            If CB_All_Same_Level.Checked Then
                ' With no progression chosen in CB_evol the method returns here. Couleurs stays
                ' freshly sized but unfilled, and line width, font size, Max_Khi and components
                ' are not updated.
                If CB_evol.SelectedItem Is Nothing Then
                    Exit Sub
                Else
                    ' actualiselevel takes the maximum before the minimum, while Map_colorbar
                    ' below takes the minimum first.
                    laPF.Levels = actualiselevel(CInt(NUD_nblevel.Value), CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value), 1, CB_evol.SelectedItem.ToString)
                End If
                ' The colour bar is built twice with identical arguments, once to take its colours
                ' and once to take its intervals; the two arrays must come from the same settings.
                Dim lescouleurs As Color() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).couleurs
                Dim lesintervalles As Single() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).intervals
                ' The loop bound is a Decimal, so i is inferred as Decimal and has to be converted
                ' with CInt when used as an index.
                For i = 0 To NUD_nblevel.Value - 1
                    ' Each level value is turned into a colour by its position within the same
                    ' min..max range that produced the levels.
                    laPF.Couleurs(CInt(i)) = Map_colorbar(CSng(NUD_minlevel.Value), CSng(NUD_maxlevel.Value), laPF.Levels(CInt(i)), lescouleurs, lesintervalles, colorbar_PoleFig_Levels.progression_type)
                Next
            Else
                ' Grid figures keep a raw range and are drawn divided by Norme, so their range is
                ' divided by Norme here. Point figures use the range as set above, where only
                ' intensity is already divided by Norme. Recalculated figures use it without Norme.
                Dim laNorme As Single = If(laPF.Regular_Grid, laPF.Norme, 1)
                If CB_evol.SelectedItem Is Nothing Then
                    Exit Sub
                Else
                    ' Example: a grid figure with Intens_Max 800, Intens_Min 0 and Norme 4 gives
                    ' levels between 0 and 200, the scale at which its data are drawn.
                    laPF.Levels = actualiselevel(CInt(NUD_nblevel.Value), laPF.Intens_Max / laNorme, laPF.Intens_Min / laNorme, 1, CB_evol.SelectedItem.ToString)
                End If
                Dim lescouleurs As Color() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).couleurs
                Dim lesintervalles As Single() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).intervals
                For i = 0 To NUD_nblevel.Value - 1
                    ' The colour range must use the same laNorme division as the levels, or
                    ' colours would be taken from the wrong part of the bar.
                    laPF.Couleurs(CInt(i)) = Map_colorbar(laPF.Intens_Min / laNorme, laPF.Intens_Max / laNorme, laPF.Levels(CInt(i)), lescouleurs, lesintervalles, colorbar_PoleFig_Levels.progression_type)
                Next
            End If
        Else
            If CB_All_Same_Level_Rec.Checked Then
                If CB_evol.SelectedItem Is Nothing Then
                    Exit Sub
                Else
                    ' Recalculated figures that share a range read it from the separate _recal
                    ' fields, not from the experimental ones.
                    laPF.Levels = actualiselevel(CInt(NUD_nblevel.Value), CSng(NUD_maxlevel_recal.Value), CSng(NUD_minlevel_recal.Value), 1, CB_evol.SelectedItem.ToString)
                End If
                Dim lescouleurs As Color() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).couleurs
                Dim lesintervalles As Single() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).intervals
                For i = 0 To NUD_nblevel.Value - 1
                    laPF.Couleurs(CInt(i)) = Map_colorbar(CSng(NUD_minlevel_recal.Value), CSng(NUD_maxlevel_recal.Value), laPF.Levels(CInt(i)), lescouleurs, lesintervalles, colorbar_PoleFig_Levels.progression_type)
                Next
            Else
                If CB_evol.SelectedItem Is Nothing Then
                    Exit Sub
                Else
                    ' Recalculated figures use their range as it is, with no division by Norme.
                    laPF.Levels = actualiselevel(CInt(NUD_nblevel.Value), laPF.Intens_Max, laPF.Intens_Min, 1, CB_evol.SelectedItem.ToString)
                End If
                Dim lescouleurs As Color() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).couleurs
                Dim lesintervalles As Single() = (Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type)).intervals
                For i = 0 To NUD_nblevel.Value - 1
                    laPF.Couleurs(CInt(i)) = Map_colorbar(laPF.Intens_Min, laPF.Intens_Max, laPF.Levels(CInt(i)), lescouleurs, lesintervalles, colorbar_PoleFig_Levels.progression_type)
                Next
            End If
        End If
        laPF.Epaisseur_traits = CSng(NUD_LineThick.Value)
        ' Contour and frame pens take the same width as Epaisseur_traits.
        laPF.Contour_Pen.Width = CSng(NUD_LineThick.Value)
        laPF.Repere_Pen.Width = CSng(NUD_LineThick.Value)
        laPF.Ecriture_FontSize = CInt(NUD_Font_Size.Value)
        laPF.Max_Khi = CSng(NUD_MaxDecli.Value)

        ' Rebuilds the component list. Entries named "MARQUE" are kept, and every entry of
        ' lo_Components is appended after them. Cloning first is needed because the list is
        ' cleared before the kept entries are added back.
        If laPF.Affiche_Composantes_Points Then
            ' An empty list gives a zero-length array, so both loops are skipped and only
            ' lo_Components ends up in the list.
            Dim lalistedecomposantes(0 To laPF.Les_Composantes.Count - 1) As Texture_Component
            For i = 0 To laPF.Les_Composantes.Count - 1
                lalistedecomposantes(i) = laPF.Les_Composantes.Item(i).DeepClone
            Next
            laPF.Les_Composantes.Clear()
            For i = 0 To lalistedecomposantes.Count - 1
                If lalistedecomposantes(i).Nom = "MARQUE" Then
                    laPF.Les_Composantes.Add(lalistedecomposantes(i))
                End If
            Next
            For i = 0 To lo_Components.Count - 1
                ' Spread is set on the lo_Components entries themselves before they are added, so
                ' it persists in lo_Components as well.
                lo_Components(i).Spread = 5
                laPF.Les_Composantes.Add(lo_Components(i))
            Next
        End If
        ' Only the local variable is cleared; the settings written above remain on the figure.
        laPF = Nothing
    End Sub

    'IN PUTS d'une figure de pole AVEC SAUVEGARDE DES CHOIX
    Private Sub Set_Corr_Param_PF(ByVal lafig As Integer)
        ' Bruit_Fond codes 0 to 4 select the matching button. A value outside 0 to 4 leaves the
        ' buttons as they were.
        Select Case lo_XIPF.Les_figure_pole(lafig).Bruit_Fond
            Case 0
                RB_No_Background.Checked = True
            Case 1
                RB_One_Value_Circle.Checked = True
            Case 2
                RB_One_Value_Figure.Checked = True
            Case 3
                RB_Mini_Figure.Checked = True
            Case 4
                ' The manual value is loaded only for code 4. A NumericUpDown throws if the value
                ' lies outside its Minimum..Maximum.
                NUD_BdF_Lu.Value = CDec(lo_XIPF.Les_figure_pole(lafig).Bruit_Fond_Lu)
                RB_Enter_Value.Checked = True
        End Select
        ' Defocalisation code 3 means imported correction plus background taken from the file, so
        ' it checks the same button as code 2 and also ticks the checkbox.
        Select Case lo_XIPF.Les_figure_pole(lafig).Defocalisation
            Case 0
                RB_Defocussing_none.Checked = True
            Case 1
                NUD_Cor_Collimateur.Value = CDec(lo_XIPF.Les_figure_pole(lafig).Collimateur_Hauteur)
                NUD_Cor_Fentes.Value = CDec(lo_XIPF.Les_figure_pole(lafig).Fentes_Largeur)
                RB_Defocussing_Analytical.Checked = True
            Case 2
                RB_Defocussing_Imported.Checked = True
            Case 3
                RB_Defocussing_Imported.Checked = True
                CB_Xray_Cor_BkGd_from_file.Checked = True
        End Select
        CB_SampleSym.SelectedItem = lo_XIPF.Lo_Sample.Sample_Symmetry
        ' The sample rotation is shown only for EXP and MXP figures, matching the condition under
        ' which Read_Corr_Param_PF saves it.
        If lo_XIPF.Les_figure_pole(lafig).PF_Type = "EXP" Or lo_XIPF.Les_figure_pole(lafig).PF_Type = "MXP" Then
            NUD_Rotation_Z.Value = CDec(lo_XIPF.Lo_Sample.Rotation_Z)
        End If
    End Sub

    'OUTPUTS D'une figure de pole AVEC SAUVEGARDE DES CHOIX
    Private Sub Read_Corr_Param_PF(ByVal lafig As Integer)
        ' Guards against a missing lo_XIPF and a negative index; an index past the end of the list
        ' is not checked.
        If lo_XIPF Is Nothing = False And lafig >= 0 Then
            ' Bruit_Fond starts at 0, so if no background button is checked the figure is stored
            ' with code 0.
            lo_XIPF.Les_figure_pole(lafig).Bruit_Fond = 0
            If RB_No_Background.Checked = True Then lo_XIPF.Les_figure_pole(lafig).Bruit_Fond = 0
            If RB_One_Value_Circle.Checked = True Then lo_XIPF.Les_figure_pole(lafig).Bruit_Fond = 1
            If RB_One_Value_Figure.Checked = True Then lo_XIPF.Les_figure_pole(lafig).Bruit_Fond = 2
            If RB_Mini_Figure.Checked = True Then lo_XIPF.Les_figure_pole(lafig).Bruit_Fond = 3
            If RB_Enter_Value.Checked = True Then
                lo_XIPF.Les_figure_pole(lafig).Bruit_Fond = 4
                lo_XIPF.Les_figure_pole(lafig).Bruit_Fond_Lu = CSng(NUD_BdF_Lu.Value)
            End If
            ' Defocalisation has no such reset; if no defocusing button is checked, the previous
            ' code stays.
            If RB_Defocussing_none.Checked Then lo_XIPF.Les_figure_pole(lafig).Defocalisation = 0
            If RB_Defocussing_Analytical.Checked Then
                lo_XIPF.Les_figure_pole(lafig).Defocalisation = 1
                lo_XIPF.Les_figure_pole(lafig).Collimateur_Hauteur = CSng(NUD_Cor_Collimateur.Value)
                ' Collimateur_Largeur is filled from the same height control as
                ' Collimateur_Hauteur.
                lo_XIPF.Les_figure_pole(lafig).Collimateur_Largeur = CSng(NUD_Cor_Collimateur.Value)
                lo_XIPF.Les_figure_pole(lafig).Fentes_Largeur = CSng(NUD_Cor_Fentes.Value)
            End If
            If RB_Defocussing_Imported.Checked Then
                lo_XIPF.Les_figure_pole(lafig).Defocalisation = 2
                ' Code 3 overwrites the 2 set just above when the background-from-file box is
                ' ticked.
                If CB_Xray_Cor_BkGd_from_file.Checked Then lo_XIPF.Les_figure_pole(lafig).Defocalisation = 3
            End If

            ' The symmetry is written to both the figure and the shared sample, using the combo
            ' box text rather than its selected item.
            lo_XIPF.Les_figure_pole(lafig).Sample_Symetry = CB_SampleSym.Text
            lo_XIPF.Lo_Sample.Sample_Symmetry = CB_SampleSym.Text
            If lo_XIPF.Les_figure_pole(lafig).PF_Type = "EXP" Or lo_XIPF.Les_figure_pole(lafig).PF_Type = "MXP" Then
                lo_XIPF.Lo_Sample.Rotation_Z = CSng(NUD_Rotation_Z.Value)
            End If

        End If
    End Sub

    'Trouve la rotation d'échantillon 
    Private Sub Trouve_Z_rot()
        Dim TestePhi As Single
        Dim VAL1 As Single
        Dim lix As Integer
        Dim liy As Integer
        Dim par1 As Single
        Dim par2 As Single
        Dim somme As Double
        Dim sommetotale As Double
        Dim moindrecarre As Double
        Dim moindrecarreMin As Double
        Dim AngleMin As Single

        ' A huge starting minimum makes the first candidate win. With no EXP figure every total is
        ' 0, so the first angle, -5, is kept; AngleMin stays 10000 only if no total ever falls
        ' below 1E+125.
        moindrecarreMin = 1.0E+125
        AngleMin = 10000.0!

        ' Tries candidate rotations from -5 to 5 degrees in 0.1 steps. Because the step is Single,
        ' rounding builds up and the candidates are only close to multiples of 0.1.
        For TestePhi = -5 To 5 Step 0.1
            sommetotale = 0
            ' Only EXP figures contribute, and their errors are added into one total per
            ' candidate.
            For Each laPF In lo_XIPF.Les_figure_pole
                If laPF.PF_Type = "EXP" Then
                    Dim pasx As Single = laPF.PasPhi
                    ' The array is used from index 1; row and column 0 are never filled.
                    Dim modeleXI(laPF.Nbe_Cour, laPF.Nbe_Cases) As Single
                    For is5 = 1 To laPF.Nbe_Cour
                        For ish = 1 To laPF.Nbe_Cases
                            ' Angle of column ish after undoing the candidate rotation, wrapped
                            ' back into 0..360. Example: pasx 5, ish 1, TestePhi 2 gives -2, which
                            ' becomes 358.
                            VAL1 = ((ish - 1) * pasx) - TestePhi

                            If VAL1 < 0 Then VAL1 = (VAL1 + 360.0!)
                            If VAL1 > 360 Then VAL1 = (VAL1 - 360.0!)

                            ' When the candidate lies within 0.1 of a multiple of the step, the
                            ' nearest column is taken directly; otherwise the value is
                            ' interpolated linearly between two neighbouring columns. Math.Abs is
                            ' needed because Mod keeps the sign of a negative TestePhi.
                            If Math.Abs(TestePhi Mod pasx) < 0.1 Or Math.Abs(TestePhi Mod pasx) > pasx - 0.1 Then
                                ' CInt rounds to the nearest column. Example: VAL1 358, pasx 5
                                ' gives 71.6, which rounds to 72, plus 1 gives 73; with 72 columns
                                ' this wraps to 1.
                                lix = CInt(VAL1 / pasx) + 1
                                If lix > laPF.Nbe_Cases Then lix = lix - laPF.Nbe_Cases
                                If lix < 1 Then lix = lix + laPF.Nbe_Cases
                                modeleXI(is5, ish) = laPF.intensite_reg(is5, lix)
                            Else
                                ' Int takes the column at or below VAL1, and liy is the next one,
                                ' wrapping past the last column to 1.
                                lix = CInt(Int(VAL1 / pasx) + 1)
                                If lix > laPF.Nbe_Cases Then lix = lix - laPF.Nbe_Cases
                                If lix < 1 Then lix = lix + laPF.Nbe_Cases
                                liy = lix + 1
                                If liy > laPF.Nbe_Cases Then liy = 1

                                par1 = (lix - 1.0!) * pasx
                                par2 = par1 + pasx

                                ' Example: VAL1 358.5, pasx 5, 72 columns gives lix 72 and liy 1,
                                ' with par1 355 and par2 360. Column 72 gets weight 0.3 and column
                                ' 1 gets weight 0.7.
                                modeleXI(is5, ish) = ((laPF.intensite_reg(is5, lix) * (par2 - VAL1)) / (par2 - par1)) + ((laPF.intensite_reg(is5, liy) * (VAL1 - par1)) / (par2 - par1))
                            End If
                        Next
                    Next
                    ' calcul de la difference au carre
                    moindrecarre = 0
                    For is5 = 1 To laPF.Nbe_Cour
                        somme = 0
                        ' For the first quarter of the columns, each value is compared with the
                        ' column half a row away, the column at the mirrored position from the
                        ' end, and the one mirrored about the middle. Example with 72 columns:
                        ' 1..18 against 37..54, 72..55 and 36..19. The best rotation gives the
                        ' smallest total.
                        For ish = 1 To laPF.Nbe_Cases / 4
                            somme += (modeleXI(is5, ish) - modeleXI(is5, ish + laPF.Nbe_Cases / 2)) ^ 2
                            somme += (modeleXI(is5, ish) - modeleXI(is5, laPF.Nbe_Cases - ish + 1)) ^ 2
                            somme += (modeleXI(is5, ish) - modeleXI(is5, laPF.Nbe_Cases / 2 - ish + 1)) ^ 2
                        Next
                        moindrecarre += somme
                    Next
                    sommetotale += moindrecarre
                End If
            Next
            ' The test is strictly less than, so on a tie the earlier, more negative angle is
            ' kept.
            If sommetotale < moindrecarreMin Then
                moindrecarreMin = sommetotale
                AngleMin = TestePhi
            End If
        Next

        ' The result is only shown in the field. It reaches Lo_Sample.Rotation_Z when
        ' Read_Corr_Param_PF runs for an EXP or MXP figure.
        NUD_Rotation_Z.Value = CDec(AngleMin)
    End Sub
End Class

' Fills the pole-figure form's controls from the pole-figure set held in lo_XIPF and sets the
' level limits for recalculated figures. initval_XIPF first rebuilds the selection combo, the
' checked list and the index grid from every pole figure. It then derives the slit, collimator,
' declination and rang settings from the first pole figure and the crystal system. A second stage,
' outside the first Try, switches the controls between a regular-grid layout and a scattered-point
' layout, again keyed on the first figure. Write_Recal_Parameter widens the recalculated min/max
' level range over the figures of type REC.
Imports Accord.Math
Imports System.Math
Imports System.Threading.Thread

Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads everything from the form field lo_XIPF rather than from the argument. An exception in
    ''' the first Try only shows a dialog, after which the grid-dependent stage still runs.
    ''' </summary>
    Public Sub initval_XIPF(les_figures As XIPF)
        Dim un As Integer = 0
        Try
            Dim tempstring As String
            ' Cleared first so that reloading does not append a second copy of the labels.
            CmB_Pole_figure_selection.Items.Clear() ' Reset the list 7/4/2021

            For i = 0 To lo_XIPF.NBpolefigure - 1
                ' Each label joins indices 0, 1 and 3 of hkl with no separator, so indices 1, 1
                ' and 1 give "111".
                tempstring = lo_XIPF.Les_figure_pole(i).hkl(0).ToString + lo_XIPF.Les_figure_pole(i).hkl(1).ToString + lo_XIPF.Les_figure_pole(i).hkl(3).ToString
                CmB_Pole_figure_selection.Items.Add(tempstring)
            Next

            un = 0
            ' Selects the first pole figure, whose index un is used below for every per-figure
            ' setting. Items(0) throws into the Catch when the set is empty.
            CmB_Pole_figure_selection.SelectedText = CmB_Pole_figure_selection.Items(un)
            CmB_Pole_figure_selection.SelectedItem = CmB_Pole_figure_selection.Items(un)
            Lbl_Max_Min_FDP.Text = " Max = " + lo_XIPF.Les_figure_pole(un).Intens_Max.ToString + ", Min = " + lo_XIPF.Les_figure_pole(un).Intens_Min.ToString

            RB_One_Value_Circle.Checked = True
            RB_Defocussing_none.Checked = True

            '4/11/2020: defocusing should be processed directly with what is inside the file Texture 3.25 - 4.75 in the file
            '20/2/2020: define readings from file
            CB_SampleSym.SelectedItem = CB_SampleSym.Items(0)
            NUD_Rotation_Z.Value = 0

            ' Clamps the width from the file to the range 0.1 to 20. A width of 35 becomes 20, and
            ' 0 becomes 0.1.
            NUD_Cor_Collimateur.Value = Max(Min(lo_XIPF.Les_figure_pole(un).Collimateur_Largeur, 20.0F), 0.1)
            NUD_Cor_Fentes.Value = Max(Min(lo_XIPF.Les_figure_pole(un).Fentes_Largeur, 20.0F), 0.1)
            NUD_Isotropic_Part.Value = 0 ' untick it !

            '19/5/2020 align the symetry
            Select Case lo_XIPF.Lo_Sample.la_Phase.SystemCrist
                ' Only the cubic case varies with the figure count: 12/16/15 for up to two
                ' figures, 16/22/21 for three or four, and 22/34/33 above four. Every other branch
                ' writes 16/22/21.
                Case "Cubic", "CUBIC"
                    Select Case lo_XIPF.NBpolefigure
                        Case 1
                            NUD_rang1a.Value = 12
                            NUD_rang1b.Value = 16
                            NUD_rang2.Value = 15
                        Case 2
                            NUD_rang1a.Value = 12
                            NUD_rang1b.Value = 16
                            NUD_rang2.Value = 15
                        Case 3
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case 4
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case Is > 4
                            NUD_rang1a.Value = 22
                            NUD_rang1b.Value = 34
                            NUD_rang2.Value = 33
                    End Select
                Case "Hexagonal", "HEXAGONAL"
                    Select Case lo_XIPF.NBpolefigure
                        Case 1
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case 2
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case 3
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case 4
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case 5
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                        Case Is > 5
                            NUD_rang1a.Value = 16
                            NUD_rang1b.Value = 22
                            NUD_rang2.Value = 21
                    End Select
                Case Else
                    NUD_rang1a.Value = 16
                    NUD_rang1b.Value = 22
                    NUD_rang2.Value = 21
            End Select


            '22/11/2020, set max decli value to some real value
            With lo_XIPF.Les_figure_pole(un)
                ' On a regular grid, the declination limit comes from the ring count times the khi
                ' step, capped at the control's Maximum.
                If .Regular_Grid Then
                    ' When the first khi value is near zero, one step fewer is counted. With 19
                    ' rings of 5°, a grid starting at 0 gives 90, while a grid starting at 2.5
                    ' gives 95.
                    If (.khi_reg(1, 1) < 0.05) Then
                        NUD_MaxDecli.Value = Min(Int((.Nbe_Cour - 1) * .PasKhi), NUD_MaxDecli.Maximum)
                    Else
                        NUD_MaxDecli.Value = Min(.Nbe_Cour * .PasKhi, NUD_MaxDecli.Maximum)
                    End If
                Else
                    ' A scattered grid uses the largest khi stored in the figure.
                    NUD_MaxDecli.Value = Min(.Max_Khi, NUD_MaxDecli.Maximum)
                End If
            End With '  3/ 3/ 2023

            '----------------------------------------------------------------------------------------------------------
            '28 2 2024 add multiplicity
            '----------------------------------------------------------------------------------------------------------

            ListView_xray_exp.Clear()
            ListView_xray_exp.Visible = True

            Dim DisplayName As String

            For i = 0 To lo_XIPF.NBpolefigure - 1 ' 22/11/2023 26/3
                '28 2 2024
                If lo_XIPF.Les_figure_pole(i).hkl_multi_Nb > 1 Then
                    DisplayName = "("   '(004)
                    For j = 0 To lo_XIPF.Les_figure_pole(i).hkl_multi_Nb - 1
                        DisplayName = DisplayName + lo_XIPF.Les_figure_pole(i).hkl_multi(j, 0).ToString + lo_XIPF.Les_figure_pole(i).hkl_multi(j, 1).ToString + lo_XIPF.Les_figure_pole(i).hkl_multi(j, 3).ToString
                        If (j = lo_XIPF.Les_figure_pole(i).hkl_multi_Nb - 1) Then
                            DisplayName = DisplayName + ")"
                        Else
                            DisplayName = DisplayName + " / "
                        End If
                    Next
                    ListView_xray_exp.Items.Add(DisplayName) ' liste
                Else
                    ListView_xray_exp.Items.Add("(" + lo_XIPF.Les_figure_pole(i).hkl(0).ToString + lo_XIPF.Les_figure_pole(i).hkl(1).ToString + lo_XIPF.Les_figure_pole(i).hkl(3).ToString + ")") ' liste
                End If
                ' Items(i) matches figure i because the list was cleared and one item is added per
                ' figure.
                ListView_xray_exp.Items(i).Checked = True
            Next

            ' A NumericUpDown throws when Value falls below its Minimum, so the Minimum is lowered
            ' first for sets with fewer figures.
            If lo_XIPF.NBpolefigure < NUDNbPole.Minimum Then NUDNbPole.Minimum = lo_XIPF.NBpolefigure
            NUDNbPole.Value = lo_XIPF.NBpolefigure

            DataGridView_PoleFig.RowCount = 3
            ' Three rows hold the three displayed indices, and there is one column per figure.
            DataGridView_PoleFig.ColumnCount = lo_XIPF.NBpolefigure

            For i = 0 To lo_XIPF.NBpolefigure - 1
                ' Str puts a leading space before positive numbers, so the first header reads "#
                ' 1".
                DataGridView_PoleFig.Columns(i).HeaderText = "#" + Str(i + 1)
                DataGridView_PoleFig.Columns(i).Width = 30
                ' The indices are written in reverse column order: figure 0 fills the last column.
                ' The header numbers follow i, not this reversed position.
                DataGridView_PoleFig.Rows(0).Cells(lo_XIPF.NBpolefigure - i - 1).Value = lo_XIPF.Les_figure_pole(i).hkl(0)
                DataGridView_PoleFig.Rows(1).Cells(lo_XIPF.NBpolefigure - i - 1).Value = lo_XIPF.Les_figure_pole(i).hkl(1)
                DataGridView_PoleFig.Rows(2).Cells(lo_XIPF.NBpolefigure - i - 1).Value = lo_XIPF.Les_figure_pole(i).hkl(3)
                DataGridView_PoleFig.Rows(0).Cells(i).Selected = True
            Next

            'create the new colorbar color
            colorbar_PoleFig = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_EXP_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
            btn_colorbar_EXP_PoleFig.BackgroundImageLayout = ImageLayout.Stretch

            ' Built as a second structure with the same arguments, so the levels button has its
            ' own colorbar object.
            colorbar_PoleFig_Levels = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PoleFig_Levels.Image_Colorbar_H
            btn_colorbar_PoleFig_Levels.BackgroundImageLayout = ImageLayout.Stretch


        Catch ex As Exception
            ' Every dialog result leads to the same continuation, so only the display matters.
            Dim msgboxresult As DialogResult = New MessageBox("Something went wrong during the initialisation of the controls. Please contact the TORVATRO team.", False, False, "echec").ShowDialog
            Select Case msgboxresult
                Case DialogResult.Yes

                Case DialogResult.No

                Case Else

            End Select
        End Try

        ' Runs even after a failure above, and uses the first figure's grid type to pick one of
        ' two control layouts.
        RBtn_Stereo.Checked = True

        'vérif normation
        With lo_XIPF.Les_figure_pole(un)
            If .Regular_Grid Then '22/11/2023
                Try

                    ' Regular grids take the plot steps directly from the figure's phi and khi
                    ' steps.
                    NUD_azi.Value = .PasPhi
                    NUD_inc.Value = .PasKhi
                    CB_Normalise.Checked = False
                    CB_Exp_Isolines.Checked = True
                    CB_Exp_Isolines.Enabled = True
                    CB_Exp_Filled.Enabled = True
                    CB_Exp_circle.Enabled = True
                    NUD_LineThick.Value = 2
                    NUD_nblevel.Value = 12

                    ' Normalise is cleared just above, so with no handler changing it, the
                    ' unnormalised branch is taken.
                    If CB_Normalise.Checked Then
                        .Norme = 1.0 '4/12/2024 Textfile.unite

                        NUD_maxlevel.Value = Max(NUD_maxlevel.Value, .Intens_Max / .Norme)
                        NUD_minlevel.Value = Max(NUD_minlevel.Value, .Intens_Min / .Norme)
                    Else
                        ' The range only widens: the maximum level only rises, and the minimum
                        ' level only drops, down to the control's Minimum. An intensity above a
                        ' control's Maximum throws and ends this Try, which skips the settings that follow.
                        NUD_maxlevel.Value = Max(NUD_maxlevel.Value, .Intens_Max)
                        NUD_minlevel.Value = Max(Min(NUD_minlevel.Value, .Intens_Min), NUD_minlevel.Minimum)
                    End If

                    CB_evol.SelectedItem = CB_evol.Items(0)


                    ToolStriplocalvaluecurrentmap.Text = ""

                    ToolTip_Correction.AutoPopDelay = 10000
                    ToolTip_Correction.InitialDelay = 100
                    ToolTip_Correction.ReshowDelay = 100



                    Statuslabel.Visible = False
                    ToolStriplocalvaluecurrentmap.Visible = True
                    Panel53.Visible = False
                    panel_bgd.Enabled = True 'panel correction background
                    Chart_corr.Enabled = True
                    CB_Xray_Cor_BkGd_from_file.Enabled = False
                    CB_All_Same_Level.Checked = False
                    ' Both "same level" boxes are cleared, so the manual min/max level inputs for
                    ' experimental and recalculated maps start out disabled.
                    NUD_minlevel.Enabled = CB_All_Same_Level.Checked
                    NUD_maxlevel.Enabled = CB_All_Same_Level.Checked

                    ' Grey text on the level buttons matches their disabled inputs.
                    Btn_ADPlevel.ForeColor = Color.FromArgb(255, 102, 110, 104)
                    CB_All_Same_Level_Rec.Checked = False
                    NUD_minlevel_recal.Enabled = CB_All_Same_Level_Rec.Checked
                    NUD_maxlevel_recal.Enabled = CB_All_Same_Level_Rec.Checked
                    Btn_ADPlevel_recal.ForeColor = Color.FromArgb(255, 102, 110, 104)

                Catch ex As Exception

                    MsgBox("Pb d'init")
                End Try
            Else
                ' Scattered data cannot be contoured, so only circles are drawn. The background
                ' correction panel is disabled in favour of background from the file.
                Try
                    NUD_azi.Value = 1.0
                    NUD_inc.Value = 1.0
                    CB_Normalise.Checked = False
                    NUD_LineThick.Value = 2
                    CB_Exp_circle.Checked = True
                    CB_Exp_Filled.Enabled = False
                    CB_Exp_Isolines.Enabled = False
                    NUD_nblevel.Value = 12

                    If CB_Normalise.Checked Then
                        .Norme = 1.0 '4/12/2024Textfile.unite

                        NUD_maxlevel.Value = Max(NUD_maxlevel.Value, .Intens_Max / .Norme)
                        NUD_minlevel.Value = Max(NUD_minlevel.Value, .Intens_Min / .Norme)
                    Else
                        NUD_maxlevel.Value = Max(NUD_maxlevel.Value, .Intens_Max)
                        ' Unlike the regular-grid branch, the minimum here can only rise. A
                        ' current minimum of 0.5 and an intensity minimum of 0.8 give 0.8.
                        NUD_minlevel.Value = Max(NUD_minlevel.Value, .Intens_Min)
                    End If

                    CB_evol.SelectedItem = CB_evol.Items(0)


                    ' This is the reverse of the regular-grid setting: the correction chart and
                    ' panel are off, and the file background option is on.
                    panel_bgd.Enabled = False
                    Chart_corr.Enabled = False
                    CB_Xray_Cor_BkGd_from_file.Enabled = True

                    Panel_defoc.Enabled = True

                    ToolStriplocalvaluecurrentmap.Text = ""
                    ToolTip_Correction.AutoPopDelay = 10000
                    ToolTip_Correction.InitialDelay = 100
                    ToolTip_Correction.ReshowDelay = 100
                    ToolStriplocalvaluecurrentmap.Visible = True
                    Panel53.Visible = True

                Catch ex As Exception
                    MsgBox("Pb d'init")
                End Try
            End If
        End With

    End Sub

    ''' <summary>
    ''' Accumulates across all REC figures on top of the current control values, so the result is
    ''' the widest range seen.
    ''' </summary>
    Private Sub Write_Recal_Parameter()
        For Each Pole_Fig As Pole_Figure In lo_XIPF.Les_figure_pole
            'Set parameters for recalculated pole figures
            If Pole_Fig.PF_Type = "REC" Then
                ' The maximum only rises and is capped at the control's Maximum. From 5, with
                ' figures of 8 and then 12 and a Maximum of 10, it becomes 8 and then 10.
                NUD_maxlevel_recal.Value = Max(NUD_maxlevel_recal.Value, Min(Pole_Fig.Intens_Max, NUD_maxlevel_recal.Maximum))
                ' The minimum only drops, but never below 0.7. From 1.0, with figures of 0.8 and
                ' then 0.5, it becomes 0.8 and then 0.7.
                NUD_minlevel_recal.Value = Max(Min(NUD_minlevel_recal.Value, Pole_Fig.Intens_Min), 0.7)
            End If ' to be tested
        Next
    End Sub

End Class

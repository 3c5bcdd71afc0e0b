' Part of the strain-analysis form: it styles chart series, computes and displays stress, draws
' the detector image, and exports the chart. Calculate_Stress shows the input controls for the
' phase the user picks, copies those inputs into lo_PROF.Les_Strains, runs lo_PROF.Calcul_Strain,
' and writes the results into labels. Trace_Detecteur puts every scan's intensities on a regular
' polar grid in a Pole_Figure, renders it to a bitmap and shows it in Pic_Box_PROF_Detecteur. The
' setting-change handlers all call Replot_Strain(Chart1) unless Form_initialisation is set. The
' menu handlers render Chart1 to a bitmap for the clipboard or a PNG file.
Imports TORVATRO.Public_Functions

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports HDF.PInvoke

Partial Public Class PROF_Strain
    Inherits System.Windows.Forms.Form


#Region "Chart"
    ''' <summary>
    ''' Copies only the chart type, marker colour, marker size, marker style and axis label from the
    ''' source series to the destination series; other properties are left as they were. Both
    ''' indices must exist in Le_chart.Series or the indexer throws.
    ''' </summary>
    Private Sub Chart_Serie_Clone(ByRef Le_chart As Chart, ByRef Serie_desti As Integer, ByRef Serie_source As Integer)
        Le_chart.Series(Serie_desti).ChartType = Le_chart.Series(Serie_source).ChartType
        Le_chart.Series(Serie_desti).MarkerColor = Le_chart.Series(Serie_source).MarkerColor
        Le_chart.Series(Serie_desti).MarkerSize = Le_chart.Series(Serie_source).MarkerSize
        Le_chart.Series(Serie_desti).MarkerStyle = Le_chart.Series(Serie_source).MarkerStyle
        Le_chart.Series(Serie_desti).AxisLabel = Le_chart.Series(Serie_source).AxisLabel

    End Sub
    ''' <summary>
    ''' Sets the marker style of series 0 from the combo box text. "Star" selects the six-pointed
    ''' Star6, and text matching no case leaves the current style unchanged.
    ''' </summary>
    Private Sub markertype()
        Select Case CB_markertype.Text
            Case "Circle"

                Chart1.Series(0).MarkerStyle = MarkerStyle.Circle
            Case "Cross"
                Chart1.Series(0).MarkerStyle = MarkerStyle.Cross
            Case "Triangle"
                Chart1.Series(0).MarkerStyle = MarkerStyle.Triangle
            Case "Square"
                Chart1.Series(0).MarkerStyle = MarkerStyle.Square
            Case "Star"
                Chart1.Series(0).MarkerStyle = MarkerStyle.Star6
            Case "Diamond"
                Chart1.Series(0).MarkerStyle = MarkerStyle.Diamond
        End Select

    End Sub
    ''' <summary>
    ''' Finds the largest and smallest y values in one pass and labels each with the x value at the
    ''' same index, so valeurs_x must be at least as long as valeurs_y. The comparisons are strict,
    ''' so a tie keeps the first occurrence. Example: y = {3, 7, 7, 1} and x = {0, 1, 2, 3} give Max
    ''' 7 at 1 and Min 1 at 3. An empty valeurs_y throws at the first read.
    ''' </summary>
    Private Sub max_min_loc(ByRef le_label As Label, ByRef valeurs_x() As Single, ByRef valeurs_y() As Single, ByRef texte_x As String, ByRef texte_y As String, ByRef unit_x As String, ByRef unit_y As String, ByRef Format_X As String, ByRef Format_Y As String)
        Dim maxi As Single = valeurs_y(0)
        Dim mini As Single = valeurs_y(0)
        ' Starts at 0, so if element 0 is already the extreme, index 0 is reported.
        Dim li_max As Integer
        Dim li_min As Integer
        Dim la_legende_max As String
        Dim la_legende_min As String
        For i As Integer = 0 To valeurs_y.GetLength(0) - 1
            If maxi < valeurs_y(i) Then
                maxi = valeurs_y(i)
                li_max = i
            End If
            If mini > valeurs_y(i) Then
                mini = valeurs_y(i)
                li_min = i
            End If
        Next
        ' With no x-axis name, the text reads "at <value><unit>"; otherwise it reads "at <name> =
        ' <value><unit>".
        If texte_x = "" Then
            la_legende_max = texte_y & ": Max = " & maxi.ToString(Format_Y) & unit_y & " at " & valeurs_x(li_max).ToString(Format_X) & unit_x
            la_legende_min = "Min = " & mini.ToString(Format_Y) & unit_y & " at " & valeurs_x(li_min).ToString(Format_X) & unit_x
        Else
            la_legende_max = texte_y & ": Max = " & maxi.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(li_max).ToString(Format_X) & unit_x
            la_legende_min = "Min = " & mini.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(li_min).ToString(Format_X) & unit_x
        End If
        ' Puts both results on one label, separated by "  _  ", and makes the label visible.
        le_label.Text = la_legende_max & "  _  " & la_legende_min
        le_label.Visible = True
    End Sub
    ''' <summary>
    ''' Earlier variant that writes to lbl_Max, lbl_min and Lbl_Local_Val, which are fixed here. Y
    ''' values use default formatting, and the x precision depends on the unit.
    ''' </summary>
    Private Sub max_min_loc_old(ByRef valeurs_x() As Single, ByRef valeurs_y() As Single, ByRef texte_x As String, ByRef texte_y As String, ByRef unit_x As String)
        Dim maxi As Single = valeurs_y(0)
        Dim mini As Single = valeurs_y(0)
        Dim li_max As Integer
        Dim li_min As Integer
        For i As Integer = 0 To valeurs_y.GetLength(0) - 1
            If maxi < valeurs_y(i) Then
                maxi = valeurs_y(i)
                li_max = i
            End If
            If mini > valeurs_y(i) Then
                mini = valeurs_y(i)
                li_min = i
            End If
        Next
        ' An x unit containing a degree sign gets two decimals; any other unit gets four.
        If InStr(unit_x, "°") > 0 Then
            If texte_x = "" Then
                lbl_Max.Text = "Max " & texte_y & " = " & maxi.ToString & " at " & valeurs_x(li_max).ToString("#0.00") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & mini.ToString & " at " & valeurs_x(li_min).ToString("#0.00") & unit_x
            Else
                lbl_Max.Text = "Max " & texte_y & " = " & maxi.ToString & " at " & texte_x & " = " & valeurs_x(li_max).ToString("#0.00") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & mini.ToString & " at " & texte_x & " = " & valeurs_x(li_min).ToString("#0.00") & unit_x
            End If
        Else
            If texte_x = "" Then
                lbl_Max.Text = "Max " & texte_y & " = " & maxi.ToString & " at " & valeurs_x(li_max).ToString("#0.0000") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & mini.ToString & " at " & valeurs_x(li_min).ToString("#0.0000") & unit_x
            Else
                lbl_Max.Text = "Max " & texte_y & " = " & maxi.ToString & " at " & texte_x & " = " & valeurs_x(li_max).ToString("#0.0000") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & mini.ToString & " at " & texte_x & " = " & valeurs_x(li_min).ToString("#0.0000") & unit_x
            End If
        End If
        lbl_Max.Visible = True
        lbl_min.Visible = True
        Lbl_Local_Val.Visible = True
        Lbl_Local_Val.Text = lbl_Max.Text & "  _  " & lbl_min.Text
    End Sub

    ''' <summary>
    ''' Shows the elastic-constant and theta-0 inputs for the selected phase and hides the other
    ''' phase's inputs. It then loads that phase's values and the shared geometry settings into
    ''' Les_Strains, runs the strain calculation, and reports the stress, the wavelength used, the
    ''' mean angle and the regression values. If neither phase button is checked, Les_Strains keeps
    ''' its earlier settings, but the offset is still reset and the calculation still runs.
    ''' </summary>
    Private Sub Calculate_Stress()

        If RB_Phase_1.Checked Then
            Nud_Isotrop_Nu_1.Visible = True
            Nud_Isotrop_Nu_1.Enabled = True
            Nud_Isotrop_E_1.Visible = True
            Nud_Isotrop_E_1.Enabled = True
            NUD_PROF_Theta0_1.Visible = True
            NUD_PROF_Theta0_1.Enabled = True
            Nud_Isotrop_Nu_2.Visible = False
            Nud_Isotrop_Nu_2.Enabled = False
            Nud_Isotrop_E_2.Visible = False
            Nud_Isotrop_E_2.Enabled = False
            NUD_PROF_Theta0_2.Visible = False
            NUD_PROF_Theta0_2.Enabled = False
            ' The label shows Fit_hkl entries 0, 1 and 3 of phase 0 for the first scan; entry 2 is
            ' skipped.
            Lbl_hkl_section.Text = "Phase 1, Peak: (" & lo_PROF.les_scans(0).Fit_hkl(0, 0, 0).ToString() & " " & lo_PROF.les_scans(0).Fit_hkl(0, 0, 1).ToString() & " " & lo_PROF.les_scans(0).Fit_hkl(0, 0, 3).ToString() & ")"

            With lo_PROF.Les_Strains
                .Elas_Isotrop_Nu = Nud_Isotrop_Nu_1.Value
                .Elas_Isotrop_E = Nud_Isotrop_E_1.Value
                ' Quel_Theta_0 is 0 for the mean angle and 1 for an entered angle.
                If RB_Theta_0_Mean.Checked Then .Quel_Theta_0 = 0
                If RB_Theta_0_enter.Checked Then
                    .Quel_Theta_0 = 1
                    ' The entry is a 2-theta value in degrees, so it is halved and converted to
                    ' radians. Example: 156 becomes 78 degrees, which is about 1.3614 rad.
                    .Theta_lu = (NUD_PROF_Theta0_1.Value / 2) * PI / 180
                End If
                .Incidence_Angle = Nud_Incidence_angle.Value
                .Distance_Detec_Sample = Nud_Distance_Detec_Sample.Value
                .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
                .Alpha_deb = NUD_alpha_inf.Value
                .Alpha_fin = Nud_alpha_sup.Value
                .Quelle_Phase = 0
                .Quel_Plan = 0
            End With
        End If

        If RB_Phase_2.Checked Then
            Nud_Isotrop_Nu_1.Visible = False
            Nud_Isotrop_Nu_1.Enabled = False
            Nud_Isotrop_E_1.Visible = False
            Nud_Isotrop_E_1.Enabled = False
            NUD_PROF_Theta0_1.Visible = False
            NUD_PROF_Theta0_1.Enabled = False
            Nud_Isotrop_Nu_2.Visible = True
            Nud_Isotrop_Nu_2.Enabled = True
            Nud_Isotrop_E_2.Visible = True
            Nud_Isotrop_E_2.Enabled = True
            NUD_PROF_Theta0_2.Visible = True
            NUD_PROF_Theta0_2.Enabled = True
            ' Same label as for phase 1, but read from phase index 1.
            Lbl_hkl_section.Text = "Phase 2, Peak: (" & lo_PROF.les_scans(0).Fit_hkl(1, 0, 0).ToString() & " " & lo_PROF.les_scans(0).Fit_hkl(1, 0, 1).ToString() & " " & lo_PROF.les_scans(0).Fit_hkl(1, 0, 3).ToString() & ")"

            With lo_PROF.Les_Strains
                .Elas_Isotrop_Nu = Nud_Isotrop_Nu_2.Value
                .Elas_Isotrop_E = Nud_Isotrop_E_2.Value
                If RB_Theta_0_Mean.Checked Then .Quel_Theta_0 = 0
                If RB_Theta_0_enter.Checked Then
                    .Quel_Theta_0 = 1
                    .Theta_lu = (NUD_PROF_Theta0_2.Value / 2) * PI / 180
                End If
                .Incidence_Angle = Nud_Incidence_angle.Value
                .Distance_Detec_Sample = Nud_Distance_Detec_Sample.Value
                .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
                .Alpha_deb = NUD_alpha_inf.Value
                .Alpha_fin = Nud_alpha_sup.Value
                ' Phase index 1 here, where the phase 1 branch uses 0; the plane index is 0 in
                ' both.
                .Quelle_Phase = 1
                .Quel_Plan = 0
            End With
        End If
        ' Reset before every calculation, whichever phase is selected.
        lo_PROF.Les_Strains.Alpha_Offset = 0

        lo_PROF.Calcul_Strain(2)
        Lbl_Lambda_used.Text = "W.L.: " & lo_PROF.Long_Onde_Used.ToString("#0.000000")


        Lbl_Stress.Visible = True
        ' The "#0." format rounds Sigma(0,0) to a whole number of MPa.
        Lbl_Stress.Text = "Sigma(1,1): " & lo_PROF.Les_Strains.Sigma(0, 0).ToString("#0.") & " MPa"

        ' Theta_Moyen is held in radians as theta; doubling it and converting to degrees gives the
        ' same 2-theta convention as the entry box.
        RB_Theta_0_Mean.Text = "Mean: " & (lo_PROF.Les_Strains.Theta_Moyen * 2 * 180 / PI).ToString("#0.000")

        Lbl_Regression_a.Visible = True
        Lbl_Regression_b.Visible = True
        ' Formatted with no decimals and the MPa unit; the slope on the next label uses default
        ' formatting.
        Lbl_Regression_a.Text = "Std. dev.: " & lo_PROF.Les_Strains.Regress_Lin_Eps1_corr.ToString("#0.") & " MPa"
        Lbl_Regression_b.Text = "Slope: " & lo_PROF.Les_Strains.Regress_Lin_Eps1_a.ToString()
    End Sub


#End Region

    ''' <summary>
    ''' Builds a pole-figure style map of the detector, with one angular sector per scan and one
    ''' ring per eta step, and draws it to a bitmap. The progress bar advances through its stages
    ''' while it works.
    ''' </summary>
    Private Sub Trace_Detecteur(ByRef L_image As PictureBox)
        Dim Le_fond_bitmap As Bitmap
        ' Disposes the pens, brushes and Graphics of the previous figure before a new Pole_Figure
        ' replaces it, so repeated plots do not accumulate GDI objects.
        If FDP_Detecteur IsNot Nothing Then
            With FDP_Detecteur
                If .Repere_Pen IsNot Nothing Then .Repere_Pen.Dispose()
                If .Contour_Pen IsNot Nothing Then .Contour_Pen.Dispose()
                If .Ecriture_Brush IsNot Nothing Then .Ecriture_Brush.Dispose()
                If .Wulf_Brush IsNot Nothing Then .Wulf_Brush.Dispose()
                If .Le_graphics IsNot Nothing Then .Le_graphics.Dispose()
            End With
        End If
        FDP_Detecteur = New Pole_Figure
        Dim Val_max_Detec As Single
        Dim val_min_Detec As Single

        debut_PGB("Plotting in progress", 0, 0)
        ' Eta is 90 minus theta for each 2-theta point of the first scan. Example: 2-theta 150
        ' gives eta 15.
        ReDim Eta(lo_PROF.les_scans(0).Deux_theta.GetLength(0) - 1)
        For k1 As Integer = 0 To lo_PROF.les_scans(0).Deux_theta.GetLength(0) - 1
            Eta(k1) = 90 - lo_PROF.les_scans(0).Deux_theta(k1) / 2
        Next
        Eta_min = Eta.AsParallel.Min
        Eta_max = Eta.AsParallel.Max

        Dim Nb_donnees As Integer = lo_PROF.les_scans(0).Nb_Donnees_lu
        ' Seeds the range with the first scan; the loop then widens it to cover every scan, so the
        ' colour scale is shared by all sectors.
        Val_max_Detec = lo_PROF.les_scans(0).X_intensTOUT.AsParallel.Max
        val_min_Detec = lo_PROF.les_scans(0).X_intensTOUT.AsParallel.Min

        For Each sc As Scan In lo_PROF.les_scans
            Val_max_Detec = System.Math.Max(sc.X_intensTOUT.AsParallel.Max, Val_max_Detec)
            val_min_Detec = System.Math.Min(sc.X_intensTOUT.AsParallel.Min, val_min_Detec)
        Next


        active_PGB(50, 100, 0, 0)

        With FDP_Detecteur
            .PF_Type = "EXP"
            .Experimental = True
            .Regular_Grid = True
            ' Each scan fills one equal sector. Example: 36 scans give 10 degrees per sector.
            .PasPhi = 360 / lo_PROF.Nb_Scans
            ' Scales the eta step so that Eta_max maps to khi 90. Example: Eta_min 10, Eta_max 30
            ' and 200 points give pas_Eta 0.1 and PasKhi 0.1 * 90 / 30 = 0.3.
            .PasKhi = ((Eta_max - Eta_min) / lo_PROF.les_scans(0).Nb_Donnees_lu) * 90 / Eta_max
            pas_Eta = ((Eta_max - Eta_min) / lo_PROF.les_scans(0).Nb_Donnees_lu)
            .Nbe_Cases = lo_PROF.Nb_Scans
            ' The number of rings counts from eta 0, not from Eta_min. In the example above, 30 /
            ' 0.1 = 300 rings.
            .Nbe_Cour = Eta_max / pas_Eta
            .Temps_Pas = 1
            .Sample_Symetry = "Triclinic"
            .Max_Khi = 90
            .Norme = 1

            .la_phase = lo_PROF.les_Phases(0).DeepClone
            .la_phase.rempli_structure_phase_from_space_groupe(.la_phase.Spatial_Grp)

            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
            .Epaisseur_traits = 2
            .Ecriture_FontSize = 8
            .Wulf_axe.X = 1
            .Wulf_axe.Y = 0
            .Wulf_axe.Z = 0
            .Wulf_Rot = 0
            .Wulf_Pas = 10
            .Wulf_Brush = New SolidBrush(Color.GhostWhite)
            .Wulf_Trait = 1
            .Affiche_Wulf = True
            .Affiche_Repere = True
            .Affiche_Axes = True
            .Affiche_Stereo = True
            .Affiche_Colorbar = True
            .Label_Axe_X = "X"
            .Label_Axe_Y = "Y"
            .Label_Ax_X_North = True
            .Label_Axe_Y_West = True

            .Plot_Contour = True
            .Plot_Fill = True
            Dim levels As Integer = 12
            ReDim .Levels(levels - 1)
            ReDim .Couleurs(levels - 1)
            .Nb_Niveaux = levels

            ' Twelve evenly spaced levels between the global minimum and maximum intensity, with a
            ' step of (max - min) / 12.
            .Levels = actualiselevel(.Nb_Niveaux, Val_max_Detec, val_min_Detec, (Val_max_Detec - val_min_Detec) / .Nb_Niveaux, "Linear")

            For i = 0 To .Nb_Niveaux - 1
                ' Each level gets a grey shade placed by its value within the same min-max range.
                .Couleurs(i) = graycolorbar_Contour(val_min_Detec, Val_max_Detec, .Levels(i))
            Next i


            .Color_Fill = 1

            'Variation in plan Debye Detector
            .hkl(0) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 0)
            .hkl(1) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 1)
            .hkl(2) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 2)
            .hkl(3) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 3)


            ' Sized with an extra row and column because the loops below start at 1 and leave
            ' index 0 unused.
            ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)

            ' Eta is reused to hold ring-centre angles, replacing the per-point values from above;
            ' Eta_min and Eta_max keep their earlier values.
            ReDim Eta(.Nbe_Cour)

            For i1 = 1 To .Nbe_Cour
                For i2 = 1 To .Nbe_Cases
                    ' Grid values sit at the centre of each cell, half a step in from the cell
                    ' edge.
                    .Phi_reg(i1, i2) = (i2 - 1) * .PasPhi + 1 / 2 * .PasPhi
                    .khi_reg(i1, i2) = (i1 - 1) * .PasKhi + 1 / 2 * .PasKhi
                    Eta(i1) = (i1 - 1) * pas_Eta + 1 / 2 * pas_Eta

                    ' Rings inside Eta_min have no detector data and are filled with zero.
                    If Eta(i1) < Eta_min Then
                        .intensite_reg(i1, i2) = 0
                    Else

                        ' Rings map to data points in reverse order. In the example, Eta_min /
                        ' pas_Eta = 100, so ring 101 reads index 200 - 1 = 199 and ring 300 reads
                        ' index 0. Column i2 reads scan i2 - 1.
                        .intensite_reg(i1, i2) = lo_PROF.les_scans(i2 - 1).X_intensTOUT(Nb_donnees - (i1 - (Eta_min / pas_Eta)))
                    End If
                Next
            Next

        End With


        active_PGB(75, 100, 0, 0)
        Le_fond_bitmap = New Bitmap(Pic_Box_PROF_Detecteur.Width * 1, Pic_Box_PROF_Detecteur.Height * 1, Imaging.PixelFormat.Format32bppArgb)

        ' The Graphics is stored on the figure so the next call disposes it with the pens and
        ' brushes.
        FDP_Detecteur.Le_graphics = Graphics.FromImage(Le_fond_bitmap)
        FDP_Detecteur.plot_Graphics()
        ' Processes pending window messages so the form and progress bar repaint before the image
        ' is fitted into the picture box.
        Application.DoEvents()
        AutosizeImagePF(Le_fond_bitmap, Pic_Box_PROF_Detecteur, PictureBoxSizeMode.Normal)

        Pic_Box_PROF_Detecteur.Visible = True

        fin_PGB()



    End Sub
    ''' <summary>
    ''' The button's BackColor holds the chosen colour. The chart is replotted even when the dialog
    ''' is cancelled.
    ''' </summary>
    Private Sub Btn_color_line_Click(sender As Object, e As EventArgs) Handles Btn_color_line.Click
        If ColorDialogLine.ShowDialog = DialogResult.OK Then
            Btn_color_line.BackColor = ColorDialogLine.Color
        End If
        Replot_Strain(Chart1)
    End Sub

    Private Sub Btn_color_Points_Click(sender As Object, e As EventArgs) Handles Btn_color_Points.Click
        If ColorDialogPoints.ShowDialog = DialogResult.OK Then
            Btn_color_Points.BackColor = ColorDialogPoints.Color
        End If
        Replot_Strain(Chart1)
    End Sub

    ''' <summary>
    ''' Like the handlers below, it skips the replot while Form_initialisation is true, so setting
    ''' up the controls does not trigger redraws.
    ''' </summary>
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub CB_charttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_charttype.SelectedIndexChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub CB_markertype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_markertype.SelectedIndexChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_linewidth_ValueChanged(sender As Object, e As EventArgs) Handles NUD_linewidth.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_markersize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_markersize.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub
    Private Sub CB_Spiral_Correction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Spiral_Correction.SelectedIndexChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Isotrop_Nu_1_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_Nu_1.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Isotrop_E_1_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_E_1.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Isotrop_Nu_2_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_Nu_2.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Isotrop_E_2_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_E_2.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Incidence_angle_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Incidence_angle.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub RB_Theta_0_Mean_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Theta_0_Mean.CheckedChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub RB_Theta_0_enter_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Theta_0_enter.CheckedChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_PROF_Theta_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PROF_Theta0_1.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_PROF_Theta_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PROF_Theta0_2.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Distance_Detec_Sample_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Distance_Detec_Sample.ValueChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button being cleared and the one being set, so one phase
    ''' switch can cause two replots.
    ''' </summary>
    Private Sub RB_Phase_1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Phase_1.CheckedChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    Private Sub RB_Phase_2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Phase_2.CheckedChanged
        If Form_initialisation = False Then Replot_Strain(Chart1)
    End Sub

    ''' <summary>
    ''' Renders Chart1 at scale 1 into a bitmap of the chart's size and puts the image on the
    ''' clipboard.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Dim scale As Single = 1
        Dim Jpg_Image As Bitmap = New Bitmap(Chart1.Width, Chart1.Height)
        Create_Image_fromChart(Chart1, Jpg_Image, scale)
        Clipboard.SetImage(Jpg_Image)
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Try

            Dim scale As Single = 1
            Dim Jpg_Image As Bitmap = New Bitmap(Chart1.Width, Chart1.Height)
            Create_Image_fromChart(Chart1, Jpg_Image, scale)
            SaveFileDialog_Prof.Filter = "Png files (*.png)|*.png"
            SaveFileDialog_Prof.InitialDirectory = DirName_TORVATRO
            ' The default name is up to the first eight characters of FileSansExt, an underscore,
            ' the first chart area's name and ".png". Example: "sample_scan01" gives "sample_s_"
            ' followed by the area name.
            SaveFileDialog_Prof.FileName = FileSansExt.Substring(0, Min(8, FileSansExt.Length)) & "_" & Chart1.ChartAreas(0).Name & ".png"
            If SaveFileDialog_Prof.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Jpg_Image.Save(SaveFileDialog_Prof.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            ' Runs whether the dialog was confirmed or cancelled. Any exception in this block,
            ' including a failed save, is shown in an error message box.
            Jpg_Image.Dispose()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("The image could not be saved: " & ex.Message, "Save as image", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class

' Styles the chart and reports results for the sin² strain form. Chart_Serie_Clone copies marker
' and type settings between series. max_min_loc writes a series' extremes into a label.
' Calculate_Stress loads elastic constants, the alpha range and the theta-0 choice into
' lo_PROF.Les_Strains, then calls Calcul_Strain and shows the results. Trace_Detecteur resamples
' the loaded scans onto a regular phi/khi grid and draws it as a pole-figure image. The combo,
' numeric and radio-button handlers replot Chart1 through Replot_Strain unless Form_initialisation
' is True, and the menu items copy Chart1 to the clipboard or save it as PNG.
Partial Public Class PROF_Strain_Sin2
    Inherits System.Windows.Forms.Form

    Private Sub Chart_Serie_Clone(ByRef Le_chart As System.Windows.Forms.DataVisualization.Charting.Chart, ByRef Serie_desti As Integer, ByRef Serie_source As Integer)
        ' Only chart type, marker colour, size, style and axis label are copied, so the
        ' destination series keeps its own colour, line width and points. Both indices must
        ' already exist in Le_chart.Series.
        Le_chart.Series.Item(Serie_desti).ChartType = Le_chart.Series(Serie_source).ChartType
        Le_chart.Series.Item(Serie_desti).MarkerColor = Le_chart.Series(Serie_source).MarkerColor
        Le_chart.Series.Item(Serie_desti).MarkerSize = Le_chart.Series(Serie_source).MarkerSize
        Le_chart.Series.Item(Serie_desti).MarkerStyle = Le_chart.Series(Serie_source).MarkerStyle
        Le_chart.Series.Item(Serie_desti).AxisLabel = Le_chart.Series(Serie_source).AxisLabel
    End Sub


    Private Sub markertype()
        ' Only series 0 is restyled. "Star" maps to Star6, and any text not listed leaves the
        ' current marker style unchanged.
        Select Case CB_markertype.Text
            Case "Circle" : Chart1.Series.Item(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Case "Cross" : Chart1.Series.Item(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
            Case "Triangle" : Chart1.Series.Item(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Case "Square" : Chart1.Series.Item(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            Case "Star" : Chart1.Series.Item(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star6
            Case "Diamond" : Chart1.Series.Item(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        End Select
    End Sub

    Private Sub max_min_loc(ByRef le_label As Label, ByRef valeurs_x() As Single, ByRef valeurs_y() As Single, ByRef texte_x As String, ByRef texte_y As String, ByRef unit_x As String, ByRef unit_y As String, ByRef Format_X As String, ByRef Format_Y As String)
        Dim Valmax As Single
        Dim Valmin As Single
        ' Both extremes start from the first element, so valeurs_y must hold at least one value.
        ' Because the comparisons are strict, a tie keeps the first index found.
        Valmax = valeurs_y(0)
        Valmin = valeurs_y(0)
        ' Indices start at 0, so if the first value is already the max or min, it is reported at
        ' valeurs_x(0). valeurs_x must be at least as long as valeurs_y.
        Dim ytmaxm As Integer
        Dim ytminm As Integer
        Dim i As Integer
        For i = 0 To valeurs_y.GetLength(0) - 1
            If Valmax < valeurs_y(i) Then
                Valmax = valeurs_y(i)
                ytmaxm = i
            End If
            If Valmin > valeurs_y(i) Then
                Valmin = valeurs_y(i)
                ytminm = i
            End If
        Next i

        Dim texttotmp As String
        Dim texttotminm As String
        ' Example: y = {3, 7, 1}, x = {10, 20, 30}, texte_y "Strain", formats "0", no units:
        ' "Strain: Max = 7 at 20  _  Min = 1 at 30". With texte_x "Psi", each "at" becomes "at Psi
        ' = 20". Units are appended with no space.
        If texte_x = "" Then
            texttotmp = texte_y & ": " & "Max = " & Valmax.ToString(Format_Y) & unit_y & " at " & valeurs_x(ytmaxm).ToString(Format_X) & unit_x
            texttotminm = "Min = " & Valmin.ToString(Format_Y) & unit_y & " at " & valeurs_x(ytminm).ToString(Format_X) & unit_x
        Else
            texttotmp = texte_y & ": " & "Max = " & Valmax.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(ytmaxm).ToString(Format_X) & unit_x
            texttotminm = "Min = " & Valmin.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(ytminm).ToString(Format_X) & unit_x
        End If
        le_label.Text = texttotmp & "  _  " & texttotminm
        le_label.Visible = True
    End Sub

    Private Sub Calculate_Stress()
        Dim NumGra As Integer
        ' NumGra picks which data set's sigma and regression values are shown. It stays 0, the
        ' first set, unless set 2 or set 3 is checked.
        If RB_View_set_1.Checked Then NumGra = 0
        If RB_View_set_2.Checked Then NumGra = 1
        If RB_View_set_3.Checked Then NumGra = 2
        ' All inputs must be written to Les_Strains before Calcul_Strain runs, because the results
        ' read below come from that call.
        With lo_PROF.Les_Strains
            .Elas_Isotrop_Nu = Nud_Isotrop_Nu.Value
            .Elas_Isotrop_E = Nud_Isotrop_E.Value
            .Alpha_deb = NUD_alpha_inf.Value
            .Alpha_fin = Nud_alpha_sup.Value
            ' Quel_Theta_0 is 0 for the mean theta and 1 for the entered value.
            If RB_Theta_0_Mean.Checked = True Then .Quel_Theta_0 = 0
            If RB_Theta_0_enter.Checked = True Then
                .Quel_Theta_0 = 1
                ' The entered value is halved and converted to radians, for example 156 becomes
                ' 78° and then about 1.3614 rad. The "Mean" caption below applies the reverse
                ' conversion (×2, to degrees).
                .Theta_lu = NUD_PROF_Theta_0.Value / 2 * Math.PI / 180
            End If
        End With
        lo_PROF.Calcul_Strain(1)
        Lbl_Stress.Visible = True
        Lbl_Stress.Text = "Sigma(1,1): " & lo_PROF.Les_Strains.sigma_sin2(NumGra).ToString("#0.") & " MPa"
        RB_Theta_0_Mean.Text = "Mean: " & (lo_PROF.Les_Strains.Theta_Moyen * 2 * 180 / Math.PI).ToString("#0.000")
        Lbl_Regression_a.Visible = True
        Lbl_Regression_b.Visible = True
        Lbl_Regression_a.Text = "Slope: " & lo_PROF.Les_Strains.Regress_Lin_a(NumGra).ToString
        Lbl_Regression_b.Text = "Y intercept: " & lo_PROF.Les_Strains.Regress_Lin_b(NumGra).ToString

        With lo_PROF.Les_Strains
            ' All nine tensor components are shown, including the symmetric off-diagonal pairs,
            ' each as its own label.
            lbl_ML_00.Text = .Sigma(0, 0).ToString("#0.00")
            lbl_ML_11.Text = .Sigma(1, 1).ToString("#0.00")
            lbl_ML_22.Text = .Sigma(2, 2).ToString("#0.00")
            lbl_ML_01.Text = .Sigma(0, 1).ToString("#0.00")
            lbl_ML_02.Text = .Sigma(0, 2).ToString("#0.00")
            lbl_ML_12.Text = .Sigma(1, 2).ToString("#0.00")
            lbl_ML_10.Text = .Sigma(1, 0).ToString("#0.00")
            lbl_ML_20.Text = .Sigma(2, 0).ToString("#0.00")
            lbl_ML_21.Text = .Sigma(2, 1).ToString("#0.00")
        End With
    End Sub

    Private Sub Trace_Detecteur(ByRef L_image As PictureBox)
        FDP_Detecteur = New Pole_Figure

        ' The progress bar opened here is closed by fin_PGB once the image is in place.
        debut_PGB("Plotting in progress", 0, 0)
        ReDim Eta(lo_PROF.les_scans(0).Deux_theta.GetLength(0) - 1)

        Dim i As Integer
        For i = 0 To lo_PROF.les_scans(0).Deux_theta.GetLength(0) - 1
            ' Eta is 90° minus theta, so 2θ = 120 gives Eta = 30.
            Eta(i) = 90 - lo_PROF.les_scans(0).Deux_theta(i) / 2
        Next i
        Eta_min = Eta.AsParallel.Min
        Eta_max = Eta.AsParallel.Max
        Dim Nb_e As Integer
        Nb_e = lo_PROF.les_scans(0).Nb_Donnees_lu
        Dim MaxIntensity As Single
        Dim MinIntensity As Single
        ' The intensity range starts from scan 0 and then widens over every scan, so the contour
        ' levels share one scale across the whole figure.
        MaxIntensity = lo_PROF.les_scans(0).X_intensTOUT.AsParallel.Max
        MinIntensity = lo_PROF.les_scans(0).X_intensTOUT.AsParallel.Min
        Dim unscan As Scan
        For Each unscan In lo_PROF.les_scans
            MaxIntensity = Math.Max(unscan.X_intensTOUT.AsParallel.Max, MaxIntensity)
            MinIntensity = Math.Min(unscan.X_intensTOUT.AsParallel.Min, MinIntensity)
        Next unscan

        With FDP_Detecteur
            .PF_Type = "EXP"
            .Experimental = True
            .Regular_Grid = True
            ' With 36 scans, each scan gets a 10° phi sector.
            .PasPhi = 360 / lo_PROF.Nb_Scans
            ' pas_Eta splits the measured Eta span into Nb_Donnees_lu steps. PasKhi is the same
            ' step scaled by 90/Eta_max, so Eta_max maps onto khi = 90.
            .PasKhi = (Eta_max - Eta_min) / lo_PROF.les_scans(0).Nb_Donnees_lu * 90 / Eta_max
            pas_Eta = (Eta_max - Eta_min) / lo_PROF.les_scans(0).Nb_Donnees_lu
            .Nbe_Cases = lo_PROF.Nb_Scans
            ' The number of rings counts steps from Eta = 0, not from Eta_min, so the grid also
            ' covers the unmeasured centre.
            .Nbe_Cour = (Eta_max / pas_Eta)
            .Temps_Pas = 1.0
            .Sample_Symetry = "Triclinic"
            .Max_Khi = 90
            .Norme = 1
            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
            .Epaisseur_traits = 2.0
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
            Dim NbNiv As Integer = 12
            ' Twelve linear levels between the global min and max intensities, each given a grey
            ' shade by graycolorbar_Contour.
            ReDim .Levels(NbNiv - 1)
            ReDim .Couleurs(NbNiv - 1)
            .Nb_Niveaux = NbNiv

            .Levels = actualiselevel(.Nb_Niveaux, MaxIntensity, MinIntensity, (MaxIntensity - MinIntensity) / .Nb_Niveaux, "Linear")
            For i = 0 To .Nb_Niveaux - 1
                .Couleurs(i) = graycolorbar_Contour(MinIntensity, MaxIntensity, .Levels(i))
            Next i

            .Color_Fill = 1
            ' The Miller indices come from the first fit of scan 0 only.
            .hkl(0) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 0)
            .hkl(1) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 1)
            .hkl(2) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 2)
            .hkl(3) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 3)

            ' The grid arrays are sized one larger in each dimension and are filled from index 1,
            ' so row 0 and column 0 stay unused.
            ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
            ' Eta is reallocated here and now holds ring centres instead of measured values.
            ' Eta_min still keeps the measured minimum from above.
            ReDim Eta(.Nbe_Cour)
            Dim x As Integer
            Dim y As Integer
            For x = 1 To .Nbe_Cour
                For y = 1 To .Nbe_Cases
                    ' Each cell takes its centre value, at half a step past the cell start.
                    .Phi_reg(x, y) = (y - 1) * .PasPhi + 0.5 * .PasPhi
                    .khi_reg(x, y) = (x - 1) * .PasKhi + 0.5 * .PasKhi
                    Eta(x) = (x - 1) * pas_Eta + 0.5 * pas_Eta
                    ' Rings inside the measured range are left at zero intensity, which leaves the
                    ' centre empty.
                    If Eta(x) < Eta_min Then
                        .intensite_reg(x, y) = 0
                    Else
                        ' Column y reads scan y - 1. The point index runs backwards because Eta
                        ' falls as 2θ rises. Example: Eta_min = 20, pas_Eta = 0.5, so
                        ' Eta_min/pas_Eta = 40. Ring x = 41 reads point Nb_e - 1, and ring 40 (Eta
                        ' 19.75) gets 0.
                        .intensite_reg(x, y) = lo_PROF.les_scans(y - 1).X_intensTOUT(Nb_e - (x - Eta_min / pas_Eta))
                    End If

                Next
            Next x
        End With
        ' The bitmap matches the picture box size, and plot_Graphics draws onto it through
        ' Le_graphics.
        Dim L_image_FDP As New Bitmap(Pic_Box_PROF_Detecteur.Width * 1, Pic_Box_PROF_Detecteur.Height * 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        FDP_Detecteur.Le_graphics = Graphics.FromImage(L_image_FDP)
        FDP_Detecteur.plot_Graphics()
        ' Lets the form process pending messages before the image is fitted into the picture box.
        Application.DoEvents()
        AutosizeImagePF(L_image_FDP, Pic_Box_PROF_Detecteur, PictureBoxSizeMode.Normal)
        Pic_Box_PROF_Detecteur.Visible = True
        fin_PGB()

    End Sub

    Private Sub Btn_color_line_Click(sender As Object, e As EventArgs) Handles Btn_color_line.Click
        If ColorDialogLine.ShowDialog() = DialogResult.OK Then
            ' The button's BackColor holds the chosen colour. The replot below runs even when the
            ' dialog is cancelled.
            Me.Btn_color_line.BackColor = Me.ColorDialogLine.Color
        End If
        Replot_Strain(Chart1)
    End Sub

    Private Sub Btn_color_Points_Click(sender As Object, e As EventArgs) Handles Btn_color_Points.Click
        If ColorDialogPoints.ShowDialog() = DialogResult.OK Then
            Me.Btn_color_Points.BackColor = Me.ColorDialogPoints.Color
        End If
        Replot_Strain(Chart1)
    End Sub


    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        ' The Form_initialisation guard keeps replots from running while controls are being filled
        ' with their starting values.
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub CB_charttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_charttype.SelectedIndexChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub CB_markertype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_markertype.SelectedIndexChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_linewidth_ValueChanged(sender As Object, e As EventArgs) Handles NUD_linewidth.ValueChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_markersize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_markersize.ValueChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Isotrop_Nu_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_Nu.ValueChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub Nud_Isotrop_E_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_E.ValueChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub RB_Theta_0_Mean_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Theta_0_Mean.CheckedChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub RB_Theta_0_enter_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Theta_0_enter.CheckedChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    ''' <summary>
    ''' One handler serves all four view-set radio buttons.
    ''' </summary>
    Private Sub RB_View_set_1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_View_set_1.CheckedChanged, RB_View_set_3.CheckedChanged, RB_View_set_2.CheckedChanged, RB_View_set_4.CheckedChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub NUD_PROF_Theta_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PROF_Theta_0.ValueChanged
        If Form_initialisation = True Then Exit Sub
        Replot_Strain(Chart1)
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ' A scale of 1.0 produces an image with the chart's own pixel size.
        Dim scale As Single = 1.0
        Dim bm As New Bitmap(Chart1.Width, Chart1.Height)
        PROFILES.Create_Image_fromChart(Chart1, bm, scale)
        Clipboard.SetImage(bm)
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Try
            Dim scale As Single = 1.0
            Dim bm As New Bitmap(Chart1.Width, Chart1.Height)
            PROFILES.Create_Image_fromChart(Chart1, bm, scale)
            SaveFileDialog_Prof.Filter = "Png files (*.png)|*.png"
            SaveFileDialog_Prof.InitialDirectory = DirName_TORVATRO
            ' The file name is the first eight characters of FileSansExt, or fewer if it is
            ' shorter, plus "_" and the first chart area's name. For example, "sample_scan01" with
            ' area "Area" gives "sample_s_Area.png".
            SaveFileDialog_Prof.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_" & Chart1.ChartAreas(0).Name & ".png"
            If SaveFileDialog_Prof.ShowDialog = Windows.Forms.DialogResult.OK Then bm.Save(SaveFileDialog_Prof.FileName, System.Drawing.Imaging.ImageFormat.Png)
            bm.Dispose()
        Catch ex As Exception
            ' Any failure while rendering, in the dialog or while saving is reported in the
            ' message box, and the form stays open.
            Dim msg As New MessageBox("The chart image could not be saved: " & ex.Message, False, False, "echec")
            msg.ShowDialog()
        End Try
    End Sub

End Class

' Renders a Chart to a bitmap in a print-style palette, and wires the style controls to redraw the
' chart. Create_Image_fromChart enlarges the chart by a factor and recolours it for a white
' background. It draws it into the caller's bitmap, then restores the size and the dark on-screen
' theme. Every line, marker, colour, chart-type, legend, annotation and R control calls
' Replot_Austenite(Chart1) to rebuild the plot. Most of these are skipped while
' Form_initialisation is set. Clicks on the section labels fold or unfold their panels through
' repli_Petit_Panel.
Partial Public Class PROF_Austenite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces l_image with a snapshot of the_chart scaled by coef. It changes the chart's own
    ''' properties and then sets them back, so the chart is altered only while the method runs. It
    ''' reads Series(0), Series(1), ChartAreas(0), Legends(0) and Titles(0) without checking that
    ''' they exist.
    ''' </summary>
    Private Sub Create_Image_fromChart(ByRef the_chart As DataVisualization.Charting.Chart,
                                        ByRef l_image As Bitmap, ByRef coef As Single)

        ' The chart stays hidden while it is enlarged and recoloured, so the screen never shows
        ' that temporary state.
        the_chart.Visible = False
        Dim w = the_chart.Width
        Dim h = the_chart.Height
        ' Width and Height are integers, so the Single product is rounded back. For example, 600 ×
        ' 2 gives 1200, and 601 × 1.5 = 901.5 becomes 902.
        the_chart.Width *= coef
        the_chart.Height *= coef
        ' These two-slot arrays (indices 0 and 1) keep the annotations' on-screen back and text
        ' colours, which the loop at the end writes back.
        Dim couleur_fond_annotion(1) As Color
        Dim couleur_texte_annotion(1) As Color
        For i = 0 To the_chart.Annotations.Count - 1
            couleur_fond_annotion(i) = the_chart.Annotations(i).BackColor
            couleur_texte_annotion(i) = the_chart.Annotations(i).ForeColor
        Next i
        ' The export uses a white background. Series 0, its callout lines, the Y axis and
        ' annotation 0 are blue. Series 1's markers, the Y2 axis, the X axis and annotation 1 are
        ' black.
        the_chart.BackColor = Color.White
        the_chart.ChartAreas(0).BackColor = Color.White
        ' This is the only series colour saved before it is overwritten, because the restore step
        ' needs it.
        Dim couleur_serie0 As Color = the_chart.Series(0).Color
        the_chart.Series(0).Color = Color.Blue
        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = Color.Blue
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        the_chart.ChartAreas(0).AxisX.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Blue
        the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        the_chart.ChartAreas(0).AxisY.LineColor = Color.Blue
        the_chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.Black
        the_chart.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisY2.TitleForeColor = Color.Black
        the_chart.ChartAreas(0).AxisY2.LineColor = Color.Black
        the_chart.Series(0).MarkerColor = Color.Transparent
        the_chart.Series(0).MarkerBorderColor = Color.Blue
        the_chart.Series(1).MarkerColor = Color.Transparent
        the_chart.Series(1).MarkerBorderColor = Color.Black
        ' When any annotation exists, indices 0 and 1 are both recoloured. Their blue and black
        ' follow the series they label.
        If the_chart.Annotations.Count > 0 Then
            the_chart.Annotations(0).BackColor = Color.Transparent
            the_chart.Annotations(1).BackColor = Color.Transparent
            the_chart.Annotations(0).ForeColor = Color.Blue
            the_chart.Annotations(1).ForeColor = Color.Black
            the_chart.Annotations(0).LineColor = Color.Blue
            the_chart.Annotations(1).LineColor = Color.Black
        End If
        the_chart.Legends(0).BackColor = Color.Transparent
        the_chart.Legends(0).ForeColor = Color.Black
        ' The title is shown only in the exported image and is hidden again after drawing.
        the_chart.Titles(0).Visible = True
        the_chart.Titles(0).ForeColor = Color.Black
        ' The old bitmap is released and replaced. Because l_image is ByRef, the caller's variable
        ' receives the new, enlarged bitmap.
        l_image.Dispose()
        l_image = New Bitmap(the_chart.Width, the_chart.Height)
        ' Drawing happens while the chart still has its scaled size and print colours. The size is
        ' restored right after.
        the_chart.DrawToBitmap(l_image, New Rectangle(0, 0, the_chart.Width, the_chart.Height))
        the_chart.Width = w
        the_chart.Height = h

        'retour des couleurs/ aspect chart
        the_chart.BackColor = Color.Transparent
        the_chart.ChartAreas(0).BackColor = Color.Transparent
        ' Apart from this series colour and the annotation colours, the restore uses fixed
        ' dark-theme values. It does not use what the chart held before the call.
        the_chart.Series(0).Color = couleur_serie0

        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.LineColor = Color.GhostWhite

        the_chart.Series(0).MarkerColor = Color.Transparent
        ' Marker borders go back to the colours chosen on the Ferrite and Austenite point buttons.
        ' This matches the Ferrite to Series 0 and Austenite to Series 1 pairing.
        the_chart.Series(0).MarkerBorderColor = Btn_color_Points_Ferrite.BackColor
        the_chart.Series(1).MarkerColor = Color.Transparent
        the_chart.Series(1).MarkerBorderColor = Btn_color_Points_Austenite.BackColor

        ' Each annotation's line colour is set to its saved text colour, not to a separately saved
        ' line colour.
        For i = 0 To the_chart.Annotations.Count - 1
            the_chart.Annotations(i).BackColor = couleur_fond_annotion(i)
            the_chart.Annotations(i).ForeColor = couleur_texte_annotion(i)
            the_chart.Annotations(i).LineColor = couleur_texte_annotion(i)

        Next i
        ' The legend gets the opaque dark background and light text of the on-screen theme.
        the_chart.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        the_chart.Legends(0).ForeColor = Color.GhostWhite
        the_chart.Titles(0).Visible = False
        the_chart.Titles(0).ForeColor = Color.GhostWhite
        the_chart.Visible = True
    End Sub
    ''' <summary>
    ''' The chart is redrawn even if the dialog is cancelled. This handler does not check
    ''' Form_initialisation.
    ''' </summary>
    Private Sub Btn_color_line_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_color_line_Ferrite.Click
        If ColorDialogLine.ShowDialog() = DialogResult.OK Then
            ' Set the user interface background to the chosen color.
            Btn_color_line_Ferrite.BackColor = ColorDialogLine.Color
        End If
        Replot_Austenite(Chart1)
    End Sub
    ''' <summary>
    ''' As with the line button, a replot always follows the dialog, whatever its result. The
    ''' button's BackColor is where the chosen colour is stored for Replot_Austenite and for the
    ''' restore in Create_Image_fromChart.
    ''' </summary>
    Private Sub Btn_color_Points_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_color_Points_Ferrite.Click
        If ColorDialogPoints.ShowDialog() = DialogResult.OK Then
            ' Set the user interface background to the chosen color.
            Btn_color_Points_Ferrite.BackColor = ColorDialogPoints.Color
        End If
        Replot_Austenite(Chart1)
    End Sub
    ''' <summary>
    ''' Form_initialisation suppresses the redraw, so filling the controls during form setup does
    ''' not replot once per control.
    ''' </summary>
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub CB_charttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_charttype_Ferrite.SelectedIndexChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub CB_markertype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_markertype_Ferrite.SelectedIndexChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub NUD_linewidth_ValueChanged(sender As Object, e As EventArgs) Handles NUD_linewidth_Ferrite.ValueChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub NUD_markersize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_markersize_Ferrite.ValueChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the Ferrite colour buttons, this one does nothing at all while Form_initialisation is
    ''' set, not even show the dialog.
    ''' </summary>
    Private Sub Btn_color_line_Austenite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_color_line_Austenite.Click
        If Not (Form_initialisation) Then
            If ColorDialogLine.ShowDialog() = DialogResult.OK Then
                ' Set the user interface background to the chosen color.
                Btn_color_line_Austenite.BackColor = ColorDialogLine.Color
            End If
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub Btn_color_Points_Austenite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_color_Points_Austenite.Click
        If Not (Form_initialisation) Then
            If ColorDialogPoints.ShowDialog() = DialogResult.OK Then
                ' Set the user interface background to the chosen color.
                Btn_color_Points_Austenite.BackColor = ColorDialogPoints.Color
            End If
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub CB_charttype_Austenite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_charttype_Austenite.SelectedIndexChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub NUD_markersize_Austenite_ValueChanged(sender As Object, e As EventArgs) Handles NUD_markersize_Austenite.ValueChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub CB_markertype_Austenite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_markertype_Austenite.SelectedIndexChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub NUD_linewidth_Austenite_ValueChanged(sender As Object, e As EventArgs) Handles NUD_linewidth_Austenite.ValueChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub
    ''' <summary>
    ''' Showing or hiding annotations and the legend is handled by a full replot, not by toggling
    ''' chart properties here.
    ''' </summary>
    Private Sub CB_Annotations_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Annotations.CheckedChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub
    Private Sub CB_Legende_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Legende.CheckedChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub
    ''' <summary>
    ''' The R values feed Replot_Austenite, so each change rebuilds the chart.
    ''' </summary>
    Private Sub Nud_R_Ferrite_ValueChanged(sender As Object, e As EventArgs) Handles Nud_R_Ferrite.ValueChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub

    Private Sub Nud_R_Gamma_ValueChanged(sender As Object, e As EventArgs) Handles Nud_R_Gamma.ValueChanged
        If Not (Form_initialisation) Then
            Replot_Austenite(Chart1)
        End If
    End Sub
    'Clic 
    Private Sub Lbl_PROF_Plot_Ligne_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_Ligne_Ferrite.Click
        ' The clicked label's panel and its stored size value are passed to repli_Petit_Panel,
        ' which folds or unfolds it.
        repli_Petit_Panel(Panel_PROF_Strain_Plot_Ligne_Ferrite, Panel_PROF_Strain_Plot_Ligne_Ferrite_Taille)
    End Sub
    Private Sub Lbl_PROF_Options_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Options.Click
        ' The options panel is toggled in the same way as the line panels.
        repli_Petit_Panel(Panel_PROF_Strain_Options, Panel_PROF_Strain_Options_Taille)
    End Sub
    Private Sub Lbl_PROF_Plot_Ligne_Austenite_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_Ligne_Austenite.Click
        ' The Austenite line panel has its own stored size value, so it folds independently of the
        ' Ferrite one.
        repli_Petit_Panel(Panel_PROF_Strain_Plot_Ligne_Austenite, Panel_PROF_Strain_Plot_Ligne_Austenite_Taille)
    End Sub
End Class

' Handlers for the strain-profile form that export a chart to an image, collapse its side panels,
' copy or recolor the detector picture, and show the position and value under the mouse.
' Create_Image_fromChart temporarily gives a chart a larger size and a light color scheme, renders
' it to a bitmap, and then puts back the dark on-screen look. The mouse-move handler passes each
' cursor position to Remplit_StatusStrip. That method asks FDP_Detecteur for Alpha, Eta and the
' value at that point and writes them into Lbl_Local_Val.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class PROF_Strain
    Inherits System.Windows.Forms.Form

    'Parameters for panels

    'PoleFigure variable


#Region "Tools functions"

    ''' <summary>
    ''' Renders the_chart into l_image at coef times its on-screen size, for example 400x300 with
    ''' coef 2 gives 800x600. l_image is ByRef, so the caller gets the new bitmap. The chart is
    ''' hidden while it is resized and recolored. Afterwards its size, series color and annotation
    ''' colors come back from the saved values. Everything else is set to fixed dark-theme colors,
    ''' not to whatever it was before.
    ''' </summary>
    Private Sub Create_Image_fromChart(ByRef the_chart As Chart, ByRef l_image As Bitmap, ByRef coef As Single)
        Dim width_init As Integer
        Dim height_init As Integer

        the_chart.Visible = False
        width_init = the_chart.Width
        height_init = the_chart.Height
        the_chart.Width = width_init * coef
        the_chart.Height = height_init * coef


        'Back Color
        Dim Back_Ano(the_chart.Annotations.Count) As Color
        Dim FOre_Ano(the_chart.Annotations.Count) As Color
        For i As Integer = 0 To the_chart.Annotations.Count - 1
            Back_Ano(i) = the_chart.Annotations(i).BackColor
            FOre_Ano(i) = the_chart.Annotations(i).ForeColor
        Next

        the_chart.BackColor = Color.White
        the_chart.ChartAreas(0).BackColor = Color.White
        ' The series color is kept so it can be restored once the bitmap is taken.
        Dim Serie_Color As Color = the_chart.Series(0).Color
        the_chart.Series(0).Color = Color.Blue
        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = Color.Blue

        'Axe des X 
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        the_chart.ChartAreas(0).AxisX.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray

        'Axe des Y 
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Blue
        the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        the_chart.ChartAreas(0).AxisY.LineColor = Color.Blue

        'Axe des Y2 
        the_chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.Black
        the_chart.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisY2.TitleForeColor = Color.Black
        the_chart.ChartAreas(0).AxisY2.LineColor = Color.Black

        the_chart.Series(0).MarkerColor = Color.Transparent
        the_chart.Series(0).MarkerBorderColor = Color.Blue
        ' Only the first annotation is recolored for export, but every annotation is restored
        ' afterwards from the saved arrays.
        If the_chart.Annotations.Count > 0 Then
            the_chart.Annotations(0).BackColor = Color.Transparent
            the_chart.Annotations(0).ForeColor = Color.Blue
            the_chart.Annotations(0).LineColor = Color.Blue
        End If
        the_chart.Legends(0).BackColor = Color.Transparent
        the_chart.Legends(0).ForeColor = Color.Black
        the_chart.Titles(0).Visible = True
        the_chart.Titles(0).ForeColor = Color.Black

        ' The old bitmap is disposed before the reference is replaced, so its GDI resources are
        ' not left to the garbage collector.
        If l_image IsNot Nothing Then l_image.Dispose()
        l_image = New Bitmap(the_chart.Width, the_chart.Height)
        ' Drawing happens while the chart still has the enlarged size and the light colors.
        the_chart.DrawToBitmap(l_image, New Rectangle(0, 0, the_chart.Width, the_chart.Height))

        'Back to initial value 
        the_chart.Width = width_init
        the_chart.Height = height_init
        the_chart.BackColor = Color.Transparent
        the_chart.ChartAreas(0).BackColor = Color.Transparent

        the_chart.Series(0).Color = Serie_Color
        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = Color.GhostWhite

        'Axe des X 
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.GhostWhite

        'Axe des Y 
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LineColor = Color.GhostWhite

        'Axe des Y2 
        the_chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.LineColor = Color.GhostWhite

        the_chart.Series(0).MarkerColor = Color.Transparent
        ' The marker border goes back to the color chosen on Btn_color_Points, not to a value
        ' saved from the chart.
        the_chart.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
        For i As Integer = 0 To the_chart.Annotations.Count - 1
            the_chart.Annotations(i).BackColor = Back_Ano(i)
            the_chart.Annotations(i).ForeColor = FOre_Ano(i)
            the_chart.Annotations(i).LineColor = FOre_Ano(i)
        Next
        ' Legend background returns to the dark form color with opaque alpha.
        the_chart.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        the_chart.Legends(0).ForeColor = Color.GhostWhite
        ' The title shows only in the exported image and is hidden again on screen.
        the_chart.Titles(0).Visible = False
        the_chart.Titles(0).ForeColor = Color.GhostWhite
        the_chart.Visible = True
    End Sub

    Private Sub Lbl_PROF_Plot_Ligne_Click(sender As System.Object, e As System.EventArgs) Handles Lbl_PROF_Plot_Ligne.Click
        repli_Petit_Panel(Me.Panel_PROF_Strain_Plot_Ligne, Me.Panel_PROF_Strain_Plot_Ligne_Taille)
    End Sub

    Private Sub Lbl_PROF_Options_Click(sender As System.Object, e As System.EventArgs) Handles Lbl_PROF_Options.Click
        repli_Petit_Panel(Me.Panel_PROF_Strain_Options, Me.Panel_PROF_Strain_Options_Taille)
    End Sub


    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Clipboard.SetImage(Me.Pic_Box_PROF_Detecteur.Image)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' The current colorbar is handed to the modal Colorbars dialog. Because ShowDialog blocks
        ' until it closes, lacolorbar is read only after the user has chosen, and the detector is
        ' then redrawn with it.
        lacolorbaractuelle = colorbar_PoleFig
        Colorbars.ShowDialog()
        colorbar_PoleFig = lacolorbar
        Trace_Detecteur(Me.Pic_Box_PROF_Detecteur)
    End Sub

    Private Sub btn_load_data_file_Click(sender As System.Object, e As System.EventArgs)
        Prof_Strain_Complet.Show()
    End Sub

    Private Sub Pic_Box_PROF_Detecteur_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pic_Box_PROF_Detecteur.MouseMove
        ' Mouse pixel coordinates are converted to floating point for the lookup.
        Remplit_StatusStrip(New Drawing.PointF(e.X, e.Y))
    End Sub

    Private Sub Remplit_StatusStrip(LePoint As Drawing.PointF)
        Dim Alpha As Single
        Dim Eta As Single
        Dim Val As Single
        Dim tmp As String = ""

        Try
            With FDP_Detecteur
                Try
                    ' The call sets Alpha, Eta and Val for the point under the cursor.
                    .Get_Status_Info(LePoint.X, LePoint.Y, Alpha, Eta, Val)
                    ' All three values being negative is treated as "no data at this point", and
                    ' each field shows "Ind".
                    If Alpha < 0 And Eta < 0 And Val < 0 Then
                        tmp = tmp & " | Alpha= " & "Ind" & ", " & " 2Theta= " & "Ind"
                        tmp = tmp & " | Current Value:  " & "Ind"
                    Else
                        ' 2Theta is derived from Eta as 179 - 2*Eta*Eta_max/90. For example,
                        ' Eta=45 with Eta_max=90 gives 179-90 = 89°, and Eta=0 gives 179°.
                        tmp = tmp & " | Alpha= " & Alpha.ToString("0.## °") & ", " & " 2Theta= " & (179 - 2 * Eta * Eta_max / 90).ToString("#0.### °")
                        tmp = tmp & " | Current Value:  " & Val.ToString("0.###")

                    End If
                Catch ex As Exception
                    ' If the lookup fails, the label is cleared instead of keeping stale text. The
                    ' outer Try ignores any failure in reaching FDP_Detecteur or the label, so
                    ' mouse moves never raise errors.
                    tmp = ""
                End Try

                Lbl_Local_Val.Text = tmp
            End With
        Catch ex As Exception
        End Try


    End Sub

#End Region

End Class

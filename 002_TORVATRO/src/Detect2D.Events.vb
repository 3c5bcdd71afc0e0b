' Event handlers of the Detect2D form turn control changes into redraws and run the longer button
' actions. Field, count, colour and channel handlers update control state, then redraw only when
' Flag_Calcul_Auto, mirrored from CB_Auto_Redraw, is set. Most handlers return while the form has
' no window handle, so values set while the form is being built cause no redraw. The buttons fill
' the pole-figure rows from the phases' reflections, build a row or column flat-field table from
' the current frame, and build or show the sum of the series, which drawPF_Somme then plots as one
' marker per frame. The menu handlers send the frame image or the 2θ chart to a PNG file, the
' clipboard or the report.
Imports System.Drawing.Imaging

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A field of a pole-figure row ((hkl), phase, 2theta window, gamma range) or of the detector
    ''' geometry: the rows are checked again and, with auto redraw on, the frame is drawn again
    ''' with its rings and integration limits.
    ''' </summary>
    Private Sub NUD_FDP_ValueChanged(sender As Object, e As EventArgs) Handles _
            NUD_h_0.ValueChanged, NUD_h_1.ValueChanged, NUD_h_2.ValueChanged, NUD_h_3.ValueChanged, _
            NUD_h_4.ValueChanged, NUD_h_5.ValueChanged, NUD_h_6.ValueChanged, NUD_h_7.ValueChanged, _
            NUD_h_8.ValueChanged, NUD_h_9.ValueChanged, NUD_k_0.ValueChanged, NUD_k_1.ValueChanged, _
            NUD_k_2.ValueChanged, NUD_k_3.ValueChanged, NUD_k_4.ValueChanged, NUD_k_5.ValueChanged, _
            NUD_k_6.ValueChanged, NUD_k_7.ValueChanged, NUD_k_8.ValueChanged, NUD_k_9.ValueChanged, _
            NUD_l_0.ValueChanged, NUD_l_1.ValueChanged, NUD_l_2.ValueChanged, NUD_l_3.ValueChanged, _
            NUD_l_4.ValueChanged, NUD_l_5.ValueChanged, NUD_l_6.ValueChanged, NUD_l_7.ValueChanged, _
            NUD_l_8.ValueChanged, NUD_l_9.ValueChanged, NUD_Ph_0.ValueChanged, NUD_Ph_1.ValueChanged, _
            NUD_Ph_2.ValueChanged, NUD_Ph_3.ValueChanged, NUD_Ph_4.ValueChanged, NUD_Ph_5.ValueChanged, _
            NUD_Ph_6.ValueChanged, NUD_Ph_7.ValueChanged, NUD_Ph_8.ValueChanged, NUD_Ph_9.ValueChanged, _
            NUD_gamInf_0.ValueChanged, NUD_gamInf_1.ValueChanged, NUD_gamInf_2.ValueChanged, _
            NUD_gamInf_3.ValueChanged, NUD_gamInf_4.ValueChanged, NUD_gamInf_5.ValueChanged, _
            NUD_gamInf_6.ValueChanged, NUD_gamInf_7.ValueChanged, NUD_gamInf_8.ValueChanged, _
            NUD_gamInf_9.ValueChanged, NUD_gamSup_0.ValueChanged, NUD_gamSup_1.ValueChanged, _
            NUD_gamSup_2.ValueChanged, NUD_gamSup_3.ValueChanged, NUD_gamSup_4.ValueChanged, _
            NUD_gamSup_5.ValueChanged, NUD_gamSup_6.ValueChanged, NUD_gamSup_7.ValueChanged, _
            NUD_gamSup_8.ValueChanged, NUD_gamSup_9.ValueChanged, NUD_pic_sta_0.ValueChanged, _
            NUD_pic_sta_1.ValueChanged, NUD_pic_sta_2.ValueChanged, NUD_pic_sta_3.ValueChanged, _
            NUD_pic_sta_4.ValueChanged, NUD_pic_sta_5.ValueChanged, NUD_pic_sta_6.ValueChanged, _
            NUD_pic_sta_7.ValueChanged, NUD_pic_sta_8.ValueChanged, NUD_pic_sta_9.ValueChanged, _
            NUD_pic_end_0.ValueChanged, NUD_pic_end_1.ValueChanged, NUD_pic_end_2.ValueChanged, _
            NUD_pic_end_3.ValueChanged, NUD_pic_end_4.ValueChanged, NUD_pic_end_5.ValueChanged, _
            NUD_pic_end_6.ValueChanged, NUD_pic_end_7.ValueChanged, NUD_pic_end_8.ValueChanged, _
            NUD_pic_end_9.ValueChanged, NUD_Distance.ValueChanged, NUD_Xcentre.ValueChanged, _
            NUD_Ycentre.ValueChanged
        If Not IsHandleCreated Then Exit Sub
        ' Check_All_NUD runs even with auto redraw off; only the redraw depends on the flag.
        Check_All_NUD()
        If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto Then
            Trace_Cliche_Courant()
        End If
    End Sub

    ''' <summary>
    ''' Shows the first NUD_nbfigure rows of pole figures; the hidden rows are left out of the
    ''' peak count of each phase in lecture_param.
    ''' </summary>
    Private Sub NUD_nbfigure_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nbfigure.ValueChanged
        If Not IsHandleCreated Then Exit Sub
        Dim les_pans() As Panel = {Pan_0, Pan_1, Pan_2, Pan_3, Pan_4, Pan_5, Pan_6, Pan_7, Pan_8, Pan_9}
        For i As Integer = 0 To 9
            ' Rows with an index below the count stay visible: a count of 3 shows rows 0, 1 and 2.
            Pan_FDP_Visible(i) = i < NUD_nbfigure.Value
            les_pans(i).Visible = Pan_FDP_Visible(i)
        Next
        If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto Then
            Trace_Cliche_Courant()
        End If
    End Sub

    ''' <summary>
    ''' The phase panels follow the number of phases, and a row can only name one of them.
    ''' </summary>
    Private Sub NUD_nbphase_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nbphase.ValueChanged
        If Not IsHandleCreated Then Exit Sub
        For Each NUD As NumericUpDown In {NUD_Ph_0, NUD_Ph_1, NUD_Ph_2, NUD_Ph_3, NUD_Ph_4, NUD_Ph_5, NUD_Ph_6, NUD_Ph_7, NUD_Ph_8, NUD_Ph_9}
            ' Phase numbers in the rows are 1-based, as Trouve_2theta writes them, so the maximum
            ' equals the phase count. Lowering Maximum below a row's Value makes the control clamp
            ' it, which raises ValueChanged and so NUD_FDP_ValueChanged.
            NUD.Maximum = NUD_nbphase.Value
        Next
        If Lo_X_2D IsNot Nothing Then
            Rempli_Label_Phase()
        End If
    End Sub

    Private Sub CB_Auto_Redraw_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Auto_Redraw.CheckedChanged
        If Not IsHandleCreated Then Exit Sub
        ' Turning the box on draws nothing by itself; the next change that checks the flag does.
        Flag_Calcul_Auto = CB_Auto_Redraw.Checked
    End Sub

    ''' <summary>
    ''' Colour buttons of the rows: the button's BackColor is the line colour lecture_param reads.
    ''' </summary>
    Private Sub Button_Couleur_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click
        ' Cancelling the dialog keeps the old colour and draws nothing.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            CType(sender, Button).BackColor = ColorDialog1.Color
            If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto Then
                Trace_Cliche_Courant()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Display channel (intensity, 2theta, gamma, phi, khi, sum); lecture_param reads the checked
    ''' one.
    ''' </summary>
    Private Sub RdB_Canal_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Canal_Intensite.CheckedChanged, RdB_Canal_2Theta.CheckedChanged, RdB_Canal_Gamma.CheckedChanged, RdB_Canal_Phi.CheckedChanged, RdB_Canal_Khi.CheckedChanged, RdB_Canal_Sum.CheckedChanged
        ' Both the radio that turns off and the one that turns on raise CheckedChanged; the
        ' Checked test keeps it to one redraw per switch.
        If IsHandleCreated AndAlso CType(sender, RadioButton).Checked AndAlso Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto Then
            Trace_tout()
        End If
    End Sub

    ''' <summary>
    ''' Redraw of the material page: the rows take the reflections of the phases again.
    ''' </summary>
    Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click
        If Lo_X_2D Is Nothing Then Exit Sub
        ' The rows are filled with the redraw held back, then the frame is drawn once.
        Dim auto As Boolean = Flag_Calcul_Auto
        ' Trouve_2theta sets up to six values per row, and each changed value raises
        ' NUD_FDP_ValueChanged; with the flag cleared those events only recheck the fields instead
        ' of each drawing the frame. The flag is restored before the single redraw below.
        Flag_Calcul_Auto = False
        Trouve_2theta()
        Flag_Calcul_Auto = auto
        Corrige_tout()
        Trace_tout()
    End Sub

    ''' <summary>
    ''' Flat-field from the current frame: with row (or column) correction each pixel gets the mean
    ''' of its row (or column) over the mean of the frame, which the correction then divides out.
    ''' </summary>
    Private Sub Btn_Flood_Fill_Click(sender As Object, e As EventArgs) Handles Btn_Flood_Fill.Click
        If Lo_X_2D Is Nothing Then Exit Sub
        lecture_param()
        Dim mode As Integer = Lo_X_2D.Corrections.Flood_Fill_mode
        ' Only 11, row means, and 22, column means, are handled below; any other mode stops here
        ' before the radios are touched.
        If mode <> 11 And mode <> 22 Then
            MsgBox("Please choose a row or a column correction first.", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End If
        RdB_No_FloodFill.Checked = True
        Corrige_tout()
        With Lo_X_2D.Le_Cliche_Courant
            Dim nx As Integer = .Nb_Pixel_X_bin
            Dim ny As Integer = .Nb_Pixel_Y_bin
            Dim moy_tot As Double = 0
            Dim moy_ligne(ny - 1) As Double
            Dim moy_col(nx - 1) As Double
            ' Intensite is stored row by row, pixel ix of row iy at ix + iy * nx. Each term is
            ' divided as it is added, so after the loops moy_ligne holds row means, moy_col column
            ' means and moy_tot the frame mean.
            For iy As Integer = 0 To ny - 1
                For ix As Integer = 0 To nx - 1
                    moy_ligne(iy) += .Intensite(ix + iy * nx) / nx
                    moy_col(ix) += .Intensite(ix + iy * nx) / ny
                    moy_tot += .Intensite(ix + iy * nx) / (nx * ny)
                Next
            Next
            Dim valeurs(nx * ny - 1) As Single
            For iy As Integer = 0 To ny - 1
                For ix As Integer = 0 To nx - 1
                    Dim moy As Double = If(mode = 11, moy_ligne(iy), moy_col(ix))
                    ' Example: a row mean of 120 in a frame whose mean is 100 gives 1.2 for every
                    ' pixel of that row. A zero or negative mean gives 1.0 instead of a zero
                    ' factor or a division by zero.
                    valeurs(ix + iy * nx) = If(moy > 0 And moy_tot > 0, CSng(moy / moy_tot), 1.0F)
                Next
            Next
            Lo_X_2D.le_Detecteur.Flood_Fill_Values = valeurs
        End With
        ' The radio cleared above is set back to the chosen mode before the parameters are read
        ' again and the frame is corrected and drawn with the new table.
        If mode = 11 Then RdB_Row_FloodFill.Checked = True Else RdB_Col_FloodFill.Checked = True
        lecture_param()
        Corrige_tout()
        Trace_tout()
    End Sub

    ''' <summary>
    ''' Sums the frames of the series (the sum takes the last place of the list) and shows it.
    ''' </summary>
    Private Sub btn_makesum_Click(sender As Object, e As EventArgs) Handles btn_makesum.Click
        If Lo_X_2D Is Nothing Then Exit Sub
        lecture_param()
        ' The sum is built from the frames in Dirname, then Fait_La_Somme and Trace_tout show it;
        ' drawPF_Somme comes last and replaces the single-frame pole marker with one marker per
        ' frame.
        Lo_X_2D.Calcul_Somme(Lo_X_2D.Dirname)
        Fait_La_Somme()
        Trace_tout()
        drawPF_Somme()
    End Sub

    Private Sub btn_showSum_Click(sender As Object, e As EventArgs) Handles btn_showSum.Click
        ' The sum sits after the NB_Cliches frames, so a list no longer than NB_Cliches holds no
        ' sum yet, even with Flag_Somme set.
        If Lo_X_2D Is Nothing OrElse Not Lo_X_2D.Flag_Somme OrElse Lo_X_2D.Les_Cliches.Count <= Lo_X_2D.NB_Cliches Then
            MsgBox("Please make the sum first.", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End If
        ' Index NB_Cliches is the sum's place in the list, so the status bar below shows the sum's
        ' file name.
        Lo_X_2D.Current_Cliche = Lo_X_2D.NB_Cliches
        Lo_X_2D.Le_Cliche_Courant = Lo_X_2D.Le_Cliche_Somme.Deep_Clone()
        Trace_tout()
        ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier
        drawPF_Somme()
    End Sub

#Region "menus of the frame and of the 2theta chart"

    Private Function Image_Cliche() As Bitmap
        ' New Bitmap copies the displayed image, so saving it or putting it on the clipboard works
        ' on a bitmap separate from the one the PictureBox shows.
        Return New Bitmap(PictureBox1.Image)
    End Function

    Private Function Image_2theta() As Bitmap
        ' Bitmap throws for a zero width or height, so a chart collapsed to nothing still yields a
        ' 1 by 1 image.
        Dim bmp As New Bitmap(Math.Max(1, Chart2.Width), Math.Max(1, Chart2.Height))
        Chart2.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

    Private Sub Sauve_Image(limage As Bitmap, suffixe As String)
        SaveFileDialog_2D.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_2D.InitialDirectory = Lo_X_2D.Dirname
        ' The suggested name joins the frame's name without extension, the suffix and .png: a
        ' frame scan01 saved from the frame menu becomes scan01_frame.png. Cancelling the dialog
        ' saves nothing.
        SaveFileDialog_2D.FileName = Lo_X_2D.FileName_Sans_Ext & suffixe & ".png"
        If SaveFileDialog_2D.ShowDialog() = DialogResult.OK Then
            limage.Save(SaveFileDialog_2D.FileName, ImageFormat.Png)
        End If
    End Sub

    Private Sub ToolStrip_Cliche_Save_As_Image_Click(sender As Object, e As EventArgs) Handles ToolStrip_Cliche_Save_As_Image.Click
        ' With no image shown yet, the menu item does nothing.
        If PictureBox1.Image IsNot Nothing Then Sauve_Image(Image_Cliche(), "_frame")
    End Sub

    Private Sub ToolStrip_Cliche_Copy_to_Clipboard_Click(sender As Object, e As EventArgs) Handles ToolStrip_Cliche_Copy_to_Clipboard.Click
        If PictureBox1.Image IsNot Nothing Then Clipboard.SetImage(Image_Cliche())
    End Sub

    Private Sub ToolStrip_Cliche_Add_to_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_Cliche_Add_to_Report.Click
        If PictureBox1.Image IsNot Nothing Then Ajoute_image_au_rapport(Image_Cliche(), "2D detector frame: " & Lo_X_2D.FileName_Sans_Ext)
    End Sub

    Private Sub ToolStrip_2theta_Save_Image_Click(sender As Object, e As EventArgs) Handles ToolStrip_2theta_Save_Image.Click
        ' No image check is needed here, since Image_2theta always returns a bitmap of at least 1
        ' by 1 pixel.
        Sauve_Image(Image_2theta(), "_2theta")
    End Sub

    Private Sub ToolStrip_2theta_Copy_Clipboard_Click(sender As Object, e As EventArgs) Handles ToolStrip_2theta_Copy_Clipboard.Click
        Clipboard.SetImage(Image_2theta())
    End Sub

    Private Sub ToolStrip_2theta_Add_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_2theta_Add_Report.Click
        Ajoute_image_au_rapport(Image_2theta(), "2theta profile: " & Lo_X_2D.FileName_Sans_Ext)
    End Sub

    ''' <summary>
    ''' The integrated profile as text, one "2theta TAB intensity" line per point.
    ''' </summary>
    Private Sub ToolStrip_2theta_Copy_Values_Click(sender As Object, e As EventArgs) Handles ToolStrip_2theta_Copy_Values.Click
        If Chart2.Series.Count = 0 Then Exit Sub
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("2Theta" & vbTab & "Intensity")
        ' Only the first series is copied. Numbers go through ToString with the current culture,
        ' so the decimal separator follows the system settings.
        For Each pt In Chart2.Series(0).Points
            sb.AppendLine(pt.XValue.ToString & vbTab & pt.YValues(0).ToString)
        Next
        Clipboard.SetText(sb.ToString)
    End Sub

#End Region

End Class

' These handlers drive the form's display range, circular mask, angle limits and toolbar for the
' 2D detector images held in Lo_X_2D. Most of them follow one sequence: build the current image's
' path from Dirname and its Nom_Fichier, call Read_Cliche with False when FileName_Ext contains
' "tif" and True otherwise, then call lecture_param, Corrige_tout and Trace_tout to recompute and
' redraw. The mask and angle-limit handlers redraw only while Flag_Calcul_Auto is set. Intens_min
' and Intens_max are set by the reset button and then read by the handlers that position the
' slider thumbs.
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports Accord.Controls
Imports Accord.Imaging.Filters
Imports Accord.Video.FFMPEG
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq
Imports Accord.MachineLearning
Imports System.Speech
Imports System.Management
Imports LiveCharts.Defaults
Imports LiveCharts
Imports HDF.PInvoke
Imports lumenera
Imports Accord.Statistics
Imports System.Security.Cryptography
Imports System.Collections.Concurrent

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the intensity scale from the data of the current image. It reloads and corrects the
    ''' image, takes the minimum and maximum of the array picked by Color_Channel, and loads them
    ''' into the two up-down controls. It then parks the slider thumbs at the ends of the track and
    ''' reloads the image so that the final Trace_tout draws with the new limits.
    ''' </summary>
    Private Sub Btn_Reset_Max_Min_Click1(sender As Object, e As EventArgs) Handles Btn_Reset_Max_Min.Click
        Dim le_nom_fichier As String
        Dim k As Integer = Lo_X_2D.Current_Cliche
        ' A Current_Cliche index at or beyond NB_Cliches skips the file read, so the scale is
        ' taken from whatever Le_Cliche_Courant already holds.
        If k < Lo_X_2D.NB_Cliches Then
            le_nom_fichier = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(k).Nom_Fichier
            ' InStr returns a positive position when "tif" appears anywhere in the lower-cased
            ' extension, so both ".TIF" and ".tiff" take the False branch.
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, False)
            Else
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, True)
            End If
            lecture_param()
            Corrige_tout()
        End If
        With Lo_X_2D
            ' Each channel number selects a different per-pixel array of the current image as the
            ' source of the scale. A value outside 1 to 6 matches no case and leaves maxscale and
            ' minscale unchanged.
            Select Case .Color_Channel
                Case 1
                    .maxscale = .Le_Cliche_Courant.Intensite.AsParallel().Max()
                    .minscale = .Le_Cliche_Courant.Intensite.AsParallel().Min()
                Case 2
                    .maxscale = .Le_Cliche_Courant.Tab_2T.AsParallel().Max()
                    .minscale = .Le_Cliche_Courant.Tab_2T.AsParallel().Min()
                Case 3
                    .maxscale = .Le_Cliche_Courant.Controle_Gamma.AsParallel().Max()
                    .minscale = .Le_Cliche_Courant.Controle_Gamma.AsParallel().Min()
                Case 4
                    .maxscale = .Le_Cliche_Courant.Controle_Azi.AsParallel().Max()
                    .minscale = .Le_Cliche_Courant.Controle_Azi.AsParallel().Min()
                Case 5
                    .maxscale = .Le_Cliche_Courant.Controle_Decli.AsParallel().Max()
                    .minscale = .Le_Cliche_Courant.Controle_Decli.AsParallel().Min()
                Case 6
                    .minscale = Max(.Le_Cliche_Courant.thet_gam.AsParallel().Min(), 0.0F)
                    .maxscale = .Le_Cliche_Courant.thet_gam.AsParallel().Max()
            End Select
            ' The lower bound is clamped at zero for every channel. A minimum of -120 therefore
            ' becomes 0.
            .minscale = Max(.minscale, 0.0F)

            ' The step is one twentieth of the range, but never less than 1. A range of 0 to 5000
            ' gives a step of 250, while a range of 0 to 10 gives 0.5, which is raised to 1.
            NUD_Interest_max.Increment = CDec(Max((.maxscale - .minscale) / 20.0F, 1.0F))
            ' Assigning a Value outside the control's Minimum and Maximum throws an exception, so
            ' the scale is clamped to the control's limits first. The min control is also clamped
            ' from below on the next line.
            NUD_Interest_max.Value = CDec(Min(.maxscale, CSng(NUD_Interest_max.Maximum)))
            NUD_Interest_min.Increment = CDec(Max((.maxscale - .minscale) / 20.0F, 1.0F))
            NUD_Interest_min.Value = CDec(Max(Min(.minscale, CSng(NUD_Interest_min.Maximum)), CSng(NUD_Interest_min.Minimum)))
            ' These fields keep the clamped values the controls actually hold, and the two
            ' ValueChanged handlers below map thumb positions against this range.
            Intens_max = CSng(NUD_Interest_max.Value)
            Intens_min = CSng(NUD_Interest_min.Value)
            ' The max thumb's top goes to the top of the track and the min thumb's bottom edge
            ' goes to the track's bottom. This matches the full-range position of each thumb.
            Btn_Slider_max.Top = Btn_Slider.Top
            Btn_Slider_min.Top = Btn_Slider.Top + Btn_Slider.Height - Btn_Slider_min.Height
            Update_Slider()
        End With

        If k < Lo_X_2D.NB_Cliches Then
            le_nom_fichier = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(k).Nom_Fichier
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, False)
            Else
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, True)
            End If
            lecture_param()
            Corrige_tout()
            Trace_tout()
        End If

    End Sub

    ''' <summary>
    ''' Maps the value linearly onto the track, with the track bottom for Intens_min and the track
    ''' top for Intens_max. With Top 50, Height 200, a range of 0 to 1000 and a value of 250, Top =
    ''' 50 + 200 - 200 × 0.25 = 200. Equal limits make the Single division give NaN or infinity, so
    ''' CInt throws, the Catch swallows it and the thumb stays put.
    ''' </summary>
    Private Sub NUD_Interest_max_ValueChanged_1(sender As Object, e As EventArgs) Handles NUD_Interest_max.ValueChanged
        Try
            Btn_Slider_max.Top = CInt(Btn_Slider.Height + Btn_Slider.Top - Btn_Slider.Height _
             * (CSng(NUD_Interest_max.Value) - Intens_min) / (Intens_max - Intens_min))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same linear mapping for the min thumb, driven by NUD_Interest_min.
    ''' </summary>
    Private Sub NUD_Interest_min_ValueChanged_1(sender As Object, e As EventArgs) Handles NUD_Interest_min.ValueChanged
        Try
            Btn_Slider_min.Top = CInt(Btn_Slider.Height + Btn_Slider.Top - Btn_Slider.Height _
             * (CSng(NUD_Interest_min.Value) - Intens_min) / (Intens_max - Intens_min))
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The three mask inputs are enabled only while the mask is on. The image is reread and redrawn
    ''' only when automatic calculation is active, and lecture_param is not called here.
    ''' </summary>
    Private Sub CB_Mask_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Mask.CheckedChanged
        If CB_Mask.Checked Then
            NUD_Mask_Radius.Enabled = True
            NUD_Mask_X_C.Enabled = True
            NUD_Mask_Y_C.Enabled = True
        Else
            NUD_Mask_Radius.Enabled = False
            NUD_Mask_X_C.Enabled = False
            NUD_Mask_Y_C.Enabled = False
        End If
        If Flag_Calcul_Auto Then
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, False)
            Else
                Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, True)
            End If


            Corrige_tout()
            Trace_tout()
        End If

    End Sub
    ''' <summary>
    ''' The nested checks let the handler return quietly when no data set or no image is loaded, for
    ''' example when the value is set before a file has been opened. Otherwise a radius change
    ''' rereads, corrects and redraws the current image.
    ''' </summary>
    Private Sub NUD_Mask_Radius_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Mask_Radius.ValueChanged
        If Lo_X_2D IsNot Nothing Then
            If Lo_X_2D.Les_Cliches IsNot Nothing Then
                If Lo_X_2D.Les_Cliches.Count <> 0 Then
                    If Flag_Calcul_Auto Then
                        If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                            Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, False)
                        Else
                            Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, True)
                        End If
                        Corrige_tout()
                        Trace_tout()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same guarded reload and redraw as the radius handler, triggered by the mask
    ''' centre's X coordinate.
    ''' </summary>
    Private Sub NUD_Mask_X_C_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Mask_X_C.ValueChanged
        If Lo_X_2D IsNot Nothing Then
            If Lo_X_2D.Les_Cliches IsNot Nothing Then
                If Lo_X_2D.Les_Cliches.Count <> 0 Then
                    If Flag_Calcul_Auto Then
                        If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                            Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, False)
                        Else
                            Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, True)
                        End If
                        Corrige_tout()
                        Trace_tout()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same guarded reload and redraw, triggered by the mask centre's Y coordinate.
    ''' </summary>
    Private Sub NUD_Mask_Y_C_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Mask_Y_C.ValueChanged
        If Lo_X_2D IsNot Nothing Then
            If Lo_X_2D.Les_Cliches IsNot Nothing Then
                If Lo_X_2D.Les_Cliches.Count <> 0 Then
                    If Flag_Calcul_Auto Then
                        If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                            Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, False)
                        Else
                            Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, True)
                        End If
                        Corrige_tout()
                        Trace_tout()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Changes to the angle limits only redraw the current image with Trace_Cliche_Courant. They do
    ''' not reread the file or rerun the corrections.
    ''' </summary>
    Private Sub NUD_2theta_Inf_ValueChanged(sender As Object, e As EventArgs) Handles NUD_2theta_Inf.ValueChanged
        If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto = True Then
            Trace_Cliche_Courant()
        End If
    End Sub

    Private Sub NUD_2theta_Sup_ValueChanged(sender As Object, e As EventArgs) Handles NUD_2theta_Sup.ValueChanged
        If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto = True Then
            Trace_Cliche_Courant()
        End If
    End Sub

    Private Sub NUD_Gamma_Inf_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Gamma_Inf.ValueChanged
        If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto = True Then
            Trace_Cliche_Courant()
        End If
    End Sub

    Private Sub NUD_Gamma_Sup_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Gamma_Sup.ValueChanged
        If Lo_X_2D IsNot Nothing AndAlso Flag_Calcul_Auto = True Then
            Trace_Cliche_Courant()
        End If
    End Sub


    ''' <summary>
    ''' The flag is always stored on Lo_X_2D, but the 2θ chart is rebuilt and shown only while the
    ''' instant-graph toggle is checked. Otherwise the chart is hidden.
    ''' </summary>
    Private Sub CB_Trace_Limites_FDP_2theta_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Trace_Limites_FDP_2theta.CheckedChanged
        Lo_X_2D.Plot_Limites_FDP_2Theta = CB_Trace_Limites_FDP_2theta.Checked
        If ToolStripBtn_InstantGraph.Checked Then
            Lo_X_2D.Create_2Theta_Chart(Chart2)
            Chart2.Visible = True
        Else
            Chart2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the picture's aspect ratio equal to the detector's physical one: width = height ×
    ''' (Nb_Pixel_X × pixel size X) / (Nb_Pixel_Y × pixel size Y). For 2048 × 1024 square pixels and
    ''' a height of 400, the width is 800. Errors, for example when no image is loaded, leave the
    ''' size unchanged.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        Try
            PictureBox1.Height = SplitContainer1.SplitterDistance - 20
            PictureBox1.Width = CInt(PictureBox1.Height * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X * Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin / Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Chart2_MouseDown(sender As Object, e As MouseEventArgs) Handles Chart2.MouseDown
    End Sub

    Private Sub Chart2_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart2.MouseMove
        Dim hitTestResult As HitTestResult = Chart2.HitTest(e.X, e.Y)
        ' PointIndex is -1 when no point is under the pointer. The test >= 0 gives every point,
        ' the first included, a readout. The number shown is 1-based.
        If hitTestResult.PointIndex >= 0 Then
            Dim index As Integer
            Dim dp As DataPoint = Chart2.Series(0).Points(hitTestResult.PointIndex)
            index = hitTestResult.PointIndex + 1
            ToolStrip_lbl_localval.ForeColor = Color.GhostWhite


            ' The format "###.00" keeps two decimals and drops the leading zero, so a 2θ of 45.678
            ' shows as "45.68" and 0.5 shows as ".50".
            ToolStrip_lbl_localval.Text = "Point # " + Fill_Space(5, index.ToString("G0")) + " |  2Theta: " + Fill_Space(6, dp.XValue.ToString("###.00")) + "°  Val: " + Fill_Space(10, dp.YValues(0).ToString("######.00"))
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs)

        CtrlPhase()
    End Sub

    Private Sub ToolStripBtn_help_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_help.Click
        Process.Start("http://www.software-help.example/help.html")
    End Sub
    ''' <summary>
    ''' Runs the export chosen by the format radio buttons, and each format is tested with its own
    ''' If. Flag_Traite_Tout is raised on Lo_X_2D for the duration of these exports.
    ''' </summary>
    Private Sub vazy_genere()
        Lo_X_2D.Flag_Traite_Tout = True
        If RdB_Format_CRM.Checked Then
            Dim dest As String = ""

            Dim dest_filename As String = ""
            ' Point-format output is written to the working directory under the data set's base
            ' name with the suffix "_int_pts".
            dest_filename = Lo_X_2D.Dirname + "\" + Lo_X_2D.FileName_Sans_Ext + "_int_pts"
            Lo_X_2D.convert_to_XIPF_CRM(dest_filename, Lo_X_2D.Dirname, dest)

            ' After the dialog, a Yes answer passes dest to the main form's open method and closes
            ' this form. A No answer leaves the form open.
            Dim F As New MessageBox("Data were successfully analyzed, *.XIPF file(s) has been created in your working directory, you can now open it.", False, True, "succes")
            Dim m As DialogResult = F.ShowDialog()
            If m = DialogResult.Yes Then
                MAIN.OPEN_TORVATRO_FILE(dest, Nothing)
                Me.Close()
                MyBase.Dispose()
            ElseIf m = DialogResult.No Then
            End If
        End If

        '-------- Export to XIPF GRID file ---------'
        If RdB_Format_Grid.Checked Then
            Dim dest As String = ""

            Dim dest_filename As String = ""
            ' Grid-format output is written in the same way, using the suffix "_int_grd".
            dest_filename = Lo_X_2D.Dirname + "\" + Lo_X_2D.FileName_Sans_Ext + "_int_grd"
            Lo_X_2D.convert_to_XIPF_Grid(dest_filename, Lo_X_2D.Dirname, dest)

            Dim F As New MessageBox("Data were successfully analyzed, *.XIPF file(s) has been created in your working directory, you can now open it.", False, True, "succes")
            Dim m As DialogResult = F.ShowDialog()
            If m = DialogResult.Yes Then
                MAIN.OPEN_TORVATRO_FILE(dest, Nothing)
                Me.Close()
                MyBase.Dispose()
            ElseIf m = DialogResult.No Then
            End If
        End If


        '-------- Export to Profile ------'
        If (RdB_format_DT2.Checked) Then
            ' The profile export first rereads the parameters, reruns the corrections and redraws
            ' from the current settings. It does not reread the image file, and the base name is
            ' used without a suffix.
            lecture_param()
            Corrige_tout()
            Trace_tout()
            Dim dest As String = ""

            Dim dest_filename As String = ""

            dest_filename = Lo_X_2D.Dirname + "\" + Lo_X_2D.FileName_Sans_Ext
            Lo_X_2D.convert_to_PROF(dest_filename, Lo_X_2D.Dirname, dest)

        End If
        ' The flag is cleared only after every selected export branch has run.
        Lo_X_2D.Flag_Traite_Tout = False
    End Sub

    ''' <summary>
    ''' When Current_Cliche is a valid image index, the image is reloaded from disk, recomputed and
    ''' drawn with drawPF. Otherwise, only the current data is redrawn and drawPF_Somme is used.
    ''' Both branches refresh the status label with the file name and the header box with the image
    ''' description.
    ''' </summary>
    Private Sub ToolStripBtn_Redraw_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Redraw.Click
        Dim le_nom_fichier As String
        Dim k As Integer = Lo_X_2D.Current_Cliche
        If k < Lo_X_2D.NB_Cliches Then
            le_nom_fichier = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(k).Nom_Fichier
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, False)
            Else
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, True)
            End If
            lecture_param()
            Corrige_tout()
            Trace_tout()
            ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier
            TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
            drawPF()
        Else
            Trace_tout()
            ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier
            TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
            drawPF_Somme()
        End If


    End Sub

    ''' <summary>
    ''' The toolbar button and btn_save share this handler, which saves the whole Lo_X_2D data set
    ''' with Save_un_dataset_h5.
    ''' </summary>
    Private Sub ToolStripBtn_Save_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Save.Click, btn_save.Click
        Save_un_dataset_h5(Lo_X_2D, True)
    End Sub

    ''' <summary>
    ''' checkcheckstate runs before the reload so that the toolbar's toggle states are applied
    ''' before the image is recomputed and drawn.
    ''' </summary>
    Private Sub ToolStripBtn_2Theta_Axis_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_2Theta_Axis.Click
        Dim le_nom_fichier As String
        checkcheckstate()
        Dim k As Integer = Lo_X_2D.Current_Cliche
        If k < Lo_X_2D.NB_Cliches Then
            le_nom_fichier = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(k).Nom_Fichier
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, False)
            Else
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, True)
            End If
            lecture_param()
            Corrige_tout()
            Trace_tout()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the 2θ axis button: apply the toggle states, then reload,
    ''' correct and redraw the current image.
    ''' </summary>
    Private Sub ToolStripBtn_2Theta_Limits_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_2Theta_Limits.Click
        Dim le_nom_fichier As String
        checkcheckstate()
        Dim k As Integer = Lo_X_2D.Current_Cliche
        If k < Lo_X_2D.NB_Cliches Then
            le_nom_fichier = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(k).Nom_Fichier
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, False)
            Else
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, True)
            End If
            lecture_param()
            Corrige_tout()
            Trace_tout()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the 2θ axis button: apply the toggle states, then reload,
    ''' correct and redraw.
    ''' </summary>
    Private Sub ToolStripBtn_Integration_Limits_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Integration_Limits.Click
        Dim le_nom_fichier As String
        checkcheckstate()
        Dim k As Integer = Lo_X_2D.Current_Cliche
        If k < Lo_X_2D.NB_Cliches Then
            le_nom_fichier = Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(k).Nom_Fichier
            If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, False)
            Else
                Lo_X_2D.Read_Cliche(k, le_nom_fichier, True)
            End If
            lecture_param()
            Corrige_tout()
            Trace_tout()
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to the instant-graph button. Any previous window is closed first, and
    ''' failures are ignored. The window is then set to type 3 and shown.
    ''' </summary>
    Private Sub ToolStripBtn_Theta_2Theta_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_InstantGraph.Click
        Try
            instantgraph.Close()
        Catch ex As Exception

        End Try
        instantgraph.select_type(3)
        instantgraph.Show()
    End Sub
    ''' <summary>
    ''' The colour-bar panel with the intensity slider is visible exactly while the toolbar toggle
    ''' is checked.
    ''' </summary>
    Private Sub ToolStripBtn_colorbar_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_colorbar.Click
        If ToolStripBtn_colorbar.Checked Then
            Panel_slider.Visible = True
        Else
            Panel_slider.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Gives the image pane two thirds of the container height and leaves a 20-pixel margin for the
    ''' picture. A container of 900 gives a splitter at 600 and a picture height of 580. The width
    ''' is then set with the same aspect formula as the splitter handler.
    ''' </summary>
    Private Sub ToolStripButton_Xray_Zoom_Resize_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_Resize.Click
        Try
            SplitContainer1.SplitterDistance = CInt(SplitContainer1.Height * 2 / 3)
            PictureBox1.Height = SplitContainer1.SplitterDistance - 20
            PictureBox1.Width = CInt(PictureBox1.Height * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X * Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin / Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin)
        Catch ex As Exception

        End Try
    End Sub


End Class

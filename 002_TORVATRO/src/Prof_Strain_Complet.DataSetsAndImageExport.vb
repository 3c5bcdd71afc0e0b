' Handles the three-set strain form's data loading, chart export and small UI events. Each of
' three buttons reads a binary profile file into le_prof_1, le_prof_2 or le_prof_3 after checking
' its text header, then fills that set's distance and incidence controls from the loaded data. The
' shared Form_initialisation flag is set True at each load and cleared only once Check_data_sets
' finds all three sets present, so the replot handlers do nothing until then. Clipboard copy and
' PNG save both go through Create_Image_fromChart, which recolours Chart1 on white, draws it into
' a new bitmap and restores the screen look.
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Math
Imports Accord.Math.Geometry
Imports Accord.Math
Imports Accord.Statistics
Imports PureHDF
Imports PureHDF.Filters

Partial Public Class Prof_Strain_Complet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first set's distance control is wired here. The flag check blocks replotting while
    ''' any set is missing; once all three are loaded, the Value assignment in the set 1 load
    ''' handler does raise this event and replot.
    ''' </summary>
    Private Sub Nud_Distance_Detec_Sample_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Distance_Detec_Sample_1.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Chart1)
        End If
    End Sub

    ''' <summary>
    ''' Copies Chart1 at its on-screen size (coef 1) to the clipboard, in the print colours set by
    ''' Create_Image_fromChart.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Dim coef As Single = 1.0F
        Dim l_image As Bitmap = New Bitmap(Chart1.Width, Chart1.Height) '' NE PAS METTRE le alpha (A)
        ' The bitmap made on the previous line is disposed inside Create_Image_fromChart and
        ' l_image is replaced through ByRef, so the clipboard receives the newly drawn bitmap.
        Create_Image_fromChart(Chart1, l_image, coef)
        Clipboard.SetImage(l_image)
    End Sub

    ''' <summary>
    ''' Any exception, from drawing, the dialog or writing the file, ends in a message box rather
    ''' than leaving the handler.
    ''' </summary>
    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Try
            'Creation du chart
            Dim coef As Single = 1.0
            Dim l_image As Bitmap = New Bitmap(Chart1.Width, Chart1.Height) '' NE PAS METTRE le alpha (A)
            Create_Image_fromChart(Chart1, l_image, coef)
            'Creation et sauvegarde de l'image
            SaveFileDialog_Prof.Filter = "Png files (*.png)|*.png"
            ' The default name takes at most the first 8 characters of FileSansExt.
            SaveFileDialog_Prof.InitialDirectory = DirName_TORVATRO
            'l'index 0 correspond au fit
            SaveFileDialog_Prof.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_" & Chart1.ChartAreas(0).Name & ".png"
            ' With FileSansExt "sample_long" and a chart area named "ChartArea1" the proposed name
            ' is "sample_l_ChartArea1.png"; a shorter name is used whole. On Cancel nothing is
            ' written, but the bitmap is still disposed below.
            If (SaveFileDialog_Prof.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                l_image.Save(SaveFileDialog_Prof.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            ' Dispose runs only on the normal path; an exception before it skips this line.
            l_image.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "A T E X - Info")
        End Try

    End Sub

    ''' <summary>
    ''' Draws the_chart into l_image at coef times its current size in a print palette, then puts
    ''' the chart back. Because l_image is ByRef, the caller's variable receives the new bitmap and
    ''' the one passed in is disposed. Series(0), ChartAreas(0), Legends(0) and Titles(0) are
    ''' indexed directly, so the chart needs at least one of each; an exception part way leaves the
    ''' chart hidden and recoloured.
    ''' </summary>
    Private Sub Create_Image_fromChart(ByRef the_chart As Chart, ByRef l_image As Bitmap, ByRef coef As Single)
        ' The chart stays hidden until the end, so the resizing and recolouring are not seen on
        ' screen.
        the_chart.Visible = False

        Dim width_save As Integer = the_chart.Width
        Dim height_save = the_chart.Height
        ' Integer times Single gives a Single that is rounded back to Integer on assignment; coef
        ' 1.5 on a 401x300 chart gives 602x450, since 601.5 rounds to the even 602.
        the_chart.Width = width_save * coef
        the_chart.Height = height_save * coef

        '' sauvegarde de couleurs d'annotations
        Dim color_annot_back(the_chart.Annotations.Count) As Color
        ' Both arrays have a slot per annotation and the loops index them by annotation position.
        Dim color_annot_fore(the_chart.Annotations.Count) As Color
        ' Only back and fore colours are saved; LineColor is not, and the restore loop sets each
        ' LineColor from the saved fore colour.
        For i = 0 To the_chart.Annotations.Count - 1
            color_annot_back(i) = the_chart.Annotations(i).BackColor
            color_annot_fore(i) = the_chart.Annotations(i).ForeColor
        Next

        ' The series colour is the one other value saved; everything else is put back to fixed
        ' values after drawing.
        Dim color_series_save As Color = the_chart.Series(0).Color

        '' changement de couleur pour l'impression
        the_chart.BackColor = System.Drawing.Color.White
        the_chart.ChartAreas(0).BackColor = System.Drawing.Color.White
        the_chart.Series(0).Color = System.Drawing.Color.Blue '' color de la surface active du chart
        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = System.Drawing.Color.Blue
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisX.TitleForeColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisX.LineColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = System.Drawing.Color.Blue
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = System.Drawing.Color.Blue
        the_chart.ChartAreas(0).AxisY.TitleForeColor = System.Drawing.Color.Blue
        the_chart.ChartAreas(0).AxisY.LineColor = System.Drawing.Color.Blue
        the_chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisY2.MajorTickMark.LineColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisY2.TitleForeColor = System.Drawing.Color.Black
        the_chart.ChartAreas(0).AxisY2.LineColor = System.Drawing.Color.Black
        the_chart.Series(0).MarkerColor = System.Drawing.Color.Transparent
        the_chart.Series(0).MarkerBorderColor = System.Drawing.Color.Blue

        ' Only the first annotation is recoloured for export; any others are drawn in their screen
        ' colours.
        If the_chart.Annotations.Count > 0 Then
            '' 1 annotation car un seul plot affiché
            the_chart.Annotations(0).BackColor = System.Drawing.Color.Transparent
            the_chart.Annotations(0).ForeColor = System.Drawing.Color.Blue
            the_chart.Annotations(0).LineColor = System.Drawing.Color.Blue
        End If

        the_chart.Legends(0).BackColor = System.Drawing.Color.Transparent
        the_chart.Legends(0).ForeColor = System.Drawing.Color.Black

        ' The title appears only in the exported image and is hidden again before the chart is
        ' shown.
        the_chart.Titles(0).Visible = True
        the_chart.Titles(0).ForeColor = System.Drawing.Color.Black

        ' The scaled chart may be larger than the bitmap passed in, so a new one is allocated at
        ' the chart's current size.
        If l_image IsNot Nothing Then l_image.Dispose()
        l_image = New Bitmap(the_chart.Width, the_chart.Height)
        ' The rectangle spans the whole scaled chart, so the bitmap holds one full rendering of
        ' it.
        the_chart.DrawToBitmap(l_image, New Rectangle(0, 0, the_chart.Width, the_chart.Height))

        ' reset to original colors
        the_chart.Width = width_save
        the_chart.Height = height_save
        ' From here the code sets fixed screen-theme values rather than the values read before
        ' recolouring (only annotations and the series colour get saved values back), so a change
        ' to the on-screen palette elsewhere needs the same change here.
        the_chart.BackColor = Color.Transparent
        the_chart.ChartAreas(0).BackColor = System.Drawing.Color.Transparent
        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.LineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        the_chart.ChartAreas(0).AxisY2.LineColor = System.Drawing.Color.GhostWhite
        the_chart.Series(0).MarkerColor = System.Drawing.Color.Transparent
        ' The marker border returns to the colour currently shown on Btn_color_Points, not to a
        ' saved value.
        the_chart.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
        the_chart.Series(0).Color = color_series_save

        ' Saved colours are matched by position, so the annotation collection must not change
        ' between saving and restoring.
        For i = 0 To the_chart.Annotations.Count - 1
            the_chart.Annotations(i).BackColor = color_annot_back(i)
            the_chart.Annotations(i).ForeColor = color_annot_fore(i)
            the_chart.Annotations(i).LineColor = color_annot_fore(i)
        Next

        ' Fixed dark legend background (ARGB 255, 38, 46, 54) used for the screen view.
        the_chart.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        the_chart.Legends(0).ForeColor = System.Drawing.Color.GhostWhite

        the_chart.Titles(0).Visible = False
        the_chart.Titles(0).ForeColor = System.Drawing.Color.GhostWhite

        ' Shown again only after size and colours are back.
        the_chart.Visible = True
    End Sub

    ''' <summary>
    ''' Loads set 1. A mismatch in the first two header blocks only warns and reading continues; a
    ''' wrong machine name closes the file and stops. FreeFile is taken before the dialog, so
    ''' cancelling leaves no file open.
    ''' </summary>
    Private Sub Btn_Load_Data_1_Click(sender As Object, e As EventArgs) Handles Btn_Load_Data_1.Click
        Dim FileNumber As Integer = FreeFile()

        With OpenFileDialog_Strain
            .Title = "Open *.prof.torvatro files"
            .InitialDirectory = DirName_TORVATRO
            .Filter = "TORVATRO files (*.prof.torvatro, *_fit.torvatro)|*.prof.torvatro;*_fit.torvatro"

            If (.ShowDialog() = DialogResult.OK) Then
                If (.FileName <> String.Empty) Then
                    ' DirName_TORVATRO_Strain, FileExtension_TORVATRO_Strain and
                    ' FileSansExt_Strain are shared with the other two load handlers; the latest
                    ' load sets them.
                    DirName_TORVATRO_Strain = IO.Path.GetDirectoryName(.FileName)
                    datafilefull_TORVATRO_Strain_1 = IO.Path.GetFullPath(.FileName)
                    ' This takes the last three characters of the path. For example,
                    ' "…\s1.prof.torvatro" gives "tex".
                    FileExtension_TORVATRO_Strain = Mid(datafilefull_TORVATRO_Strain_1, Len(datafilefull_TORVATRO_Strain_1) - 2, 4)
                    ' Mid is asked for 4 characters from the third-to-last position, so it returns
                    ' only the last three; a path ending in ".prof.torvatro" gives "tro".
                    FileSansExt_Strain = IO.Path.GetFileNameWithoutExtension(.FileName)

                    Btn_Load_Data_1.Text = FileSansExt_Strain
                    ' The header is 8 characters "ATEXFILE", then 22 characters "CODE_TORVATRO_DEB
                    ' PROF", then a 3-character machine name. read_bin starts reading right after
                    ' them.
                    FileOpen(FileNumber, datafilefull_TORVATRO_Strain_1, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
                    '' verif de la correspondance du fichier à la lecture de prof
                    Dim TORVATRO, machine_name As String
                    ' Each FileGet into a Char reads one character at the current file position,
                    ' so the three loops walk the header in order and leave the position just
                    ' after it.
                    Dim code_TORVATRO As Char
                    TORVATRO = ""
                    For j = 0 To 7
                        Call FileGet(FileNumber, code_TORVATRO)
                        TORVATRO = TORVATRO & code_TORVATRO
                    Next
                    ' A mismatch here only shows a message; the next block is still read.
                    If (TORVATRO <> "ATEXFILE") Then MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")
                    TORVATRO = ""
                    For j = 0 To 21
                        Call FileGet(FileNumber, code_TORVATRO)
                        TORVATRO = TORVATRO & code_TORVATRO
                    Next
                    If (TORVATRO <> "CODE_TORVATRO_DEB PROF") Then MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")

                    ' TORVATRO_TYPE becomes "PROF" whatever the header checks found.
                    TORVATRO_TYPE = "PROF"
                    machine_name = ""
                    For j = 0 To 2
                        Call FileGet(FileNumber, code_TORVATRO)
                        machine_name = machine_name & code_TORVATRO
                    Next
                    ' This is the only fatal header check for set 1: the file is closed and
                    ' nothing is loaded.
                    If (machine_name <> "ATX") Then
                        MsgBox("This file is corrupted, please contact the TORVATRO team.", MsgBoxStyle.OkOnly, "A T E X - Info")
                        FileClose(FileNumber)
                        Exit Sub
                    End If

                    ' Set True before reading so the control changes below cannot replot a
                    ' half-loaded state; only Check_data_sets clears it.
                    Form_initialisation = True
                    le_prof_1 = New PROF
                    Try
                        ' read_bin starts just after the 33 header characters. Finally closes the
                        ' file even if reading throws, though the exception still leaves the
                        ' handler.
                        le_prof_1.read_bin(FileNumber)
                    Finally
                        FileClose(FileNumber)
                    End Try

                    ' Until all three sets are loaded, Form_initialisation stays True and every
                    ' replot handler in this file does nothing.
                    If Check_data_sets() Then
                        Form_initialisation = False
                    End If

                    Nud_Distance_Detec_Sample_1.Visible = True
                    Nud_Distance_Detec_Sample_1.Enabled = True
                    ' NumericUpDown throws if Rayon_gonio lies outside the control's Minimum to
                    ' Maximum range.
                    Nud_Distance_Detec_Sample_1.Value = le_prof_1.Rayon_gonio
                    Lbl_Distance_init_1.Visible = True
                    ' Shown with three decimals, so a value of 250 reads "250.000".
                    Lbl_Distance_init_1.Text = Nud_Distance_Detec_Sample_1.Value.ToString("#0.000")

                    Nud_Incidence_angle_1.Visible = True
                    Nud_Incidence_angle_1.Enabled = True
                    ' The incidence comes from the first scan only, so les_scans needs at least
                    ' one element.
                    Nud_Incidence_angle_1.Value = le_prof_1.les_scans(0).Khi

                    Btn_Load_Data_1.BackColor = Color.DodgerBlue
                    RB_View_set_1.Enabled = True
                    ' Reads Fit_hkl entries (0,0,0), (0,0,1) and (0,0,3) of the first scan; values
                    ' 1, 1 and 0 give "Peak: (1 1 0)". Only set 1 updates this label.
                    Lbl_hkl_section.Text = "Peak: (" & le_prof_1.les_scans(0).Fit_hkl(0, 0, 0).ToString & " " & le_prof_1.les_scans(0).Fit_hkl(0, 0, 1).ToString & " " &
                                le_prof_1.les_scans(0).Fit_hkl(0, 0, 3).ToString & ")"
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Same header reading as set 1 with two differences: the empty-name check guards only the path
    ''' fields, and a wrong machine name only warns, so reading goes on. This handler does not
    ''' update the peak label.
    ''' </summary>
    Private Sub Btn_Load_Data_2_Click(sender As Object, e As EventArgs) Handles Btn_Load_Data_2.Click
        Dim FileNumber As Integer = FreeFile()

        With OpenFileDialog_Strain
            .Title = "Open *prof.torvatro files"
            .InitialDirectory = DirName_TORVATRO
            .Filter = "TORVATRO files (*.prof.torvatro, *_fit.torvatro)|*.prof.torvatro;*_fit.torvatro"

            If (.ShowDialog() = DialogResult.OK) Then
                If (.FileName <> String.Empty) Then
                    DirName_TORVATRO_Strain = IO.Path.GetDirectoryName(.FileName)
                    datafilefull_TORVATRO_Strain_2 = IO.Path.GetFullPath(.FileName)
                    FileExtension_TORVATRO_Strain = Mid(datafilefull_TORVATRO_Strain_2, Len(datafilefull_TORVATRO_Strain_2) - 2, 4)
                    FileSansExt_Strain = IO.Path.GetFileNameWithoutExtension(.FileName)
                End If

                Btn_Load_Data_2.Text = FileSansExt_Strain

                '' verif de la correspondance du fichier à la lecture de prof
                FileOpen(FileNumber, datafilefull_TORVATRO_Strain_2, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
                Dim TORVATRO, machine_name As String
                Dim code_TORVATRO As Char
                TORVATRO = ""
                For j = 0 To 7
                    Call FileGet(FileNumber, code_TORVATRO)
                    TORVATRO = TORVATRO & code_TORVATRO
                Next
                If (TORVATRO <> "ATEXFILE") Then MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")
                TORVATRO = ""
                For j = 0 To 21
                    Call FileGet(FileNumber, code_TORVATRO)
                    TORVATRO = TORVATRO & code_TORVATRO
                Next
                If (TORVATRO <> "CODE_TORVATRO_DEB PROF") Then MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")

                TORVATRO_TYPE = "PROF"
                machine_name = ""
                For j = 0 To 2
                    Call FileGet(FileNumber, code_TORVATRO)
                    machine_name = machine_name & code_TORVATRO
                Next
                ' Not fatal here: after the message, read_bin still reads the file.
                If (machine_name <> "ATX") Then
                    MsgBox("This file is corrupted, please contact the TORVATRO team.", MsgBoxStyle.OkOnly, "A T E X - Info")
                End If

                Form_initialisation = True
                le_prof_2 = New PROF
                Try
                    le_prof_2.read_bin(FileNumber)
                Finally
                    FileClose(FileNumber)
                End Try

                ' Loading the last missing set, in any order, is what clears Form_initialisation.
                If Check_data_sets() Then
                    Form_initialisation = False
                End If

                Nud_Distance_Detec_Sample_2.Visible = True
                Nud_Distance_Detec_Sample_2.Enabled = True
                ' Same range rule as set 1: a Rayon_gonio outside the control's limits throws.
                Nud_Distance_Detec_Sample_2.Value = le_prof_2.Rayon_gonio
                Lbl_Distance_init_2.Visible = True
                Lbl_Distance_init_2.Text = Nud_Distance_Detec_Sample_2.Value.ToString("#0.000")

                Nud_Incidence_angle_2.Visible = True
                Nud_Incidence_angle_2.Enabled = True
                ' Set 2's incidence is also taken from its first scan.
                Nud_Incidence_angle_2.Value = le_prof_2.les_scans(0).Khi

                Btn_Load_Data_2.BackColor = Color.DodgerBlue
                RB_View_set_2.Enabled = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Same flow as set 2, filling le_prof_3 and the set 3 controls.
    ''' </summary>
    Private Sub Btn_Load_Data_3_Click(sender As Object, e As EventArgs) Handles Btn_Load_Data_3.Click
        Dim FileNumber As Integer = FreeFile()

        With OpenFileDialog_Strain
            .Title = "Open *prof.torvatro files"
            .InitialDirectory = DirName_TORVATRO
            .Filter = "TORVATRO files (*.prof.torvatro, *_fit.torvatro)|*.prof.torvatro;*_fit.torvatro"

            If (.ShowDialog() = DialogResult.OK) Then
                If (.FileName <> String.Empty) Then
                    DirName_TORVATRO_Strain = IO.Path.GetDirectoryName(.FileName)
                    datafilefull_TORVATRO_Strain_3 = IO.Path.GetFullPath(.FileName)
                    FileExtension_TORVATRO_Strain = Mid(datafilefull_TORVATRO_Strain_3, Len(datafilefull_TORVATRO_Strain_3) - 2, 4)
                    FileSansExt_Strain = IO.Path.GetFileNameWithoutExtension(.FileName)
                End If

                Btn_Load_Data_3.Text = FileSansExt_Strain

                '' verif de la correspondance du fichier à la lecture de prof
                FileOpen(FileNumber, datafilefull_TORVATRO_Strain_3, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
                Dim TORVATRO, machine_name As String
                Dim code_TORVATRO As Char
                TORVATRO = ""
                For j = 0 To 7
                    Call FileGet(FileNumber, code_TORVATRO)
                    TORVATRO = TORVATRO & code_TORVATRO
                Next
                If (TORVATRO <> "ATEXFILE") Then MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")
                TORVATRO = ""
                For j = 0 To 21
                    Call FileGet(FileNumber, code_TORVATRO)
                    TORVATRO = TORVATRO & code_TORVATRO
                Next
                If (TORVATRO <> "CODE_TORVATRO_DEB PROF") Then MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")

                TORVATRO_TYPE = "PROF"
                machine_name = ""
                For j = 0 To 2
                    Call FileGet(FileNumber, code_TORVATRO)
                    machine_name = machine_name & code_TORVATRO
                Next
                ' As for set 2, a wrong machine name warns but reading continues.
                If (machine_name <> "ATX") Then
                    MsgBox("This file is corrupted, please contact the TORVATRO team.", MsgBoxStyle.OkOnly, "A T E X - Info")
                End If

                Form_initialisation = True
                le_prof_3 = New PROF
                Try
                    le_prof_3.read_bin(FileNumber)
                Finally
                    FileClose(FileNumber)
                End Try

                If Check_data_sets() Then
                    Form_initialisation = False
                End If

                Nud_Distance_Detec_Sample_3.Visible = True
                Nud_Distance_Detec_Sample_3.Enabled = True
                ' Same range rule: a Rayon_gonio outside the control's limits throws.
                Nud_Distance_Detec_Sample_3.Value = le_prof_3.Rayon_gonio
                Lbl_Distance_init_3.Visible = True
                Lbl_Distance_init_3.Text = Nud_Distance_Detec_Sample_3.Value.ToString("#0.000")

                Nud_Incidence_angle_3.Visible = True
                Nud_Incidence_angle_3.Enabled = True
                Nud_Incidence_angle_3.Value = le_prof_3.les_scans(0).Khi

                Btn_Load_Data_3.BackColor = Color.DodgerBlue
                RB_View_set_3.Enabled = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' True only when all three profiles are non-Nothing; load order does not matter, and reloading
    ''' any set after that clears the flag again.
    ''' </summary>
    Private Function Check_data_sets() As Boolean
        Check_data_sets = False

        If (le_prof_1 IsNot Nothing AndAlso le_prof_2 IsNot Nothing AndAlso le_prof_3 IsNot Nothing) Then Check_data_sets = True

    End Function
    ''' <summary>
    ''' Starts the complete stress calculation; no other code here calls it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Calculate_Stress_complet()
    End Sub

    ''' <summary>
    ''' Each view radio button replots Chart1, but only once all three sets are loaded.
    ''' </summary>
    Private Sub RB_View_set_1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_View_set_1.CheckedChanged
        If Form_initialisation = False Then
            Replot_Strain(Chart1)
        End If
    End Sub

    Private Sub RB_View_set_2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_View_set_2.CheckedChanged
        If Form_initialisation = False Then
            Replot_Strain(Chart1)
        End If
    End Sub

    Private Sub RB_View_set_3_CheckedChanged(sender As Object, e As EventArgs) Handles RB_View_set_3.CheckedChanged
        If Form_initialisation = False Then
            Replot_Strain(Chart1)
        End If
    End Sub

    ''' <summary>
    ''' Each title label collapses or expands its panel through repli_Petit_Panel, passing the panel
    ''' with its matching _Taille value.
    ''' </summary>
    Private Sub Lbl_PROF_Data_Sets_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Data_Sets.Click
        repli_Petit_Panel(Panel_Prof_Strain_Data_set, Panel_Prof_Strain_Data_set_Taille)
    End Sub

    Private Sub Lbl_PROF_Options_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Options.Click
        repli_Petit_Panel(Panel_PROF_Strain_Options, Panel_PROF_Strain_Options_Taille)
    End Sub

    Private Sub Lbl_PROF_Plot_Ligne_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_Ligne.Click
        repli_Petit_Panel(Panel_PROF_Strain_Plot_Ligne, Panel_PROF_Strain_Plot_Ligne_Taille)
    End Sub

    ''' <summary>
    ''' Passes the cursor position, in picture-box pixel coordinates, as a PointF to fill the status
    ''' strip.
    ''' </summary>
    Private Sub Pic_Box_PROF_Detecteur_MouseMove(sender As Object, e As MouseEventArgs) Handles Pic_Box_PROF_Detecteur.MouseMove
        Remplit_StatusStrip(New System.Drawing.PointF(e.X, e.Y))
    End Sub

End Class

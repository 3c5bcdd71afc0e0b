' Handles the pole-figure form's exports, plot-style options and window controls. Exports write a
' PNG for every figure in lo_XIPF, a semicolon-separated text grid for the figure marked by the
' 1-based La_Figure_Marque, and a CSV of the series in a chart. Colorbar choices pass through the
' shared lacolorbaractuelle and lacolorbar fields around the modal Colorbars dialog. The checkbox
' handlers keep at least one drawing style checked in each of the Exp and Rec groups. The menu
' buttons switch tabs, the leresize flag toggles the window size, and several paths call
' redraw_xipf_exp after a size change.
Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each pole figure in lo_XIPF is saved to its own PNG, named from the path chosen in the
    ''' dialog. The suggested name uses at most the first 8 characters of FileSansExt.
    ''' </summary>
    Private Sub ToolStrip_Save_All_Images_Click(sender As Object, e As EventArgs) Handles ToolStrip_Save_All_Images.Click 'Doit sauvegarder les images de chaque plot
        ' SaveFileDialog_Images is shared by the PNG and text exports, so each handler sets its
        ' own Filter and FileName before showing it.
        SaveFileDialog_Images.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_Images.InitialDirectory = DirName_TORVATRO
        ' Math.Min keeps Substring in range when FileSansExt is shorter than 8 characters; "AB"
        ' gives "AB_PFhkl.png".
        SaveFileDialog_Images.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + "_PFhkl.png"
        Dim old_image As System.Drawing.Bitmap
        Dim old_image_name As String
        If SaveFileDialog_Images.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Sauvegarde de l'image
            For Each pf In lo_XIPF.Les_figure_pole
                ' Plot_PF_Papier draws each figure to a bitmap, which is saved within the same
                ' pass.
                old_image = Plot_PF_Papier(pf, False)
                ' This cuts the last 10 characters, which is the length of the suggested
                ' "_PFhkl.png". For "ABCDEFGH_PFhkl.png" it leaves "ABCDEFGH". If the user typed
                ' another name, only its extension is removed.
                old_image_name = SaveFileDialog_Images.FileName
                ' The comparison ignores case, so a name ending in "_pfhkl.PNG" is also cut by 10
                ' characters.
                If old_image_name.EndsWith("_PFhkl.png", StringComparison.OrdinalIgnoreCase) Then
                    old_image_name = Mid(SaveFileDialog_Images.FileName, 1, Len(SaveFileDialog_Images.FileName) - 10)
                Else
                    ' GetExtension includes the dot, so "run.png" becomes "run"; a name with no
                    ' extension has length zero removed and is kept whole.
                    old_image_name = old_image_name.Substring(0, old_image_name.Length - IO.Path.GetExtension(old_image_name).Length)
                End If
                ' With base "ABCDEFGH" and hkl elements 0, 1 and 3 equal to 1, 1 and 0, the file
                ' is "ABCDEFGH_PF_" + PF_Type + "_110.png". The digits are joined without
                ' separators, so -1, 1, 0 gives "-110".
                old_image_name = old_image_name + "_PF_" + pf.PF_Type + "_" + pf.hkl(0).ToString + pf.hkl(1).ToString + pf.hkl(3).ToString + ".png"
                old_image.Save(old_image_name, System.Drawing.Imaging.ImageFormat.Png)
            Next

        End If
    End Sub

    Private Sub ToolStrip_Add_Report_All_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report_All.Click
    End Sub

    ''' <summary>
    ''' Writes the regular grid of the marked figure, one line per cell.
    ''' </summary>
    Private Sub SaveAsTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsTextFileToolStripMenuItem.Click

        Dim x As String = ";"
        Dim i As Integer
        Dim j As Integer
        Dim afile As IO.StreamWriter
        SaveFileDialog_Images.Filter = "text files (*.txt)|*.txt"
        SaveFileDialog_Images.InitialDirectory = DirName_TORVATRO
        ' The suggested name is at most the first 8 characters of FileSansExt, then "_PF", then hkl
        ' elements 0, 1 and 3 of the selected figure.
        SaveFileDialog_Images.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + "_PF" + lo_XIPF.Les_figure_pole(La_Figure_Marque - 1).hkl(0).ToString + lo_XIPF.Les_figure_pole(La_Figure_Marque - 1).hkl(1).ToString + lo_XIPF.Les_figure_pole(La_Figure_Marque - 1).hkl(3).ToString + ".txt"
        If SaveFileDialog_Images.ShowDialog = Windows.Forms.DialogResult.OK Then
            afile = New System.IO.StreamWriter(SaveFileDialog_Images.FileName)
            ' The header gives the column order of every data line: Phi, Khi, Intensity.
            afile.WriteLine("Phi; Khi; Intensity")
            With lo_XIPF.Les_figure_pole(La_Figure_Marque - 1)
                ' Both loops start at 1, so the grids are read with 1-based indices. With Nbe_Cour
                ' = 2 and Nbe_Cases = 3 this writes 6 lines, and i changes slowest.
                For i = 1 To .Nbe_Cour
                    For j = 1 To .Nbe_Cases
                        ' ToString uses the current culture, so the decimal mark may be a comma.
                        ' The ";" delimiter keeps the columns apart either way.
                        afile.WriteLine(.Phi_reg(i, j).ToString + x + .khi_reg(i, j).ToString + x + .intensite_reg(i, j).ToString)
                    Next
                Next
            End With
            ' Close flushes the buffered lines to the file.
            afile.Close()
            afile.Dispose()
        End If

    End Sub


    Private Sub Panel60_Paint(sender As Object, e As PaintEventArgs) Handles Panel60.Paint

    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between filling the primary screen's working area and a window 100 pixels smaller;
    ''' leresize records which of the two states is current.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim W As Integer
        Dim H As Integer
        Dim ScreenWidth As Integer
        Dim ScreenHeigh As Integer

        If leresize = False Then
            ScreenWidth = Screen.PrimaryScreen.WorkingArea.Width
            ScreenHeigh = Screen.PrimaryScreen.WorkingArea.Height
            ' The working area leaves out the taskbar, so the form fills the usable space from the
            ' top-left corner of the primary screen.
            Location = New Point(0, 0)
            Me.Height = ScreenHeigh
            Me.Width = ScreenWidth
            leresize = True
        Else
            ' The restore path compares against the full Bounds of the screen that holds the form,
            ' not its working area.
            ScreenHeigh = Screen.FromControl(Me).Bounds.Size.Height
            ScreenWidth = Screen.FromControl(Me).Bounds.Size.Width


            ' The form shrinks only when its height is within 80 pixels of the screen's. With a
            ' 1080 screen and a 1040 form, the difference is 40, so the form becomes 940 tall, 100
            ' narrower and moves by (40, 40). A smaller form keeps its size, but the flag is still
            ' reset.
            If Math.Abs(Me.Height - ScreenHeigh) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Location = New Point(Location.X + 40, Location.Y + 40)
            End If
            leresize = False
        End If
        ' The plots depend on the form size, so they are redrawn after either change.
        redraw_xipf_exp()
    End Sub

    ''' <summary>
    ''' While the left button is held, the bottom-right corner follows the cursor. MousePosition and
    ''' the Location of a top-level form are both screen coordinates.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub btn_detect_rotZ_Click(sender As Object, e As EventArgs) Handles btn_detect_rotZ.Click
        Trouve_Z_rot()
    End Sub

    ''' <summary>
    ''' The current colorbar is handed to the dialog through lacolorbaractuelle, and lacolorbar is
    ''' read back once the modal dialog returns, whatever its result.
    ''' </summary>
    Private Sub btn_colorbar_EXP_PoleFig_Click(sender As Object, e As EventArgs) Handles btn_colorbar_EXP_PoleFig.Click
        lacolorbaractuelle = colorbar_PoleFig
        Colorbars.ShowDialog()
        colorbar_PoleFig = lacolorbar
        ' The button's background shows the chosen colorbar's horizontal image as a preview.
        btn_colorbar_EXP_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Uses the same lacolorbaractuelle and lacolorbar exchange with the Colorbars dialog, here for
    ''' the level colorbar.
    ''' </summary>
    Private Sub btn_colorbar_PoleFig_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig_Levels.Click
        lacolorbaractuelle = colorbar_PoleFig_Levels
        Colorbars.ShowDialog()
        colorbar_PoleFig_Levels = lacolorbar
        btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PoleFig_Levels.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Filled and Isolines may be combined, circle excludes both, and at least one of the three
    ''' stays checked.
    ''' </summary>
    Private Sub CB_Exp_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Exp_Filled.CheckedChanged
        If CB_Exp_Filled.Checked = True Then
            CB_Exp_circle.Checked = False
        End If
        If CB_Exp_Isolines.Checked = False And CB_Exp_Filled.Checked = False And CB_Exp_circle.Checked = False Then
            ' When the last checked style is cleared, it is checked again. That assignment raises
            ' this handler once more, which then finds Filled set and stops.
            CB_Exp_Filled.Checked = True
        End If
    End Sub

    Private Sub CB_Exp_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Exp_Isolines.CheckedChanged
        If CB_Exp_Isolines.Checked = True Then
            CB_Exp_circle.Checked = False
        End If
        If CB_Exp_Isolines.Checked = True Then

        End If
        If CB_Exp_Isolines.Checked = False And CB_Exp_Filled.Checked = False And CB_Exp_circle.Checked = False Then
            CB_Exp_Isolines.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Clearing the other two raises their handlers, which see circle checked and do not re-check
    ''' themselves.
    ''' </summary>
    Private Sub CB_Exp_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Exp_circle.CheckedChanged
        If CB_Exp_circle.Checked = True Then
            CB_Exp_Isolines.Checked = False
            CB_Exp_Filled.Checked = False
        End If
        If CB_Exp_Isolines.Checked = False And CB_Exp_Filled.Checked = False And CB_Exp_circle.Checked = False Then
            CB_Exp_circle.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' The Rec group follows the same rules as the Exp group.
    ''' </summary>
    Private Sub CB_Rec_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Rec_Filled.CheckedChanged
        If CB_Rec_Filled.Checked = True Then
            CB_Rec_circle.Checked = False
        End If
        If CB_Rec_Isolines.Checked = False And CB_Rec_Filled.Checked = False And CB_Rec_circle.Checked = False Then
            CB_Rec_Filled.Checked = True
        End If
    End Sub

    Private Sub CB_Rec_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Rec_Isolines.CheckedChanged
        If CB_Rec_Isolines.Checked = True Then
            CB_Rec_circle.Checked = False
        End If
        If CB_Rec_Isolines.Checked = True Then
        End If
        If CB_Rec_Isolines.Checked = False And CB_Rec_Filled.Checked = False And CB_Rec_circle.Checked = False Then
            CB_Rec_Isolines.Checked = True
        End If
    End Sub


    Private Sub CB_Rec_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Rec_circle.CheckedChanged
        If CB_Rec_circle.Checked = True Then
            CB_Rec_Isolines.Checked = False
            CB_Rec_Filled.Checked = False
        End If
        If CB_Rec_Isolines.Checked = False And CB_Rec_Filled.Checked = False And CB_Rec_circle.Checked = False Then
            CB_Rec_circle.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The min and max spin boxes are enabled only while the shared level is checked.
    ''' </summary>
    Private Sub CB_All_Same_Level_CheckedChanged(sender As Object, e As EventArgs) Handles CB_All_Same_Level.CheckedChanged
        NUD_minlevel.Enabled = CB_All_Same_Level.Checked
        NUD_maxlevel.Enabled = CB_All_Same_Level.Checked
        If CB_All_Same_Level.Checked = True Then
            ' Both colours are fully opaque (alpha 255): the darker one is used when checked, the
            ' lighter one otherwise.
            Btn_ADPlevel.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Else
            Btn_ADPlevel.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(104, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CB_All_Same_Level for the recalculated levels. The colour change and the enabling do
    ''' not depend on each other, so their order does not matter.
    ''' </summary>
    Private Sub CB_All_Same_Level_Rec_CheckedChanged(sender As Object, e As EventArgs) Handles CB_All_Same_Level_Rec.CheckedChanged
        If CB_All_Same_Level_Rec.Checked = True Then
            Btn_ADPlevel_recal.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Else
            Btn_ADPlevel_recal.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(104, Byte), Integer))
        End If
        NUD_minlevel_recal.Enabled = CB_All_Same_Level_Rec.Checked
        NUD_maxlevel_recal.Enabled = CB_All_Same_Level_Rec.Checked
    End Sub

    ''' <summary>
    ''' ResizeEnd fires once after a drag, so the plots are not redrawn for every size in between.
    ''' </summary>
    Private Sub XRAY_PF_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        redraw_xipf_exp()
    End Sub

    Private Sub ExportToCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToCSVToolStripMenuItem.Click
        export_graph_to_csv(Chart_corr, "BkG_Graph_data")
    End Sub

    ''' <summary>
    ''' Each series with more than one point becomes an X;Y column pair. If series A has 5 points
    ''' and B has 3, there are 5 rows, and rows 4 and 5 hold "-; -; " for B.
    ''' </summary>
    Private Sub export_graph_to_csv(lechart As System.Windows.Forms.DataVisualization.Charting.Chart, filename As String)
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Title = "Save your data as CSV file...."
        If DirName_TORVATRO IsNot Nothing Then
            saveFileDialog1.InitialDirectory = DirName_TORVATRO
        End If
        saveFileDialog1.FileName = filename
        saveFileDialog1.Filter = "csv files (*.csv)|*.csv"
        Dim afile As IO.StreamWriter
        Dim newline As String
        If (saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Dim sel_filename As String
            sel_filename = IO.Path.GetFullPath(saveFileDialog1.FileName)
            afile = New System.IO.StreamWriter(sel_filename)
            afile.WriteLine("File generated by TORVATRO-software")
            newline = ""
            For Each serie In lechart.Series
                If serie.Points.Count > 1 Then
                    ' Every pair is headed by the X-axis title of the first chart area, followed
                    ' by the series name.
                    newline = newline + lechart.ChartAreas.Item(0).AxisX.Title + " ;" + serie.Name + ";"
                End If
            Next
            afile.WriteLine(newline)
            Dim nbpt As Integer = 0
            For Each serie In lechart.Series
                ' nbpt counts every series, including single-point ones that are written nowhere.
                If nbpt < serie.Points.Count Then nbpt = serie.Points.Count
            Next
            debut_PGB("Writing csv file", 0, 0)
            For curpt = 0 To nbpt - 1
                active_PGB(curpt, nbpt, 0, 0)
                newline = ""
                For Each serie In lechart.Series
                    If serie.Points.Count > 1 Then
                        If curpt < serie.Points.Count Then
                            ' Only the first Y value is written, and both values are rounded to 5
                            ' decimals.
                            newline = newline + Math.Round(serie.Points(curpt).XValue, 5).ToString + "; " + Math.Round(serie.Points(curpt).YValues(0), 5).ToString + "; "
                        Else
                            newline = newline + "-; -; "
                        End If
                    End If
                Next
                afile.WriteLine(newline)
            Next
            afile.Close()
            fin_PGB()


            Dim a As String = "The file has been saved"
            Dim b As Boolean = False
            Dim c As Boolean = False
            ' This MessageBox is a class with a public constructor and ShowDialog, not the static
            ' Windows Forms MessageBox, which cannot be instantiated.
            Dim msgb As New MessageBox(a, b, c, "succes")
            Dim answer As DialogResult = msgb.ShowDialog

            If answer = Windows.Forms.DialogResult.Yes Then
            ElseIf answer = Windows.Forms.DialogResult.No Then

            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all five menu buttons, and the sender's Name chooses the tab.
    ''' </summary>
    Private Sub Btn_menu_Corrections_Click(sender As Object, e As EventArgs) Handles Btn_menu_Corrections.Click,
                                        Btn_menu_ADVCorrections.Click,
                                        Btn_menu_Analyze.Click,
                                        Btn_menu_Plotting.Click,
                                        Btn_menu_Results.Click
        Try
            Call color_bouton_menu(FlowLayoutPanel10, 0)
            ' ctrl is typed Object, so ForeColor and FlatAppearance are resolved at run time; the
            ' TypeOf test limits this to buttons.
            For Each ctrl In FlowLayoutPanel10.Controls
                If TypeOf (ctrl) Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next

            Dim BartoMove As Button = sender
            Dim couleur_alterne As Color
            ' An opaque copy of the clicked button's back colour marks it as active, both as text
            ' colour and as a 1-pixel border.
            couleur_alterne = Color.FromArgb(255, BartoMove.BackColor)
            BartoMove.ForeColor = couleur_alterne
            BartoMove.FlatAppearance.BorderColor = couleur_alterne
            BartoMove.FlatAppearance.BorderSize = 1
            ' The match is on the Name string, so a renamed button matches no case and leaves the
            ' tab unchanged.
            Select Case BartoMove.Name
                Case "Btn_menu_Corrections"
                    Tab_Control_XRAY.SelectedTab = TAB_Corrections
                Case "Btn_menu_ADVCorrections"
                    Tab_Control_XRAY.SelectedTab = TAB_ADVCorrections
                Case "Btn_menu_Analyze"
                    Tab_Control_XRAY.SelectedTab = TAB_Analyze
                Case "Btn_menu_Plotting"
                    Tab_Control_XRAY.SelectedTab = TAB_Plotting
                Case "Btn_menu_Results"
                    Tab_Control_XRAY.SelectedTab = TAB_Results
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub XRAY_PF_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
    End Sub

    ''' <summary>
    ''' MouseMove only resizes the form, so the plots are redrawn once the pointer leaves the grip.
    ''' </summary>
    Private Sub btn_resize_MouseLeave(sender As Object, e As EventArgs)
        redraw_xipf_exp()
    End Sub

    Private Sub NUD_rang1a_ValueChanged(sender As Object, e As EventArgs) Handles NUD_rang1a.ValueChanged
        ' Keeps rang1a at or below rang1b. Assigning Value raises this handler again, and the
        ' second pass finds the condition false.
        If NUD_rang1a.Value > NUD_rang1b.Value Then NUD_rang1a.Value = NUD_rang1b.Value
    End Sub

    Private Sub NUD_rang1b_ValueChanged(sender As Object, e As EventArgs) Handles NUD_rang1b.ValueChanged
        If NUD_rang1b.Value < NUD_rang1a.Value Then NUD_rang1b.Value = NUD_rang1a.Value
        ' Keeps rang2 at most rang1b - 1, so lowering rang1b also lowers rang2. If rang1b goes
        ' from 10 to 6 while rang2 is 8, rang2 becomes 5.
        If NUD_rang2.Value > NUD_rang1b.Value - 1 Then NUD_rang2.Value = NUD_rang1b.Value - 1

    End Sub

    Private Sub NUD_rang2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_rang2.ValueChanged
        ' Applies the same cap when rang2 itself changes: with rang1b at 10, rang2 cannot exceed
        ' 9.
        If NUD_rang2.Value > NUD_rang1b.Value - 1 Then NUD_rang2.Value = NUD_rang1b.Value - 1

    End Sub

End Class

Public Structure Board ' Creates a structure that holds the current X and Y coordinates of the piece we are viewing, its Label, and who currently owns it as a string
    Dim posX As Integer
    Dim posY As Integer
    Dim owner As String
    ''' <summary>
    ''' Label is a reference type, so copies of a Board share one control, while posX, posY and
    ''' owner are copied by value.
    ''' </summary>
    Dim lbl As Label
End Structure

Public Structure LegalMove ' Creates a structure that holds the future X and Y coordinates of the piece we are viewing
    Dim posX As Integer
    Dim posY As Integer
End Structure

Public Structure Best ' Used to calculate best score and best move, contains the LegalMove and Score
    Dim Move As LegalMove
    Dim Score As Integer
End Structure

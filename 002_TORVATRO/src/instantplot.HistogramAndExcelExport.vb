' Event handlers and exporters for a plotting form that sits beside a histogram chart, a
' curve-selection tree, a value grid and a map view. Checkbox and radio handlers keep the option
' controls consistent with each other, for example by switching off integration when circle mode
' or the disorientation-axis plot is chosen. A check-limit rule keeps the tree at no more than
' eight curves. Export paths write the grid as space-separated text or send the cartesian chart to
' an .xlsx file. The remaining buttons pass work to routines outside this file, such as redrawing,
' refreshing the tree or replaying map clicks.
Imports System.CodeDom.Compiler
Imports TORVATRO.Public_Functions
Imports LiveCharts
Imports LiveCharts.Defaults
Imports LiveCharts.Wpf
Imports System.IO
Imports TORVATRO.Maps_module

Partial Public Class instantplot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' treetext is set only when the box becomes checked, so unchecking it leaves whatever value
    ''' was stored before.
    ''' </summary>
    Private Sub CB_currentmap_CheckedChanged(sender As Object, e As EventArgs) Handles CB_currentmap.CheckedChanged
        If CB_currentmap.Checked Then
            treetext = "currentmap"
        End If
    End Sub
    ''' <summary>
    ''' Circle mode cannot be combined with integration or custom points. Both boxes are cleared
    ''' before they are disabled, so neither can stay checked while greyed out.
    ''' </summary>
    Private Sub RBtnCircle_CheckedChanged(sender As Object, e As EventArgs) Handles RBtnCircle.CheckedChanged
        If RBtnCircle.Checked Then
            CB_Integration.Checked = False
            CB_custom_point_instant_plot.Checked = False
            CB_Integration.Enabled = False
            CB_custom_point_instant_plot.Enabled = False
        Else
            CB_Integration.Enabled = True
            CB_custom_point_instant_plot.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' The four numeric boxes are copied straight onto the axis limits of the first chart area, so
    ''' the histogram is rescaled without being recomputed.
    ''' </summary>
    Private Sub btn_redraw_histo_Click(sender As Object, e As EventArgs) Handles btn_redraw_histo.Click
        Chart_instantplot.ChartAreas(0).AxisX.Minimum = NUD_Xmin.Value
        Chart_instantplot.ChartAreas(0).AxisX.Maximum = NUD_Xmax.Value
        Chart_instantplot.ChartAreas(0).AxisY.Minimum = NUD_Ymin.Value
        Chart_instantplot.ChartAreas(0).AxisY.Maximum = NUD_Ymax.Value
    End Sub

    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
    End Sub

    Private Sub SaveasPngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveasPngToolStripMenuItem.Click
        save_as_png()
    End Sub

    Private Sub btn_small_help_Click(sender As Object, e As EventArgs) Handles btn_small_help.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=mbqapawHqNo")
    End Sub

    ''' <summary>
    ''' The handler counts checked child nodes across every parent, skipping the three category
    ''' captions. When the ninth one is checked, that node is unchecked again and a notice is shown.
    ''' Unchecking raises AfterCheck once more, but the count then stays at eight or below, so the
    ''' nested call ends without acting.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_instant_plot.AfterCheck
        Dim n_checked As Integer = 0
        For Each parentNode As TreeNode In TreeView_instant_plot.Nodes
            For Each childeNode As TreeNode In parentNode.Nodes
                If (childeNode.Checked And childeNode.Text <> "On Pixels" And childeNode.Text <> "On Grains" And
                    childeNode.Text <> "On Plotted Maps") Then
                    n_checked = n_checked + 1
                    If n_checked > 8 Then
                        childeNode.Checked = False
                        Dim msgText As String = "8 curves maximum"
                        Dim result As DialogResult
                        Dim form = New MessageBox(msgText, False, False, "echec")
                        result = form.ShowDialog
                        If result = System.Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        ElseIf result = System.Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                        Exit Sub
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub btn_refresh_list_Click(sender As Object, e As EventArgs) Handles btn_refresh_list.Click
        treeviewrefresh()
    End Sub

    ''' <summary>
    ''' The default name points into DirName_TORVATRO. The user can still pick another folder in the
    ''' dialog before anything is written.
    ''' </summary>
    Private Sub SaveValuesInTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveValuesInTextFileToolStripMenuItem.Click
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog1.FileName = DirName_TORVATRO + "\Instant_Graph.txt"
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Dim file_path_text As String = System.IO.Path.GetFullPath(SaveFileDialog1.FileName)
            Dim file_name_text As String = System.IO.Path.GetFileName(SaveFileDialog1.FileName)
            Using sw As New StreamWriter(file_path_text)
            Dim strdata As String
            strdata = ""
            ' The header line puts each column caption in brackets with spaces turned into
            ' underscores, so a caption stays a single token. For example, "Angle (deg)" is
            ' written as " [Angle_(deg)]".
            For i = 0 To DataGridView_instantplot.ColumnCount - 1
                strdata = strdata + " [" + DataGridView_instantplot.Columns(i).HeaderText.Replace(" ", "_") + "]"
            Next
            sw.WriteLine(strdata)

            Dim Columndata As String

            ' Each grid row becomes one line of cell texts, each preceded by a space, in the same
            ' column order as the header.
            For i = 0 To DataGridView_instantplot.RowCount - 1
                Columndata = ""
                For j = 0 To DataGridView_instantplot.ColumnCount - 1
                    Columndata = Columndata + " " + DataGridView_instantplot.Rows(i).Cells(j).Value.ToString
                Next
                sw.WriteLine(Columndata)
            Next
            sw.Close()
            End Using
            Dim msgText As String = "The file " + file_name_text + " has been saved successfully"
            Dim result As DialogResult
            Dim form = New MessageBox(msgText, False, False, "succes")
            result = form.ShowDialog
            If result = System.Windows.Forms.DialogResult.Yes Then
            ElseIf result = System.Windows.Forms.DialogResult.No Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' This runs on both check and uncheck. Choices on plotted maps and on grains are cleared
    ''' because the axis plot applies only to pixel curves.
    ''' </summary>
    Private Sub CB_show_dis_axis_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_dis_axis.CheckedChanged
        For Each parentNode As TreeNode In TreeView_instant_plot.Nodes
            If parentNode.Text = "On Plotted Maps" Then
                For Each childeNode As TreeNode In parentNode.Nodes
                    childeNode.Checked = False
                Next
            End If
            If parentNode.Text = "On Grains" Then
                For Each childeNode As TreeNode In parentNode.Nodes
                    childeNode.Checked = False
                Next
            End If
            ' Pixel children are scanned in order while a running count of checked nodes is kept.
            ' Once a second checked node is met, it is unchecked and the notice is shown, so the
            ' first checked option wins.
            If parentNode.Text = "On Pixels" Then
                Dim checked_disorientation_axis As Integer = 0
                For Each childeNode As TreeNode In parentNode.Nodes
                    If childeNode.Checked Then
                        checked_disorientation_axis += 1
                    End If
                    If checked_disorientation_axis > 1 Then
                        childeNode.Checked = False
                        Dim msgText As String = "The disorientation axis plot can be plot only for " +
                                "one of the disorientation Point-to-Point or from Initial Point" + vbCrLf +
                                "Uncheck the box ""Plot the disorientation axis too"" to preserve your selection"
                        Dim result As DialogResult
                        Dim form = New MessageBox(msgText, False, False, "info")
                        result = form.ShowDialog
                        If result = Windows.Forms.DialogResult.Yes Then
                        ElseIf result = Windows.Forms.DialogResult.No Then
                        End If
                    End If
                    ' Checks "Disorientation From Initial point" only if no sibling is checked.
                    If checked_disorientation_axis = 0 Then
                        If childeNode.Text = "Disorientation From Initial point" AndAlso Not parentNode.Nodes.Cast(Of TreeNode)().Any(Function(n) n.Checked) Then childeNode.Checked = True
                    End If
                Next
            End If
        Next
        ' Integration is turned off here as well, matching the circle-mode and in-sample handlers.
        If CB_Integration.Checked Then CB_Integration.Checked = False
    End Sub

    ''' <summary>
    ''' Checking in-sample forces the axis option on, which in turn runs the tree cleanup above if
    ''' that box changes state. It also turns integration off.
    ''' </summary>
    Private Sub CB_in_sample_CheckedChanged(sender As Object, e As EventArgs) Handles CB_in_sample.CheckedChanged
        If CB_in_sample.Checked Then
            CB_show_dis_axis.Checked = True
            CB_Integration.Checked = False
        End If
    End Sub

    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView_instant_plot.Click

    End Sub

    Private Sub btn_redraw_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        draw_full_map_integration()
    End Sub

    Private Sub SaveToExcelFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToExcelFileToolStripMenuItem.Click
        export_to_excel()
    End Sub

    Private Sub btn_save_excel_Click(sender As Object, e As EventArgs) Handles btn_save_excel.Click
        export_to_excel()
    End Sub


    ''' <summary>
    ''' The menu item and the button both end up here, so the two exports behave the same way.
    ''' </summary>
    Private Sub export_to_excel()
        Using dialog As New SaveFileDialog()
            dialog.Filter = "Excel File (*.xlsx)|*.xlsx"
            dialog.Title = "Save Excel File"
            dialog.DefaultExt = "xlsx"

            ' The default name joins the file's base name directly to a yyyyMMdd_HHmmss timestamp
            ' with no separator between them. A new export therefore does not reuse an earlier
            ' name.
            dialog.FileName = H5TORVATRO_File_Info.filename_sans_ext + DateTime.Now.ToString("yyyyMMdd_HHmmss") + ".xlsx"
            If dialog.ShowDialog() = DialogResult.OK Then
                ' The progress display opens before the chart is written and closes once the
                ' export call returns.
                debut_PGB("Exporting to Excel", 0, 0)

                ' The spreadsheet is built from the cartesian chart, not from the grid that the
                ' text export uses.
                Chart_to_Excel.ExportLiveChartsToExcel(CartesianChart_instantplot, dialog.FileName)
                fin_PGB()

                Dim msgText As String = "The file: " + dialog.FileName + " has been saved in your working directory."
                Dim result As DialogResult
                Dim form = New MessageBox(msgText, True, True, "succes")
                result = form.ShowDialog
                If result = Windows.Forms.DialogResult.Yes Then
                ElseIf result = System.Windows.Forms.DialogResult.No Then
                End If

            End If
        End Using
    End Sub

    ''' <summary>
    ''' The four trim coordinates and the plot button are enabled or disabled together, so
    ''' custom-point plotting is reachable only while this box is checked.
    ''' </summary>
    Private Sub CB_custom_point_instant_plot_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_point_instant_plot.CheckedChanged
        If CB_custom_point_instant_plot.Checked Then
            NUD_trim_X1_CC.Enabled = True
            NUD_trim_Y1_CC.Enabled = True
            NUD_trim_X2_CC.Enabled = True
            NUD_trim_Y2_CC.Enabled = True
            btn_plothisto.Enabled = True
        Else
            NUD_trim_X1_CC.Enabled = False
            NUD_trim_Y1_CC.Enabled = False
            NUD_trim_X2_CC.Enabled = False
            NUD_trim_Y2_CC.Enabled = False
            btn_plothisto.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The two clicks of a line, at the custom points. A click arrives with plain EventArgs
    ''' (keyboard, or Mono's mouse), which PictureBox1_MouseDown takes as it is.
    ''' </summary>
    Private Sub btn_plothisto_Click(sender As Object, e As EventArgs) Handles btn_plothisto.Click
        ' The same sender and arguments are passed twice in a row, standing in for the two
        ' successive clicks that mark a line.
        EBSD_Interface.PictureBox1_MouseDown(sender, e)
        EBSD_Interface.PictureBox1_MouseDown(sender, e)
    End Sub

End Class

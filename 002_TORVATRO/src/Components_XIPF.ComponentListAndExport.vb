' Manages a list of texture components held in lo_Components. It shows each component as a
' coloured, checked line in a ListView, loads the selected component back into the edit controls,
' saves the whole list to a text file, and exports Chart1 as a PNG file or a clipboard bitmap. The
' ListView is rebuilt in lo_Components order, so a list index picks the component at the same
' position. Other handlers toggle controls for list and single modes, fill the reference-frame and
' citation labels for a reference code, and set the ODF-mode spread range that InNudRange clamps
' against. Both chart exports enlarge and restyle Chart1 for the output, then restore it.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This event is raised on deselection as well as selection, so the fields are also filled from
    ''' the item losing selection. Any exception is swallowed and leaves the remaining fields as
    ''' they were. An example is an index past the end of lo_Components. Phase and spread values
    ''' are shown limited to the NumericUpDown range.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object,
        e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' The event index is used directly as a position in lo_Components, which matches only
        ' while the ListView was built by actualise_liste_composante_new in the same order.
        Dim i As Integer
        i = e.ItemIndex

        Try
            Dim c As Texture_Component
            c = lo_Components(i)
            ' The three conditions are mutually exclusive, so one block fills the fields:
            ' Euler-range fibre (Fibre without Miller_Fibre), Miller fibre, and single orientation
            ' (no Fibre).
            If c.Fibre = True And c.Miller_Fibre = False Then
                Me.Btn_color.BackColor = c.Couleur
                Me.TB_NAME.Text = c.Nom
                Me.CB_Symbol.SelectedItem = c.Symbole
                Me.NUDPhase.Value = InNudRange(Me.NUDPhase, CDec(c.Num_Phase))
                Me.NUD_Spread.Value = InNudRange(Me.NUD_Spread, CDec(c.Spread))
                ' For an Euler-range fibre the P boxes hold the lower bounds and the max boxes the
                ' upper bounds. Index 0 goes to TB_P1, 1 to TB_P0 and 2 to TB_P2, the same mapping
                ' used for the Euler angles below.
                Me.TB_P1.Text = c.min(0).ToString
                Me.TB_P0.Text = c.min(1).ToString
                Me.TB_P2.Text = c.min(2).ToString
                Me.TB_P1max.Text = c.max(0).ToString
                Me.TB_P0max.Text = c.max(1).ToString
                Me.TB_P2max.Text = c.max(2).ToString
                Me.CB_SampleSymIdeal.SelectedItem = c.Component_Sample_Symmetry
                ' The fibre box plus the Euler radio mark this kind in the controls, which
                ' distinguishes it from the Miller fibre below, where RB_Miller is checked
                ' instead.
                Me.CB_fibre.Checked = True
                Me.RB_Euler.Checked = True
            End If

            If c.Miller_Fibre = True And c.Fibre = True Then
                Me.Btn_color.BackColor = c.Couleur
                Me.TB_NAME.Text = c.Nom
                Me.CB_Symbol.SelectedItem = c.Symbole
                Me.NUDPhase.Value = InNudRange(Me.NUDPhase, CDec(c.Num_Phase))
                Me.NUD_Spread.Value = InNudRange(Me.NUD_Spread, CDec(c.Spread))
                ' A Miller fibre shows its two Miller triplets and its Euler angles but no bounds,
                ' so the max boxes keep whatever an earlier selection put there.
                Me.TB_Mu.Text = c.uvw(0).ToString
                Me.TB_Mv.Text = c.uvw(1).ToString
                Me.TB_Mw.Text = c.uvw(2).ToString
                Me.TB_Mh.Text = c.hkl(0).ToString
                Me.TB_Mk.Text = c.hkl(1).ToString
                Me.TB_Ml.Text = c.hkl(2).ToString
                Me.TB_P1.Text = c.Euler(0).ToString
                Me.TB_P0.Text = c.Euler(1).ToString
                Me.TB_P2.Text = c.Euler(2).ToString
                Me.CB_SampleSymIdeal.SelectedItem = c.Component_Sample_Symmetry
                Me.CB_fibre.Checked = True
                Me.RB_Miller.Checked = True
            End If

            If c.Fibre = False Then
                Me.Btn_color.BackColor = c.Couleur
                Me.TB_NAME.Text = c.Nom
                Me.CB_Symbol.SelectedItem = c.Symbole
                Me.NUDPhase.Value = InNudRange(Me.NUDPhase, CDec(c.Num_Phase))
                Me.NUD_Spread.Value = InNudRange(Me.NUD_Spread, CDec(c.Spread))
                Me.TB_Mu.Text = c.uvw(0).ToString
                Me.TB_Mv.Text = c.uvw(1).ToString
                Me.TB_Mw.Text = c.uvw(2).ToString
                Me.TB_Mh.Text = c.hkl(0).ToString
                Me.TB_Mk.Text = c.hkl(1).ToString
                Me.TB_Ml.Text = c.hkl(2).ToString
                Me.TB_P1.Text = c.Euler(0).ToString
                Me.TB_P0.Text = c.Euler(1).ToString
                Me.TB_P2.Text = c.Euler(2).ToString
                Me.CB_SampleSymIdeal.SelectedItem = c.Component_Sample_Symmetry
                ' Unlike the fibre cases, this branch unchecks CB_fibre, and it calls
                ' actualiseMiller only after every field has been loaded.
                Me.RB_Euler.Checked = True
                Me.CB_fibre.Checked = False
                actualiseMiller()
            End If
            c = Nothing
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Clamps v into the control's Minimum..Maximum, because assigning an out-of-range Value to a
    ''' NumericUpDown throws ArgumentOutOfRangeException, which would end the selection handler
    ''' early. With the ODF-mode spread range of 0 to 360, 400 becomes 360 and -5 becomes 0.
    ''' </summary>
    Private Function InNudRange(n As NumericUpDown, v As Decimal) As Decimal
        Return Math.Min(n.Maximum, Math.Max(n.Minimum, v))
    End Function

    Private Sub RB_list_CheckedChanged(sender As Object, e As EventArgs) Handles RB_list.CheckedChanged
        ' List mode enables the component combo and shows the rotation label and input. Leaving
        ' list mode disables and hides them again.
        If RB_list.Checked Then
            CB_Components.Enabled = True
            lbl_ECAE_rot.Visible = True
            NUD_rot_ECAE.Visible = True
        Else
            CB_Components.Enabled = False
            lbl_ECAE_rot.Visible = False
            NUD_rot_ECAE.Visible = False
        End If
    End Sub
    Private Sub RB_single_CheckedChanged(sender As Object, e As EventArgs) Handles RB_single.CheckedChanged
        ' CB_Ideal is usable only while single mode is selected.
        If RB_single.Checked Then
            CB_Ideal.Enabled = True
        Else
            CB_Ideal.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' For a reference code from 1 to 10, fills the reference-frame text, the citation text and the
    ''' second link's target, and picks the matching sample-symmetry entry. Any other code leaves
    ''' every control as it was.
    ''' </summary>
    Private Sub refsyslink(codeid As Integer)
        Select Case codeid
            Case 1
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                Me.LinkLabel1.Text = "L. S. Tóth, P. Gilormini, J. J. Jonas" & Chr(13) & "Acta Metallurgica 1988, 36, pp.3077-3091"
                Me.LinkLabel2.Text = "http://www.torvatro-software.example/help/tgj88.pdf"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                ' Codes 1, 2, 3 and 7 select the first sample-symmetry entry and the other codes
                ' select the fifth, so CB_SampleSymIdeal must hold at least five items or Items(4)
                ' throws.
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(0)
            Case 2
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                Me.LinkLabel1.Text = "J. Baczynski, J. J. Jonas" & Chr(13) & "Acta Materialia 1996, 44, pp.4273-4288"
                Me.LinkLabel2.Text = "http://www.torvatro-software.example/help/bj96.pdf"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(0)
            Case 3
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                Me.LinkLabel1.Text = "B. Nordara, L. S. Tóth, K. W. Neale" & Chr(13) & "Acta Materialia 2007, 55, pp.2695-2705"
                Me.LinkLabel2.Text = "http://www.torvatro-software.example/help/btn07a.pdf"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(0)
            Case 4
                TB_ref.Text = "RD||X - TD||Y - ND||Z"
                Me.LinkLabel1.Text = "Y. Zhou, K. W. Neale, L. S. Tóth" & Chr(13) & "Acta Metallurgica 1991, 11, pp.2921-2930"
                Me.LinkLabel2.Text = "http://www.torvatro-software.example/help/znt91.pdf"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(4)
            Case 5
                TB_ref.Text = "RD||X - TD||Y - ND||Z"
                Me.LinkLabel1.Text = "M. Hölscher, D. Raabe, K. Lücke" & Chr(13) & "Steel Research 1991, 62, pp.567-575"
                Me.LinkLabel2.Text = "http://www.torvatro-software.example/help/hrl91.pdf"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(4)
            Case 6
                TB_ref.Text = "RD||X - TD||Z - ND||Y"
                Me.LinkLabel1.Text = "B. Nordara, S. Biswas, D. I. Kim, L. S. Tóth, S. Suwas" & Chr(13) & "Acta Materialia 2009, 57, pp.5061-5077"
                Me.LinkLabel2.Text = "http://www.torvatro-software.example/help/bbk09.pdf"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(4)
            Case 7
                ' Code 7 has no reference: the citation and frame box are hidden, and LinkLabel2
                ' keeps the target left by the previous code.
                Me.LinkLabel1.Visible = False
                Me.TB_ref.Visible = False
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(0)
            Case 8
                TB_ref.Text = "RD||X - TD||Z - ND||Y"
                Me.LinkLabel1.Text = "J. Sidor, A. Miroux, R. Petrov, L. Kestens" & Chr(13) & "Acta Materialia 2008, 11, pp.2495-2507"
                Me.LinkLabel2.Text = "https://doi.org/10.1016/j.actamat.2008.01.042"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(4)
            Case 9
                ' Codes 9 and 10 show a single space instead of a frame description, while the box
                ' stays visible.
                TB_ref.Text = " "
                Me.LinkLabel1.Text = "G. D. Sathiaraj, A. Pukenas, W. Skrotzki" & Chr(13) & "Journal of Alloys and Compounds 2020, 826, 154183"
                Me.LinkLabel2.Text = "https://doi.org/10.1016/j.jallcom.2020.154183"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(4)
            Case 10
                TB_ref.Text = " "
                Me.LinkLabel1.Text = "J.-H. Kim et al." & Chr(13) & "Materials Science and Engineering: A 2024, 908, 146695"
                Me.LinkLabel2.Text = "https://doi.org/10.1016/j.msea.2024.146695"
                Me.LinkLabel1.Visible = True
                Me.TB_ref.Visible = True
                Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(4)
        End Select
    End Sub

    Private Sub RB_Fibre_Eul_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs Check_Check on every check-state change. This can include the checks set item by item
    ''' while the list is rebuilt.
    ''' </summary>
    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        Call Check_Check()
    End Sub
    ''' <summary>
    ''' Writes every component of lo_Components to a text file the user picks, proposing
    ''' components.dat in DirName_TORVATRO. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim FILENUM As Integer
        FILENUM = FreeFile()
        Dim StreamWriter As StreamWriter
        Dim Fich As String = DirName_TORVATRO & "\components.dat"
        SaveFileDialog_components_xray.Filter = "dat files (*.dat)|*.dat"
        SaveFileDialog_components_xray.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_components_xray.FileName = Fich

        If SaveFileDialog_components_xray.ShowDialog = DialogResult.OK Then
            Fich = SaveFileDialog_components_xray.FileName
            StreamWriter = New StreamWriter(Fich)
            ' The header line is also shown in TB_ref. With 3 components it starts with "3
            ' components,New type file created the ", followed by the current day as
            ' day.month.year.
            Me.TB_ref.Text = lo_Components.Count.ToString & " components" & ",New type file created the " & DateTime.Now.ToString("dd.MM.yyyy")
            StreamWriter.WriteLine(Me.TB_ref.Text)
            ' The count line comes before the records, so its value must stay equal to the number
            ' of Write_text calls in the loop below.
            StreamWriter.WriteLine(Fill_Space(20, lo_Components.Count.ToString) & "'number of components ")
            For i = 0 To lo_Components.Count - 1
                ' Each component writes its own record to the shared writer, in list order.
                lo_Components(i).Write_text((StreamWriter), "")
            Next
            ' Closing flushes the buffered text to disk; without it the file could be left
            ' incomplete.
            StreamWriter.Close()

            Dim result As DialogResult
            result = New MessageBox("The components file has been created in the data directory", False, False, "info").ShowDialog

            Select Case result
                Case System.Windows.Forms.DialogResult.Yes
                Case System.Windows.Forms.DialogResult.No
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Exports Chart1 as a PNG file the user picks, after switching the chart to a print-friendly
    ''' white and black style at 1.5 times its size.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim style As Integer = 0
        ' 0 = save as png
        ' 1 = Copy to Clipboard
        ' 2 = print 
        Dim old_chartwidth As Integer
        Dim old_chartheight As Integer
        ' The original size is kept so the chart can return to its on-screen dimensions after the
        ' export.
        old_chartwidth = Chart1.Width
        old_chartheight = Chart1.Height

        ' Hiding the chart while it is enlarged and recoloured keeps the temporary look off the
        ' screen.
        Me.Chart1.Visible = False
        ' Assigning the scaled Double to an Integer rounds half to even: a width of 401 gives
        ' 601.5, which becomes 602.
        Me.Chart1.Width = Chart1.Width * 1.5
        Me.Chart1.Height = Chart1.Height * 1.5

        ' White backgrounds and black axes, grid lines, ticks, titles, labels and point labels
        ' replace the on-screen colours for the exported image.
        Me.Chart1.BackColor = Color.White
        Me.Chart1.ChartAreas(0).BackColor = Color.White
        Me.Chart1.BackColor = Color.White
        Me.Chart1.ChartAreas(0).BackColor = Color.White

        Me.Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
        Me.Chart1.Series(0).LabelForeColor = Color.Black

        ' Create an instance of the save file dialog.
        Dim saveDialog As New SaveFileDialog
        Dim temp As Bitmap

        If style = 0 Then
            ' sauvegarder en Png

            ' Set the Filter property.
            saveDialog.Title = "Save your Image picture as...."
            saveDialog.InitialDirectory = DirName_TORVATRO
            saveDialog.Filter = "Png files (*.png)|*.png"
            ' Only a confirmed dialog with a non-empty file name saves, and the image is written
            ' while the chart still has its enlarged size.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                If saveDialog.FileName <> String.Empty Then
                    Chart1.SaveImage(saveDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    If style = 0 Then
                        MsgBox("The graphic has been saved in the working directory", MsgBoxStyle.Information, Title:="A T E X - Info")
                    End If
                End If
            End If
        Else
            Chart1.SaveImage(DirName_TORVATRO & "\ChartComponents_Chart.png", System.Drawing.Imaging.ImageFormat.Png)
            ' copier dans le presse-papier
            Chart1.DrawToBitmap(temp, New Rectangle(0, 0, Chart1.Height, Chart1.Width))
            Clipboard.SetImage(temp)
        End If
        ' Restores the on-screen theme: transparent backgrounds, one light colour for axes, grid,
        ' ticks, titles and labels, and a separate light colour for point labels. These are the
        ' same values as the restore block in CopyToClipboardToolStripMenuItem_Click.
        Me.Chart1.BackColor = Color.Transparent
        Me.Chart1.ChartAreas(0).BackColor = Color.Transparent

        Me.Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)

        ' The size is restored before the chart is shown again, so the enlarged version never
        ' appears on screen.
        Me.Chart1.Width = old_chartwidth
        Me.Chart1.Height = old_chartheight
        Me.Chart1.Visible = True
    End Sub

    ''' <summary>
    ''' Copies Chart1 to the clipboard as a bitmap, using the same white and black restyle as the
    ''' PNG export but at twice the size.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Dim old_chartwidth As Integer
        Dim old_chartheight As Integer
        old_chartwidth = Chart1.Width
        old_chartheight = Chart1.Height

        Me.Chart1.Visible = False
        ' A 400 by 300 chart is drawn at 800 by 600 for the copy.
        Me.Chart1.Width = Chart1.Width * 2
        Me.Chart1.Height = Chart1.Height * 2
        Me.Chart1.BackColor = Color.White
        Me.Chart1.ChartAreas(0).BackColor = Color.White
        Me.Chart1.BackColor = Color.White
        Me.Chart1.ChartAreas(0).BackColor = Color.White

        Me.Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Me.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
        Me.Chart1.Series(0).LabelForeColor = Color.Black

        ' copier dans le presse-papier
        Dim temp As New Bitmap(Chart1.Width, Chart1.Height)
        Chart1.DrawToBitmap(temp, New Rectangle(0, 0, Chart1.Width, Chart1.Height))
        Clipboard.SetImage(temp)
        temp.Dispose()
        ' Uses the same restore values as the PNG export, then the original size and visibility.
        Me.Chart1.BackColor = Color.Transparent
        Me.Chart1.ChartAreas(0).BackColor = Color.Transparent

        Me.Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Me.Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)

        Me.Chart1.Width = old_chartwidth
        Me.Chart1.Height = old_chartheight
        Me.Chart1.Visible = True
    End Sub

    ''' <summary>
    ''' initval_Components runs each time the form raises Enter, not only on first display.
    ''' </summary>
    Private Sub Components_XIPF_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        Call initval_Components()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the current contents of lo_Components.
    ''' </summary>
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_actu_res.Click
        Call actualise_liste_composante_new(ListView1)
    End Sub
    ''' <summary>
    ''' Clears the given ListView and adds one text line per component in lo_Components order, each
    ''' coloured with the component's Couleur and checked. An empty list leaves the view empty.
    ''' </summary>
    Public Sub actualise_liste_composante_new(lalistview As ListView)
        Dim imax As Integer = 0
        lalistview.Clear()
        Dim choseafficher As String
        If lo_Components.Count > 0 Then
            ' imax is advanced before use, so it starts at -1 and then equals the index of the
            ' item just added, which is also the component's index in lo_Components.
            imax = -1
            For Each ba As Texture_Component In lo_Components

                imax += 1
                With ba
                    ' Single orientations show [uvw](hkl), the Euler angles rounded to two
                    ' decimals, then symbol, spread, phase number and sample symmetry; both values
                    ' of Miller_Compo give this layout. Euler angles 35.264, 45 and 0 appear as
                    ' (35.26, 45, 0), in the current culture's number format.
                    If .Fibre = False Then
                        If .Miller_Compo = True Then
                            choseafficher = .Nom + ": [" + .uvw(0).ToString + " " + .uvw(1).ToString + " " + .uvw(2).ToString + "](" + .hkl(0).ToString + " " + .hkl(1).ToString + " " + .hkl(2).ToString + ") (" + Math.Round(.Euler(0), 2).ToString + ", " + Math.Round(.Euler(1), 2).ToString + ", " + Math.Round(.Euler(2), 2).ToString + ") " + .Symbole + " " + .Spread.ToString + " Ph. " + .Num_Phase.ToString + " " + .Component_Sample_Symmetry
                        Else
                            choseafficher = .Nom + ": [" + .uvw(0).ToString + " " + .uvw(1).ToString + " " + .uvw(2).ToString + "](" + .hkl(0).ToString + " " + .hkl(1).ToString + " " + .hkl(2).ToString + ") (" + Math.Round(.Euler(0), 2).ToString + ", " + Math.Round(.Euler(1), 2).ToString + ", " + Math.Round(.Euler(2), 2).ToString + ") " + .Symbole + " " + .Spread.ToString + " Ph. " + .Num_Phase.ToString + " " + .Component_Sample_Symmetry
                        End If
                    ' A Miller fibre shows its first triplet in brackets when
                    ' Miller_Fibre_direction is set and in parentheses otherwise. It joins that
                    ' triplet to the bracketed second one with // when Miller_Fibre_para is set
                    ' and with _|_ otherwise. The sample symmetry is not listed.
                    ElseIf .Miller_Fibre = True Then
                        If .Miller_Fibre_direction = True Then
                            If .Miller_Fibre_para = True Then
                                choseafficher = .Nom + ": [" + .uvw(0).ToString + " " + .uvw(1).ToString + " " + .uvw(2).ToString + "] // [" + .hkl(0).ToString + " " + .hkl(1).ToString + " " + .hkl(2).ToString + "] " + .Symbole + " " + .Spread.ToString + " Ph. " + CStr(.Num_Phase)
                            Else
                                choseafficher = .Nom + ": [" + .uvw(0).ToString + " " + .uvw(1).ToString + " " + .uvw(2).ToString + "] _|_ [" + .hkl(0).ToString + " " + .hkl(1).ToString + " " + .hkl(2).ToString + "] " + .Symbole + " " + .Spread.ToString + " Ph. " + CStr(.Num_Phase)
                            End If
                        Else
                            If .Miller_Fibre_para = True Then
                                choseafficher = .Nom + ": (" + .uvw(0).ToString + " " + .uvw(1).ToString + " " + .uvw(2).ToString + ") // [" + .hkl(0).ToString + " " + .hkl(1).ToString + " " + .hkl(2).ToString + "] " + .Symbole + " " + .Spread.ToString + " Ph. " + CStr(.Num_Phase)
                            Else
                                choseafficher = .Nom + ": (" + .uvw(0).ToString + " " + .uvw(1).ToString + " " + .uvw(2).ToString + ") _|_ [" + .hkl(0).ToString + " " + .hkl(1).ToString + " " + .hkl(2).ToString + "] " + .Symbole + " " + .Spread.ToString + " Ph. " + CStr(.Num_Phase)
                            End If
                        End If
                    Else
                        ' Euler-range fibres list each min-max pair rounded to two decimals. A min
                        ' of 10.456 and a max of 90 give 10.46-90 for that angle, written with the
                        ' current culture's decimal separator.
                        choseafficher = .Nom + ": (" + Math.Round(.min(0), 2).ToString + "-" + Math.Round(.max(0), 2).ToString + ", " + Math.Round(.min(1), 2).ToString + "-" + Math.Round(.max(1), 2).ToString + ", " + Math.Round(.min(2), 2).ToString + "-" + Math.Round(.max(2), 2).ToString + ") " + .Symbole + " " + .Spread.ToString + " Ph. " + .Num_Phase.ToString
                    End If
                    lalistview.Items.Add(choseafficher)
                    ' Items are reached by imax rather than by the object Add returns. This works
                    ' because the list was cleared first, so indexes start at 0.
                    lalistview.Items(imax).ForeColor = .Couleur
                    ' Every rebuilt item starts checked, whatever its state before the rebuild.
                    lalistview.Items(imax).Checked = True
                End With
            Next
        End If

    End Sub


    ''' <summary>
    ''' Switches the form to ODF mode. It highlights this button, shows the EBSD button in the other
    ''' colour, hides the EBSD panel and the nearest option, and sets the spread range to 0 to 360
    ''' with a value of 20.
    ''' </summary>
    Private Sub btn_Mode_ODF_Click(sender As Object, e As EventArgs) Handles btn_Mode_ODF.Click
        ' palette de  couleur created with http://colorschemedesigner.com/csd-3.5/#ltOTxtX-MdS50
        btn_Mode_ODF.ForeColor = Drawing.Color.GreenYellow
        btn_Mode_ODF.FlatAppearance.BorderColor = Drawing.Color.GreenYellow
        btn_Mode_EBSD.ForeColor = Drawing.Color.DodgerBlue
        btn_Mode_EBSD.FlatAppearance.BorderColor = Drawing.Color.DodgerBlue
        Panel_EBSD.Visible = False
        ' Minimum and Maximum are set before Value, so 20 already lies inside the range when it is
        ' assigned. This is also the range InNudRange clamps spread values to when a component is
        ' selected.
        NUD_Spread.Minimum = 0
        NUD_Spread.Maximum = 360
        NUD_Spread.Value = 20
        CB_nearest.Visible = False
    End Sub

End Class

' Keeps the component checkbox states, the chosen ideal sample symmetry and the chosen phase
' symmetry in shared variables that other code reads, and lets the user pick a color, open a link
' and validate numeric text boxes. makepngchart restyles Chart1 to black on white and enlarges it,
' saves a PNG, then restores the on-screen colors and size in a Finally block. btn_save_Click
' writes the reference text box to a .dat file. The PNG export and the save default to the
' DirName_TORVATRO folder.
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    Private Sub ListView1_ItemChecked(ByVal sender As Object, _
                  ByVal e As System.Windows.Forms.ItemCheckedEventArgs) _
                  Handles ListView_compo_ebsd.ItemChecked

        'Get a reference to the current item.
        Dim my_ListView_compo_ebsd As ListViewItem

        ' Every item is rescanned on each check event, not just e.Item, so prm_comp_check always
        ' mirrors the whole list; it needs at least as many slots as there are items, indexed by
        ' item position.
        For Each my_ListView_compo_ebsd In ListView_compo_ebsd.Items

            'Check the item being tested to see if the corresponding checkbox 
            'is checked, and store its state.
            If ListView_compo_ebsd.Items(my_ListView_compo_ebsd.Index).Checked Then
                prm_comp_check(my_ListView_compo_ebsd.Index) = True
            Else
                prm_comp_check(my_ListView_compo_ebsd.Index) = False

            End If

        Next

    End Sub
    ''' <summary>
    ''' The clicked link is only marked visited; the address opened is the text of LinkLabel2.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Determine which link was clicked within the LinkLabel.
        Me.LinkLabel1.Links(LinkLabel1.Links.IndexOf(e.Link)).Visited = True
        ' Open the link given by the text of LinkLabel2.
        System.Diagnostics.Process.Start(Me.LinkLabel2.Text)
    End Sub
    Private Sub Btn_color_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles Btn_color.Click
        ' Cancelling the dialog leaves the button color unchanged.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_color.BackColor = ColorDialog1.Color
        End If
    End Sub

    ' ----------------Make EBSD Chart as PNG file--------------------  
    Private Sub makepngchart(flag As Integer)

        ' The original size is kept so the Finally block can put it back.
        Dim save_width As Integer = Chart1.Width
        Dim save_height As Integer = Chart1.Height
        ' The chart is hidden while it is resized and recolored, so the temporary export styling
        ' is not shown on screen.
        Chart1.Visible = False

        ' increase dimensions of chart
        Chart1.Width = 1.5 * Chart1.Width
        ' The Double product is rounded when stored as Integer. For example, a width of 401 gives
        ' 601.5, which is stored as 602.
        Chart1.Height = 1.5 * Chart1.Height


        ' top & bottom
        Chart1.BackColor = Color.White

        ' Chart area
        Chart1.ChartAreas(0).BackColor = Color.White

        ' 1. save chart with white background  
        Chart1.BackColor = Color.White

        ' Only Series(0) gets black labels; the label colors of any other series are left as they
        ' are.
        Chart1.ChartAreas(0).BackColor = Color.White
        Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Black
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
        Chart1.Series(0).LabelForeColor = Color.Black


        Dim my_saveFileDialog As New SaveFileDialog()
        Try

        ' With flag 0 the user picks the path. Any other value writes ChartComponents_Chart.png
        ' straight into DirName_TORVATRO with no dialog, replacing an existing file.
        If flag = 0 Then
            my_saveFileDialog.Title = "Save your Image picture as...."
            my_saveFileDialog.InitialDirectory = DirName_TORVATRO
            my_saveFileDialog.Filter = "Png files (*.png)|*.png"
            If my_saveFileDialog.ShowDialog() = DialogResult.OK Then
                If my_saveFileDialog.FileName <> String.Empty Then
                    Chart1.SaveImage(my_saveFileDialog.FileName, ImageFormat.Png)
                    ' The confirmation appears only after a save; it does not appear when the
                    ' dialog is cancelled or the name is empty.
                    If flag = 0 Then MsgBox("The graphic has been saved in the working directory", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "A T E X - Info")
                End If
            End If
        Else
            Chart1.SaveImage(DirName_TORVATRO & "\ChartComponents_Chart.png", ImageFormat.Png) ' workflow, no gui, the chart is saved to the workflow directory 
        End If

        Finally
        ' 2. save chart back to black background  
        Chart1.BackColor = Color.Transparent

        ' The Finally block runs even if SaveImage throws. The exception still propagates, but the
        ' display colors, size and visibility are restored first. The restored colors are fixed
        ' values, so any other colors set before the call are replaced.
        Chart1.ChartAreas(0).BackColor = Color.Transparent
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)

        ' Series labels return to a color different from the axis color.
        Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)


        ' end save chart back to black background

        Chart1.Width = save_width
        Chart1.Height = save_height
        Chart1.Visible = True
        End Try
    End Sub ' make PNG file

    ''' <summary>
    ''' The function returns True only for trimmed numeric text within the inclusive bounds, and
    ''' shows the result as the box color. For example, with bounds 0 and 90, " 45 " gives
    ''' DodgerBlue and True, while "95" or "abc" gives OrangeRed and False.
    ''' </summary>
    Function checkTB(letext As String, borneinf As Single, bornesup As Single, leTB As TextBox) As Boolean
        checkTB = True
        Dim ns As String = leTB.Text.ToString
        ns = Trim(ns)
        If Not (IsNumeric(ns)) Or ns = "" Then ' caractere no numerique ou vide...
            leTB.BackColor = Color.OrangeRed
            checkTB = False
            Exit Function
        Else
            If Val(ns) < borneinf Or Val(ns) > bornesup Then
                leTB.BackColor = Color.OrangeRed
                checkTB = False


                Exit Function
            End If
        End If
        leTB.BackColor = Color.DodgerBlue
        checkTB = True

    End Function

    Private Sub CB_SampleSymIdeal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_SampleSymIdeal.SelectedIndexChanged
        ' The selected item object is stored as it is; nothing is converted.
        PRM_IDEAL_SAMPLE_SYM = CB_SampleSymIdeal.SelectedItem
    End Sub

    Private Sub NUDPhase_ValueChanged(sender As Object, e As EventArgs) Handles NUDPhase.ValueChanged
        ' NUDPhase counts from 1 but LesSyms is indexed from 0, so phase 1 reads LesSyms(0).
        lasymchoisi = ModulepublicDeclarations.lo_EBSD.LesSyms(NUDPhase.Value - 1)
    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim f As Integer = FreeFile()
        Dim file_name As String = DirName_TORVATRO & "\components.dat"
        Dim fw As System.IO.StreamWriter
        Dim ans As System.Windows.Forms.DialogResult
        SaveFileDialog_components_ebsd.Filter = "dat files (*.dat)|*.dat"
        SaveFileDialog_components_ebsd.InitialDirectory = DirName_TORVATRO
        ' The dialog proposes components.dat in the working directory as the default name.
        SaveFileDialog_components_ebsd.FileName = file_name

        If SaveFileDialog_components_ebsd.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            file_name = SaveFileDialog_components_ebsd.FileName
            ' StreamWriter overwrites any existing file and writes TB_ref.Text followed by a
            ' newline.
            fw = New IO.StreamWriter(file_name)
            fw.WriteLine(TB_ref.Text)
            fw.Close()

            Dim message1 As String = "The components file has been created in the data directory"
            Dim MyMessageBox As MessageBox = New MessageBox(message1, False, False, "info")
            ans = MyMessageBox.ShowDialog()
            ' Both answers end the handler, so the reply to this project MessageBox does not
            ' change what happens afterwards.
            If ans = DialogResult.Yes Then
            ElseIf ans = DialogResult.No Then
                Exit Sub
            End If

        End If
    End Sub
End Class

' Two toolbar handlers on the pole-figure form open secondary plot windows. The sphere button
' needs a selected figure: it checks La_Figure_Marque, fetches that figure from Lo_xipf_trace and
' passes it to laboule for plotting. The instant-plot button refreshes check state, closes
' instantgraph, sets it to type 1 and shows it again.
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripBtn_Boule_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Boule.Click
        Dim la_figure As Pole_Figure
        Dim xipftraceasser
        Dim receivedBtn As DialogResult
        Dim texte As String
        Dim table As System.Data.DataTable
        Dim MyMessageBox As MessageBox


        ' La_Figure_Marque is 1-based, so a value below 1 means no figure is selected; every
        ' dialog result leads to the same exit.
        If La_Figure_Marque < 1 Then
            texte = "Please select one pole figure (click on it)."
            MyMessageBox = New MessageBox(texte, False, False, "info")
            receivedBtn = MyMessageBox.ShowDialog()
            If receivedBtn = DialogResult.Yes Or receivedBtn = DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If
        ' The marker is shifted to a 0-based index, and an empty slot ends the handler with no
        ' message.
        If Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1) Is Nothing Then
            Exit Sub
        End If
        la_figure = Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1)
        Me.Cursor = Cursors.WaitCursor
            laboule.Show()
            laboule.sequenceplot(la_figure)
            Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only calls checkcheckstate, and no Handles clause attaches it to a control here.
    ''' </summary>
    Private Sub ToolStripBtn_FindOr_Click(sender As Object, e As EventArgs)
        checkcheckstate()
    End Sub

    Private Sub ToolStrip_InstantPlot_Click(sender As Object, e As EventArgs) Handles ToolStrip_InstantPlot.Click
        Dim nbrow As Integer

        checkcheckstate()

        nbrow = DataGridView_PoleFig.SelectedCells.Count
        Try
            ' Any exception from Close is swallowed, so the handler always goes on to select type
            ' 1 and show the window.
            instantgraph.Close()
        Catch ex As Exception
        End Try
        instantgraph.select_type(1)


        instantgraph.Show()

    End Sub

End Class

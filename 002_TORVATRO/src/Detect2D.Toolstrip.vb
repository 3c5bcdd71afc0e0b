Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows which buttons of the plotting tool strip are on, with a lighter background, as in
    ''' the IPF and pole figure windows.
    ''' </summary>
    Private Sub checkcheckstate()
        For Each boutton As ToolStripButton In ToolStrip2.Items.OfType(Of ToolStripButton)()
            If boutton.CheckState = CheckState.Checked Then
                boutton.BackColor = Drawing.Color.FromArgb(255, 68, 76, 84)
            Else
                boutton.BackColor = Drawing.Color.FromArgb(255, 38, 46, 54)
            End If
        Next boutton
    End Sub

End Class

''' <summary>
''' Defines UserControl_Map, whose left tool strip panel click handler takes no action.
''' </summary>
Public Class UserControl_Map

    Private Sub ToolStripContainer1_LeftToolStripPanel_Click(sender As Object, e As EventArgs)

    End Sub

End Class

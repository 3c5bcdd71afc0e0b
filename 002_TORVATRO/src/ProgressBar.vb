''' <summary>
''' The load handler is attached through Handles MyBase.Load, and neither of the two handlers runs
''' any statement.
''' </summary>
Public Class ProgressBar

    Private Sub PB_progress_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub ProgressBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub




End Class

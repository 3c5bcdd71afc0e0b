''' <summary>
''' Lets the user drag the form by pressing the left mouse button on Label4 and moving it, and
''' offers close and minimize handlers. MouseDown stores the cursor's offset from the form's corner,
''' which MouseMove subtracts so the form keeps that offset.
''' </summary>
Public Class Simulations_Textures

    Private newpoint As New Point

    Private leX As Integer
    Private leY As Integer
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        ' With the cursor at (500,300) and the form at (400,250), the offset is (100,50).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY

            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class

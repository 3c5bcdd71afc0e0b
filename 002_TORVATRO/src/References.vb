''' <summary>
''' Lets the user drag the form with the left mouse button and offers close and minimize actions.
''' The mouse-down handler stores the cursor's offset from the form's corner in leX and leY, and the
''' move handler reuses that offset.
''' </summary>
Public Class References


    Private newpoint As New Point
    Dim leX, leY As Integer
    Private newsize As New Size
    Dim leW, leH As Integer

    Private Sub References_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then

            newpoint = MousePosition
            ' Subtracting the stored offset keeps the grab point under the cursor. For example,
            ' pressing at (500,300) on a form at (450,280) stores (50,20), so moving to (520,310)
            ' places the form at (470,290).
            newpoint.X = newpoint.X - leX
            newpoint.Y = newpoint.Y - leY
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

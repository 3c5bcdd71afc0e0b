''' <summary>
''' Drags the form with the left button over two panels, a label or a picture box, using an offset
''' saved on mouse-down; two buttons close or minimize it.
''' </summary>
Public Class material_database
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New Size, leW, leH As Integer
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Panel2.MouseDown, Label4.MouseDown, PictureBox14.MouseDown
        ' Stores the cursor's offset from the form's corner in screen coordinates, so the grabbed
        ' point stays under the cursor.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove, Panel2.MouseMove, Label4.MouseMove, PictureBox14.MouseMove
        If e.Button = MouseButtons.Left Then
            ' For example, a form at (100,50) pressed at (130,60) saves (30,10); moving the cursor
            ' to (200,90) puts the form at (170,80).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Small_Exit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Small_mini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class

''' <summary>
''' Lets the user drag the form by pressing and moving over either panel, the picture box or the
''' label, and close or minimize it with two buttons; MouseDown stores the cursor's offset into the
''' form in leX and leY, which MouseMove then subtracts.
''' </summary>
Public Class apt_get
    Private newpoint As New Point
    Private leX As Integer
    Private leY As Integer
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer
    Private Sub apt_get_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    'DEPLACER LA FORM DANS LA PANEL 
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, PictureBox14.MouseDown, Label4.MouseDown, Panel2.MouseDown

        ' Cursor at screen X 500 over a form at X 300 stores leX 200.
        Me.leX = MousePosition.X - Me.Location.X
        Me.leY = MousePosition.Y - Me.Location.Y

    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove, PictureBox14.MouseMove, Label4.MouseMove, Panel2.MouseMove

        ' Only left-button drags move the form.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' Cursor moved to X 520 gives form X 320, keeping the grab point under the cursor.
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If

    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Small_Exit.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs) Handles Btn_Small_mini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class

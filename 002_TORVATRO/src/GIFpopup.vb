''' <summary>
''' Shows a popup with pictures and a message label that can be dragged by its body, either picture
''' or the label, and shut with a small exit button.
''' </summary>
Public Class GIFpopup
    Private Sub GIFpopup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places PictureBox66 25 pixels below the form's top edge on load.
        PictureBox66.Location = New Point(0, 25)
    End Sub
    Dim newpoint As Point
    ''' <summary>
    ''' Cursor offset from the form's top-left corner, captured on mouse down and reused on each
    ''' left-button move.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As Size
    Dim leW As Integer
    Dim leH As Integer
    Dim leresize As Boolean
    Private Sub PictureBox66_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, PictureBox66.MouseDown, PictureBox1.MouseDown, lbl_message.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Small_Exit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub PictureBox66_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, PictureBox66.MouseMove, PictureBox1.MouseMove, lbl_message.MouseMove
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        newpoint = MousePosition
        newpoint.X -= leX
        newpoint.Y -= leY
        Me.Location = newpoint
    End Sub


End Class

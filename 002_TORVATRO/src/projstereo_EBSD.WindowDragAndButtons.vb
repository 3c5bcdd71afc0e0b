' Lets the form be dragged with the left mouse button held over its panels, picture box or label,
' and adds close and minimize buttons.
Imports System.Drawing.Imaging

Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove, PictureBox14.MouseMove, Panel2.MouseMove, Label4.MouseMove
        '鼠标移动
        If e.Button = MouseButtons.Left Then
            ' The new top-left is the screen cursor minus leX and leY, e.g. cursor (500,300) with
            ' leX 20 and leY 10 gives (480,290).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Small_Exit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs) Handles Btn_Small_mini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class

''' <summary>
''' Runs a borderless window with its own drag, minimize, maximize/restore and corner resize
''' handling, and no startup logic. A mouse press on the title panel stores the grip offset in leX
''' and leY, and each move with the left button held keeps that offset under the cursor. leresize
''' records whether the last toggle filled the screen.
''' </summary>
Public Class SHEET_ECAE

    Private newpoint As New System.Drawing.Point
    ''' <summary>
    ''' Cursor offset from the form's top-left corner, set on press and used during the drag.
    ''' </summary>
    Private leX As Integer
    Private leY As Integer
    Private newsize As New System.Drawing.Size
    Private leW As Integer
    Private leH As Integer
    ''' <summary>
    ''' False means the next maximize click fills the primary working area; True means it restores.
    ''' </summary>
    Private leresize As Boolean = False

    Private Sub SHEET_ECAE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Moving with the left button held places the form at the cursor minus the stored offset.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then

            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint

        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim large_reduite As Integer
        Dim haut_reduite As Integer

        If leresize = False Then
            large_reduite = Screen.PrimaryScreen.WorkingArea.Width
            haut_reduite = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = haut_reduite
            Me.Width = large_reduite
            leresize = True
        Else

            haut_reduite = System.Windows.Forms.Screen.FromControl(Me).Bounds.Size.Height
            large_reduite = System.Windows.Forms.Screen.FromControl(Me).Bounds.Size.Width
            ' Shrinks by 100 and shifts by 40 only if the height is within 80 pixels of the full
            ' screen bounds.
            If (Math.Abs(Me.Height - haut_reduite) < 80) Then

                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub btn_resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' Width and height are the cursor's distance from the form's corner, so dragging
            ' resizes from the bottom right.
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)

        End If
    End Sub

    Private Sub btn_resize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)

        End If
    End Sub

End Class

' Lets the user drag the window by Label4, close or minimize it, open the properties INI file in
' the program Windows associates with it, and rerun readpropini and initval.
Imports System.IO
Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        ' Stores the cursor's offset from the form's top-left corner at the press, so MouseMove
        ' can keep that offset fixed while dragging.
        Me.leX = MousePosition.X - Me.Location.X
        Me.leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        ' Pressed at (300,200) with the form at (250,180), the offset is (50,20); moving the
        ' cursor to (400,260) places the form at (350,240).
        If e.Button = Windows.Forms.MouseButtons.Left Then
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


    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        Try
            ' The shell opens the file with its associated program; any failure shows the message
            ' instead of propagating.
            Process.Start(mypath + "\INI_FILE_TORVATRO_properties.ini")
        Catch ex As Exception
            MsgBox("I can not find your txt file editor, go in the directory where ATOM is installed and open the file INI_FILE_TORVATRO_properties.ini manualy", , "A T E X - Info")
        End Try
    End Sub

    Private Sub btn_refresh_Click(sender As Object, e As EventArgs) Handles btn_refresh.Click
        readpropini()
        initval()
    End Sub


End Class

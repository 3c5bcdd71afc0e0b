Partial Public Class PROF_Imports
    ' Bouge le formulaire 
    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner, so dragging moves the form
    ''' without jumping.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If


    End Sub

End Class

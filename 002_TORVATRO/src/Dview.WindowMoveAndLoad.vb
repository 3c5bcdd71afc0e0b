' Lets the user drag the form with the mouse, close or minimize it through small buttons, and on
' load sets first combo entries, a colour, hides a label and runs sequenceplot, plus
' sequenceplot_2 when CB_3D_Lunettes is checked.
Imports System.Windows.Threading
Imports System.Threading
Imports Lumenera

Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    Public WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's screen offset from the form corner; cursor at 500 with form at 450
        ' gives leX 50.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' Subtracting the stored offset keeps the grab point under the cursor while dragging.
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Dview_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Items(0) throws if a combo box has no items.
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
        lacouleur = Windows.Media.Color.FromArgb(255, 239, 236, 202)
        Lbl_hkl.Visible = False
        sequenceplot()

        ' Runs only when the checkbox is already checked at load time.
        If CB_3D_Lunettes.Checked Then sequenceplot_2()

    End Sub

End Class

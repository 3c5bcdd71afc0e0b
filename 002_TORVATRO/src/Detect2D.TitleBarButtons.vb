' Drags the form by Label4 and closes or minimizes it from title-bar buttons. Mouse-down stores
' the cursor's offset from the form corner in leX and leY, which mouse-move reuses while the left
' button is held.
Imports System.Drawing.Drawing2D

Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow

Imports NationalInstruments
Imports NationalInstruments.DAQmx

Imports Lumenera
Imports Lumenera.LucamCameraProperty
Imports Lumenera.LucamVideoFormat
Imports Lumenera.LucamStreamState



Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"
#End Region

#Region "TOOL CONTAINER CONTROL"
    Private Sub Panel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then

            newpoint = Control.MousePosition
            ' The offset keeps the grab point fixed: cursor (500,300) with offset (20,10) places
            ' the form at (480,290).
            newpoint.X -= leX
            newpoint.Y -= leY

            Location = newpoint
        End If

    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region


End Class

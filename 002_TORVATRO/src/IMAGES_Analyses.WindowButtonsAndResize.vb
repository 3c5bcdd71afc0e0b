' Gives the image-analysis form its own window controls: close, minimise and maximise buttons,
' moving the window by dragging a panel, and resizing it by dragging a grip. After each size
' change the picture box is set to the size of Panel_Image and the current image is redrawn.
' Window dragging relies on leX/leY, which the mouse-down handler stores and the mouse-move
' handler reads. The maximise button toggles on leresize, and leMinW/leMinH set the smallest size
' a grip drag can produce. The form also holds integer convolution kernels in 3x3, 5x5 and 7x7
' sizes.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting


Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Point = System.Drawing.Point
Imports Accord.Math
Imports Accord.Math.Geometry
Imports PROCESS_VIDEO_Functions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports NationalInstruments

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    Dim myPen_rect As New Pen(Color.GreenYellow, 2)
    Dim FS_Intersepts As New Font("Arial", 11, FontStyle.Bold)
    Dim Camera_Running As Boolean = False
    Dim i_compteur As Integer = 0
    Dim nbzoomcount As Integer = 0
    Dim nbclick As Integer = 0
    Dim Nb_Intersec(11) As Integer
    Dim Lg_Intersec(11) As Single
    Dim Facteur_Joints As Single = 1
    ''' <summary>
    ''' The three 3x3 high-pass kernels each sum to 1, so flat areas keep their brightness while
    ''' edges are boosted.
    ''' </summary>
    Public Kernel_HighPass_3x3_ligth(,) As Integer = {{1, -2, 1}, {-2, 5, -2}, {1, -2, 1}}
    Public Kernel_HighPass_3x3_Medium(,) As Integer = {{0, -1, 0}, {-1, 5, -1}, {0, -1, 0}}
    Public Kernel_HighPass_3x3_Heavy(,) As Integer = {{-1, -1, -1}, {-1, 9, -1}, {-1, -1, -1}}
    Public Kernel_HighPass_5x5_ligth(,) As Integer = {{-1, 0, 1, 0, -1}, {0, 3, -6, 3, 0}, {1, -6, 13, -6, 1}, {0, 3, -6, 3, 0}, {-1, 0, 1, 0, -1}}
    Public Kernel_HighPass_5x5_Medium(,) As Integer = {{0, -1, 2, -1, 0}, {-1, 3, -8, 3, -1}, {2, -8, 21, -8, 2}, {-1, 3, -8, 3, -1}, {0, -1, 2, -1, 0}}
    Public Kernel_HighPass_5x5_Heavy(,) As Integer = {{0, -1, 1, -1, 0}, {-1, 2, -4, 2, -1}, {1, -4, 13, -4, 1}, {-1, 2, -4, 2, -1}, {0, -1, 1, -1, 0}}
    Public Kernel_HighPass_7x7_ligth(,) As Integer = {{0, -1, 1, -2, 1, -1, 0}, {-1, 4, -6, 9, -6, 4, -1}, {1, -6, 13, -25, 13, -6, 1}, {-2, 9, -25, 53, -25, 9, -2}, {1, -6, 13, -25, 13, -6, 1}, {-1, 4, -6, 9, -6, 4, -1}, {0, -1, 1, -2, 1, -1, 0}}
    Public Kernel_HighPass_7x7_Medium(,) As Integer = {{0, -1, 0, -1, 0, -1, 0}, {-1, 2, -3, 5, -3, 2, -1}, {0, -3, 8, -30, 8, -3, 0}, {-1, 5, -30, 97, -30, 5, -1}, {0, -3, 8, -30, 8, -3, 0}, {-1, 2, -3, 5, -3, 2, -1}, {0, -1, 0, -1, 0, -1, 0}}
    Public Kernel_HighPass_7x7_Heavy(,) As Integer = {{0, -1, 0, -2, 0, -1, 0}, {-1, 1, -3, 2, -3, 1, -1}, {0, -3, 3, -7, 3, -3, 0}, {-2, 2, -7, 45, -7, 2, -2}, {0, -3, 3, -7, 3, -3, 0}, {-1, 1, -3, 2, -3, 1, -1}, {0, -1, 0, -2, 0, -1, 0}}
    ''' <summary>
    ''' The low-pass kernels are not normalised: the 3x3 ones sum to 16, 10 and 9. A filter using
    ''' them must divide by that sum to keep the overall brightness.
    ''' </summary>
    Public Kernel_LowPass_3x3_ligth(,) As Integer = {{1, 2, 1}, {2, 4, 2}, {1, 2, 1}}
    Public Kernel_LowPass_3x3_Medium(,) As Integer = {{1, 1, 1}, {1, 2, 1}, {1, 1, 1}}
    Public Kernel_LowPass_3x3_Heavy(,) As Integer = {{1, 1, 1}, {1, 1, 1}, {1, 1, 1}}
    Public Kernel_LowPass_5x5_ligth(,) As Integer = {{1, 1, 1, 1, 1}, {1, 4, 4, 4, 1}, {1, 4, 12, 4, 1}, {1, 4, 4, 4, 1}, {1, 1, 1, 1, 1}}
    Public Kernel_LowPass_5x5_Medium(,) As Integer = {{5, 5, 5, 5, 5}, {5, 8, 8, 8, 5}, {5, 8, 16, 8, 5}, {5, 8, 8, 8, 5}, {5, 5, 5, 5, 5}}
    Public Kernel_LowPass_5x5_Heavy(,) As Integer = {{1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}}
    Public Kernel_LowPass_7x7_ligth(,) As Integer = {{2, 2, 2, 2, 2, 2, 2}, {2, 9, 9, 9, 9, 9, 2}, {2, 9, 24, 24, 24, 9, 2}, {2, 9, 24, 192, 24, 9, 2}, {2, 9, 24, 24, 24, 9, 2}, {2, 9, 9, 9, 9, 9, 2}, {2, 2, 2, 2, 2, 2, 2}}
    Public Kernel_LowPass_7x7_Medium(,) As Integer = {{1, 1, 1, 1, 1, 1, 1}, {1, 2, 2, 2, 2, 2, 1}, {1, 2, 4, 4, 4, 2, 1}, {1, 2, 4, 32, 4, 2, 1}, {1, 2, 4, 4, 4, 2, 1}, {1, 2, 2, 2, 2, 2, 1}, {1, 1, 1, 1, 1, 1, 1}}
    Public Kernel_LowPass_7x7_Heavy(,) As Integer = {{1, 1, 1, 1, 1, 1, 1}, {1, 1, 1, 1, 1, 1, 1}, {1, 1, 1, 1, 1, 1, 1}, {1, 1, 1, 1, 1, 1, 1}, {1, 1, 1, 1, 1, 1, 1}, {1, 1, 1, 1, 1, 1, 1}, {1, 1, 1, 1, 1, 1, 1}}

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' The module-level reference to this form is cleared before closing, so it no longer
        ' points at a disposed form.
        ModulepublicDeclarations.lo_OPTI = Nothing
        ' The graph window is closed only when its form instance exists and already has a window
        ' handle.
        If Not My.Forms.m_instantgraph Is Nothing And (instantgraph.IsHandleCreated = True) Then
            instantgraph.Close()
        End If
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between filling the screen's working area and a smaller, offset window.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim laScreen As Screen = Screen.FromControl(Me)
        Dim H As Integer
        Dim W As Integer
        If leresize = False Then
            W = laScreen.WorkingArea.Width
            H = laScreen.WorkingArea.Height
            ' The working area leaves out the taskbar, so the window fills the usable space
            ' starting at the screen's origin.
            Me.Location = laScreen.Bounds.Location
            Me.Height = H
            Me.Width = W
            leresize = True
        Else
            H = Screen.FromControl(Me).Bounds.Size.Height
            W = Screen.FromControl(Me).Bounds.Size.Width
            ' The window shrinks only if it is close to full screen height. Example: on a 1080 px
            ' screen a 1040 px window differs by 40, which is under 80, so it becomes 940 px tall
            ' and is placed 40 px in from the corner.
            If Math.Abs(Me.Height - H) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(laScreen.Bounds.Location.X + 40, laScreen.Bounds.Location.Y + 40)
            End If
            leresize = False
        End If
        ' Maximising sets the picture box to the panel's size right away, without waiting for the
        ' resize events.
        PictureBox1.Size = Panel_Image.Size
    End Sub
    Dim newpoint As New Point()
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' The new size runs from the form's top-left corner to the cursor, with a floor of
            ' 900x800. Example: form at (100,50) and cursor at (700,600) gives 600x550, which is
            ' raised to 900x800.
            Me.Size = New Size(Math.Max(newpoint.X - Me.Location.X, leMinW), Math.Max(newpoint.Y - Me.Location.Y, leMinH))
        End If
    End Sub
    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' The final size is applied again on release, so the last cursor position is used.
            Me.Size = New Size(Math.Max(newpoint.X - Me.Location.X, leMinW), Math.Max(newpoint.Y - Me.Location.Y, leMinH))
        End If
    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores where the cursor sits inside the form, so dragging keeps the same grab point.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' Example: grabbed 20,10 px inside the form, cursor now at (520,310), so the form
            ' moves to (500,300).
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Dim newsize As New Size()
    Dim leMinW As Integer = 900
    Dim leMinH As Integer = 800
    Dim leresize As Boolean = False
    Private Sub Microscope_Optique_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' The menu buttons are laid out again, and the picture box is matched to its panel before
        ' the current image is redrawn at the new size.
        resize_bouton_menu(Me.FlowLayoutPanel10, 0, 3000)
        PictureBox1.Width = Panel_Image.Width
        PictureBox1.Height = Panel_Image.Height
        redraw(image_actuelle)
    End Sub
    Private Sub Microscope_Optique_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        ' Repeats the sync after a drag-resize ends, so the picture box matches the panel's final
        ' size.
        PictureBox1.Width = Panel_Image.Width
        PictureBox1.Height = Panel_Image.Height
        redraw(image_actuelle)

    End Sub
    Private Sub Microscope_Optique_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing releases the module reference and the current image.
        ModulepublicDeclarations.lo_OPTI = Nothing
        image_actuelle = Nothing
    End Sub

End Class

''' <summary>
''' Lets the user drag the window by a panel, close or minimize it, and open one fixed video page
''' per link label. Dragging works as a pair of handlers: a mouse-down records where the cursor sits
''' relative to the form's top-left corner in leX and leY, and each later mouse move with the left
''' button held puts the form back under the cursor at that same offset. Every link handler follows
''' one pattern: it marks the clicked link as visited, then passes a hard-coded web address to
''' Process.Start so the system's registered handler opens it. The drag offsets are the only state
''' the handlers share.
''' </summary>
Public Class Video

    ''' <summary>
    ''' Reused on every move event as scratch space for the new window position, so no new Point has
    ''' to be kept between events.
    ''' </summary>
    Dim newpoint As New Point
    ''' <summary>
    ''' Screen-space offset of the cursor from the form's top-left corner, captured at mouse-down
    ''' and read on every drag move; both stay zero until the first mouse-down.
    ''' </summary>
    Dim leX As Integer, leY As Integer
    Dim newsize As New Size
    Dim leW As Integer, leH As Integer

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' MousePosition and Location are both screen coordinates, so the difference is the grab
        ' point inside the window. For example, with the form at (100, 50) and the press at screen
        ' (130, 60), leX becomes 30 and leY becomes 10.
        Me.leX = MousePosition.X - Me.Location.X
        Me.leY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Moves the form only while the left button is held. Continuing the example, a cursor at (200,
    ''' 90) gives a new location of (170, 80), which keeps the grab point 30 by 10 inside the form.
    ''' If no mouse-down ran first, the offsets are zero and the form's corner snaps to the cursor.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' The offset has to be subtracted from the cursor position. Without it, the form's
            ' corner would jump to the cursor on the first move instead of staying where it was
            ' grabbed.
            newpoint.X -= leX : newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    ''' <summary>
    ''' Close raises the form's closing events first. Dispose then releases the form and its
    ''' controls, so the instance must not be shown again after this runs.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only the window state changes. The location and the drag offsets stay as they are, so a
    ''' later restore shows the form where it was.
    ''' </summary>
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Link_EBSD_import_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Link_EBSD_import.LinkClicked
        ' IndexOf finds the clicked link's position in the label's own Links collection, and
        ' setting Visited on that entry makes the label draw it in its visited colour. Because
        ' e.Link comes from this collection, the index is found and the lookup does not go out of
        ' range.
        Me.Link_EBSD_import.Links(Me.Link_EBSD_import.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=LZp4Uxr6CCI&t=0s"
        ' Process.Start returns as soon as the external handler is launched. The form keeps no
        ' reference to it and stays open.
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Me.LinkLabel4.Links(Me.LinkLabel4.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=wcfvsvvn1Rc&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Me.LinkLabel5.Links(Me.LinkLabel5.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=EXdjPIaVBcI&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Me.LinkLabel6.Links(Me.LinkLabel6.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=nJB18NCrMLM&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Me.LinkLabel8.Links(Me.LinkLabel8.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=ZeXHa2vwTnU&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Me.LinkLabel7.Links(Me.LinkLabel7.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=DiH0SN-63vc&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    ''' <summary>
    ''' The t query parameter asks the video site to start playback at that offset, here five
    ''' seconds in, while the handlers that use t=0s start from the beginning.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Me.LinkLabel13.Links(Me.LinkLabel13.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=9K1bXYv3v4k&t=5s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel12_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Me.LinkLabel12.Links(Me.LinkLabel12.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=4YoQnCfnsNA&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel11_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        Me.LinkLabel11.Links(Me.LinkLabel11.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=wyyD9QgfPig&t=4s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Me.LinkLabel10.Links(Me.LinkLabel10.Links.IndexOf(e.Link)).Visited = True
        ' This address has no t parameter, so the site chooses the start position itself.
        Dim webAddress As String = "https://www.youtube.com/watch?v=xPXaRYJ0H1I"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel9_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Me.LinkLabel9.Links(Me.LinkLabel9.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=LRd-AO0Sijs"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel16_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        Me.LinkLabel16.Links(Me.LinkLabel16.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=iJvLvxzH0Xs"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel15_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        Me.LinkLabel15.Links(Me.LinkLabel15.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=Qtj9yQ4KfZ8"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel17_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        Me.LinkLabel17.Links(Me.LinkLabel17.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=kaCgQeLk8Ic"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel14_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Me.LinkLabel14.Links(Me.LinkLabel14.Links.IndexOf(e.Link)).Visited = True
        ' The handler names are not in numeric order through the class. Each label is tied to its
        ' own handler only by its Handles clause, so changing an address means finding the handler
        ' by its label name.
        Dim webAddress As String = "https://www.youtube.com/watch?v=-PuWBL9CYeY&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel23_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel23.LinkClicked
        Me.LinkLabel23.Links(Me.LinkLabel23.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=-63i5fs3uxM&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel25_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel25.LinkClicked
        Me.LinkLabel25.Links(Me.LinkLabel25.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=mbqapawHqNo&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel26_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel26.LinkClicked
        Me.LinkLabel26.Links(Me.LinkLabel26.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=cyJAwmpiKBk&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel24_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel24.LinkClicked
        Me.LinkLabel24.Links(Me.LinkLabel24.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=A2hCsWDexwQ"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel28_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel28.LinkClicked
        Me.LinkLabel28.Links(Me.LinkLabel28.Links.IndexOf(e.Link)).Visited = True
        ' This one starts nine seconds into the video, a different offset from the neighbouring
        ' handlers.
        Dim webAddress As String = "https://www.youtube.com/watch?v=c5sOYAhVzJk&t=9s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel27_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel27.LinkClicked
        Me.LinkLabel27.Links(Me.LinkLabel27.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=xWPRmbV47D8&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel22_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel22.LinkClicked
        Me.LinkLabel22.Links(Me.LinkLabel22.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=ET2ifzfCZiA&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel21_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel21.LinkClicked
        Me.LinkLabel21.Links(Me.LinkLabel21.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=CZE8dChl-d0&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel20_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel20.LinkClicked
        Me.LinkLabel20.Links(Me.LinkLabel20.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=tcDKpPhj_aU"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel19_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked
        Me.LinkLabel19.Links(Me.LinkLabel19.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=OSHcv0R_A1Y&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel18_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked
        Me.LinkLabel18.Links(Me.LinkLabel18.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=WDxrvjNqY_A&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    ''' <summary>
    ''' Like the other link handlers, this one sets Visited before launching the address, so the
    ''' link is already shown as visited even if the external launch throws.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.LinkLabel1.Links(Me.LinkLabel1.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=5vo8d4swtDE"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.LinkLabel2.Links(Me.LinkLabel2.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=--LFl7DCZYs&t=0s"
        System.Diagnostics.Process.Start(webAddress)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Me.LinkLabel3.Links(Me.LinkLabel3.Links.IndexOf(e.Link)).Visited = True
        Dim webAddress As String = "https://www.youtube.com/watch?v=ziPrJVhEJiY&t=0s"
        ' Adding another video link means copying this pattern with a new label in the Handles
        ' clause, its own address, and the same visited-flag step before Process.Start.
        System.Diagnostics.Process.Start(webAddress)
    End Sub

End Class

' UserRect is a selection rectangle that the user edits on a PictureBox. SetPictureBox attaches
' the mouse and paint handlers. MouseDown records whether a handle or the interior was hit,
' MouseMove resizes or moves rect by the mouse delta, and Paint draws the rectangle with its
' handles and copies it into lerecttrim. Construction and drawing both depend on the flags
' flagtrim and flagtrimcancel. After each move the rectangle is kept at least 5 pixels wide and
' tall and is clamped inside the picture box.
Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting
Public Class selectionuser


End Class
Public Class UserRect

    Private Enum PosSizableRect
        UpMiddle
        LeftMiddle
        LeftBottom
        LeftUp
        RightUp
        RightMiddle
        RightBottom
        BottomMiddle
        None
    End Enum
    ''' <summary>
    ''' Shared by all instances, so each call to SetPictureBox replaces the box used by every
    ''' UserRect.
    ''' </summary>
    Public Shared mPictureBox As PictureBox
    Private rect As Rectangle
    Public allowDeformingDuringMovement As Boolean = False
    Private mIsClick As Boolean = False
    Private mMove As Boolean = False
    Private oldX As Integer
    Private oldY As Integer
    ''' <summary>
    ''' Side length in pixels of the square handles, each centred on its anchor point.
    ''' </summary>
    Private sizeNodeRect As Integer = 8
    Private mBmp As Bitmap = Nothing
    Private nodeSelected As PosSizableRect = PosSizableRect.None
    Private tool As New ToolTip
    Dim linex As Integer
    Dim liney As Integer
    Dim linex0 As Integer
    Dim liney0 As Integer
    Dim check As Boolean = False

    Public Property Name() As String
    Public Overrides Function ToString() As String
        Return Name
    End Function
    Private choice As String
    Private zoomfactor As Single = 1


    ''' <summary>
    ''' When either flag is set, rect stays an empty rectangle at the origin.
    ''' </summary>
    Public Sub New(ByVal r As Rectangle)

        If flagtrim = False And flagtrimcancel = False Then
            Me.rect = r
            Me.mIsClick = False
        End If

    End Sub

    Public Sub Draw(ByVal g As Graphics)
        If flagtrimcancel = False Then


            Using redPen As New Pen(Color.Red)
                g.DrawRectangle(redPen, rect)
            End Using
            ' check is set just before it is tested, so the handles and fill are drawn on every
            ' paint that reaches this point.
            check = True
            If check Then
                ' The loop includes None, for which GetRect returns an empty rectangle, so nothing
                ' is filled for it.
                For Each corner As PosSizableRect In [Enum].GetValues(GetType(PosSizableRect))
                    g.FillRectangle(Brushes.GhostWhite, GetRect(corner))
                Next
                Using bluePen As New Pen(Color.DodgerBlue, 2)
                    g.DrawRectangle(bluePen, rect)
                End Using

                ' An alpha of 64 out of 255 gives a translucent tint that leaves the image beneath
                ' visible.
                Using fillBrush As New SolidBrush(Color.FromArgb(64, Color.DodgerBlue.R, Color.DodgerBlue.G, Color.DodgerBlue.B))
                    g.FillRectangle(fillBrush, rect)
                End Using
                ' Each paint publishes the rectangle as drawn to lerecttrim.
                lerecttrim = rect


            End If
        End If
    End Sub

    Public Sub SetPictureBox(ByVal p As PictureBox)
        mPictureBox = p
        AddHandler mPictureBox.MouseDown, AddressOf mPictureBox_MouseDown
        AddHandler mPictureBox.MouseUp, AddressOf mPictureBox_MouseUp
        AddHandler mPictureBox.MouseMove, AddressOf mPictureBox_MouseMove
        AddHandler mPictureBox.Paint, AddressOf mPictureBox_Paint
    End Sub
    ''' <summary>
    ''' Drawing errors are written to the console instead of being raised from the paint event.
    ''' </summary>
    Private Sub mPictureBox_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Try
            Draw(e.Graphics)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    Private Sub mPictureBox_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        mIsClick = True
        nodeSelected = PosSizableRect.None
        ' The handle is hit-tested first. In MouseMove a selected handle takes priority over
        ' moving, even when the click is also inside rect.
        nodeSelected = GetNodeSelectable(e.Location)
        If rect.Contains(New Point(e.X, e.Y)) Then
            mMove = True
            check = True


        Else
            check = False
        End If


        oldX = e.X
        oldY = e.Y

    End Sub
    Private Sub mPictureBox_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub
    Private Sub mPictureBox_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        mIsClick = False
        mMove = False
    End Sub
    ''' <summary>
    ''' Every step applies the delta since the last event, then updates oldX and oldY. It undoes a
    ''' step that would make rect too small, clamps to the box, and repaints.
    ''' </summary>
    Private Sub mPictureBox_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)

        ChangeCursor(e.Location)

        If mIsClick Then
            ' A copy taken before the change, used to undo this step only.
            Dim rtempo As Rectangle = rect
            Select Case nodeSelected

                ' Left and top edges move the origin and shrink the size by the same delta, so the
                ' opposite edges stay put. For example, dragging by (+3, +2) moves X by 3 and
                ' reduces Width by 3.
                Case PosSizableRect.LeftUp
                    rect.X += e.X - oldX
                    rect.Width -= (e.X - oldX)
                    rect.Y += e.Y - oldY
                    rect.Height -= (e.Y - oldY)

                Case PosSizableRect.LeftMiddle
                    rect.X += e.X - oldX
                    rect.Width -= (e.X - oldX)

                Case PosSizableRect.LeftBottom
                    rect.Width -= (e.X - oldX)
                    rect.X += e.X - oldX
                    rect.Height += (e.Y - oldY)

                Case PosSizableRect.BottomMiddle
                    rect.Height += (e.Y - oldY)

                Case PosSizableRect.RightUp
                    rect.Width += (e.X - oldX)
                    rect.Y += e.Y - oldY
                    rect.Height -= (e.Y - oldY)

                Case PosSizableRect.RightBottom
                    rect.Width += (e.X - oldX)
                    rect.Height += (e.Y - oldY)

                Case PosSizableRect.RightMiddle
                    rect.Width += (e.X - oldX)

                Case PosSizableRect.UpMiddle
                    rect.Y += e.Y - oldY
                    rect.Height -= (e.Y - oldY)

                ' With no handle selected, an interior drag moves rect and shows its bounds in a
                ' tooltip. A middle-button drag started outside rect also moves it.
                Case Else
                    If mMove Then
                        'Move Rectangle

                        rect.X += e.X - oldX
                        rect.Y += e.Y - oldY
                        tool.ShowAlways = True
                        tool.ToolTipIcon = ToolTipIcon.Info
                        tool.ToolTipTitle = "Rect"
                        tool.UseAnimation = False
                        tool.SetToolTip(mPictureBox, "x =" & rect.X & ControlChars.NewLine &
                                         "y =" & rect.Y & ControlChars.NewLine &
                                         "width =" & rect.Width & ControlChars.NewLine &
                                         "height =" & rect.Height)
                    ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
                        rect.X += e.X - oldX
                        rect.Y += e.Y - oldY


                    End If
            End Select
            oldX = e.X
            oldY = e.Y
            ' A step that would leave a side under 5 pixels is dropped entirely.
            If rect.Width < 5 OrElse rect.Height < 5 Then
                rect = rtempo
            End If
            TestIfRectInsideArea()


            mPictureBox.Invalidate()
        End If


    End Sub
    ''' <summary>
    ''' While resizing, an edge pushed past 0 gives up the overflow from the size, so the far edge
    ''' stays fixed. While moving, only the position is clamped. An overflow past the right or
    ''' bottom is trimmed to end one pixel inside. Unless deforming is allowed, that also ends the
    ''' drag until the next MouseDown. For example, with a box 200 wide, X = 150 and Width = 60
    ''' becomes Width = 49.
    ''' </summary>
    Private Sub TestIfRectInsideArea()
        If rect.X < 0 Then
            If nodeSelected <> PosSizableRect.None Then
                rect.Width += rect.X
            End If
            rect.X = 0
        End If
        If rect.Y < 0 Then
            If nodeSelected <> PosSizableRect.None Then
                rect.Height += rect.Y
            End If
            rect.Y = 0
        End If
        If rect.Width <= 0 Then
            rect.Width = 1
        End If
        If rect.Height <= 0 Then
            rect.Height = 1
        End If
        If rect.X + rect.Width > mPictureBox.Width Then
            rect.Width = mPictureBox.Width - rect.X - 1
            If allowDeformingDuringMovement = False Then
                mIsClick = False
            End If
        End If
        If rect.Y + rect.Height > mPictureBox.Height Then
            rect.Height = mPictureBox.Height - rect.Y - 1
            If allowDeformingDuringMovement = False Then
                mIsClick = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Centres the square on (x, y). With sizeNodeRect = 8, an anchor at (20, 30) gives (16, 26, 8,
    ''' 8).
    ''' </summary>
    Private Function CreateRectSizableNode(ByVal x As Integer, ByVal y As Integer) As Rectangle
        Return New Rectangle(x - sizeNodeRect / 2, y - sizeNodeRect / 2, sizeNodeRect, sizeNodeRect)
    End Function
    Private Function GetRect(ByVal p As PosSizableRect) As Rectangle
        Select Case p
            Case PosSizableRect.LeftUp
                Return CreateRectSizableNode(rect.X, rect.Y)
            Case PosSizableRect.LeftMiddle
                ' Half the height is a Double that is rounded back to Integer. For example, Y = 10
                ' with Height = 5 gives 12.5, which rounds to even, so 12.
                Return CreateRectSizableNode(rect.X, rect.Y + rect.Height / 2)
            Case PosSizableRect.LeftBottom
                Return CreateRectSizableNode(rect.X, rect.Y + rect.Height)
            Case PosSizableRect.BottomMiddle
                Return CreateRectSizableNode(rect.X + rect.Width / 2, rect.Y + rect.Height)
            Case PosSizableRect.RightUp
                Return CreateRectSizableNode(rect.X + rect.Width, rect.Y)
            Case PosSizableRect.RightBottom
                Return CreateRectSizableNode(rect.X + rect.Width, rect.Y + rect.Height)
            Case PosSizableRect.RightMiddle
                Return CreateRectSizableNode(rect.X + rect.Width, rect.Y + rect.Height / 2)
            Case PosSizableRect.UpMiddle
                Return CreateRectSizableNode(rect.X + rect.Width / 2, rect.Y)
        End Select
    End Function
    ''' <summary>
    ''' Handles are tested in enum order and the first one containing the point wins, which decides
    ''' the handle when they overlap on a small rectangle.
    ''' </summary>
    Private Function GetNodeSelectable(ByVal p As Point) As PosSizableRect
        For Each corner As PosSizableRect In [Enum].GetValues(GetType(PosSizableRect))
            If GetRect(corner).Contains(p) Then Return corner
        Next
        Return PosSizableRect.None
    End Function
    Private Sub ChangeCursor(ByVal p As Point)
        mPictureBox.Cursor = GetCursor(GetNodeSelectable(p))

    End Sub
    ''' <summary>
    ''' Opposite corners share a diagonal cursor, and middle handles get a horizontal or vertical
    ''' one.
    ''' </summary>
    Private Function GetCursor(ByVal p As PosSizableRect) As System.Windows.Forms.Cursor
        Select Case p
            Case PosSizableRect.LeftUp
                Return Cursors.SizeNWSE
            Case PosSizableRect.LeftMiddle
                Return Cursors.SizeWE
            Case PosSizableRect.LeftBottom
                Return Cursors.SizeNESW
            Case PosSizableRect.BottomMiddle
                Return Cursors.SizeNS
            Case PosSizableRect.RightUp
                Return Cursors.SizeNESW
            Case PosSizableRect.RightBottom
                Return Cursors.SizeNWSE
            Case PosSizableRect.RightMiddle
                Return Cursors.SizeWE
            Case PosSizableRect.UpMiddle
                Return Cursors.SizeNS
            Case Else : Return Cursors.Default
        End Select
    End Function
End Class

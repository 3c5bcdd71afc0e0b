' Feeds pointer positions over the section pictures numbered 68 to 122 to the status strip and,
' while its form is open, to the live graph. It also lets twelve buttons each hold a colour picked
' through the shared ColorDialog1, and pushes the orientation under a section pixel to the 3D
' view. A mouse move first passes the section number and pointer to Remplit_StatusStrip, then
' passes the same pixel with a zero-based index to transfert_to_instantgraph_mouse_move.
' transfert_to_dview reads an orientation and a value for a pixel from lo_ODF_Sections and turns
' the value into a colour on that section's level range. It then arranges the two angles and the
' section's fixed angle by lo_ODF_Sections.Type and hands them all to Dview. The state these
' methods rely on is held outside them, in lo_ODF_Sections, ColorDialog1 and
' My.Forms.m_instantgraph.
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There is one handler per section picture, from 68 to 122. They share the same body and
    ''' differ only in ii. Adding a section picture needs another handler of this shape carrying its
    ''' own number.
    ''' </summary>
    Private Sub Pict_ODF_68_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_68.MouseMove
        ' ii is the section number given to the status strip. The live graph receives ii - 1 as a
        ' zero-based index, so section 68 becomes index 67.
        Dim ii As Integer = 68
        ' e.X and e.Y are pixels in the client area of the picture that raised the event, so they
        ' are measured from that picture's top-left corner. Widening them from Integer to Single
        ' in the PointF is exact for any pixel count a form can have.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' The live graph is updated only when its form exists and has a window handle. Otherwise
        ' only the status strip changes on mouse move.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' AndAlso stops at the first failed test, so IsHandleCreated is read only when the
            ' form reference exists, and a missing form raises no exception. A form that was
            ' closed and disposed has no handle, so it is skipped too even if the reference is
            ' still set. The graph call gets the integer pixel, not the PointF.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_69_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_69.MouseMove
        ' ii = 69 here, so the graph receives index 68. Only the literal in ii ties a handler to
        ' its section, so it must match the number in the control's name. A mismatch would show
        ' and graph the wrong section without any error.
        Dim ii As Integer = 69
        ' The status strip is filled before the graph check, so it updates even while the graph
        ' form is closed. If Remplit_StatusStrip throws, the graph is not updated for that move.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_70_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_70.MouseMove
        Dim ii As Integer = 70
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_71_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_71.MouseMove
        Dim ii As Integer = 71
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' MouseMove is raised over and over while the pointer travels across the picture, so both
    ''' calls run at that rate. Any work added to this body runs on every move.
    ''' </summary>
    Private Sub Pict_ODF_72_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_72.MouseMove
        Dim ii As Integer = 72
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_73_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_73.MouseMove
        Dim ii As Integer = 73
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_74_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_74.MouseMove
        Dim ii As Integer = 74
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' The form check is made on every move rather than once. The graph therefore starts
        ' receiving moves as soon as its form gets a handle and stops when it loses it, with no
        ' rewiring of these handlers.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_75_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_75.MouseMove
        Dim ii As Integer = 75
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_76_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_76.MouseMove
        Dim ii As Integer = 76
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_77_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_77.MouseMove
        Dim ii As Integer = 77
        ' The PointF is built fresh on each move from the event's integer coordinates. These
        ' handlers keep nothing from an earlier move.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_78_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_78.MouseMove
        Dim ii As Integer = 78
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' The same pixel over two different section pictures gives the same e.X and e.Y. Only ii tells
    ''' the sections apart, both for the status strip and for the graph index.
    ''' </summary>
    Private Sub Pict_ODF_79_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_79.MouseMove
        Dim ii As Integer = 79
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_80_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_80.MouseMove
        Dim ii As Integer = 80
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_81_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_81.MouseMove
        Dim ii As Integer = 81
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_82_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_82.MouseMove
        Dim ii As Integer = 82
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' Only the index shifts by one. e.X and e.Y reach the graph exactly as they reach the
            ' status strip.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_83_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_83.MouseMove
        Dim ii As Integer = 83
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_84_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_84.MouseMove
        Dim ii As Integer = 84
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' Section 85 reaches the graph as index 84, the same offset of one that every handler here
    ''' applies.
    ''' </summary>
    Private Sub Pict_ODF_85_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_85.MouseMove
        Dim ii As Integer = 85
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_86_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_86.MouseMove
        Dim ii As Integer = 86
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_87_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_87.MouseMove
        Dim ii As Integer = 87
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_88_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_88.MouseMove
        Dim ii As Integer = 88
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_89_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_89.MouseMove
        Dim ii As Integer = 89
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' sender is not read, because the handler takes its section from ii. If a second picture were
    ''' added to this Handles clause, its moves would be reported under section 90.
    ''' </summary>
    Private Sub Pict_ODF_90_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_90.MouseMove
        Dim ii As Integer = 90
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_91_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_91.MouseMove
        Dim ii As Integer = 91
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_92_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_92.MouseMove
        Dim ii As Integer = 92
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_93_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_93.MouseMove
        Dim ii As Integer = 93
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_94_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_94.MouseMove
        Dim ii As Integer = 94
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' The graph index is computed from ii at the call itself, so it cannot drift from the
            ' status strip's number as long as ii is right.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_95_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_95.MouseMove
        Dim ii As Integer = 95
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_96_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_96.MouseMove
        Dim ii As Integer = 96
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_97_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_97.MouseMove
        Dim ii As Integer = 97
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_98_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_98.MouseMove
        Dim ii As Integer = 98
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_99_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_99.MouseMove
        Dim ii As Integer = 99
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' Section 100 is the first three-digit number in the run, and the graph gets index 99.
    ''' </summary>
    Private Sub Pict_ODF_100_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_100.MouseMove
        Dim ii As Integer = 100
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_101_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_101.MouseMove
        Dim ii As Integer = 101
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_102_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_102.MouseMove
        Dim ii As Integer = 102
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_103_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_103.MouseMove
        Dim ii As Integer = 103
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_104_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_104.MouseMove
        Dim ii As Integer = 104
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_105_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_105.MouseMove
        Dim ii As Integer = 105
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_106_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_106.MouseMove
        Dim ii As Integer = 106
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_107_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_107.MouseMove
        Dim ii As Integer = 107
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' The zero-based indices sent from this run of handlers go from 67 for section 68 up
            ' to 121 for section 122.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_108_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_108.MouseMove
        Dim ii As Integer = 108
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_109_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_109.MouseMove
        Dim ii As Integer = 109
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_110_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_110.MouseMove
        Dim ii As Integer = 110
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_111_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_111.MouseMove
        Dim ii As Integer = 111
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_112_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_112.MouseMove
        Dim ii As Integer = 112
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' While a mouse button is held, the picture keeps capturing the mouse, so e.X and e.Y
            ' can be negative or beyond the picture's size. They are passed on unchanged, since
            ' these handlers make no range check.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_113_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_113.MouseMove
        Dim ii As Integer = 113
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_114_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_114.MouseMove
        Dim ii As Integer = 114
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_115_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_115.MouseMove
        Dim ii As Integer = 115
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_116_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_116.MouseMove
        Dim ii As Integer = 116
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_117_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_117.MouseMove
        Dim ii As Integer = 117
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_118_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_118.MouseMove
        Dim ii As Integer = 118
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_119_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_119.MouseMove
        Dim ii As Integer = 119
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_120_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_120.MouseMove
        Dim ii As Integer = 120
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    Private Sub Pict_ODF_121_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_121.MouseMove
        Dim ii As Integer = 121
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' Section 122 is the highest handled here and reaches the graph as index 121. The handlers run
    ''' without gaps from 68, 55 in all.
    ''' </summary>
    Private Sub Pict_ODF_122_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_ODF_122.MouseMove
        Dim ii As Integer = 122
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, ii - 1)
        End If
    End Sub

    ''' <summary>
    ''' Each colour button keeps its choice in its own BackColor. Cancelling the dialog leaves the
    ''' previous colour in place.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The dialog is shared, so its Color still holds the last colour picked with any button.
        ' It opens on that colour, not on this button's current one.
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The chosen colour is kept only in the button's BackColor, and these handlers record
            ' it nowhere else.
            Button1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog is modal and returns only once the dialog closes, so the handler waits here. The
    ''' OK test is the only gate for the assignment.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button5.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' As with every colour button, sender is ignored and the button is named directly. This body
    ''' can only ever colour Button6, whichever control raised the click.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button6.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button7.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button8.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button10.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button11.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Button12 is the last of the twelve. Each of Button1 to Button12 has its own handler of this
    ''' shape, so a further colour button needs its own handler too.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button12.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Sends the orientation under pixel (xx, yy) of section num_fig to the 3D view, with its
    ''' intensity as a colour. num_fig indexes Les_Sections directly, so it must be a valid index
    ''' into that collection.
    ''' </summary>
    Private Sub transfert_to_dview(xx As Single, yy As Single, num_fig As Integer)

        ' The With target is evaluated once, here, so an out-of-range num_fig throws at this point
        ' before anything reaches the view. The later lines index Les_Sections again with the same
        ' num_fig, so they read the same section as the dot-prefixed call.
        With lo_ODF_Sections.Les_Sections(num_fig)

            ' VB starts these Single locals at 0, which is not the -1 marker. The marker test is
            ' an exact floating-point equality, so the lookup must return -1 itself, not a value
            ' near it.
            Dim ang1 As Single, ang2 As Single, ang3 As Single, val_ODF As Single
            ' dd holds the Jetcolorbar result. Only its R, G and B bytes go to the view, so any
            ' alpha in the colour is dropped.
            Dim dd As Color
            ' aa, bb and cc carry the three angles in change_Orientation's order. ang1 and ang2
            ' pass through with no unit conversion or range check, so they reach the view in
            ' whatever unit Get_Status_Info returns.
            Dim aa As Single, bb As Single, cc As Single
            ' Levels(nb_niv_max) is read, so the section needs at least one level. With Nb_Niveaux
            ' = 1 the index is 0, and the colour scale runs from Levels(0) to itself.
            Dim nb_niv_max As Integer
            ' The checkbox state goes into the lookup together with the pixel. The call is
            ' expected to set ang1, ang2 and val_ODF for that point.
            .Get_Status_Info(CB_Cylindrical_Sections.Checked, xx, yy, ang1, ang2, val_ODF)
            ' All three equal to -1 is treated as "no result". Nothing is sent, so the 3D view
            ' keeps what it last showed. A -1 in only one or two of the values does not stop the
            ' transfer.
            If ang1 = -1 And ang2 = -1 And val_ODF = -1 Then Exit Sub
            ' This is the index of the last level, since Levels holds Nb_Niveaux entries. With 10
            ' levels it is 9.
            nb_niv_max = lo_ODF_Sections.Les_Sections(num_fig).Nb_Niveaux - 1
            ' The colour scale runs from this section's first level to its last. The same val_ODF
            ' can therefore get different colours in different sections.
            dd = Jetcolorbar(lo_ODF_Sections.Les_Sections(num_fig).Levels(0), lo_ODF_Sections.Les_Sections(num_fig).Levels(nb_niv_max), val_ODF)

            'WARNING: several cases must be considered

            Select Case lo_ODF_Sections.Type

                ' Each section type fixes one of the three angles at Val_Ang0, and the two pointed
                ' angles fill the other two slots. aa, bb and cc are the order change_Orientation
                ' takes them in. For type 0 the constant goes in the middle slot.
                Case 0 'Theta_phi_consts

                    ' Example for type 0: ang1 = 30, ang2 = 60 and Val_Ang0 = 45 give (30, 45,
                    ' 60).
                    aa = ang1
                    ' Val_Ang0 is read from the section on each call. Sections of one type
                    ' therefore differ here only by that constant, while ang1 and ang2 come from
                    ' the pointed pixel.
                    bb = lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0
                    cc = ang2

                ' Type 1 puts the constant first and swaps the pointed angles: ang2 goes to bb and
                ' ang1 to cc. Example: Val_Ang0 = 45, ang1 = 30, ang2 = 60 gives (45, 60, 30).
                Case 1 'phi1phi2_const

                    aa = lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0
                    ' Across types 0, 1 and 2, ang1 lands in aa, cc and aa, and ang2 lands in cc,
                    ' bb and bb. Only type 1 reverses their order.
                    bb = ang2
                    cc = ang1

                ' Type 2 keeps ang1 and ang2 in order and puts the constant last.
                Case 2 'phi1theta_const

                    ' Example for type 2 with the same values, ang1 = 30, ang2 = 60 and Val_Ang0 =
                    ' 45: (30, 60, 45).
                    aa = ang1
                    bb = ang2
                    ' Type is read from lo_ODF_Sections as a whole, not from the section, so every
                    ' section shares one layout of the angles and differs only in its own
                    ' Val_Ang0.
                    cc = lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0
            End Select

            ' A Type other than 0, 1 or 2 matches no case. aa, bb and cc then keep their initial
            ' 0, and the view receives (0, 0, 0) with the computed colour. The R, G and B
            ' components are bytes from 0 to 255.
            Dview.change_Orientation(aa, bb, cc, val_ODF, dd.R, dd.G, dd.B)
        End With
    End Sub

End Class

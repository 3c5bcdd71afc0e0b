' Handles mouse-down on the section pictures numbered 81 to 122 and on a reference picture, as
' part of the Euler_Sections form. A right click stores the picture's number in La_Section_Marque
' and the click point in Coord_Marque. These are shared form fields, so each later right click on
' any picture replaces them. On pictures 81 to 121, any other button sends the click point and an
' index one below the picture's number to the Dview form, if it is open, and then to instantgraph,
' if its window exists. Picture 122 and the reference picture only record right clicks.
Imports System.Math
Imports PureHDF.Filters.Integer
Imports System.IO.File
Imports System.Drawing.Design
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports Tiff_Handler
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Euler_Sections
    Inherits Form

    ''' <summary>
    ''' Picture 81: a right click only marks it, and any other button only forwards, so one press
    ''' never does both.
    ''' </summary>
    Private Sub Pict_ODF_81_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_81.MouseDown
        ' Only the right button marks. Left, Middle and the extra mouse buttons all take the Else
        ' branch.
        If e.Button = MouseButtons.Right Then
            ' Stores the picture's own number, 81, not the forwarded index 80, so code that reads
            ' the mark sees the picture number.
            La_Section_Marque = 81
            ' MouseEventArgs X and Y are in the picture box's client coordinates, so the stored
            ' point is measured from picture 81's top-left corner, not from the form.
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' OpenForms is searched by form name. If no open form is named Dview, the lookup gives
            ' Nothing and this transfer is skipped.
            If Application.OpenForms("Dview") IsNot Nothing Then
                ' Passes 80, one less than the picture number 81. Every forwarding handler in this
                ' class keeps this offset of one.
                transfert_to_dview(e.X, e.Y, 80)
            End If
            ' IsHandleCreated is True only once instantgraph's window has been created, so a form
            ' object that exists but was never shown receives nothing.
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                ' Runs after the Dview transfer, so when both targets are available, Dview gets
                ' the point first and instantgraph then gets the same coordinates and index.
                transfert_to_instantgraph(e.X, e.Y, 80)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 82: a right click marks 82 with the click point, and any other button forwards index
    ''' 81.
    ''' </summary>
    Private Sub Pict_ODF_82_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_82.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Replaces any mark set earlier by picture 81 or any other picture. Only the latest
            ' right click is kept.
            La_Section_Marque = 82
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 81)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 81)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: a left click at (40, 12) on picture 83 calls transfert_to_dview(40, 12, 82) when
    ''' Dview is open, then transfert_to_instantgraph(40, 12, 82) when instantgraph's handle exists.
    ''' </summary>
    Private Sub Pict_ODF_83_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_83.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 83
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 82)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 82)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 84 marks 84 on a right click and otherwise forwards index 83. The two targets are
    ''' checked separately, so either, both or neither may receive the click.
    ''' </summary>
    Private Sub Pict_ODF_84_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_84.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 84
            ' The click point is written as separate X and Y assignments into the shared
            ' Coord_Marque. Together with the number stored just before, this gives the full mark
            ' of picture 84.
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 83)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 83)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 85: a right click marks 85 with its point, and other buttons pass index 84 to
    ''' whichever of Dview and instantgraph is available.
    ''' </summary>
    Private Sub Pict_ODF_85_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_85.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 85
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 84)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 84)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 86 forwards index 85. The coordinates go through unchanged, with no scaling or
    ''' offset applied here.
    ''' </summary>
    Private Sub Pict_ODF_86_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_86.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 86
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 85)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 85)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 87: a middle click is not the right button, so it forwards index 86 just as a left
    ''' click does.
    ''' </summary>
    Private Sub Pict_ODF_87_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_87.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 87
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 86)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 86)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 88 marks 88 or forwards index 87. A left click leaves La_Section_Marque and
    ''' Coord_Marque untouched, so an earlier mark survives it.
    ''' </summary>
    Private Sub Pict_ODF_88_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_88.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 88
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 87)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 87)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 89: if Dview is closed and instantgraph is shown, only the instantgraph transfer
    ''' runs, with index 88.
    ''' </summary>
    Private Sub Pict_ODF_89_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_89.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 89
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 88)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 88)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 90: a right click at (5, 7) leaves La_Section_Marque at 90 and Coord_Marque at (5,
    ''' 7). A left click there sends (5, 7, 89).
    ''' </summary>
    Private Sub Pict_ODF_90_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_90.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 90
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 89)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 89)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 91 forwards index 90 on any non-right button. The handler returns nothing, and its
    ''' only effects are the mark fields and the two transfer calls.
    ''' </summary>
    Private Sub Pict_ODF_91_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_91.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 91
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 90)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 90)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 92 marks 92 or forwards index 91. Only the third argument changes from handler to
    ''' handler, which keeps the pictures distinguishable to the receivers.
    ''' </summary>
    Private Sub Pict_ODF_92_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_92.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 92
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 91)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 91)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 93: marking stores 93, and forwarding passes 92. If neither target form is
    ''' available, a left click has no effect at all.
    ''' </summary>
    Private Sub Pict_ODF_93_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_93.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 93
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 92)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 92)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 94 forwards index 93. The Dview check is repeated on every click, so a form opened
    ''' or closed between clicks is picked up at once.
    ''' </summary>
    Private Sub Pict_ODF_94_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_94.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 94
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 93)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 93)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 95: a right click records 95 and the point, and other buttons send index 94 first to
    ''' Dview, then to instantgraph.
    ''' </summary>
    Private Sub Pict_ODF_95_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_95.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 95
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 94)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 94)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 96 forwards index 95. Example: a left click at (0, 0) on its corner sends (0, 0,
    ''' 95).
    ''' </summary>
    Private Sub Pict_ODF_96_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_96.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 96
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 95)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 95)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 97 marks 97 on a right click, or passes index 96 to the open targets.
    ''' </summary>
    Private Sub Pict_ODF_97_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_97.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 97
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 96)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 96)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 98: the mark number 98 and the forwarded index 97 differ by one, as for every
    ''' numbered picture from 81 to 121.
    ''' </summary>
    Private Sub Pict_ODF_98_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_98.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 98
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 97)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 97)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 99 forwards index 98. A right click here replaces a mark left by any other picture,
    ''' including the reference picture.
    ''' </summary>
    Private Sub Pict_ODF_99_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_99.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 99
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 98)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 98)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 100: a right click marks 100, and other buttons forward index 99.
    ''' </summary>
    Private Sub Pict_ODF_100_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_100.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 100
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 99)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 99)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 101 marks 101 or forwards index 100. Index 100 comes from picture 101, not from
    ''' picture 100, which sends 99.
    ''' </summary>
    Private Sub Pict_ODF_101_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_101.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 101
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 100)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 100)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 102: a left click with only Dview open calls transfert_to_dview with index 101 and
    ''' skips instantgraph.
    ''' </summary>
    Private Sub Pict_ODF_102_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_102.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 102
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 101)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 101)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 103 marks 103 on a right click and forwards index 102 for all other buttons.
    ''' </summary>
    Private Sub Pict_ODF_103_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_103.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 103
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 102)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 102)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 104 forwards index 103. The checks run in the same order as for every other numbered
    ''' picture: Dview, then instantgraph.
    ''' </summary>
    Private Sub Pict_ODF_104_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_104.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 104
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 103)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 103)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 105: a right click stores 105 and the client-area point, and any other button
    ''' forwards index 104.
    ''' </summary>
    Private Sub Pict_ODF_105_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_105.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 105
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 104)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 104)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 106 marks 106 or passes index 105. The coordinates stay relative to picture 106
    ''' itself.
    ''' </summary>
    Private Sub Pict_ODF_106_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_106.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 106
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 105)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 105)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 107: a right click records 107, and other buttons send index 106 to the available
    ''' targets.
    ''' </summary>
    Private Sub Pict_ODF_107_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_107.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 107
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 106)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 106)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 108 forwards index 107. Example: a left click at (120, 64) sends (120, 64, 107).
    ''' </summary>
    Private Sub Pict_ODF_108_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_108.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 108
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 107)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 107)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 109 marks 109 on a right click and otherwise forwards index 108.
    ''' </summary>
    Private Sub Pict_ODF_109_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_109.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 109
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 108)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 108)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 110: other buttons forward index 109, and a right click stores 110 with the point.
    ''' </summary>
    Private Sub Pict_ODF_110_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_110.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 110
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 109)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 109)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 111 marks 111 or forwards index 110, following the same offset-of-one rule as
    ''' pictures 81 to 110.
    ''' </summary>
    Private Sub Pict_ODF_111_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_111.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 111
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 110)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 110)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 112: a right click sets the mark to 112, and a left click sends index 111.
    ''' </summary>
    Private Sub Pict_ODF_112_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_112.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 112
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 111)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 111)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 113 forwards index 112. Repeated left clicks each send a fresh transfer, and nothing
    ''' is kept between them.
    ''' </summary>
    Private Sub Pict_ODF_113_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_113.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 113
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 112)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 112)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 114: a right click marks 114, and any other button forwards index 113.
    ''' </summary>
    Private Sub Pict_ODF_114_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_114.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 114
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 113)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 113)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 115 marks 115 or passes index 114 to Dview and instantgraph as available.
    ''' </summary>
    Private Sub Pict_ODF_115_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_115.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 115
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 114)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 114)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 116: a left click forwards index 115, and a right click records 116 with its point.
    ''' </summary>
    Private Sub Pict_ODF_116_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_116.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 116
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 115)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 115)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 117 marks 117 on a right click and otherwise forwards index 116.
    ''' </summary>
    Private Sub Pict_ODF_117_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_117.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 117
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 116)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 116)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 118 forwards index 117. A right click stores 118, so the mark stays one above the
    ''' index this picture sends.
    ''' </summary>
    Private Sub Pict_ODF_118_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_118.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 118
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 117)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 117)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 119: a right click marks 119, and other buttons pass index 118.
    ''' </summary>
    Private Sub Pict_ODF_119_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_119.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 119
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 118)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 118)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 120 marks 120 or forwards index 119.
    ''' </summary>
    Private Sub Pict_ODF_120_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_120.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 120
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 119)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 119)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picture 121 is the last picture that forwards. Its index, 120, is the highest value passed
    ''' to either transfer in this class.
    ''' </summary>
    Private Sub Pict_ODF_121_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_121.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 121
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 120)
            End If
            If instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 120)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike pictures 81 to 121, picture 122 has no Else branch. A left click here sends nothing
    ''' to Dview or instantgraph, and only a right click has an effect, marking 122.
    ''' </summary>
    Private Sub Pict_ODF_122_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_122.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 122
            Coord_Marque.X = e.X
            ' For picture 122, Coord_Marque is set only together with the mark number, so the
            ' stored point always belongs to the stored section.
            Coord_Marque.Y = e.Y
        End If
    End Sub

    ''' <summary>
    ''' The reference picture only marks. Like picture 122, it ignores every button except the right
    ''' one and forwards nothing.
    ''' </summary>
    Private Sub Pict_ODF_Ref_Sys_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_Ref_Sys.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Stores 1220, which lies outside the 81 to 122 range used by the numbered pictures
            ' here, so code reading La_Section_Marque can tell a reference-picture mark apart from
            ' theirs.
            La_Section_Marque = 1220
            ' The point is relative to the reference picture, not to any numbered section picture.
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        End If
    End Sub


End Class

' Mouse movement over 67 section picture boxes, Pict_ODF_1 through Pict_ODF_67, is passed on to
' two places. Every handler first gives Remplit_StatusStrip its 1-based section number and the
' pointer position in picture-box client pixels. Only when the graph form's default instance
' already exists with a live window handle does it then call transfert_to_instantgraph_mouse_move
' with the same position and a 0-based index. The handlers keep no fields and no state between
' events, so each movement is handled on its own. Which section an event belongs to comes only
' from the two literals written into each handler.
Imports System.Drawing.Imaging
Imports System.Runtime.Remoting.Metadata.W3cXsd2001
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.MachineLearning
Imports Accord.Math.Distances
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each section picture box has its own handler, bound by its Handles clause rather than by
    ''' inspecting sender. A new section image therefore needs a new handler here. The handlers
    ''' differ only in their two numbers, which must stay one apart.
    ''' </summary>
    Private Sub Pict_ODF_1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_1.MouseMove
        ' ii is the 1-based section number, matching the N in Pict_ODF_N. The status bar is given
        ' this numbering.
        Dim ii As Integer = 1
        ' e.X and e.Y are pixels relative to this picture box, not to the form. They are passed
        ' unscaled, so the same mouse spot on any section image yields the same pair. Only ii
        ' tells the sections apart.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))

        ' The graph is fed only while instantgraph is set and its window handle exists. A graph
        ' form that has been created but never shown, or has been closed, receives nothing.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' The graph side takes a 0-based section index, always ii - 1. For example, Pict_ODF_1
            ' sends 0 and Pict_ODF_12 sends 11. The raw pixel pair is sent as two values rather
            ' than as the PointF given to the status bar.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 0)
        End If
    End Sub


    ''' <summary>
    ''' For section 2, the status bar gets 2 and the graph gets 1. If these two numbers drift apart
    ''' in any handler, the status bar and the graph report different sections and nothing signals
    ''' it.
    ''' </summary>
    Private Sub Pict_ODF_2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_2.MouseMove
        Dim ii As Integer = 2
        ' The status bar call comes before the graph check, so it runs on every movement even when
        ' no graph is open. If the graph transfer throws, the status update has already happened.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))


        ' The m_instantgraph field is read instead of the matching My.Forms property because that
        ' property creates the default instance when it is read. The field stays Nothing until
        ' something else creates the form, so hovering never builds a graph form by itself.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' The third argument here must be one less than ii above. Copying a handler without
            ' updating both values makes two picture boxes report the same section.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 1)
        End If

    End Sub

    ''' <summary>
    ''' Pict_ODF_3 gives status 3 and graph index 2. The Handles clause needs Pict_ODF_3 to be a
    ''' WithEvents field of this form. Renaming or deleting that picture box in the designer makes
    ''' this handler fail to compile instead of quietly doing nothing.
    ''' </summary>
    Private Sub Pict_ODF_3_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_3.MouseMove
        Dim ii As Integer = 3
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))

        ' AndAlso short-circuits here. With plain And, IsHandleCreated would also be evaluated on
        ' a Nothing reference and throw NullReferenceException whenever no graph form exists.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 2)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_4 gives status 4 and graph index 3.
    ''' </summary>
    Private Sub Pict_ODF_4_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_4.MouseMove
        Dim ii As Integer = 4
        ' MouseMove is raised on every pointer movement over the box, not once per entry. Sweeping
        ' across the image calls both methods many times, and nothing here throttles or merges the
        ' calls.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' The condition is checked again on every event. A graph form opened while the pointer is
        ' already over this picture starts getting positions on the next movement, with no
        ' registration step.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 3)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_5 gives status 5 and graph index 4.
    ''' </summary>
    Private Sub Pict_ODF_5_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_5.MouseMove
        Dim ii As Integer = 5
        ' The Integer e.X and e.Y widen to Single for the PointF without loss, because window
        ' pixel coordinates are far below the size at which Single stops holding whole numbers
        ' exactly.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))

        ' A graph form that was shown and then hidden with Hide keeps its window handle.
        ' IsHandleCreated stays True, so it keeps getting positions while invisible.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 4)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_6 gives status 6 and graph index 5.
    ''' </summary>
    Private Sub Pict_ODF_6_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_6.MouseMove
        Dim ii As Integer = 6
        ' If a mouse button is pressed over this box, WinForms captures the mouse for it and keeps
        ' raising MouseMove while the pointer is dragged outside. e.X and e.Y can then be negative
        ' or larger than the box's width and height, and both callees get those values unfiltered.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 5)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_7 gives status 7 and graph index 6.
    ''' </summary>
    Private Sub Pict_ODF_7_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_7.MouseMove
        Dim ii As Integer = 7
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' There is no Try block here. An exception from transfert_to_instantgraph_mouse_move
            ' leaves this MouseMove handler on the UI thread after the status bar has already been
            ' updated.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 6)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_8 gives status 8 and graph index 7.
    ''' </summary>
    Private Sub Pict_ODF_8_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_8.MouseMove
        Dim ii As Integer = 8
        ' e.X and e.Y are client-area coordinates. (0, 0) is the top-left corner inside any border
        ' of the picture box, which is not always the corner of the image drawn in it.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 7)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_9 gives status 9 and graph index 8.
    ''' </summary>
    Private Sub Pict_ODF_9_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_9.MouseMove
        Dim ii As Integer = 9
        ' PointF is a structure, so Remplit_StatusStrip gets its own copy of the position and
        ' cannot change the coordinates this handler then sends to the graph.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 8)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_10 gives status 10 and graph index 9. Because sender is never read, adding a second
    ''' control to this Handles clause would make that control report section 10 too.
    ''' </summary>
    Private Sub Pict_ODF_10_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_10.MouseMove
        Dim ii As Integer = 10
        ' e.Button is not checked, so a drag with a button held is reported exactly like a plain
        ' hover.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 9)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_11 gives status 11 and graph index 10.
    ''' </summary>
    Private Sub Pict_ODF_11_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_11.MouseMove
        Dim ii As Integer = 11
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' Events for different picture boxes arrive one at a time on the UI thread, so the calls
        ' for two sections never run at the same time.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 10)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_12 gives status 12 and graph index 11.
    ''' </summary>
    Private Sub Pict_ODF_12_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_12.MouseMove
        Dim ii As Integer = 12
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 11)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_13 gives status 13 and graph index 12.
    ''' </summary>
    Private Sub Pict_ODF_13_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_13.MouseMove
        Dim ii As Integer = 13
        ' Remplit_StatusStrip never sees the 0-based index. It gets only ii and the position, so
        ' its notion of the section is the 1-based number.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 12)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_14 gives status 14 and graph index 13.
    ''' </summary>
    Private Sub Pict_ODF_14_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_14.MouseMove
        Dim ii As Integer = 14
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 13)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_15 gives status 15 and graph index 14.
    ''' </summary>
    Private Sub Pict_ODF_15_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_15.MouseMove
        Dim ii As Integer = 15
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 14)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_16 gives status 16 and graph index 15.
    ''' </summary>
    Private Sub Pict_ODF_16_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_16.MouseMove
        Dim ii As Integer = 16
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 15)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_17 gives status 17 and graph index 16.
    ''' </summary>
    Private Sub Pict_ODF_17_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_17.MouseMove
        Dim ii As Integer = 17
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 16)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_18 gives status 18 and graph index 17.
    ''' </summary>
    Private Sub Pict_ODF_18_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_18.MouseMove
        Dim ii As Integer = 18
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 17)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_19 gives status 19 and graph index 18.
    ''' </summary>
    Private Sub Pict_ODF_19_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_19.MouseMove
        Dim ii As Integer = 19
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 18)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_20 gives status 20 and graph index 19.
    ''' </summary>
    Private Sub Pict_ODF_20_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_20.MouseMove
        Dim ii As Integer = 20
        ' ii is used only on this line. The graph literal below is not computed from it, so
        ' changing ii alone moves the status bar to another section while the graph stays on index
        ' 19.
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 19)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_21 gives status 21 and graph index 20.
    ''' </summary>
    Private Sub Pict_ODF_21_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_21.MouseMove
        Dim ii As Integer = 21
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 20)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_22 gives status 22 and graph index 21.
    ''' </summary>
    Private Sub Pict_ODF_22_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_22.MouseMove
        Dim ii As Integer = 22
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 21)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_23 gives status 23 and graph index 22.
    ''' </summary>
    Private Sub Pict_ODF_23_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_23.MouseMove
        Dim ii As Integer = 23
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 22)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_24 gives status 24 and graph index 23.
    ''' </summary>
    Private Sub Pict_ODF_24_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_24.MouseMove
        Dim ii As Integer = 24
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 23)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_25 gives status 25 and graph index 24.
    ''' </summary>
    Private Sub Pict_ODF_25_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_25.MouseMove
        Dim ii As Integer = 25
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 24)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_26 gives status 26 and graph index 25.
    ''' </summary>
    Private Sub Pict_ODF_26_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_26.MouseMove
        Dim ii As Integer = 26
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 25)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_27 gives status 27 and graph index 26.
    ''' </summary>
    Private Sub Pict_ODF_27_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_27.MouseMove
        Dim ii As Integer = 27
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 26)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_28 gives status 28 and graph index 27.
    ''' </summary>
    Private Sub Pict_ODF_28_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_28.MouseMove
        Dim ii As Integer = 28
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 27)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_29 gives status 29 and graph index 28.
    ''' </summary>
    Private Sub Pict_ODF_29_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_29.MouseMove
        Dim ii As Integer = 29
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 28)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_30 gives status 30 and graph index 29.
    ''' </summary>
    Private Sub Pict_ODF_30_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_30.MouseMove
        Dim ii As Integer = 30
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' The same two-part guard appears in every handler. If the rule for when the graph is fed
        ' changes, each of the 67 copies has to be edited the same way, or some sections will
        ' behave differently.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 29)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_31 gives status 31 and graph index 30.
    ''' </summary>
    Private Sub Pict_ODF_31_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_31.MouseMove
        Dim ii As Integer = 31
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 30)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_32 gives status 32 and graph index 31.
    ''' </summary>
    Private Sub Pict_ODF_32_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_32.MouseMove
        Dim ii As Integer = 32
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 31)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_33 gives status 33 and graph index 32.
    ''' </summary>
    Private Sub Pict_ODF_33_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_33.MouseMove
        Dim ii As Integer = 33
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 32)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_34 gives status 34 and graph index 33.
    ''' </summary>
    Private Sub Pict_ODF_34_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_34.MouseMove
        Dim ii As Integer = 34
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 33)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_35 gives status 35 and graph index 34.
    ''' </summary>
    Private Sub Pict_ODF_35_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_35.MouseMove
        Dim ii As Integer = 35
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 34)

        End If
    End Sub


    ''' <summary>
    ''' From here on the pattern is unchanged: Pict_ODF_36 gives status 36 and graph index 35.
    ''' </summary>
    Private Sub Pict_ODF_36_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_36.MouseMove
        Dim ii As Integer = 36
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' The form reference is read twice in this condition, once for the Nothing test and once
        ' for IsHandleCreated. Both reads run on the UI thread before the call, so the form
        ' checked is the one the call is made for.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 35)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_37 gives status 37 and graph index 36.
    ''' </summary>
    Private Sub Pict_ODF_37_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_37.MouseMove
        Dim ii As Integer = 37
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 36)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_38 gives status 38 and graph index 37.
    ''' </summary>
    Private Sub Pict_ODF_38_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_38.MouseMove
        Dim ii As Integer = 38
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 37)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_39 gives status 39 and graph index 38.
    ''' </summary>
    Private Sub Pict_ODF_39_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_39.MouseMove
        Dim ii As Integer = 39
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 38)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_40 gives status 40 and graph index 39.
    ''' </summary>
    Private Sub Pict_ODF_40_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_40.MouseMove
        Dim ii As Integer = 40
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 39)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_41 gives status 41 and graph index 40.
    ''' </summary>
    Private Sub Pict_ODF_41_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_41.MouseMove
        Dim ii As Integer = 41
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 40)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_42 gives status 42 and graph index 41.
    ''' </summary>
    Private Sub Pict_ODF_42_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_42.MouseMove
        Dim ii As Integer = 42
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 41)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_43 gives status 43 and graph index 42.
    ''' </summary>
    Private Sub Pict_ODF_43_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_43.MouseMove
        Dim ii As Integer = 43
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 42)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_44 gives status 44 and graph index 43.
    ''' </summary>
    Private Sub Pict_ODF_44_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_44.MouseMove
        Dim ii As Integer = 44
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 43)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_45 gives status 45 and graph index 44.
    ''' </summary>
    Private Sub Pict_ODF_45_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_45.MouseMove
        Dim ii As Integer = 45
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 44)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_46 gives status 46 and graph index 45.
    ''' </summary>
    Private Sub Pict_ODF_46_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_46.MouseMove
        Dim ii As Integer = 46
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 45)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_47 gives status 47 and graph index 46.
    ''' </summary>
    Private Sub Pict_ODF_47_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_47.MouseMove
        Dim ii As Integer = 47
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 46)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_48 gives status 48 and graph index 47.
    ''' </summary>
    Private Sub Pict_ODF_48_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_48.MouseMove
        Dim ii As Integer = 48
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 47)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_49 gives status 49 and graph index 48.
    ''' </summary>
    Private Sub Pict_ODF_49_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_49.MouseMove
        Dim ii As Integer = 49
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 48)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_50 gives status 50 and graph index 49.
    ''' </summary>
    Private Sub Pict_ODF_50_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_50.MouseMove
        Dim ii As Integer = 50
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 49)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_51 gives status 51 and graph index 50.
    ''' </summary>
    Private Sub Pict_ODF_51_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_51.MouseMove
        Dim ii As Integer = 51
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 50)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_52 gives status 52 and graph index 51.
    ''' </summary>
    Private Sub Pict_ODF_52_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_52.MouseMove
        Dim ii As Integer = 52
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 51)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_53 gives status 53 and graph index 52.
    ''' </summary>
    Private Sub Pict_ODF_53_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_53.MouseMove
        Dim ii As Integer = 53
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 52)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_54 gives status 54 and graph index 53.
    ''' </summary>
    Private Sub Pict_ODF_54_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_54.MouseMove
        Dim ii As Integer = 54
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 53)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_55 gives status 55 and graph index 54.
    ''' </summary>
    Private Sub Pict_ODF_55_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_55.MouseMove
        Dim ii As Integer = 55
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 54)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_56 gives status 56 and graph index 55.
    ''' </summary>
    Private Sub Pict_ODF_56_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_56.MouseMove
        Dim ii As Integer = 56
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 55)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_57 gives status 57 and graph index 56.
    ''' </summary>
    Private Sub Pict_ODF_57_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_57.MouseMove
        Dim ii As Integer = 57
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 56)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_58 gives status 58 and graph index 57.
    ''' </summary>
    Private Sub Pict_ODF_58_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_58.MouseMove
        Dim ii As Integer = 58
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 57)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_59 gives status 59 and graph index 58.
    ''' </summary>
    Private Sub Pict_ODF_59_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_59.MouseMove
        Dim ii As Integer = 59
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 58)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_60 gives status 60 and graph index 59.
    ''' </summary>
    Private Sub Pict_ODF_60_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_60.MouseMove
        Dim ii As Integer = 60
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 59)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_61 gives status 61 and graph index 60.
    ''' </summary>
    Private Sub Pict_ODF_61_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_61.MouseMove
        Dim ii As Integer = 61
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 60)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_62 gives status 62 and graph index 61.
    ''' </summary>
    Private Sub Pict_ODF_62_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_62.MouseMove
        Dim ii As Integer = 62
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 61)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_63 gives status 63 and graph index 62.
    ''' </summary>
    Private Sub Pict_ODF_63_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_63.MouseMove
        Dim ii As Integer = 63
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 62)

        End If
    End Sub


    ''' <summary>
    ''' Pict_ODF_64 gives status 64 and graph index 63.
    ''' </summary>
    Private Sub Pict_ODF_64_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_64.MouseMove
        Dim ii As Integer = 64
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 63)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_65 gives status 65 and graph index 64.
    ''' </summary>
    Private Sub Pict_ODF_65_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_65.MouseMove
        Dim ii As Integer = 65
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 64)

        End If
    End Sub

    ''' <summary>
    ''' Pict_ODF_66 gives status 66 and graph index 65.
    ''' </summary>
    Private Sub Pict_ODF_66_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_66.MouseMove
        Dim ii As Integer = 66
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 65)

        End If
    End Sub



    ''' <summary>
    ''' This is the last section handler. This class sends the graph indices 0 through 66, and the
    ''' status bar numbers 1 through 67.
    ''' </summary>
    Private Sub Pict_ODF_67_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_67.MouseMove
        ' ii is 67 here and the graph literal below is 66. This keeps the same one-apart pairing
        ' as Pict_ODF_1, which sends 1 and 0.
        Dim ii As Integer = 67
        Remplit_StatusStrip(ii, New PointF(e.X, e.Y))
        ' Index 66 is the highest value this class ever passes to the graph.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso My.Forms.m_instantgraph.IsHandleCreated Then
            ' A picture box added after this one would need its own handler sending 68 and 67.
            ' Nothing here derives those numbers from a count of picture boxes.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 66)

        End If
    End Sub
End Class

' Handles mouse presses on the section pictures numbered 39 to 80 of the Euler_Sections form. Each
' picture has a MouseDown handler with one of two outcomes. A right-click stores that picture's
' number in La_Section_Marque and the click point in Coord_Marque. Any other button passes the
' point, with a section index one below the picture number, to transfert_to_dview and
' transfert_to_instantgraph. Every handler shares the two mark fields, so the latest right-click
' on any picture replaces the previous mark, and at each click both targets are checked again, the
' viewer first and then the graph.
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each section picture has its own handler with the same body. Only the mark number and the
    ''' index sent on change, and they must move together. For example, a handler for picture 81
    ''' would mark 81 and send 80.
    ''' </summary>
    Private Sub Pict_ODF_39_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_39.MouseDown
        ' Only the right button sets the mark. Left, middle and the extra mouse buttons all fall
        ' into the Else branch and send the position on. A right-click never reaches the data
        ' viewer or the graph, and a transfer never changes the mark.
        If e.Button = MouseButtons.Right Then
            ' The mark stores the control's own number, 39 here, not the index 38 that any other
            ' click on this picture sends on. For the same picture the two numberings always
            ' differ by one.
            La_Section_Marque = 39
            ' Coord_Marque is a field, so setting X and Y changes the stored point in place. If it
            ' became a property, these member assignments would no longer compile, because PointF
            ' is a structure. e.X and e.Y are pixels relative to the picture box that raised the
            ' event, not the form. They widen from Integer to Single without loss at screen sizes.
            Coord_Marque.X = e.X
            ' Y is set in the same branch as X and the section number, so the three parts of the
            ' mark come from one right-click. A later right-click on any picture in this file
            ' replaces all three together.
            Coord_Marque.Y = e.Y
        Else
            ' The section index sent on is one less than the number in the control name. A
            ' left-click on Pict_ODF_39 sends 38, and one on Pict_ODF_80 sends 79. Every handler
            ' keeps this offset of one. Changing it in a single handler would send that picture's
            ' clicks to the neighbouring section, while its right-click mark would keep the
            ' unshifted number.
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 38)
            ' The graph receives the same position and index as the data viewer, after it. The two
            ' checks are separate, so either target can be updated when the other is absent or
            ' closed.
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 38)
        End If
    End Sub
    ''' <summary>
    ''' For picture 40, a right-click at (15, 22) leaves La_Section_Marque at 40 and Coord_Marque at
    ''' (15, 22). A left-click at the same point sends 15, 22 and 39 instead.
    ''' </summary>
    Private Sub Pict_ODF_40_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_40.MouseDown
        ' The choice is made on MouseDown, so the mark or the transfer happens as soon as the
        ' button is pressed, before it is released.
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 40
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' Application.OpenForms finds the viewer by its form Name at each click. A viewer
            ' opened after this form still gets later clicks, and once it is closed the lookup
            ' returns Nothing and the call is skipped.
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 39)
            ' The graph is reached through the instantgraph field, not through OpenForms. A click
            ' goes to it only while that field refers to an object whose handle has been created.
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 39)
        End If
    End Sub
    ''' <summary>
    ''' Picture 41 pairs mark 41 with index 40. These two constants are all that set it apart from
    ''' the neighbouring handlers.
    ''' </summary>
    Private Sub Pict_ODF_41_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_41.MouseDown
        If e.Button = MouseButtons.Right Then
            ' There is one mark for all these pictures. A right-click on 40 followed by one on 41
            ' leaves La_Section_Marque at 41, and the point clicked on 40 is gone.
            La_Section_Marque = 41
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 40)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 40)
        End If
    End Sub
    ''' <summary>
    ''' Picture 42: a right-click marks 42, and any other press sends index 41.
    ''' </summary>
    Private Sub Pict_ODF_42_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_42.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 42
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' A double left-click raises MouseDown twice, so the position and index 41 are sent to
            ' each open target twice.
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 41)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 41)
        End If
    End Sub
    ''' <summary>
    ''' Picture 43 marks 43 and sends 42. A left-click at (7, 90) reaches the viewer as 7, 90, 42.
    ''' </summary>
    Private Sub Pict_ODF_43_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_43.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 43
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 42)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 42)
        End If
    End Sub
    ''' <summary>
    ''' Coordinates are relative to the picture that was clicked. A click at (0, 0) on picture 44
    ''' and one at (0, 0) on picture 45 differ only in the index sent, 43 against 44.
    ''' </summary>
    Private Sub Pict_ODF_44_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_44.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 44
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' The viewer call comes first. If transfert_to_dview raises an exception, the handler
            ' ends before the graph check runs.
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 43)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 43)
        End If
    End Sub
    ''' <summary>
    ''' Right-clicking 45 sets the mark to 45 and sends nothing. The viewer and graph keep whatever
    ''' the last non-right press on any picture gave them.
    ''' </summary>
    Private Sub Pict_ODF_45_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_45.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 45
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 44)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 44)
        End If
    End Sub
    ''' <summary>
    ''' Picture 46 is marked as 46 and sent as 45.
    ''' </summary>
    Private Sub Pict_ODF_46_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_46.MouseDown
        ' e.Button names the button that raised this event. Pressing right while left is held
        ' raises its own MouseDown with Right, which marks 46 without sending anything.
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 46
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 45)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 45)
        End If
    End Sub
    ''' <summary>
    ''' Picture 47 sends 46 for left, middle and the extra buttons alike, because only Right is
    ''' singled out.
    ''' </summary>
    Private Sub Pict_ODF_47_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_47.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 47
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 46)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 46)
        End If
    End Sub
    ''' <summary>
    ''' Picture 48: a right-click at (120, 64) stores the point (120.0, 64.0) with mark 48. Other
    ''' presses send index 47.
    ''' </summary>
    Private Sub Pict_ODF_48_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_48.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 48
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 47)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 47)
        End If
    End Sub
    ''' <summary>
    ''' Picture 49 marks 49 and sends 48.
    ''' </summary>
    Private Sub Pict_ODF_49_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_49.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 49
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' Whether the viewer is open decides only this line. The graph line below runs its own
            ' check either way.
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 48)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 48)
        End If
    End Sub
    ''' <summary>
    ''' Only its Handles clause ties this method to Pict_ODF_50. Pointing that clause at another
    ''' picture without changing 50 and 49 would file that picture's clicks under section 50.
    ''' </summary>
    Private Sub Pict_ODF_50_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_50.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 50
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 49)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 49)
        End If
    End Sub
    ''' <summary>
    ''' Picture 51 uses mark 51 and index 50.
    ''' </summary>
    Private Sub Pict_ODF_51_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_51.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 51
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 50)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 50)
        End If
    End Sub
    ''' <summary>
    ''' Picture 52 marks 52 and sends 51. A middle-button press at (33, 8) sends 33, 8, 51.
    ''' </summary>
    Private Sub Pict_ODF_52_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_52.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 52
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 51)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 51)
        End If
    End Sub
    ''' <summary>
    ''' Picture 53: a right-click marks 53, and a left-click sends 52.
    ''' </summary>
    Private Sub Pict_ODF_53_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_53.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 53
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 52)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 52)
        End If
    End Sub
    ''' <summary>
    ''' Picture 54 pairs 54 with 53. These handlers run on the form's UI thread one press at a time,
    ''' so two handlers never write the mark fields at once.
    ''' </summary>
    Private Sub Pict_ODF_54_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_54.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 54
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 53)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 53)
        End If
    End Sub
    ''' <summary>
    ''' Picture 55 uses mark 55 and index 54.
    ''' </summary>
    Private Sub Pict_ODF_55_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_55.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 55
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 54)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 54)
        End If
    End Sub
    ''' <summary>
    ''' Picture 56 marks 56 and sends 55. A right-click here after one on 39 moves the mark from 39
    ''' to 56.
    ''' </summary>
    Private Sub Pict_ODF_56_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_56.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 56
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 55)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 55)
        End If
    End Sub
    ''' <summary>
    ''' Picture 57 is marked as 57 and sent as 56.
    ''' </summary>
    Private Sub Pict_ODF_57_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_57.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 57
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 56)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 56)
        End If
    End Sub
    ''' <summary>
    ''' Picture 58 marks 58 and sends 57.
    ''' </summary>
    Private Sub Pict_ODF_58_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_58.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 58
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 57)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 57)
        End If
    End Sub
    ''' <summary>
    ''' Picture 59: a right-click marks 59, and other presses send 58.
    ''' </summary>
    Private Sub Pict_ODF_59_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_59.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 59
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 58)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 58)
        End If
    End Sub
    ''' <summary>
    ''' Picture 60 pairs mark 60 with index 59. The gap of one holds here as in every handler of
    ''' this file.
    ''' </summary>
    Private Sub Pict_ODF_60_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_60.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 60
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 59)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 59)
        End If
    End Sub
    ''' <summary>
    ''' Picture 61 marks 61 and sends 60.
    ''' </summary>
    Private Sub Pict_ODF_61_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_61.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 61
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 60)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 60)
        End If
    End Sub
    ''' <summary>
    ''' Picture 62 uses mark 62 and index 61.
    ''' </summary>
    Private Sub Pict_ODF_62_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_62.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 62
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 61)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 61)
        End If
    End Sub
    ''' <summary>
    ''' Picture 63 marks 63 and sends 62.
    ''' </summary>
    Private Sub Pict_ODF_63_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_63.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 63
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 62)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 62)
        End If
    End Sub
    ''' <summary>
    ''' Picture 64 is marked as 64 and sent as 63.
    ''' </summary>
    Private Sub Pict_ODF_64_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_64.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 64
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' A left-click stores nothing on this form. Its position reaches only the targets that
            ' pass their checks, and it is not kept for later.
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 63)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 63)
        End If
    End Sub
    ''' <summary>
    ''' Picture 65 marks 65 and sends 64.
    ''' </summary>
    Private Sub Pict_ODF_65_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_65.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 65
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 64)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 64)
        End If
    End Sub
    ''' <summary>
    ''' Picture 66 uses mark 66 and index 65.
    ''' </summary>
    Private Sub Pict_ODF_66_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_66.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 66
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 65)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 65)
        End If
    End Sub
    ''' <summary>
    ''' Picture 67 pairs 67 with 66.
    ''' </summary>
    Private Sub Pict_ODF_67_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_67.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 67
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 66)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 66)
        End If
    End Sub
    ''' <summary>
    ''' Picture 68: a right-click marks 68, and other presses send 67.
    ''' </summary>
    Private Sub Pict_ODF_68_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_68.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 68
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 67)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 67)
        End If
    End Sub
    ''' <summary>
    ''' Picture 69 marks 69 and sends 68.
    ''' </summary>
    Private Sub Pict_ODF_69_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_69.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 69
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 68)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 68)
        End If
    End Sub
    ''' <summary>
    ''' Picture 70 uses mark 70 and index 69. Across this file, La_Section_Marque receives values
    ''' from 39 to 80, and the indices sent run from 38 to 79.
    ''' </summary>
    Private Sub Pict_ODF_70_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_70.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 70
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 69)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 69)
        End If
    End Sub
    ''' <summary>
    ''' Picture 71 marks 71 and sends 70.
    ''' </summary>
    Private Sub Pict_ODF_71_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_71.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 71
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 70)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 70)
        End If
    End Sub
    ''' <summary>
    ''' Picture 72 is marked as 72 and sent as 71.
    ''' </summary>
    Private Sub Pict_ODF_72_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_72.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 72
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 71)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 71)
        End If
    End Sub
    ''' <summary>
    ''' Picture 73 marks 73 and sends 72.
    ''' </summary>
    Private Sub Pict_ODF_73_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_73.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 73
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 72)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 72)
        End If
    End Sub
    ''' <summary>
    ''' Picture 74 uses mark 74 and index 73.
    ''' </summary>
    Private Sub Pict_ODF_74_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_74.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 74
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 73)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 73)
        End If
    End Sub
    ''' <summary>
    ''' Picture 75 pairs 75 with 74.
    ''' </summary>
    Private Sub Pict_ODF_75_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_75.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 75
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 74)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 74)
        End If
    End Sub
    ''' <summary>
    ''' Picture 76: a right-click marks 76, and other presses send 75.
    ''' </summary>
    Private Sub Pict_ODF_76_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_76.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 76
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 75)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 75)
        End If
    End Sub
    ''' <summary>
    ''' Picture 77 marks 77 and sends 76.
    ''' </summary>
    Private Sub Pict_ODF_77_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_77.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 77
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 76)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 76)
        End If
    End Sub
    ''' <summary>
    ''' Picture 78 uses mark 78 and index 77.
    ''' </summary>
    Private Sub Pict_ODF_78_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_78.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 78
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 77)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 77)
        End If
    End Sub
    ''' <summary>
    ''' Picture 79 marks 79 and sends 78, one below the 80 and 79 used by the handler that follows.
    ''' </summary>
    Private Sub Pict_ODF_79_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_79.MouseDown
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 79
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 78)
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 78)
        End If
    End Sub
    ''' <summary>
    ''' Last section handled here. A right-click marks 80, and any other click sends index 79 with
    ''' the position.
    ''' </summary>
    Private Sub Pict_ODF_80_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_ODF_80.MouseDown
        ' A right-click at (40, 5) here leaves the mark at 80 with the point (40, 5). This is the
        ' highest mark value written by any handler in this file.
        If e.Button = MouseButtons.Right Then
            La_Section_Marque = 80
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then transfert_to_dview(e.X, e.Y, 79)
            ' Index 79 is the highest sent from this file. The graph gets it after the viewer,
            ' with the same position.
            If Not instantgraph Is Nothing And instantgraph.IsHandleCreated Then transfert_to_instantgraph(e.X, e.Y, 79)
        End If
    End Sub
End Class

' Routes mouse activity on the pole-figure picture boxes Pict_PF_1 to Pict_PF_18 to the status
' strip, the Instantgraph window and the Dview 3D view. Moving over figures 5 to 18 refreshes the
' status strip with the 1-based figure number and forwards the pixel to Instantgraph under the
' 0-based index num_fig - 1. A press on any of figures 1 to 18 makes it the marked figure through
' La_Figure_Marque and Marque_la_figure, and only a right press also stores the point in
' Coord_Marque. Other buttons instead send the point to Dview, when a form named Dview is open,
' and to Instantgraph. transfert_to_dview turns the pixel into azimuth, inclination and intensity
' read from Lo_xipf_trace, then into a unit direction, a colour and an hkl label for
' Dview.change_Orientation3D.
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The status strip is given the 1-based figure number 5, while the Instantgraph call takes
    ''' num_fig - 1 = 4, the same 0-based index that Pict_PF_5_MouseDown passes for this picture.
    ''' </summary>
    Private Sub Pict_PF_5_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_5.MouseMove
        Dim num_fig As Integer = 5
        ' The integer client-pixel coordinates from MouseEventArgs are converted to Single to
        ' build the PointF, so the status strip sees the raw pixel with no scaling applied here.
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        ' Instantgraph and instantgraph are the same identifier, since Visual Basic names are
        ' case-insensitive. The forward is made only when that form's window handle exists, so a
        ' form object whose window was never created or has been destroyed receives nothing.
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            ' e.X and e.Y are passed unchanged, in the client coordinates of Pict_PF_5, so any
            ' conversion to angles happens on the receiving side.
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as figure 5, with 6 sent to the status strip and 5 sent to Instantgraph.
    ''' </summary>
    Private Sub Pict_PF_6_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_6.MouseMove
        Dim num_fig As Integer = 6
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_7_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_7.MouseMove
        Dim num_fig As Integer = 7
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_8_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_8.MouseMove
        Dim num_fig As Integer = 8
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_9_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_9.MouseMove
        Dim num_fig As Integer = 9
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_10_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_10.MouseMove
        Dim num_fig As Integer = 10
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_11_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_11.MouseMove
        Dim num_fig As Integer = 11
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    ''' <summary>
    ''' Figure 12 uses index 11 for Instantgraph, always one less than the number shown on the
    ''' status strip.
    ''' </summary>
    Private Sub Pict_PF_12_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_12.MouseMove
        Dim num_fig As Integer = 12
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_13_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_13.MouseMove
        Dim num_fig As Integer = 13
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_14_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_14.MouseMove
        Dim num_fig As Integer = 14
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_15_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_15.MouseMove
        Dim num_fig As Integer = 15
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_16_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_16.MouseMove
        Dim num_fig As Integer = 16
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    Private Sub Pict_PF_17_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_17.MouseMove
        Dim num_fig As Integer = 17
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    ''' <summary>
    ''' Last MouseMove handler in the series, sending 18 to the status strip and 17 to Instantgraph.
    ''' </summary>
    Private Sub Pict_PF_18_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_18.MouseMove
        Dim num_fig As Integer = 18
        Call Remplit_StatusStrip(num_fig, New PointF(e.X, e.Y))
        If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, num_fig - 1)
        End If
    End Sub

    ''' <summary>
    ''' A right press records which figure was pressed and where, in client pixels, so later code
    ''' that reads La_Figure_Marque and Coord_Marque can act on that point. Any other button leaves
    ''' Coord_Marque holding the point of the last right press, possibly on another figure.
    ''' </summary>
    Private Sub Pict_PF_1_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 1
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' Application.OpenForms is searched by form Name and yields Nothing when no open form
            ' is named Dview, so in that case nothing is sent to it. Figure 1 maps to pole-figure
            ' index 0.
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 0)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 0)
        End If
        ' Set after the branch, so a press with any button makes figure 1 the marked one before
        ' Marque_la_figure is called on Pict_PF_1.
        La_Figure_Marque = 1
        Marque_la_figure(Pict_PF_1)
    End Sub

    Private Sub Pict_PF_2_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 2
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            ' Index 1 here, one less than the figure number, as in each MouseDown handler from
            ' figure 1 (index 0) to figure 18 (index 17).
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 1)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 1)
        End If
        La_Figure_Marque = 2
        Marque_la_figure(Pict_PF_2)
    End Sub

    Private Sub Pict_PF_3_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 3
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 2)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 2)
        End If
        La_Figure_Marque = 3
        Marque_la_figure(Pict_PF_3)
    End Sub

    ''' <summary>
    ''' Figure 4 follows the same sequence: a right press stores the point, any other button sends
    ''' index 3 to Dview and Instantgraph, and then figure 4 is marked.
    ''' </summary>
    Private Sub Pict_PF_4_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 4
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 3)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 3)
        End If
        La_Figure_Marque = 4
        Marque_la_figure(Pict_PF_4)
    End Sub

    Private Sub Pict_PF_5_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_5.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 5
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 4)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 4)
        End If
        La_Figure_Marque = 5
        Marque_la_figure(Pict_PF_5)
    End Sub

    Private Sub Pict_PF_6_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 6
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 5)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 5)
        End If
        La_Figure_Marque = 6
        Marque_la_figure(Pict_PF_6)
    End Sub

    Private Sub Pict_PF_7_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_7.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 7
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 6)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 6)
        End If
        La_Figure_Marque = 7
        Marque_la_figure(Pict_PF_7)
    End Sub

    Private Sub Pict_PF_8_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_8.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 8
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 7)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 7)
        End If
        La_Figure_Marque = 8
        Marque_la_figure(Pict_PF_8)
    End Sub

    ''' <summary>
    ''' The picture passed to Marque_la_figure at the end is always the control that raised the
    ''' event, here Pict_PF_9.
    ''' </summary>
    Private Sub Pict_PF_9_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_9.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 9
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 8)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 8)
        End If
        La_Figure_Marque = 9
        Marque_la_figure(Pict_PF_9)
    End Sub

    Private Sub Pict_PF_10_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_10.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 10
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 9)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 9)
        End If
        La_Figure_Marque = 10
        Marque_la_figure(Pict_PF_10)
    End Sub

    Private Sub Pict_PF_11_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_11.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 11
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 10)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 10)
        End If
        La_Figure_Marque = 11
        Marque_la_figure(Pict_PF_11)
    End Sub

    Private Sub Pict_PF_12_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_12.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 12
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 11)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 11)
        End If
        La_Figure_Marque = 12
        Marque_la_figure(Pict_PF_12)
    End Sub

    Private Sub Pict_PF_13_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_13.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 13
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 12)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 12)
        End If
        La_Figure_Marque = 13
        Marque_la_figure(Pict_PF_13)
    End Sub

    Private Sub Pict_PF_14_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_14.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 14
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 13)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 13)
        End If
        La_Figure_Marque = 14
        Marque_la_figure(Pict_PF_14)
    End Sub

    Private Sub Pict_PF_15_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_15.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 15
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 14)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 14)
        End If
        La_Figure_Marque = 15
        Marque_la_figure(Pict_PF_15)
    End Sub

    Private Sub Pict_PF_16_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_16.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 16
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 15)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 15)
        End If
        La_Figure_Marque = 16
        Marque_la_figure(Pict_PF_16)
    End Sub

    Private Sub Pict_PF_17_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_17.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 17
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 16)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 16)
        End If
        La_Figure_Marque = 17
        Marque_la_figure(Pict_PF_17)
    End Sub

    ''' <summary>
    ''' Figure 18 maps to index 17, so Les_figure_pole must hold at least 18 entries for a non-right
    ''' press here to reach Dview without an index error.
    ''' </summary>
    Private Sub Pict_PF_18_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_PF_18.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 18
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 17)
            If (Not (Instantgraph Is Nothing) And instantgraph.IsHandleCreated) Then Call transfert_to_instantgraph(e.X, e.Y, 17)
        End If
        La_Figure_Marque = 18
        Marque_la_figure(Pict_PF_18)
    End Sub

    Private Sub trace_circuit()
    End Sub

    ''' <summary>
    ''' Converts a pixel on figure num_fig, taken as a 0-based index into Les_figure_pole, into a
    ''' crystal direction, a colour and a label, and sends them to Dview. It returns without
    ''' touching Dview when the pixel carries no reading.
    ''' </summary>
    Private Sub transfert_to_dview(xx As Single, yy As Single, num_fig As Integer)
        Dim azimuth As Single, inclin As Single, Intens As Single
        ' Get_Status_Info is relied on to fill azimuth, inclin and Intens for the pixel xx, yy.
        ' These locals start at 0, because Visual Basic initialises a local Single to zero.
        Lo_xipf_trace.Les_figure_pole(num_fig).Get_Status_Info(xx, yy, azimuth, inclin, Intens)
        ' All three values equal to -1 is the sentinel for a pixel with no reading, and then Dview
        ' is left unchanged. The test uses exact Single equality on all three, so a result with
        ' only one or two values at -1 still goes on to Dview.
        If azimuth = -1 And inclin = -1 And Intens = -1 Then Exit Sub
        ' The colour scale runs from the first level, Levels(0), to the last, Levels(Nb_Niveaux -
        ' 1), so Intens is placed within this figure's own level range. Nb_Niveaux must be at
        ' least 1 for the upper index to be valid.
        Dim Lacouleur As Color = jetcolorbar(Lo_xipf_trace.Les_figure_pole(num_fig).Levels(0), Lo_xipf_trace.Les_figure_pole(num_fig).Levels(Lo_xipf_trace.Les_figure_pole(num_fig).Nb_Niveaux - 1), Intens)
        Dim v1 As vecteur, vcristo As vecteur
        ' vcristo is built from spherical angles, with inclin as the angle from Z and azimuth as
        ' the angle in the XY plane from X, each scaled by rad before the trig calls. Its length
        ' is 1 because sin²·cos² + sin²·sin² + cos² = 1. For inclin = 0 it is (0, 0, 1) whatever
        ' the azimuth.
        vcristo.X = Math.Sin(inclin * rad) * Math.Cos(azimuth * rad)
        vcristo.Y = Math.Sin(inclin * rad) * Math.Sin(azimuth * rad)
        vcristo.Z = Math.Cos(inclin * rad)
        ' The hkl direction takes elements 0, 1 and 3 of hkl, the same three that are written into
        ' the label below.
        v1.X = Lo_xipf_trace.Les_figure_pole(num_fig).hkl(0)
        v1.Y = Lo_xipf_trace.Les_figure_pole(num_fig).hkl(1)
        v1.Z = Lo_xipf_trace.Les_figure_pole(num_fig).hkl(3)
        ' v1 is passed through normvec before use, whereas vcristo already has length 1 by
        ' construction.
        v1 = normvec(v1)
        ' The three indices are joined with no separator. For example, hkl values 1, 1 and 0 give
        ' "Pole figure (110)", and -1, 1 and 0 give "Pole figure (-110)".
        Dim Le_texte As String = "Pole figure (" & Lo_xipf_trace.Les_figure_pole(num_fig).hkl(0).ToString & Lo_xipf_trace.Les_figure_pole(num_fig).hkl(1).ToString & Lo_xipf_trace.Les_figure_pole(num_fig).hkl(3).ToString & ")"
        ' Dview receives the hkl direction first and the crystal direction second, then the colour
        ' as separate R, G and B bytes, then the label. The argument order must match
        ' change_Orientation3D's parameters, since all six direction components are plain numbers.
        Dview.change_Orientation3D(v1.X, v1.Y, v1.Z, vcristo.X, vcristo.Y, vcristo.Z, Lacouleur.R, Lacouleur.G, Lacouleur.B, Le_texte)
    End Sub
End Class

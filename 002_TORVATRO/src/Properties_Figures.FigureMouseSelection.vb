' Mouse handling for the eighteen pole-figure thumbnails Pict_PF_1 to Pict_PF_18. Moving over
' thumbnails 14 to 18 updates the status strip and, while the live graph window exists, forwards
' the point with the figure's 0-based index. A press stores the point in Coord_Marque on the right
' button or otherwise forwards it to the live graph. It then sets La_Figure_Marque to the 1-based
' thumbnail number and calls Marque_la_figure, which frames that thumbnail and copies the figure's
' level settings into the panel. Figure_Courante later uses La_Figure_Marque for saving, copying
' and printing, and the colours loaded into Button1 to Button12 feed the next drawing.
Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Remplit_StatusStrip takes the 1-based thumbnail number, while the live graph window receives
    ''' the 0-based index, 13 for Pict_PF_14.
    ''' </summary>
    Private Sub Pict_PF_14_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_14.MouseMove
        ' The point is in the picture box's own pixel coordinates and only changes type to PointF
        ' here.
        Remplit_StatusStrip(14, New PointF(e.X, e.Y))
        ' The movement is passed on only while the live graph instance exists and has a window
        ' handle.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 13)
        End If

    End Sub

    ''' <summary>
    ''' Thumbnail 15 reports 15 to the status strip and index 14 to the live graph.
    ''' </summary>
    Private Sub Pict_PF_15_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_15.MouseMove
        Remplit_StatusStrip(15, New PointF(e.X, e.Y))
        ' The backing field m_instantgraph is tested first because reading the My.Forms default
        ' instance instantgraph would create a new window if none existed. Only then is its handle
        ' checked.
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 14)
        End If
    End Sub

    ''' <summary>
    ''' Thumbnail 16 reports 16 to the status strip and index 15 to the live graph.
    ''' </summary>
    Private Sub Pict_PF_16_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_16.MouseMove
        Remplit_StatusStrip(16, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 15)
        End If
    End Sub

    ''' <summary>
    ''' Thumbnail 17 reports 17 to the status strip and index 16 to the live graph.
    ''' </summary>
    Private Sub Pict_PF_17_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_17.MouseMove
        Remplit_StatusStrip(17, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 16)
        End If
    End Sub

    ''' <summary>
    ''' Thumbnail 18, the last one, reports 18 to the status strip and index 17 to the live graph.
    ''' </summary>
    Private Sub Pict_PF_18_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_18.MouseMove
        Remplit_StatusStrip(18, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 17)
        End If
    End Sub

    ''' <summary>
    ''' A right-click only records the point in Coord_Marque. Any other button forwards the point to
    ''' the live graph window, using the 0-based figure index. Both cases then mark figure 1 and
    ''' load its settings.
    ''' </summary>
    Private Sub Pict_PF_1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_1.MouseDown
        ' The right button takes priority, so the live graph receives nothing for it even when its
        ' window is open.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Each right-click on any thumbnail overwrites the point stored by the previous one.
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            ' The figure index passed here is one less than the thumbnail number, so it is 0 for
            ' Pict_PF_1 and 17 for Pict_PF_18.
            transfert_to_instantgraph(e.X, e.Y, 0)
        End If
        ' The number must be assigned before Marque_la_figure is called, because that method reads
        ' La_Figure_Marque to pick the figure to load.
        La_Figure_Marque = 1 : Marque_la_figure(Pict_PF_1)
    End Sub

    ''' <summary>
    ''' Thumbnail 2 forwards index 1 and marks figure 2, so Marque_la_figure loads
    ''' Les_figure_pole(1) and a later Figure_Courante returns 1.
    ''' </summary>
    Private Sub Pict_PF_2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 1)
        End If
        La_Figure_Marque = 2 : Marque_la_figure(Pict_PF_2)
    End Sub

    ''' <summary>
    ''' Thumbnail 3 sends index 2 to the live graph, sets La_Figure_Marque to 3 and takes its
    ''' settings from Les_figure_pole(2).
    ''' </summary>
    Private Sub Pict_PF_3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 2)
        End If
        La_Figure_Marque = 3 : Marque_la_figure(Pict_PF_3)
    End Sub

    ''' <summary>
    ''' Thumbnail 4 uses index 3, so Marque_la_figure reads Les_figure_pole(3) and the list must
    ''' hold at least four figures.
    ''' </summary>
    Private Sub Pict_PF_4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 3)
        End If
        La_Figure_Marque = 4 : Marque_la_figure(Pict_PF_4)
    End Sub

    ''' <summary>
    ''' Thumbnail 5 uses index 4 and figure 5. A right-click stores the point but still selects
    ''' figure 5.
    ''' </summary>
    Private Sub Pict_PF_5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_5.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 4)
        End If
        La_Figure_Marque = 5 : Marque_la_figure(Pict_PF_5)
    End Sub

    ''' <summary>
    ''' Thumbnail 6 uses 6 - 1 = 5 both for the live graph call and for the list read in
    ''' Marque_la_figure.
    ''' </summary>
    Private Sub Pict_PF_6_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 5)
        End If
        La_Figure_Marque = 6 : Marque_la_figure(Pict_PF_6)
    End Sub

    ''' <summary>
    ''' Thumbnail 7: a middle-button press takes the same branch as a left press and is forwarded
    ''' with index 6.
    ''' </summary>
    Private Sub Pict_PF_7_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_7.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 6)
        End If
        La_Figure_Marque = 7 : Marque_la_figure(Pict_PF_7)
    End Sub

    ''' <summary>
    ''' Thumbnail 8 forwards index 7, and La_Figure_Marque becomes 8 whichever button was pressed.
    ''' </summary>
    Private Sub Pict_PF_8_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_8.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 7)
        End If
        La_Figure_Marque = 8 : Marque_la_figure(Pict_PF_8)
    End Sub

    ''' <summary>
    ''' Thumbnail 9 forwards index 8 and loads the settings of Les_figure_pole(8).
    ''' </summary>
    Private Sub Pict_PF_9_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_9.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 8)
        End If
        La_Figure_Marque = 9 : Marque_la_figure(Pict_PF_9)
    End Sub

    ''' <summary>
    ''' Thumbnail 10 forwards index 9 and loads the settings of Les_figure_pole(9).
    ''' </summary>
    Private Sub Pict_PF_10_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_10.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 9)
        End If
        La_Figure_Marque = 10 : Marque_la_figure(Pict_PF_10)
    End Sub

    ''' <summary>
    ''' Thumbnail 11 forwards index 10 and marks figure 11.
    ''' </summary>
    Private Sub Pict_PF_11_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_11.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 10)
        End If
        La_Figure_Marque = 11 : Marque_la_figure(Pict_PF_11)
    End Sub

    ''' <summary>
    ''' Thumbnail 12 forwards index 11 and marks figure 12.
    ''' </summary>
    Private Sub Pict_PF_12_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_12.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 11)
        End If
        La_Figure_Marque = 12 : Marque_la_figure(Pict_PF_12)
    End Sub

    ''' <summary>
    ''' Thumbnail 13 forwards index 12 and marks figure 13.
    ''' </summary>
    Private Sub Pict_PF_13_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_13.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 12)
        End If
        La_Figure_Marque = 13 : Marque_la_figure(Pict_PF_13)
    End Sub

    ''' <summary>
    ''' Thumbnail 14 also has a MouseMove handler, and both pass index 13: a press through
    ''' transfert_to_instantgraph and a move through transfert_to_instantgraph_mouse_move.
    ''' </summary>
    Private Sub Pict_PF_14_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_14.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 13)
        End If
        La_Figure_Marque = 14 : Marque_la_figure(Pict_PF_14)
    End Sub

    ''' <summary>
    ''' Thumbnail 15 forwards index 14, the same index its MouseMove handler uses.
    ''' </summary>
    Private Sub Pict_PF_15_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_15.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 14)
        End If
        La_Figure_Marque = 15 : Marque_la_figure(Pict_PF_15)
    End Sub

    ''' <summary>
    ''' Thumbnail 16 forwards index 15 and marks figure 16.
    ''' </summary>
    Private Sub Pict_PF_16_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_16.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 15)
        End If
        La_Figure_Marque = 16 : Marque_la_figure(Pict_PF_16)
    End Sub

    ''' <summary>
    ''' Thumbnail 17 forwards index 16 and marks figure 17.
    ''' </summary>
    Private Sub Pict_PF_17_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_17.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 16)
        End If
        La_Figure_Marque = 17 : Marque_la_figure(Pict_PF_17)
    End Sub

    Private Sub Pict_PF_18_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_18.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            transfert_to_instantgraph(e.X, e.Y, 17)
        End If
        ' Pict_PF_18 is the last thumbnail, so La_Figure_Marque never exceeds 18 and the array
        ' read in Marque_la_figure uses index 17 at most.
        La_Figure_Marque = 18 : Marque_la_figure(Pict_PF_18)
    End Sub

    Private Sub trace_circuit()

    End Sub

    ''' <summary>
    ''' Frames one thumbnail and copies the stored settings of figure La_Figure_Marque into the
    ''' level controls. Only the BorderStyle of La_figure is changed, and the ByRef reference is
    ''' never reassigned. Nothing here calls Trace_Figure directly, so the main drawing is refreshed
    ''' only through the ValueChanged path on NUD_nblevel or a later redraw.
    ''' </summary>
    Private Sub Marque_la_figure(ByRef La_figure As PictureBox)
        ' Every border is cleared before the chosen one is set, so exactly one thumbnail is framed
        ' at a time.
        Pict_PF_1.BorderStyle = BorderStyle.None
        Pict_PF_2.BorderStyle = BorderStyle.None
        Pict_PF_3.BorderStyle = BorderStyle.None
        Pict_PF_4.BorderStyle = BorderStyle.None
        Pict_PF_5.BorderStyle = BorderStyle.None
        Pict_PF_6.BorderStyle = BorderStyle.None
        Pict_PF_7.BorderStyle = BorderStyle.None
        Pict_PF_8.BorderStyle = BorderStyle.None
        Pict_PF_9.BorderStyle = BorderStyle.None
        Pict_PF_10.BorderStyle = BorderStyle.None
        Pict_PF_11.BorderStyle = BorderStyle.None
        Pict_PF_12.BorderStyle = BorderStyle.None
        Pict_PF_13.BorderStyle = BorderStyle.None
        Pict_PF_14.BorderStyle = BorderStyle.None
        Pict_PF_15.BorderStyle = BorderStyle.None
        Pict_PF_16.BorderStyle = BorderStyle.None
        Pict_PF_17.BorderStyle = BorderStyle.None
        Pict_PF_18.BorderStyle = BorderStyle.None
        La_figure.BorderStyle = BorderStyle.FixedSingle

        ' The thumbnail number is 1-based while Les_figure_pole is 0-based, so Pict_PF_5 reads
        ' Les_figure_pole(4). La_Figure_Marque must therefore be set before this method runs, as
        ' every MouseDown handler does.
        Dim figure As Pole_Figure = Lo_XIPF_Properties.Les_figure_pole(La_Figure_Marque - 1)
        ' Setting Value outside the control's Minimum or Maximum throws
        ' ArgumentOutOfRangeException, so Nb_Niveaux must already lie inside the range of
        ' NUD_nblevel.
        NUD_nblevel.Value = CDec(figure.Nb_Niveaux)
        ' Only the lower bound is clamped. If Minimum is 0, an Intens_Min of -0.5 shows as 0, but
        ' an intensity above Maximum still throws when assigned.
        NUD_minlevel.Value = CDec(Math.Max(figure.Intens_Min, Convert.ToSingle(NUD_minlevel.Minimum)))
        ' Assigning NUD_nblevel above raises ValueChanged whenever the count differs from the one
        ' shown. Levels_Changed has then already called actualise_Panel_levels and Trace_Figure
        ' while these two boxes held the previous span and the text boxes the previous rows.
        NUD_maxlevel.Value = CDec(Math.Max(figure.Intens_Max, Convert.ToSingle(NUD_maxlevel.Minimum)))
        ' Rows are filled from the highest needed down to row 1. A level count k from 1 to 11
        ' fills rows 1 to k, for example 3 fills TextBox1 to TextBox3. Any other count, including
        ' 0 or 12 and above, fills all twelve rows, so Levels and Couleurs must hold at least
        ' twelve entries in that case.
        If NUD_nblevel.Value <> CDec(1) Then
            ' The tests nest, so for a count of 5 the tests for 1 to 4 pass and the test for 5
            ' fails. Writing then starts at TextBox5 and runs outward through TextBox4 down to
            ' TextBox1.
            If NUD_nblevel.Value <> CDec(2) Then
                If NUD_nblevel.Value <> CDec(3) Then
                    If NUD_nblevel.Value <> CDec(4) Then
                        If NUD_nblevel.Value <> CDec(5) Then
                            If NUD_nblevel.Value <> CDec(6) Then
                                If NUD_nblevel.Value <> CDec(7) Then
                                    If NUD_nblevel.Value <> CDec(8) Then
                                        If NUD_nblevel.Value <> CDec(9) Then
                                            If NUD_nblevel.Value <> CDec(10) Then
                                                If NUD_nblevel.Value <> CDec(11) Then
                                                    ' The value is rounded to two decimals, so 1.2345
                                                    ' shows as "1.23". ToString uses the current
                                                    ' culture, so the decimal separator follows the
                                                    ' user's settings.
                                                    TextBox12.Text = Math.Round(figure.Levels(11), 2).ToString
                                                    Button12.BackColor = figure.Couleurs(11)
                                                End If
                                                ' Each row n reads entry n - 1, so TextBox11 and
                                                ' Button11 take Levels(10) and Couleurs(10).
                                                TextBox11.Text = Math.Round(figure.Levels(10), 2).ToString
                                                Button11.BackColor = figure.Couleurs(10)
                                            End If
                                            TextBox10.Text = Math.Round(figure.Levels(9), 2).ToString
                                            Button10.BackColor = figure.Couleurs(9)
                                        End If
                                        TextBox9.Text = Math.Round(figure.Levels(8), 2).ToString
                                        Button9.BackColor = figure.Couleurs(8)
                                    End If
                                    TextBox8.Text = Math.Round(figure.Levels(7), 2).ToString
                                    Button8.BackColor = figure.Couleurs(7)
                                End If
                                TextBox7.Text = Math.Round(figure.Levels(6), 2).ToString
                                Button7.BackColor = figure.Couleurs(6)
                            End If
                            TextBox6.Text = Math.Round(figure.Levels(5), 2).ToString
                            Button6.BackColor = figure.Couleurs(5)
                        End If
                        ' Rows beyond the figure's count are left untouched. With a count of 4,
                        ' TextBox5 to TextBox12 and their buttons keep whatever an earlier
                        ' selection wrote.
                        TextBox5.Text = Math.Round(figure.Levels(4), 2).ToString
                        Button5.BackColor = figure.Couleurs(4)
                    End If
                    TextBox4.Text = Math.Round(figure.Levels(3), 2).ToString
                    Button4.BackColor = figure.Couleurs(3)
                End If
                TextBox3.Text = Math.Round(figure.Levels(2), 2).ToString
                Button3.BackColor = figure.Couleurs(2)
            End If
            TextBox2.Text = Math.Round(figure.Levels(1), 2).ToString
            Button2.BackColor = figure.Couleurs(1)
        End If
        TextBox1.Text = Math.Round(figure.Levels(0), 2).ToString
        ' Row 1 is written for every count, so Levels and Couleurs need at least one entry even
        ' when the count is 1.
        Button1.BackColor = figure.Couleurs(0)

        ' Clearing the local only drops this reference, and the sphere call below reads the same
        ' figure from the list again by index.
        figure = Nothing
        ' The sphere view is replotted only while its window is open, so nothing is drawn into a
        ' form that was never shown.
        If Application.OpenForms("laboule") IsNot Nothing Then laboule.sequenceplot(Lo_XIPF_Properties.Les_figure_pole(La_Figure_Marque - 1))


    End Sub

End Class

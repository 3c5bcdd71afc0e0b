' Lets the user edit the component selected in the list and recolour all components.
' Btn_color_Click stores a picked colour as Btn_color's background. Btn_Modify_Click later saves
' that colour into the lo_Components entry at the focused row's index, along with the name,
' symbol, phase, spread, Miller indices and Euler angles, after checking fibre angle ranges
' against the crystal system. Btn_Compcolor_Click gives every component a graded colour and
' repaints the list and the first chart series. ListView1 rows and lo_Components entries are
' matched by index throughout.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is saved when no row is focused. When no orientation mode is chosen the component is
    ''' left as it was, but the list is still refreshed.
    ''' </summary>
    Private Sub Btn_Modify_Click(sender As Object, e As EventArgs) Handles Btn_Modify.Click
        'modification of a component of the listView1
        Dim numItem As Integer
        Dim message As String
        Dim myresult As System.Windows.Forms.DialogResult
        If ListView1.FocusedItem Is Nothing Then
        Else
            ' The row index doubles as the index into lo_Components, so the two collections must
            ' stay in the same order.
            numItem = ListView1.FocusedItem.Index

            'check if the user put all the value
            If Not (RB_Euler.Checked Or RB_Miller.Checked Or RB_single.Checked) Then
            Else

                ' Only a fibre given by Euler angles needs all six minimum and maximum boxes to
                ' hold numbers. The CSng conversions further down rely on this check having
                ' passed.
                If CB_fibre.Checked And RB_Euler.Checked And Not (IsNumeric(TB_P1.Text) And IsNumeric(TB_P0.Text) And IsNumeric(TB_P2.Text) And IsNumeric(TB_P1max.Text) And IsNumeric(TB_P0max.Text) And IsNumeric(TB_P2max.Text)) Then
                    message = "Euler angles have To be numeric values, please check the angles."
                    Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                    defaultmessagebox.ShowDialog()
                    Exit Sub
                End If

                ' Keeps both representations consistent before saving: Euler input refreshes the
                ' Miller boxes and Miller input refreshes the Euler boxes. The single option
                ' touches neither.
                If RB_Euler.Checked Then
                    actualiseMiller()
                ElseIf RB_Miller.Checked Then
                    actualiseEuler()
                End If

                ' For a Miller fibre, the fibre direction boxes become the stored uvw and the
                ' sample axis boxes become the stored hkl, overwriting whatever the Miller boxes
                ' held.
                If CB_fibre.Checked And RB_Miller.Checked Then
                    TB_Mu.Text = TB_hu_fibre.Text
                    TB_Mv.Text = TB_kv_fibre.Text
                    TB_Mw.Text = TB_lw_fibre.Text

                    TB_Mh.Text = TB_SA_X.Text
                    TB_Mk.Text = TB_SA_Y.Text
                    TB_Ml.Text = TB_SA_Z.Text
                End If

                If CB_fibre.Checked And RB_Euler.Checked Then

                    Dim msg As String
                    ' If the phase cannot be read through this chain of objects, the limits fall
                    ' back to the cubic ones.
                    Try
                        msg = Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist 'crystalline system
                    Catch ex As Exception
                        msg = "Cubic"
                    End Try

                    ' Each crystal system caps the three maxima (Phi1, Phi, Phi2), and values are
                    ' only lowered, never raised. For example, a hexagonal phase with a Phi2
                    ' maximum of 90 is cut to 60, while 45 is kept.
                    Select Case msg
                        Case "Cubic"
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 90 Then TB_P0max.Text = "90"
                            If CSng(TB_P2max.Text) > 90 Then TB_P2max.Text = "90"
                        Case "Hexagonal"
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 90 Then TB_P0max.Text = "90"
                            If CSng(TB_P2max.Text) > 60 Then TB_P2max.Text = "60"
                        Case "Tetragonal"
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 90 Then TB_P0max.Text = "90"
                            If CSng(TB_P2max.Text) > 90 Then TB_P2max.Text = "90"
                        Case "Orthorhombic"
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 90 Then TB_P0max.Text = "90"
                            If CSng(TB_P2max.Text) > 180 Then TB_P2max.Text = "180"
                        Case "Monoclinic"
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 90 Then TB_P0max.Text = "90"
                            If CSng(TB_P2max.Text) > 360 Then TB_P2max.Text = "360"
                        Case "Triclinic"
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 180 Then TB_P0max.Text = "180"
                            If CSng(TB_P2max.Text) > 360 Then TB_P2max.Text = "360"
                        ' An unrecognised system name gets the widest caps, the same as triclinic.
                        Case Else
                            If CSng(TB_P1max.Text) > 360 Then TB_P1max.Text = "360"
                            If CSng(TB_P0max.Text) > 180 Then TB_P0max.Text = "180"
                            If CSng(TB_P2max.Text) > 360 Then TB_P2max.Text = "360"
                    End Select

                    ' Negative minima are raised to 0 first, and only then are the Miller boxes
                    ' recomputed, so they match the clamped angles.
                    If CSng(TB_P1.Text) < 0 Then TB_P1.Text = "0"
                    If CSng(TB_P0.Text) < 0 Then TB_P0.Text = "0"
                    If CSng(TB_P2.Text) < 0 Then TB_P2.Text = "0"
                    actualiseMiller()

                    ' A fibre must vary exactly one angle. The case where all three minima equal
                    ' their maxima is rejected first, then any pair of angles whose minimum and
                    ' maximum both differ. For example, Phi1 0 to 360 with Phi 30 to 30 and Phi2
                    ' 45 to 45 passes, but Phi1 0 to 360 with Phi 0 to 90 is refused.
                    If CSng(TB_P1.Text) = CSng(TB_P1max.Text) And CSng(TB_P0.Text) = CSng(TB_P0max.Text) And CSng(TB_P2.Text) = CSng(TB_P2max.Text) Then


                        message = "Euler angles Do Not defined a fibre, no angle Is varying."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        ' Whatever button closes the message, the click ends without saving, so
                        ' the user can correct the angles and click again.
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    ElseIf CSng(TB_P1.Text) <> CSng(TB_P1max.Text) And CSng(TB_P0.Text) <> CSng(TB_P0max.Text) Then

                        message = "Euler angles Do Not defined a fibre, only one angle can varied."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    ElseIf CSng(TB_P1.Text) <> CSng(TB_P1max.Text) And CSng(TB_P2.Text) <> CSng(TB_P2max.Text) Then
                        message = "Euler angles Do Not defined a fibre, only one angle can varied."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    ElseIf CSng(TB_P0.Text) <> CSng(TB_P0max.Text) And CSng(TB_P2.Text) <> CSng(TB_P2max.Text) Then
                        message = "Euler angles Do Not defined a fibre, only one angle can varied."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    ElseIf CSng(TB_P1.Text) > CSng(TB_P1max.Text) Then
                        ' These checks are reached only when exactly one angle varies, and that
                        ' angle's minimum must not exceed its maximum. Equal values were already
                        ' handled above.
                        message = "Minimum angle has To be less than the maximum angle, please check the Phi1 angle."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    ElseIf CSng(TB_P0.Text) > CSng(TB_P0max.Text) Then
                        message = "Minimum angle has To be less than the maximum angle, please check the Phi angle."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    ElseIf CSng(TB_P2.Text) > CSng(TB_P2max.Text) Then
                        message = "Minimum angle has To be less than the maximum angle, please check the Phi2 angle."
                        Dim defaultmessagebox As New MessageBox(message, False, False, "info")
                        myresult = defaultmessagebox.ShowDialog()
                        If myresult = Windows.Forms.DialogResult.Yes OrElse myresult = Windows.Forms.DialogResult.No Then 'try again
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    End If


                End If
                ' The existing entry is overwritten in place. Only a non-fibre component or a
                ' fibre that passed the checks above gets here.
                With lo_Components.Item(numItem)

                    ' The colour comes from Btn_color's background, set by Btn_color_Click or left
                    ' as it was.
                    .Couleur = Btn_color.BackColor
                    .Nom = TB_NAME.Text
                    .Symbole = CB_Symbol.SelectedItem
                    .Fibre = CB_fibre.Checked
                    .Num_Phase = System.Convert.ToInt32(NUDPhase.Value)
                    ' Saving always re-ticks the component, whatever its previous state.
                    .Checked = True
                    .Spread = System.Convert.ToSingle(NUD_Spread.Value)
                    .Miller_Compo = RB_Miller.Checked
                    .Miller_Fibre = RB_Miller.Checked
                    .Miller_Fibre_direction = RB_mil_fibre_direction.Checked
                    .Miller_Fibre_para = RB_parallele.Checked

                    .uvw(0) = TB_Mu.Text
                    .uvw(1) = TB_Mv.Text
                    .uvw(2) = TB_Mw.Text

                    .hkl(0) = TB_Mh.Text
                    .hkl(1) = TB_Mk.Text
                    .hkl(2) = TB_Ml.Text

                    ' Euler and min read the same boxes, so for a fibre the Euler angles hold the
                    ' start of the range. Values are stored as the text shown, including any
                    ' clamping done above.
                    .Euler(0) = TB_P1.Text
                    .Euler(1) = TB_P0.Text
                    .Euler(2) = TB_P2.Text

                    .min(0) = TB_P1.Text
                    .min(1) = TB_P0.Text
                    .min(2) = TB_P2.Text

                    .max(0) = TB_P1max.Text
                    .max(1) = TB_P0max.Text
                    .max(2) = TB_P2max.Text

                    .Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem

                End With
            End If
            ' Rebuilds the list from lo_Components so the edited name and colour show. This also
            ' runs when no orientation mode was chosen.
            actualise_liste_composante_new(ListView1)

        End If 'listview item focus check

    End Sub

    ''' <summary>
    ''' Colours run along the jet scale by row position. With 5 rows the range 0 to 4 is passed, so
    ''' the first row gets the low end and the last row the high end. With a single row the range
    ''' collapses to 0 to 0.
    ''' </summary>
    Private Sub Btn_Compcolor_Click(sender As Object, e As EventArgs) Handles Btn_Compcolor.Click
        'modify the base color for each component, updating the listview and the chart (ideal orientation)

        Dim nbitem = ListView1.Items.Count
        For Each item As ListViewItem In ListView1.Items
            lo_Components(item.Index).Couleur = jetcolorbarold(0, nbitem - 1, item.Index)
            ' The row's text colour is set to match, so the list shows the new colour at once.
            ListView1.Items(item.Index).ForeColor = lo_Components(item.Index).Couleur
        Next

        ' Any failure while updating the chart is swallowed, such as a chart with no series or
        ' fewer points than checked rows. The chart is then left partly updated or unchanged.
        Try
            If Chart1.Series(0) Is Nothing Then
            Else
                Dim i2 As Integer = 0
                ' The n-th checked row is paired with the n-th point of the first series, so this
                ' relies on the points being plotted one per checked component in list order.
                For Each item As ListViewItem In ListView1.CheckedItems
                    i2 += 1
                    Chart1.Series(0).Points.ElementAt(i2 - 1).Color = lo_Components(item.Index).Couleur 'updating the chart (1st series = ideal orientation)

                Next
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Btn_color_Click(sender As Object, e As EventArgs) Handles Btn_color.Click
        'open a dialog colour
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the button's background changes here; the component takes the colour when
            ' Modify is clicked. Cancelling the dialog keeps the previous colour.
            Btn_color.BackColor = ColorDialog1.Color
        End If
    End Sub
End Class

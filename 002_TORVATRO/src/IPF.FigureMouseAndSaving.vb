' Handles the mouse, menu and button events of the inverse pole figure form. Five picture boxes,
' numbered 1 to 5, map to entries 0 to 4 of Lo_xipf_trace.Les_figure_pole_inverse. Pressing one
' makes it the marked figure, stored 1-based in La_Figure_Marque. Mouse moves turn the pixel under
' the cursor into Phi, Khi, intensity and, for cubic and hexagonal phases, an approximate Miller
' index shown in lbl_localval. The marked figure drives the 3D view in latole, the single-image
' save and the clipboard copy, so those actions index the list with La_Figure_Marque - 1 and need
' a figure to have been pressed first. Other handlers pick colours, colour bars and grid headers,
' and export all figures either as one strip or as separate PNG files.
Partial Public Class IPF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lets the user pick a colour; the choice is kept here only as this button's BackColor, and
    ''' cancelling the dialog leaves the previous colour.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button10.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Same colour picker as Button10, held in Button11's BackColor.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button11.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Same colour picker as Button10, held in Button12's BackColor.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button12.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Renames a header through InputBox, using the column index carried by the event args, as the
    ''' column header handler below does.
    ''' </summary>
    Private Sub DataGridView_IPF_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView_IPF.RowHeaderMouseDoubleClick

        Dim text As String = InputBox("Please enter the new Column Text", "Title Change")

        Me.DataGridView_IPF.Columns(e.ColumnIndex).HeaderText = text


    End Sub
    ''' <summary>
    ''' InputBox returns an empty string when the user cancels, so cancelling clears the header text
    ''' rather than keeping the old one.
    ''' </summary>
    Private Sub DataGridView_IPF_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView_IPF.ColumnHeaderMouseDoubleClick

        Dim text As String = InputBox("Please enter the new Column Text", "Title Change")

        Me.DataGridView_IPF.Columns(e.ColumnIndex).HeaderText = text
    End Sub
    ''' <summary>
    ''' Resizes the grid to one column per pole and names each column. A column gets the label of
    ''' the matching figure when that figure exists and its label is not empty, and "# n" when it
    ''' lies past the end of the list. Example: a value of 4 with three figures gives the labels of
    ''' figures 1 to 3 and "# 4" for the last column.
    ''' </summary>
    Private Sub NUDNbPole_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUDNbPole.ValueChanged
        ' Setting ColumnCount adds or removes columns at the end, so kept columns keep their
        ' headers unless the loop overwrites them.
        DataGridView_IPF.ColumnCount = CInt(NUDNbPole.Value)

        For i = 0 To CInt(NUDNbPole.Value) - 1
            If i + 1 > Lo_xipf_trace.Les_figure_pole_inverse.Count Then
                DataGridView_IPF.Columns(i).HeaderText = "# " & (i + 1).ToString
            Else
                ' An empty label leaves whatever header the column already had.
                If (Lo_xipf_trace.Les_figure_pole_inverse(i).Label_IPF) <> "" Then
                    DataGridView_IPF.Columns(i).HeaderText = Lo_xipf_trace.Les_figure_pole_inverse(i).Label_IPF
                End If
            End If
            ' Width and sort mode are reset on every column, kept ones included, each time the
            ' value changes.
            DataGridView_IPF.Columns(i).Width = 30
            DataGridView_IPF.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Opens the 3D view of the marked figure in latole. A La_Figure_Marque below 1 means no figure
    ''' has been pressed yet, so only a notice is shown and nothing is plotted.
    ''' </summary>
    Private Sub ToolStripBtn_Boule_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripBtn_Boule.Click
        Dim laxipf_trace As Inverse_Pole_Figure

        If La_Figure_Marque < 1 Then
            Dim fichiersvg As String = "Please select one inverse pole figure (click on it)."
            ' This MessageBox is built with New and shown modally, so it is a project form with
            ' its own constructor, not the framework's static MessageBox.
            Dim mess = New MessageBox(fichiersvg, False, False, "info")
            Dim d As DialogResult = mess.ShowDialog()
            If d = DialogResult.No Then
                Exit Sub
            ElseIf d = DialogResult.Yes Then
                Exit Sub
            End If
        Else
            ' The 1-based mark becomes a list index; a Nothing entry skips the plot without any
            ' message.
            If Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1) IsNot Nothing Then
                laxipf_trace = Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1)
                ' The wait cursor stays on while sequenceplot builds the 3D plot and is reset once
                ' the call returns.
                Me.Cursor = Cursors.WaitCursor
                latole.Text = " - 3D Inverse Pole Figure " & Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1).Label_IPF
                latole.Show()
                latole.sequenceplot(laxipf_trace)
                Me.Cursor = Cursors.Default
            End If
        End If


    End Sub

    ''' <summary>
    ''' Each picture box passes its own 1-based figure number with the pixel position;
    ''' Remplit_StatusStrip subtracts one to index the figure list.
    ''' </summary>
    Private Sub Pict_IPF_1_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_IPF_1.MouseMove
        Dim ind_ori As Integer = 1
        Remplit_StatusStrip(ind_ori, New PointF(e.X, e.Y))
    End Sub
    Private Sub Pict_IPF_2_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_IPF_2.MouseMove
        Dim ind_ori As Integer = 2
        Remplit_StatusStrip(ind_ori, New PointF(e.X, e.Y))
    End Sub
    Private Sub Pict_IPF_3_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_IPF_3.MouseMove
        Dim ind_ori As Integer = 3
        Remplit_StatusStrip(ind_ori, New PointF(e.X, e.Y))
    End Sub
    Private Sub Pict_IPF_4_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_IPF_4.MouseMove
        Dim ind_ori As Integer = 4
        Remplit_StatusStrip(ind_ori, New PointF(e.X, e.Y))
    End Sub

    Private Sub Pict_IPF_5_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_IPF_5.MouseMove
        Dim ind_ori As Integer = 5
        Remplit_StatusStrip(ind_ori, New PointF(e.X, e.Y))
    End Sub

    ''' <summary>
    ''' A right press only marks figure 1. Any other button also sends the pixel to Dview and
    ''' instantgraph with the 0-based index 0. In both cases the figure is marked afterwards.
    ''' </summary>
    Private Sub Pict_IPF_1_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_IPF_1.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 1
        Else
            '* send to DView

            If Application.OpenForms("Dview") IsNot Nothing Then
                ' Dview is found by form name among the open forms, so the transfer happens only
                ' while that form is open.
                transfert_to_dview(e.X, e.Y, 0)
            End If
            '* send to Instant gaphe 
            If (instantgraph Is Nothing = False) And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 0)
            End If

        End If
        ' Set again after both branches so the mark is in place before Marque_la_figure reads it
        ' to replot latole.
        La_Figure_Marque = 1
        Marque_la_figure(Pict_IPF_1)
    End Sub

    ''' <summary>
    ''' Same handling as figure 1, with figure number 2 and 0-based index 1.
    ''' </summary>
    Private Sub Pict_IPF_2_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_IPF_2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 2
        Else
            '* send to DView
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 1)
            End If
            '* send to Instant gaphe 
            If (instantgraph Is Nothing = False) And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 1)
            End If
        End If
        La_Figure_Marque = 2
        Marque_la_figure(Pict_IPF_2)

    End Sub

    ''' <summary>
    ''' Same handling as figure 1, with figure number 3 and 0-based index 2.
    ''' </summary>
    Private Sub Pict_IPF_3_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_IPF_3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 3
        Else
            '* send to DView
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 2)
            End If
            '* send to Instant gaphe 
            If (instantgraph Is Nothing = False) And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 2)
            End If
        End If
        La_Figure_Marque = 3
        Marque_la_figure(Pict_IPF_3)

    End Sub

    ''' <summary>
    ''' Same handling as figure 1, with figure number 4 and 0-based index 3.
    ''' </summary>
    Private Sub Pict_IPF_4_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_IPF_4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 4
        Else
            '* send to DView
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 3)
            End If
            '* send to Instant gaphe 
            If (instantgraph Is Nothing = False) And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 3)
            End If
        End If
        La_Figure_Marque = 4
        Marque_la_figure(Pict_IPF_4)
    End Sub

    ''' <summary>
    ''' Same handling as figure 1, with figure number 5 and 0-based index 4.
    ''' </summary>
    Private Sub Pict_IPF_5_MouseDown(sender As Object, e As MouseEventArgs) Handles Pict_IPF_5.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 5
        Else
            '* send to DView
            If Application.OpenForms("Dview") IsNot Nothing Then
                transfert_to_dview(e.X, e.Y, 4)
            End If
            '* send to Instant gaphe 
            If (instantgraph Is Nothing = False) And instantgraph.IsHandleCreated = True Then
                transfert_to_instantgraph(e.X, e.Y, 4)
            End If
        End If
        La_Figure_Marque = 5
        Marque_la_figure(Pict_IPF_5)
    End Sub
    ''' <summary>
    ''' Clears the border of all five picture boxes and then draws one around the pressed box. If
    ''' the 3D form is open, it is replotted for the figure in La_Figure_Marque, so callers must set
    ''' that field before calling.
    ''' </summary>
    Private Sub Marque_la_figure(ByRef La_figure As PictureBox)
        Try
            Pict_IPF_1.BorderStyle = BorderStyle.None
            Pict_IPF_2.BorderStyle = BorderStyle.None
            Pict_IPF_3.BorderStyle = BorderStyle.None
            Pict_IPF_4.BorderStyle = BorderStyle.None
            Pict_IPF_5.BorderStyle = BorderStyle.None

            La_figure.BorderStyle = BorderStyle.FixedSingle

            ' Application.OpenForms finds the form by its Name; typing it as Object makes Text and
            ' sequenceplot late-bound calls.
            Dim tole As Object = Application.OpenForms("latole")
            If tole IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                tole.Text = " - 3D Inverse Pole Figure " & Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1).Label_IPF
                tole.sequenceplot(Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1))
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' Any failure, such as a mark beyond the number of figures, ends here with a message
            ' box; the border change already made is kept.
            MsgBox("Erreur dans 'Marque la figure'")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the status text for the cursor over figure Num_Fig (1-based) and writes it to
    ''' lbl_localval. A figure number with no matching entry throws inside the outer Try and leaves
    ''' the label unchanged. A failure while decoding the point blanks the label instead.
    ''' </summary>
    Private Sub Remplit_StatusStrip(ByVal Num_Fig As Integer, ByVal LePoint As PointF)

        Dim Phi_actuel As Single
        Dim Khi_actuel As Single
        Dim intensity As Single

        Dim Le_point As vecteur

        Try


            Dim laxipf As Inverse_Pole_Figure
            '* create a string
            Dim theString As String

            laxipf = Lo_xipf_trace.Les_figure_pole_inverse(Num_Fig - 1)

            ' The three xyz components are joined with no separator, so a direction of 1, 0, 0
            ' shows as (100).
            theString = " | Inverse Pole Figure: (" & laxipf.xyz(0).ToString & laxipf.xyz(1).ToString & laxipf.xyz(2).ToString & ")"
            theString &= " | Symm.: " & Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
            theString &= " | Intens Min: " & laxipf.Intens_Min.ToString("0.###")
            theString &= " | Intens Max.: " & laxipf.Intens_Max.ToString("0.###")


            Try
                ' Phi_actuel, Khi_actuel and intensity are assigned nowhere else in this method,
                ' so every value shown below comes from this call for the pixel.
                laxipf.Get_Status_Info(LePoint.X, LePoint.Y, Phi_actuel, Khi_actuel, intensity)
                ' The match is case-sensitive against the two listed spellings. Any other crystal
                ' system falls to Case Else, which shows angles and intensity but no Miller index.
                Select Case Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist

                    Case "Cubic", "CUBIC"
                        ' And binds tighter than Or. The point is therefore marked Ind when Phi is
                        ' negative, when Khi and intensity are both negative, when either angle
                        ' comes within 0.001 of its limit or past it, or when cos Phi sin Khi
                        ' exceeds cos Khi, that is when x exceeds z on the unit sphere. Example:
                        ' Phi 0, Khi 50 gives 0.766 against 0.643, so the point is Ind.
                        If Phi_actuel < 0 Or Khi_actuel < 0 And intensity < 0 Or _
                                Phi_actuel + 0.001 > laxipf.Phi_Limit Or Khi_actuel + 0.001 > laxipf.Khi_Limit Or _
                                Math.Cos(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad) > Math.Cos(Khi_actuel * rad) Then
                            theString = theString & " | Phi= Ind," & " " & " Khi= Ind"
                            theString = theString & " | Current PF Value:  " & "Ind"
                        Else
                            Dim Miller_IPF(2) As Integer
                            ' The angles are converted with rad before the call because
                            ' Vect_to_Miller_IPF passes them straight to Math.Cos and Math.Sin.
                            Miller_IPF = Vect_to_Miller_IPF(CDbl(Phi_actuel) * rad, CDbl(Khi_actuel) * rad)
                            theString = theString & " | Phi= " & Phi_actuel.ToString("0.## °") & "," & " " & " Khi= " & Khi_actuel.ToString("0.## °")
                            theString = theString & " | Current PF Value:  " & intensity.ToString("0.###")
                            theString = theString & " | Miller(" & Miller_IPF(0).ToString("0") & " " & Miller_IPF(1).ToString("0") & " " & Miller_IPF(2).ToString("0") & ")"
                        End If

                    Case "Hexagonal", "HEXAGONAL"
                        ' Here only all three values being negative together, or an angle within
                        ' 0.001 of its limit, gives Ind; there is no x-against-z test as in the
                        ' cubic case.
                        If Phi_actuel < 0 And Khi_actuel < 0 And intensity < 0 Or _
                               Phi_actuel + 0.001 > laxipf.Phi_Limit Or Khi_actuel + 0.001 > laxipf.Khi_Limit Then
                            theString = theString & " | Phi= Ind," & " " & " Khi= Ind"
                            theString = theString & " | Current PF Value:  " & "Ind"
                        Else
                            ' Le_point below is the unit direction scaled to length 1000, with Z
                            ' along the polar axis.
                            Dim laconvergence_cut_off As Single = 1000
                            Dim Miller_IPF(2) As Integer
                            Dim px_X, px_Y, pz_Z As Single, pmax As Single
                            ' If TORVATRO_TYPE is none of the three listed values, Le_point is
                            ' left unassigned and the Miller step below ends in the inner Catch,
                            ' which blanks the label.
                            Select Case TORVATRO_TYPE
                                Case "EBSD"
                                    With EBSD_Interface
                                        If .RB_x_in_a.Checked = True Then
                                            ' With x taken along a, the azimuth is measured as 30
                                            ' - Phi. The same formulas repeat for each TORVATRO_TYPE
                                            ' and only the source of RB_x_in_a changes.
                                            Le_point.X = laconvergence_cut_off * Math.Cos((30 - Phi_actuel) * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Y = laconvergence_cut_off * Math.Sin((30 - Phi_actuel) * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Z = laconvergence_cut_off * Math.Cos(Khi_actuel * rad)
                                        Else
                                            Le_point.X = laconvergence_cut_off * Math.Cos(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Y = laconvergence_cut_off * Math.Sin(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Z = laconvergence_cut_off * Math.Cos(Khi_actuel * rad)
                                        End If
                                    End With
                                Case "E_3D"
                                    ' The Checked state of EBSD3D_RB(False) chooses between the
                                    ' same two formulas used with RB_x_in_a in the other cases.
                                    With EBSD3D_RB(False)

                                        If .Checked = True Then
                                            Le_point.X = laconvergence_cut_off * Math.Cos((30 - Phi_actuel) * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Y = laconvergence_cut_off * Math.Sin((30 - Phi_actuel) * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Z = laconvergence_cut_off * Math.Cos(Khi_actuel * rad)
                                        Else
                                            Le_point.X = laconvergence_cut_off * Math.Cos(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Y = laconvergence_cut_off * Math.Sin(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Z = laconvergence_cut_off * Math.Cos(Khi_actuel * rad)
                                        End If
                                    End With
                                Case "ORLI"
                                    With ORIENTATION_LIST
                                        If .RB_x_in_a.Checked = True Then
                                            Le_point.X = laconvergence_cut_off * Math.Cos((30 - Phi_actuel) * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Y = laconvergence_cut_off * Math.Sin((30 - Phi_actuel) * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Z = laconvergence_cut_off * Math.Cos(Khi_actuel * rad)
                                        Else
                                            Le_point.X = laconvergence_cut_off * Math.Cos(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Y = laconvergence_cut_off * Math.Sin(Phi_actuel * rad) * Math.Sin(Khi_actuel * rad)
                                            Le_point.Z = laconvergence_cut_off * Math.Cos(Khi_actuel * rad)
                                        End If
                                    End With
                            End Select


                            ' Scales the direction into lattice terms: X by latt_a, Y by latt_a
                            ' after mixing it with X through the angle latt_ga, and Z by latt_c.
                            With Lo_xipf_trace.Lo_Sample.la_Phase
                                px_X = .latt_a * Le_point.X
                                px_Y = .latt_a * (Math.Sin(.latt_ga * rad) * Le_point.Y + Math.Cos(.latt_ga * rad) * Le_point.X)
                                pz_Z = .latt_c * Le_point.Z
                            End With

                            ' Dividing by the largest absolute component puts that component at
                            ' ±100 and the others in proportion; the implicit assignment to
                            ' Integer rounds them.
                            pmax = Math.Max(Math.Abs(px_X), Math.Abs(px_Y))
                            pmax = Math.Max(pmax, Math.Abs(pz_Z))

                            ' Example: Khi 0 gives Le_point (0, 0, 1000), so px_X and px_Y are 0
                            ' and, with a positive latt_c, pz_Z equals pmax and the index reads (0
                            ' 0 . 100).
                            Miller_IPF(0) = px_X / pmax * 100
                            Miller_IPF(1) = px_Y / pmax * 100
                            Miller_IPF(2) = pz_Z / pmax * 100
                            theString = theString & " | Phi= " & Phi_actuel.ToString("0.## °") & "," & " " & " Khi= " & Khi_actuel.ToString("0.## °")
                            theString = theString & " | Current PF Value:  " & intensity.ToString("0.###")
                            theString = theString & " | Miller(" & Miller_IPF(0).ToString("0") & " " & Miller_IPF(1).ToString("0") & " . " & Miller_IPF(2).ToString("0") & ")"
                        End If
                    Case Else
                        ' Uses the same Ind rule as the hexagonal case.
                        If Phi_actuel < 0 And Khi_actuel < 0 And intensity < 0 Or Phi_actuel + 0.001 > laxipf.Phi_Limit _
                                Or Khi_actuel + 0.001 > laxipf.Khi_Limit Then
                            theString = theString & " | Phi= Ind," & " " & " Khi= Ind"
                            theString = theString & " | Current PF Value:  " & "Ind"
                        Else
                            theString = theString & " | Phi= " & Phi_actuel.ToString("0.## °") & "," & " " & " Khi= " & Khi_actuel.ToString("0.## °")
                            theString = theString & " | Current PF Value:  " & intensity.ToString("0.###")
                        End If

                End Select

            Catch ex As Exception
                ' Any exception while decoding the point replaces the whole text, header included,
                ' with an empty string.
                theString = ""
            End Try
            lbl_localval.Text = theString
            laxipf = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub transfert_to_instantgraph(xx As Single, yy As Single, num_fig As Integer)
    End Sub


    ''' <summary>
    ''' Turns a direction given by Phi and khi in radians into three small integers. The unit vector
    ''' is scaled to length 1000 and rounded, then reduced according to how many components are
    ''' zero. Example: Phi 45°, khi 90° gives (707, 707, 0); the one-zero branch divides by 707 and
    ''' returns (1, 1, 0).
    ''' </summary>
    Private Function Vect_to_Miller_IPF(ByVal Phi As Double, ByVal khi As Double) As System.Array
        Dim laconvergence_cut_off As Single = 1000
        Dim theMiller_Bravais(2) As Integer
        Dim Le_point As vecteur

        Le_point.X = laconvergence_cut_off * Math.Cos(Phi) * Math.Sin(khi)
        Le_point.Y = laconvergence_cut_off * Math.Sin(Phi) * Math.Sin(khi)
        Le_point.Z = laconvergence_cut_off * Math.Cos(khi)

        theMiller_Bravais(0) = CInt(Le_point.X)
        theMiller_Bravais(1) = CInt(Le_point.Y)
        theMiller_Bravais(2) = CInt(Le_point.Z)

        ' An all-zero triple is returned unchanged, so the divisions below never run with three
        ' zero components.
        If theMiller_Bravais(0) = 0 And theMiller_Bravais(1) = 0 And theMiller_Bravais(2) = 0 Then
            Return theMiller_Bravais
        End If

        If (theMiller_Bravais(0) <> 0 And theMiller_Bravais(1) <> 0 And theMiller_Bravais(2) <> 0) Then
            Dim lapgcd As Integer

            If theMiller_Bravais(0) = theMiller_Bravais(1) And theMiller_Bravais(0) = theMiller_Bravais(2) Then
                lapgcd = Math.Min(10, Math.Min(theMiller_Bravais(0), Math.Min(theMiller_Bravais(1), theMiller_Bravais(2))))
            Else
                lapgcd = 10
            End If

            lapgcd = Math.Min(10, Math.Min(theMiller_Bravais(0), Math.Min(theMiller_Bravais(1), theMiller_Bravais(2))))

            ' With no zero component, PGCD divides by the largest common divisor between 2 and
            ' 100. When there is none, the values are left as they are.
            theMiller_Bravais = PGCD(theMiller_Bravais)
            Return theMiller_Bravais
        Else

            ' With one zero, the other two components are divided by the smaller of them and
            ' rounded. With two zeros, the remaining component is divided by itself when positive,
            ' which gives 1. Example: (0, 707, 500) becomes (0, 1, 1) because 707 / 500 rounds to
            ' 1.
            If (theMiller_Bravais(0) = 0) Then
                If theMiller_Bravais(1) = 0 Then
                    theMiller_Bravais(2) = theMiller_Bravais(2) / CInt(Math.Max(theMiller_Bravais(1), theMiller_Bravais(2)))
                    Return theMiller_Bravais
                Else
                    If theMiller_Bravais(2) = 0 Then
                        theMiller_Bravais(1) = theMiller_Bravais(1) / CInt(Math.Max(theMiller_Bravais(1), theMiller_Bravais(2)))
                        Return theMiller_Bravais
                    Else
                        Dim lepgcd As Integer
                        lepgcd = Math.Min(theMiller_Bravais(1), theMiller_Bravais(2))
                        theMiller_Bravais(1) = theMiller_Bravais(1) / lepgcd
                        theMiller_Bravais(2) = theMiller_Bravais(2) / lepgcd
                        Return theMiller_Bravais
                    End If
                End If
            ElseIf theMiller_Bravais(1) = 0 Then
                If theMiller_Bravais(2) = 0 Then
                    theMiller_Bravais(0) = theMiller_Bravais(0) / CInt(Math.Max(theMiller_Bravais(0), theMiller_Bravais(2)))
                    Return theMiller_Bravais
                Else
                    Dim lepgcd As Integer
                    lepgcd = Math.Min(theMiller_Bravais(0), theMiller_Bravais(2))
                    theMiller_Bravais(0) = theMiller_Bravais(0) / lepgcd
                    theMiller_Bravais(2) = theMiller_Bravais(2) / lepgcd

                    Return theMiller_Bravais
                End If

            ElseIf theMiller_Bravais(2) = 0 Then
                Dim lepgcd As Integer
                lepgcd = Math.Min(theMiller_Bravais(0), theMiller_Bravais(1))
                theMiller_Bravais(0) = theMiller_Bravais(0) / lepgcd
                theMiller_Bravais(1) = theMiller_Bravais(1) / lepgcd
                Return theMiller_Bravais
            Else
                Return theMiller_Bravais
            End If

        End If


    End Function
    ''' <summary>
    ''' Hexagonal variant that maps the same length-1000 vector into lattice terms with aa, cc and
    ''' gamma (in degrees, converted with rad) and rounds the result, without any reduction.
    ''' Example: Phi 0, khi 90°, aa 1, gamma 120 gives (1000, -500, 0).
    ''' </summary>
    Private Function Vect_to_Miller_IPF_HEX(ByVal Phi As Double, ByVal khi As Double, ByVal aa As Single, ByVal cc As Single, ByVal gamma As Single) As System.Array
        Dim laconvergence_cut_off As Single = 1000
        Dim theMiller_Bravais(2) As Integer
        Dim Le_point As vecteur

        Le_point.X = laconvergence_cut_off * Math.Cos(Phi) * Math.Sin(khi)
        Le_point.Y = laconvergence_cut_off * Math.Sin(Phi) * Math.Sin(khi)
        Le_point.Z = laconvergence_cut_off * Math.Cos(khi)

        theMiller_Bravais(0) = CInt(aa * Le_point.X)
        theMiller_Bravais(1) = CInt(aa * (Math.Sin(gamma * rad) * Le_point.Y + Math.Cos(gamma * rad) * Le_point.X))
        theMiller_Bravais(2) = CInt(cc * Le_point.Z)

        Return theMiller_Bravais

    End Function
    ''' <summary>
    ''' Finds the largest i from 100 down to 2 that divides all three components and divides by it,
    ''' rounding the quotients. If no such i exists, the divisor stays 1 and the values come back
    ''' unchanged. Example: (200, 400, 600) stops at i = 100 and gives (2, 4, 6).
    ''' </summary>
    Private Function PGCD(ByVal Miller() As Integer) As System.Array

        Dim i As Single, lepgcd As Single
        Dim Miller_bravais(2) As Integer

        lepgcd = 1
        i = 100

        ' The loop tests i = 2 last: after that test fails, i becomes 1 and Loop Until i < 2 ends
        ' the loop.
        Do
            If Miller(0) Mod i = 0 And Miller(1) Mod i = 0 And Miller(2) Mod i = 0 Then
                lepgcd = i
                Exit Do
            Else
                i = i - 1
            End If

        Loop Until i < 2

        Miller_bravais(0) = CInt(Miller(0) / lepgcd)
        Miller_bravais(1) = CInt(Miller(1) / lepgcd)
        Miller_bravais(2) = CInt(Miller(2) / lepgcd)
        Return Miller_bravais

    End Function
    ''' <summary>
    ''' Saves only the marked figure, rendered by Trace_Figure_papier, as a PNG under the name the
    ''' user confirms.
    ''' </summary>
    Private Sub SaveAsImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        SaveFileDialog_IPF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_IPF.InitialDirectory = DirName_TORVATRO
        ' The name takes at most the first 8 characters of FileSansExt. It needs a marked figure,
        ' because La_Figure_Marque - 1 is used as an index.
        SaveFileDialog_IPF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_IPF_" & Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1).Label_IPF & ".png"

        ' Nothing is rendered or written when the dialog is cancelled.
        If SaveFileDialog_IPF.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Pour le mettre en Bitmap et pouvoir travailler dessus :
            Dim Rep_Image As Bitmap = Trace_Figure_papier(Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1))

            Rep_Image.Save(SaveFileDialog_IPF.FileName, Imaging.ImageFormat.Png)
        End If
    End Sub

    ''' <summary>
    ''' Copies the marked figure's rendering from Trace_Figure_papier to the clipboard; as with
    ''' saving, a figure must have been pressed first.
    ''' </summary>
    Private Sub CopyClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyClipboardToolStripMenuItem.Click
        Dim Rep_Image As New Bitmap(la_taille_IPF_Print.Width, la_taille_IPF_Print.Height, Imaging.PixelFormat.Format32bppArgb)

        Clipboard.SetImage(CType(Trace_Figure_papier(Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1)), Bitmap))

    End Sub
    ''' <summary>
    ''' Lays all figures side by side in one row and saves them as a single PNG. The canvas allows
    ''' la_taille_IPF_Print width per figure, but each figure is placed at its own rendered width,
    ''' so the two must agree for the figures to tile exactly. Example: three figures with a print
    ''' width of 400 give a 1200 pixel canvas with figures at x = 0, 400 and 800.
    ''' </summary>
    Private Sub Save_All_One_Image_Click(sender As System.Object, e As System.EventArgs) Handles Save_All_One_Image.Click
        SaveFileDialog_IPF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_IPF.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_IPF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_IPF_all.png"

        If SaveFileDialog_IPF.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim Nb_col As Integer
            Dim Nb_Row As Integer
            Dim total_Bitmap As Bitmap
            Dim La_Figure As Bitmap

            Nb_Row = 1
            Nb_col = Lo_xipf_trace.Les_figure_pole_inverse.Count
            total_Bitmap = New Bitmap(la_taille_IPF_Print.Width * Nb_col, la_taille_IPF_Print.Height * Nb_Row, Imaging.PixelFormat.Format32bppArgb)
            Dim gr As Graphics
            gr = Graphics.FromImage(total_Bitmap)
            Dim Compteur As Integer
            Compteur = 0
            For Each laxipf_trace As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse
                Compteur += 1
                La_Figure = Trace_Figure_papier(laxipf_trace)

                gr.DrawImage(La_Figure, New Rectangle((Compteur - 1) * La_Figure.Width, 0, La_Figure.Width, La_Figure.Height))
                ' Each rendered figure is disposed once drawn, and the Graphics and canvas after
                ' saving, so only one figure bitmap is held at a time.
                La_Figure.Dispose()
            Next
            gr.Dispose()


            total_Bitmap.Save(SaveFileDialog_IPF.FileName, Imaging.ImageFormat.Png)
            total_Bitmap.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Writes one PNG per figure, each named from the chosen file name and that figure's label.
    ''' </summary>
    Private Sub Save_All_Images_Click(sender As System.Object, e As System.EventArgs) Handles Save_All_Images.Click

        SaveFileDialog_IPF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_IPF.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_IPF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_IPF_XYZ.png"
        Dim la_nouvellechaine As String
        Dim zoomfactor As Single = 5

        If SaveFileDialog_IPF.ShowDialog = Windows.Forms.DialogResult.OK Then


            For Each laxipf_trace As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse

                Dim fig_bitmap As New Bitmap(CInt(FlowLayoutPanel1.Controls(0).Width * zoomfactor), CInt(FlowLayoutPanel1.Controls(0).Height * (zoomfactor)), Imaging.PixelFormat.Format32bppArgb)
                'Pour le mettre en Bitmap et pouvoir travailler dessus :
                Dim Rep_Image As Bitmap = Trace_Figure_papier(laxipf_trace)


                ' Drops the extension and any _IPF_XYZ suffix of the chosen name and appends _IPF_ and the figure
                ' label. Figures that share a label write to the same file, so the later one
                ' overwrites the earlier.
                la_nouvellechaine = IO.Path.ChangeExtension(SaveFileDialog_IPF.FileName, Nothing)
                ' Example: a chosen name of run_IPF_XYZ.png is cut to run, and a figure labelled
                ' 100 is then saved as run_IPF_100.png; a chosen name of run.png gives the same
                ' result.
                If la_nouvellechaine.EndsWith("_IPF_XYZ") Then la_nouvellechaine = la_nouvellechaine.Substring(0, la_nouvellechaine.Length - 8)
                la_nouvellechaine &= "_IPF_" & laxipf_trace.Label_IPF & ".png"

                Rep_Image.Save(la_nouvellechaine, Imaging.ImageFormat.Png)
            Next
        End If

    End Sub

    Private Sub Add_All_Report_Click(sender As System.Object, e As System.EventArgs) Handles Add_All_Report.Click
    End Sub

    ''' <summary>
    ''' The current bar is placed in lacolorbaractuelle before the modal Colorbars dialog opens, and
    ''' lacolorbar is read back only after it closes. The button then shows the horizontal image of
    ''' the result.
    ''' </summary>
    Private Sub btn_colorbar_InvPoleFig_Click(sender As Object, e As EventArgs) Handles btn_colorbar_InvPoleFig.Click
        lacolorbaractuelle = colorbar_InvPole
        Colorbars.ShowDialog()
        colorbar_InvPole = lacolorbar
        btn_colorbar_InvPoleFig.BackgroundImage = colorbar_InvPole.Image_Colorbar_H

    End Sub

    ''' <summary>
    ''' Same exchange for the level colour bar. The level panel is then redrawn with the maximum and
    ''' minimum from the two numeric boxes, passed in that order.
    ''' </summary>
    Private Sub btn_colorbar_InvPoleFig_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_InvPoleFig_Levels.Click
        lacolorbaractuelle = colorbar_InvPole_Levels
        Colorbars.ShowDialog()
        colorbar_InvPole_Levels = lacolorbar
        btn_colorbar_InvPoleFig_Levels.BackgroundImage = colorbar_InvPole_Levels.Image_Colorbar_H
        actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
    End Sub

    ''' <summary>
    ''' Same exchange for the colour bar of the direct projection.
    ''' </summary>
    Private Sub btn_colorbar_InvPoleFig_Direct_Proj_Click(sender As Object, e As EventArgs) Handles btn_colorbar_InvPoleFig_Direct_Proj.Click
        lacolorbaractuelle = colorbar_InvPole_DirectProj
        Colorbars.ShowDialog()
        colorbar_InvPole_DirectProj = lacolorbar
        btn_colorbar_InvPoleFig_Direct_Proj.BackgroundImage = colorbar_InvPole_DirectProj.Image_Colorbar_H
    End Sub
End Class

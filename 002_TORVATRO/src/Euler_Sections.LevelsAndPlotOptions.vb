' Handlers for an Euler-section window that turn the level controls, colorbar choices and
' plot-style boxes into the level panel and the drawn figure. Minimum, maximum, level count,
' increment and spacing mode all go through actualise_Panel_levels, which fills up to twelve level
' text boxes and colours their buttons; most handlers then call Trace_Figure to redraw. Colorbar
' buttons pass the current colorbar to the Colorbars dialog through lacolorbaractuelle and read
' the choice back from lacolorbar. The calculate, redraw and list buttons call Calcul_sections and
' Trace_Figure in that order.
Imports System.Math
Imports accord.Statistics.Distributions

Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Restores the level range from the last computed sections, with floors of 1.0 for the maximum
    ''' and 0.7 for the minimum. If no section has been plotted, reading lo_ODF_Sections fails and
    ''' only the message is shown.
    ''' </summary>
    Private Sub Btn_Reset_Levels_Click(sender As Object, e As EventArgs) Handles Btn_Reset_Levels.Click
        Try
            NUD_maxlevel.Value = Round(Math.Max(1.0F, lo_ODF_Sections.ODF_Max), 2).ToString
            ' Changing NUD_minlevel also raises its own ValueChanged handler, which refreshes the
            ' panel and redraws before the explicit calls below run.
            NUD_minlevel.Value = Round(Math.Max(0.7, lo_ODF_Sections.ODF_Min), 2).ToString
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Trace_Figure()
        Catch ex As Exception
            MsgBox("Please plot an ODF section before resetting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the levels, makes all twelve rows visible, then jumps to the label named after
    ''' the level count and falls through the labels to hide every row above it.
    ''' </summary>
    Private Sub NUD_nblevel_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nblevel.ValueChanged
        Try
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            TextBox1.Visible = True
            Button1.Visible = True
            Label17.Visible = True

            TextBox2.Visible = True
            Button2.Visible = True
            Label18.Visible = True

            TextBox3.Visible = True
            Button3.Visible = True
            Label19.Visible = True

            TextBox4.Visible = True
            Button4.Visible = True
            Label20.Visible = True

            TextBox5.Visible = True
            Button5.Visible = True
            Label21.Visible = True

            TextBox6.Visible = True
            Button6.Visible = True
            Label22.Visible = True

            TextBox7.Visible = True
            Button7.Visible = True
            Label23.Visible = True

            TextBox8.Visible = True
            Button8.Visible = True
            Label24.Visible = True

            TextBox9.Visible = True
            Button9.Visible = True
            Label25.Visible = True

            TextBox10.Visible = True
            Button10.Visible = True
            Label26.Visible = True

            TextBox11.Visible = True
            Button11.Visible = True
            Label27.Visible = True

            TextBox12.Visible = True
            Button12.Visible = True
            Label28.Visible = True

            ' Example: a count of 4 jumps to label 4, so rows 5 to 12 are hidden and rows 1 to 4
            ' stay visible. A count of 12 jumps past every hiding step.
            Select Case NUD_nblevel.Value
                Case 1
                    GoTo 1
                Case 2
                    GoTo 2
                Case 3
                    GoTo 3
                Case 4
                    GoTo 4
                Case 5
                    GoTo 5
                Case 6
                    GoTo 6
                Case 7
                    GoTo 7
                Case 8
                    GoTo 8
                Case 9
                    GoTo 9
                Case 10
                    GoTo 10
                Case 11
                    GoTo 11
                Case 12
                    GoTo 12
                ' A count outside 1 to 12 hides row 1 here, then falls through label 1 onward,
                ' hiding all twelve rows.
                Case Else
                    TextBox1.Visible = False
                    Button1.Visible = False
                    Label17.Visible = False
            End Select
1:
            TextBox2.Visible = False
            Button2.Visible = False
            Label18.Visible = False
2:
            TextBox3.Visible = False
            Button3.Visible = False
            Label19.Visible = False
3:
            TextBox4.Visible = False
            Button4.Visible = False
            Label20.Visible = False
4:
            TextBox5.Visible = False
            Button5.Visible = False
            Label21.Visible = False
5:
            TextBox6.Visible = False
            Button6.Visible = False
            Label22.Visible = False
6:
            TextBox7.Visible = False
            Button7.Visible = False
            Label23.Visible = False
7:
            TextBox8.Visible = False
            Button8.Visible = False
            Label24.Visible = False
8:
            TextBox9.Visible = False
            Button9.Visible = False
            Label25.Visible = False
9:
            TextBox10.Visible = False
            Button10.Visible = False
            Label26.Visible = False
10:
            TextBox11.Visible = False
            Button11.Visible = False
            Label27.Visible = False
11:
            TextBox12.Visible = False
            Button12.Visible = False
            Label28.Visible = False
12:
        Catch ex As Exception
            ' Any failure here disposes and closes the whole form, not just the panel.
            MsgBox("Error during level setting.")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds up to twelve contour levels from Intens_Min up to or toward Intens_Max, writes them
    ''' rounded to two decimals into the text boxes, and colours each button by its level on the
    ''' level colorbar. Nothing is updated when the range is empty or inverted, or when no level
    ''' colorbar has been chosen.
    ''' </summary>
    Private Sub actualise_Panel_levels(ByVal Intens_Max As Single, ByVal Intens_Min As Single)
        Try
            ' Index 0 is unused and levels sit at 1 to 12. Entries above the level count stay 0,
            ' and they are still written to the hidden text boxes and buttons below.
            Dim Levels(12) As Single
            Dim tabcoul() As Color
            Dim tabvale() As Single


            ' An empty or inverted range turns both boxes orange-red and leaves the previous
            ' levels on screen.
            If Intens_Min < Intens_Max Then
                NUD_maxlevel.BackColor = Color.DodgerBlue
                NUD_minlevel.BackColor = Color.DodgerBlue
                Levels(1) = Intens_Min


                ' Without a named level colorbar the method exits after turning the boxes blue but
                ' before writing any level.
                If colorbar_ODF_Level.name IsNot Nothing Then
                    tabcoul = Get_Colorbars_Structure(300, 100, colorbar_ODF_Level.name, colorbar_ODF_Level.Reverse, colorbar_ODF_Level.custom_color1, colorbar_ODF_Level.custom_color2, colorbar_ODF_Level.mono_color, colorbar_ODF_Level.progression_type).couleurs
                    tabvale = Get_Colorbars_Structure(300, 100, colorbar_ODF_Level.name, colorbar_ODF_Level.Reverse, colorbar_ODF_Level.custom_color1, colorbar_ODF_Level.custom_color2, colorbar_ODF_Level.mono_color, colorbar_ODF_Level.progression_type).intervals
                Else
                    Exit Sub
                End If

                ' If the selected mode matches none of these cases, only Levels(1) is set and the
                ' other entries stay 0.
                Select Case CB_evol_ODF.SelectedItem
                    Case "Linear"
                        ' Equal steps ending exactly on the maximum. Example: min 1, max 4, 4
                        ' levels gives a step of 1 and the levels 1, 2, 3, 4.
                        For i As Decimal = 2 To NUD_nblevel.Value
                            Levels(i) = Levels(i - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                        Next


                        NUD_Increment.Enabled = False
                        ' The computed step is shown in the disabled increment box, capped at its
                        ' Maximum. Setting it raises NUD_Increment_ValueChanged once more only if
                        ' the value changes, and that second pass computes the same step, so the
                        ' call chain stops there.
                        NUD_Increment.Value = Min((Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1), NUD_Increment.Maximum)

                    Case "Sqrt(2)"
                        ' Each step takes the remaining gap to the maximum, divides it by the
                        ' number of steps left, then divides by Sqrt(2), so the levels stay below
                        ' the maximum. Example: min 1, max 4, 4 levels gives 1, 1.71, 2.52 and
                        ' 3.57.
                        For i As Decimal = 2 To NUD_nblevel.Value
                            Levels(i) = Levels(i - 1) + (Intens_Max - Levels(i - 1)) / (NUD_nblevel.Value + 1 - i) / Sqrt(2)
                        Next
                        NUD_Increment.Enabled = False

                    ' Same scheme as the Sqrt(2) case, but the larger divisor keeps the levels
                    ' closer to the minimum.
                    Case "Sqrt(3)"
                        For i As Decimal = 2 To NUD_nblevel.Value
                            Levels(i) = Levels(i - 1) + (Intens_Max - Levels(i - 1)) / (NUD_nblevel.Value + 1 - i) / Sqrt(3)
                        Next
                        NUD_Increment.Enabled = False

                    ' Only this mode lets the user type the step. The levels then follow min plus
                    ' a multiple of the increment and can go past Intens_Max.
                    Case "Fixed"
                        NUD_Increment.Enabled = True
                        For i As Decimal = 2 To NUD_nblevel.Value
                            Levels(i) = Levels(i - 1) + NUD_Increment.Value
                        Next

                End Select

                TextBox1.Text = Round(Levels(1), 2).ToString
                TextBox2.Text = Round(Levels(2), 2).ToString
                TextBox3.Text = Round(Levels(3), 2).ToString
                TextBox4.Text = Round(Levels(4), 2).ToString

                TextBox5.Text = Round(Levels(5), 2).ToString
                TextBox6.Text = Round(Levels(6), 2).ToString
                TextBox7.Text = Round(Levels(7), 2).ToString
                TextBox8.Text = Round(Levels(8), 2).ToString

                TextBox9.Text = Round(Levels(9), 2).ToString
                TextBox10.Text = Round(Levels(10), 2).ToString
                TextBox11.Text = Round(Levels(11), 2).ToString
                TextBox12.Text = Round(Levels(12), 2).ToString

                ' Colours are mapped over the min to max range, so levels past Intens_Max, and the
                ' 0 entries, fall outside that range.
                Button1.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(1), tabcoul, tabvale, "linear")
                Button2.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(2), tabcoul, tabvale, "linear")
                Button3.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(3), tabcoul, tabvale, "linear")
                Button4.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(4), tabcoul, tabvale, "linear")

                Button5.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(5), tabcoul, tabvale, "linear")
                Button6.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(6), tabcoul, tabvale, "linear")
                Button7.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(7), tabcoul, tabvale, "linear")
                Button8.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(8), tabcoul, tabvale, "linear")

                Button9.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(9), tabcoul, tabvale, "linear")
                Button10.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(10), tabcoul, tabvale, "linear")
                Button11.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(11), tabcoul, tabvale, "linear")
                Button12.BackColor = Map_colorbar(Intens_Min, Intens_Max, Levels(12), tabcoul, tabvale, "linear")

            Else
                NUD_maxlevel.BackColor = Color.OrangeRed
                NUD_minlevel.BackColor = Color.OrangeRed
            End If

        Catch ex As Exception
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while cylindrical sections are selected. Otherwise it opens laboite with the
    ''' current sections, but only after a calculation has filled Les_Sections.
    ''' </summary>
    Private Sub ToolStripBtn_Boule_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Boule.Click

        If CB_Cylindrical_Sections.Checked = False Then
            If lo_ODF_Sections.Les_Sections.Count > 0 Then

                Me.Cursor = Cursors.WaitCursor

                laboite.Show()
                laboite.sequenceplot_ODF(lo_ODF_Sections)
                Me.Cursor = Cursors.Default
            Else
                MsgBox("Please first run the calculation ", MsgBoxStyle.Information, "TORVATRO")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Refreshes the level panel only; it does not redraw the figure.
    ''' </summary>
    Private Sub CB_levelcolor_SelectedIndexChanged(sender As Object, e As EventArgs)
        actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
    End Sub

    ''' <summary>
    ''' A failure inside Trace_Figure, typically before anything has been plotted, is reported as a
    ''' message instead of reaching the user as an error.
    ''' </summary>
    Private Sub NUD_minlevel_ValueChanged(sender As Object, e As EventArgs) Handles NUD_minlevel.ValueChanged
        Try
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Trace_Figure()
        Catch ex As Exception
            MsgBox("Please plot an ODF section before adapting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub

    ''' <summary>
    ''' In Linear mode this handler can be raised again by actualise_Panel_levels itself when it
    ''' writes the computed step into this box.
    ''' </summary>
    Private Sub NUD_Increment_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Increment.ValueChanged
        Try
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Trace_Figure()
        Catch ex As Exception
            MsgBox("Please plot an ODF section before adapting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub

    Private Sub CB_evol_ODF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_evol_ODF.SelectedIndexChanged
        Try
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Trace_Figure()
        Catch ex As Exception
            MsgBox("Please plot an ODF section before adapting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub

    ''' <summary>
    ''' The handoff order matters: the current colorbar must be stored in lacolorbaractuelle before
    ''' the modal dialog opens, and lacolorbar is read only after it closes.
    ''' </summary>
    Private Sub btn_colorbar_ODF_Click(sender As Object, e As EventArgs) Handles btn_colorbar_ODF.Click
        lacolorbaractuelle = colorbar_ODF
        Colorbars.ShowDialog()
        colorbar_ODF = lacolorbar
        btn_colorbar_ODF.BackgroundImage = colorbar_ODF.Image_Colorbar_H
    End Sub

    Private Sub btn_colorbar_ODF_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_ODF_Levels.Click
        lacolorbaractuelle = colorbar_ODF_Level
        Colorbars.ShowDialog()
        colorbar_ODF_Level = lacolorbar
        btn_colorbar_ODF_Levels.BackgroundImage = colorbar_ODF_Level.Image_Colorbar_H
        ' Only the level colorbar refreshes the panel, because the button colours come from it.
        ' The other two colorbars take effect at the next redraw.
        actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
    End Sub

    Private Sub btn_colorbar_ODF_Direct_Proj_Click(sender As Object, e As EventArgs) Handles btn_colorbar_ODF_Direct_Proj.Click
        lacolorbaractuelle = colorbar_ODF_DirectProj
        Colorbars.ShowDialog()
        colorbar_ODF_DirectProj = lacolorbar
        btn_colorbar_ODF_Direct_Proj.BackgroundImage = colorbar_ODF_DirectProj.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' The direct-projection colorbar is hidden only for EBSD or E_3D data with the first colour
    ''' channel selected; every other combination shows it.
    ''' </summary>
    Private Sub CB_colorchannel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_colorchannel.SelectedIndexChanged
        If (TORVATRO_TYPE = "EBSD" Or TORVATRO_TYPE = "E_3D") And CB_colorchannel.SelectedIndex = 0 Then
            btn_colorbar_ODF_Direct_Proj.Visible = False
            Lbl_Colorbar_DirectProj.Visible = False
        Else
            btn_colorbar_ODF_Direct_Proj.Visible = True
            Lbl_Colorbar_DirectProj.Visible = True
        End If
    End Sub

    Private Sub RB_ODF_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ODF.CheckedChanged
        If RB_ODF.Checked = True Then
            Panel_PlotOptions_ODF.Visible = True
            Panel_PlotOptions_DirProj.Visible = False
        Else
            Panel_PlotOptions_ODF.Visible = False
            Panel_PlotOptions_DirProj.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Circle is exclusive with isolines and filled. If this leaves all three unchecked, the box
    ''' just unchecked is checked again, so at least one style always stays on.
    ''' </summary>
    Private Sub CB_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_circle.CheckedChanged
        If CB_circle.Checked = True Then
            CB_Isolines.Checked = False
            CB_Filled.Checked = False

        End If
        ' The Checked assignments above raise the other boxes' handlers, which run their own
        ' checks before this one.
        If Not CB_Isolines.Checked And Not CB_Filled.Checked And Not CB_circle.Checked Then
            CB_circle.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Isolines can coexist with filled but not with circle. Only isolines need the level panel, so
    ''' the options panel grows to 393 to show it and shrinks to 211 when it is off.
    ''' </summary>
    Private Sub CB_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Isolines.CheckedChanged
        If CB_Isolines.Checked = True Then

            CB_circle.Checked = False
        End If

        If CB_Isolines.Checked = False Then
            Panel_levels.Enabled = False
            Panel_PlotOptions_ODF.Height = 211
        Else
            Panel_levels.Enabled = True
            Panel_PlotOptions_ODF.Height = 393
        End If

        ' The height is set again because this re-check raises the handler again, and that second
        ' pass also sets it.
        If Not CB_Isolines.Checked And Not CB_Filled.Checked And Not CB_circle.Checked Then
            CB_Isolines.Checked = True
            Panel_PlotOptions_ODF.Height = 393
        End If
    End Sub

    ''' <summary>
    ''' Filled follows the same rule as isolines: it clears circle, and it is re-checked if no style
    ''' would remain.
    ''' </summary>
    Private Sub CB_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Filled.CheckedChanged
        If CB_Filled.Checked = True Then

            CB_circle.Checked = False
        End If

        If Not CB_Isolines.Checked And Not CB_Filled.Checked And Not CB_circle.Checked Then
            CB_Filled.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' This redraw button recomputes the sections, whereas the buttons handled below only redraw
    ''' what is already computed.
    ''' </summary>
    Private Sub btn_redraw_2_Click(sender As Object, e As EventArgs) Handles btn_redraw_2.Click
        Calcul_sections()
    End Sub

    Private Sub btn_redraw_3_Click(sender As Object, e As EventArgs) Handles btn_redraw_6.Click, btn_redraw_3.Click, btn_redraw_1.Click
        Trace_Figure()
    End Sub

    ''' <summary>
    ''' The global step counters are set for the duration of Calcul_sections and zeroed before
    ''' fin_PGB is called.
    ''' </summary>
    Private Sub btn_Calculate_Click(sender As Object, e As EventArgs) Handles btn_Calculate.Click
        N_Step_G = 3
        I_Step_G = 0
        Calcul_sections()
        N_Step_G = 0
        I_Step_G = 0
        Call fin_PGB()

    End Sub

    ''' <summary>
    ''' Presets that set the section type to the third item, a 5 degree angular step, the selected
    ''' sections and the phi1 limit in one go. "None" changes nothing.
    ''' </summary>
    Private Sub CB_predefined_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_predefined.SelectedIndexChanged


        Select Case CB_predefined.SelectedItem
            Case "None"
            ' Every section in the list is checked and phi1 is limited to 90 degrees.
            Case "Rolling 5° (phi1 up to 90°)"
                ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)
                NUD_ODFangstep.Value = 5
                For i As Integer = 1 To ListView_ODF_Sections.Items.Count
                    ListView_ODF_Sections.Items(i - 1).Checked = True
                Next
                NUD_odfmaxphi1.Value = 90
            Case "Rolling 45° (phi1 up to 360°)"
                ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)
                NUD_ODFangstep.Value = 5
                ' All sections are cleared, then only items 0 and 9 are checked; item 9 only when
                ' the list has at least 10 items.
                For i As Integer = 1 To ListView_ODF_Sections.Items.Count
                    ListView_ODF_Sections.Items(i - 1).Checked = False
                Next
                ListView_ODF_Sections.Items(0).Checked = True
                If ListView_ODF_Sections.Items.Count > 9 Then ListView_ODF_Sections.Items(9).Checked = True
                NUD_odfmaxphi1.Value = 360

        End Select
    End Sub

    ''' <summary>
    ''' Shared by both menu buttons. All buttons in FlowLayoutPanel10 are reset, then the clicked
    ''' one is highlighted and picks the matching tab. Any exception is caught and ignored.
    ''' </summary>
    Private Sub Btn_menu_Plotting_Click(sender As Object, e As EventArgs) Handles Btn_menu_Plotting.Click, Btn_menu_Options.Click
        Try

            color_bouton_menu(FlowLayoutPanel10, 0)
            For Each ctrl In FlowLayoutPanel10.Controls
                If TypeOf ctrl Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0               ' permet d'éviter les ratés d'affichage dans une table layout
                End If
            Next

            Dim leBouton As Button = CType(sender, Button)
            ' An alpha of 255 makes the button's back colour fully opaque; it is then used for
            ' both the text and the border of the active button.
            Dim Couleur As Color = Color.FromArgb(255, leBouton.BackColor)
            leBouton.ForeColor = Couleur
            leBouton.FlatAppearance.BorderColor = Couleur
            leBouton.FlatAppearance.BorderSize = 1

            ' The tab is chosen by control name, so renaming either button means changing this
            ' case too.
            Select Case leBouton.Name
                Case = "Btn_menu_Plotting"
                    Tab_Control_EULER.SelectedTab = Tab_Plotting
                Case = "Btn_menu_Options"
                    Tab_Control_EULER.SelectedTab = Tab_Options
            End Select

        Catch ex As Exception 'Reçoit l'erreur
        End Try
    End Sub

    Private Sub Btn_Select_Orientation_Set_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Converts the chosen orientation set into lo_ORLI, passes it on through ORLI_to_XIPF, then
    ''' recomputes and redraws. The conversion must come first because the calculation works on its
    ''' result.
    ''' </summary>
    Private Sub btn_plot_list_Click(sender As Object, e As EventArgs) Handles btn_plot_list.Click
        lo_ORLI = lo_VPSC.Convert_to_ORLI(NUD_Select_Orientation_Set.Value)
        ODF_CLMN.ORLI_to_XIPF()
        Calcul_sections()
        Trace_Figure()
    End Sub

    ''' <summary>
    ''' Checking or unchecking both copy the current level range into the movie scale values.
    ''' </summary>
    Private Sub CB_keep_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_keep_scale.CheckedChanged
        intens_min_movie = NUD_minlevel.Value
        intens_max_movie = NUD_maxlevel.Value
    End Sub


End Class

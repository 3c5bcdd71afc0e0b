' Builds and redraws the set of pole-figure plots on this form. initval_Figure_Poles sets default
' toggles, colour bars and contour levels, drops list entries whose PF_Type is "REC", and then
' sizes the plots through Taille_Initiale. Trace_Figure then copies the form's settings into each
' pole figure through Read_Plot_Param_PF, renders each figure into a new bitmap and gives that
' bitmap to the matching control in FlowLayoutPanel1. actualise_Panel_levels fills TextBox1–12 and
' Button1–12 with level values and colours, and Read_Plot_Param_PF reads those button colours
' back, so the panel must be refreshed before plotting for the colours to match. The MouseMove
' handlers forward the cursor position from the thirteen picture boxes to the status strip and to
' the instantgraph form.
Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the form into its default plotting state. The order matters: the level colour bar must
    ''' be built before actualise_Panel_levels runs, and the figure list must be filtered before
    ''' Taille_Initiale counts it.
    ''' </summary>
    Sub initval_Figure_Poles()

        Try
            ' Read_Plot_Param_PF turns this radio button into Affiche_Stereo = True on every
            ' figure.
            RBtn_Stereo.Checked = True

            ' Walks the list backwards so that RemoveAt never shifts an item that has not been
            ' visited yet. With three items, removing index 1 leaves index 0 still to be checked
            ' at its original position.
            For ktp = Lo_XIPF_Properties.Les_figure_pole.Count To 1 Step -1
                If Lo_XIPF_Properties.Les_figure_pole(ktp - 1).PF_Type = "REC" Then
                    Lo_XIPF_Properties.Les_figure_pole.RemoveAt(ktp - 1)
                End If
            Next

            ' Read_Plot_Param_PF reads these toolbar states to set Affiche_Wulf, Affiche_Axes,
            ' Affiche_Repere and Affiche_Colorbar on each figure.
            ToolStripBtn_Wulf.Checked = True
            ToolStripBtn_axes.Checked = True
            ToolStripBtn_RefSys.Checked = True
            ToolStripBtn_axes.Checked = True
            ToolStripBtn_colorbar.Checked = True
            CB_Filled.Checked = True
            CB_Isolines.Checked = True

            NUD_LineThick.Value = 1

            ' Colour bar for the filled plot. Its horizontal image is shown stretched on its
            ' button.
            colorbar_PoleFig = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
            btn_colorbar_PoleFig.BackgroundImageLayout = ImageLayout.Stretch

            ' Reversed black-and-white bar used for the contour levels. actualise_Panel_levels
            ' rebuilds its colours from these fields and exits early while its name is Nothing, so
            ' this assignment must come before the call below.
            colorbar_PoleFig_Levels = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PoleFig_Levels.Image_Colorbar_H
            btn_colorbar_PoleFig_Levels.BackgroundImageLayout = ImageLayout.Stretch

            ' Twelve levels fills every TextBox/Button slot in the level panel.
            NUD_nblevel.Value = 12

            ' Minimum 0.7 is below maximum 4, so the panel draws the levels and turns the boxes
            ' DodgerBlue instead of OrangeRed.
            NUD_maxlevel.Value = 4
            NUD_minlevel.Value = 0.7
            ' Selecting the first items ensures SelectedItem is not Nothing when the Select Case
            ' statements and ToString calls read it.
            CB_evol_Textures.SelectedItem = CB_evol_Textures.Items.Item(0)
            CB_levelcolor_Textures.SelectedItem = CB_levelcolor_Textures.Items.Item(0)

            ' The returned level array is not kept here. Each figure gets its own levels later in
            ' Read_Plot_Param_PF.
            actualiselevel(NUD_nblevel.Value, NUD_maxlevel.Value, NUD_minlevel.Value, 1, CB_evol_Textures.SelectedItem)

            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)

            lbl_localval.Text = ""

            Taille_Initiale()

        Catch ex As Exception
            ' Any failure during setup disposes and closes the whole form instead of leaving it
            ' half initialised.
            Dispose()
            Me.Close()
            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' Picks la_Size_initiale by trying each divisor from the figure count down to 1. Each
    ''' candidate tile is (panel width − 30) / divisor × zoom wide and 0.8 × width − 30 high. The
    ''' divisor whose Count tiles best match the panel area wins. With a 1000×600 panel, four
    ''' figures and zoom 1, divisor 2 gives 485×358 tiles, and their total area differs from the
    ''' panel by 94520, the closest of the four, so lapproxratio becomes 2.
    ''' </summary>
    Private Sub Taille_Initiale()

        Try

            ' lapproxratio is reused as the chosen divisor. This starting value is replaced as
            ' soon as any candidate scores under 200000000.
            Dim lapproxratio As Integer = FlowLayoutPanel1.Width / FlowLayoutPanel1.Height
            Dim lapproxwidth As Integer = Int((FlowLayoutPanel1.Width - 30) / CDbl(Lo_XIPF_Properties.Les_figure_pole.Count) * Xray_Zoom_Factor)
            Dim la_size As New Size(lapproxwidth, lapproxwidth * 0.8 - 30)

            ' The large starting score lets the first candidate that fits win.
            Dim lescore As Single = 200000000

            For iori = Lo_XIPF_Properties.Les_figure_pole.Count To 1 Step -1
                lapproxwidth = Int((FlowLayoutPanel1.Width - 30) / iori * Xray_Zoom_Factor)
                la_size = New Size(lapproxwidth, lapproxwidth * 0.8 - 30)

                If Math.Abs(FlowLayoutPanel1.Width * FlowLayoutPanel1.Height - la_size.Width * la_size.Height * Lo_XIPF_Properties.Les_figure_pole.Count) < lescore Then
                    lescore = FlowLayoutPanel1.Width * FlowLayoutPanel1.Height - la_size.Width * la_size.Height * Lo_XIPF_Properties.Les_figure_pole.Count
                    lapproxratio = iori
                End If
            Next

            ' Recomputes the tile for the chosen divisor, because la_size still holds the divisor
            ' 1 candidate from the loop.
            lapproxwidth = Int((FlowLayoutPanel1.Width - 30) / lapproxratio * Xray_Zoom_Factor)
            la_size = New Size(lapproxwidth, lapproxwidth * 0.8 - 30)

            ' If the stacked tiles are too tall, the width is derived from the height instead. In
            ' the example, 358 × 2 = 716 exceeds 570, so the width becomes 570 / 0.8 / 2 = 356.25,
            ' stored as 356, and the height becomes 255.
            If la_size.Height * lapproxratio > (FlowLayoutPanel1.Height - 30) Then
                lapproxwidth = (FlowLayoutPanel1.Height - 30) / 0.8 / lapproxratio
            End If

            la_Size_initiale = New Size(lapproxwidth, lapproxwidth * 0.8 - 30)

        Catch ex As Exception
            ' Only a message is shown, so la_Size_initiale keeps whatever value it had before.
            MsgBox("Someting went wrong during initial scaling of the plotting")
        End Try


    End Sub


    ''' <summary>
    ''' Redraws every pole figure. It hides all panel controls, then shows and resizes one control
    ''' per figure, in list order, so figure i is drawn into FlowLayoutPanel1.Controls(i). Each
    ''' figure gets fresh parameters, a new ARGB bitmap and its own plot_Graphics call.
    ''' </summary>
    Private Sub Trace_Figure()

        Try

            Me.Cursor = Cursors.WaitCursor

            debut_PGB("Pole Figures plotting in progress", 0, 0)

            ' Each tile side is clamped between 100 and the panel side minus 30. Max runs after
            ' Min, so the 100 floor wins on a very small panel. In the example, 356×255 with zoom
            ' 1 stays 356×255.
            Dim lafouille1 As Integer = la_Size_initiale.Width * Xray_Zoom_Factor
            lafouille1 = Math.Min(lafouille1, FlowLayoutPanel1.Width - 30)
            lafouille1 = Math.Max(lafouille1, 100)
            Dim lafouille2 As Integer = la_Size_initiale.Height * Xray_Zoom_Factor
            lafouille2 = Math.Min(lafouille2, FlowLayoutPanel1.Height - 30)
            lafouille2 = Math.Max(lafouille2, 100)

            Dim la_size As New Size(lafouille1, lafouille2)

            ' Controls left over from an earlier plot with more figures stay hidden because of
            ' this pass.
            For Each la_c As Control In FlowLayoutPanel1.Controls
                la_c.Visible = False
            Next

            For ihisto As Integer = 0 To Lo_XIPF_Properties.Les_figure_pole.Count - 1

                ' Progress is ihisto / (Count − 1) × 100, so three figures report 0, 50 and 100.
                active_PGB(ihisto / (Lo_XIPF_Properties.Les_figure_pole.Count - 1) * 100, 100, 0, 0)

                ' Parameters must be copied into the figure before plot_Graphics, which draws with
                ' them.
                Read_Plot_Param_PF(ihisto)
                FlowLayoutPanel1.Controls(ihisto).Visible = True
                FlowLayoutPanel1.Controls(ihisto).Size = la_size

                ' The bitmap is created after the resize so that it matches the control's new
                ' size.
                Dim laimage As New Bitmap(FlowLayoutPanel1.Controls(ihisto).Width * 1, FlowLayoutPanel1.Controls(ihisto).Height * 1, Imaging.PixelFormat.Format32bppArgb)

                ' The figure draws into this bitmap through its Le_graphics, and the finished
                ' image is then handed to the control.
                Lo_XIPF_Properties.Les_figure_pole(ihisto).Le_graphics = Graphics.FromImage(laimage)
                Lo_XIPF_Properties.Les_figure_pole(ihisto).plot_Graphics()

                AutosizeImagePF(laimage, FlowLayoutPanel1.Controls(ihisto), PictureBoxSizeMode.Normal)

            Next

            Me.Cursor = Cursors.Default

            fin_PGB()

        Catch ex As Exception
            ' The cursor and progress bar are reset on failure too, so a failed figure does not
            ' leave the wait cursor showing.
            Me.Cursor = Cursors.Default
            fin_PGB()
        End Try

    End Sub


    ''' <summary>
    ''' Builds the level values from Intens_Min upward according to CB_evol_Textures, shows them
    ''' rounded to two places in TextBox1–12, and colours Button1–12 from the level colour bar. Only
    ''' indexes 1–12 of llevels are used. If Min ≥ Max, the two limit boxes turn OrangeRed and the
    ''' previous texts and colours stay as they were.
    ''' </summary>
    Private Sub actualise_Panel_levels(ByVal Intens_Max As Single, ByVal Intens_Min As Single)

        Dim jjjj As Integer

        Try
            ' A fresh array on each call, so slots beyond NUD_nblevel stay 0. With 5 levels,
            ' TextBox6–12 show "0". NUD_nblevel must not exceed 12, the upper bound of this array.
            Dim llevels(12) As Single

            ' Nothing can be coloured until initval_Figure_Poles has built
            ' colorbar_PoleFig_Levels.
            If colorbar_PoleFig_Levels.name Is Nothing Then Exit Sub

            If Intens_Min >= Intens_Max Then
                NUD_maxlevel.BackColor = Color.OrangeRed
                NUD_minlevel.BackColor = Color.OrangeRed
            Else

                NUD_maxlevel.BackColor = Color.DodgerBlue
                NUD_minlevel.BackColor = Color.DodgerBlue

                ' Both calls build the same colour bar structure. The first is used for its colour
                ' list and the second for the interval list that goes with it.
                Dim la_liste_de_couleurs As Color() = Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type).couleurs
                Dim la_liste_des_intervals As Single() = Get_Colorbars_Structure(300, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type).intervals

                llevels(1) = Intens_Min
                Select Case CB_evol_Textures.SelectedItem
                    ' Equal steps of (Max − Min) / (n − 1). With min 0.7, max 4 and 12 levels the
                    ' step is 0.3, giving 0.7, 1.0 … 4.0.
                    Case "Linear"
                        For k1 = 2 To NUD_nblevel.Value
                            llevels(k1) = llevels(k1 - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                        Next
                        NUD_Increment.Enabled = False
                    ' Each step is the remaining gap to Max, divided by the number of levels left
                    ' (n + 1 − k) and by √2. Every step adds less than the gap, so the levels
                    ' crowd toward Min and never reach Max. With 0.7, 4 and 12 levels, the second
                    ' level is 0.7 + 3.3 / 11 / 1.414 ≈ 0.912.
                    Case "Sqrt(2)"
                        For k2 = 2 To NUD_nblevel.Value
                            llevels(k2) = llevels(k2 - 1) + (Intens_Max - llevels(k2 - 1)) / (NUD_nblevel.Value + 1 - k2) / Math.Sqrt(2)
                        Next
                        NUD_Increment.Enabled = False
                    ' Same scheme as Sqrt(2) with √3 as the divisor, which gives smaller steps.
                    Case "Sqrt(3)"
                        For k3 = 2 To NUD_nblevel.Value
                            llevels(k3) = llevels(k3 - 1) + (Intens_Max - llevels(k3 - 1)) / (NUD_nblevel.Value + 1 - k3) / Math.Sqrt(3)
                        Next
                        NUD_Increment.Enabled = False
                    ' Constant step from NUD_Increment, which is enabled only in this mode. Levels
                    ' can go past Intens_Max here.
                    Case "Fixed"
                        NUD_Increment.Enabled = True
                        For k4 = 2 To NUD_nblevel.Value
                            llevels(k4) = llevels(k4 - 1) + NUD_Increment.Value
                        Next
                End Select

                ' Texts and colours are set for all twelve slots whatever the level count.
                ' Read_Plot_Param_PF copies only the first NUD_nblevel button colours.
                TextBox1.Text = Math.Round(llevels(1), 2).ToString
                TextBox2.Text = Math.Round(llevels(2), 2).ToString
                TextBox3.Text = Math.Round(llevels(3), 2).ToString
                TextBox4.Text = Math.Round(llevels(4), 2).ToString
                TextBox5.Text = Math.Round(llevels(5), 2).ToString
                TextBox6.Text = Math.Round(llevels(6), 2).ToString
                TextBox7.Text = Math.Round(llevels(7), 2).ToString
                TextBox8.Text = Math.Round(llevels(8), 2).ToString
                TextBox9.Text = Math.Round(llevels(9), 2).ToString
                TextBox10.Text = Math.Round(llevels(10), 2).ToString
                TextBox11.Text = Math.Round(llevels(11), 2).ToString
                TextBox12.Text = Math.Round(llevels(12), 2).ToString

                ' These button colours become each figure's Couleurs in Read_Plot_Param_PF.
                Button1.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(1), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button2.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(2), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button3.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(3), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button4.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(4), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button5.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(5), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button6.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(6), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button7.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(7), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button8.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(8), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button9.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(9), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button10.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(10), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button11.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(11), la_liste_de_couleurs, la_liste_des_intervals, "linear")
                Button12.BackColor = Map_colorbar(Intens_Min, Intens_Max, llevels(12), la_liste_de_couleurs, la_liste_des_intervals, "linear")

            End If

            jjjj = 124

        Catch ex As Exception
            ' A failure here also disposes and closes the form.
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
            Dispose()
            Me.Close()
            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' Copies the form's current settings into pole figure lafig: pens, Wulff net axis and
    ''' rotation, display toggles, projection, level values and level colours. It must run before
    ''' that figure's plot_Graphics.
    ''' </summary>
    Private Sub Read_Plot_Param_PF(ByVal lafig As Integer)

        Dim jjjj As Integer

        Try

            With Lo_XIPF_Properties.Les_figure_pole.Item(lafig)

                ' New pens and brush are created on every call. Their widths are overwritten below
                ' from NUD_LineThick.
                .Repere_Pen = New Pen(Color.GhostWhite, 1)
                .Contour_Pen = New Pen(Color.Blue, 1)
                .Ecriture_Brush = New SolidBrush(Color.GhostWhite)

                ' CType from text throws on non-numeric input. Control then goes to the "Fatal
                ' error" handler, leaving this figure only partly updated.
                .Wulf_axe.X = CType(TB_Wulfax1.Text, Single)
                .Wulf_axe.Y = CType(TB_Wulfax2.Text, Single)
                .Wulf_axe.Z = CType(TB_Wulfax3.Text, Single)

                .Wulf_Rot = CType(TB_Wulfrot.Text, Single)
                .Wulf_Pas = 10
                .Wulf_Brush = New SolidBrush(Color.GhostWhite)
                .Wulf_Trait = NUD_taille_wulf.Value
                .Plot_Direct = False
                .Color_Fill = 1

                If ToolStripBtn_Wulf.Checked = True Then
                    .Affiche_Wulf = True
                Else
                    .Affiche_Wulf = False
                End If

                If ToolStripBtn_RefSys.Checked = True Then
                    .Label_Axe_X = TB_lbl_X.Text
                    .Label_Axe_Y = TB_lbl_Y.Text
                    .Affiche_Repere = True
                Else
                    .Affiche_Repere = False
                End If

                .Label_Ax_X_North = CB_north.Checked
                .Label_Axe_Y_West = CB_west.Checked

                If ToolStripBtn_colorbar.Checked = True Then
                    .Affiche_Colorbar = True
                Else
                    .Affiche_Colorbar = False
                End If

                If ToolStripBtn_axes.Checked = True Then
                    .Affiche_Axes = True
                Else
                    .Affiche_Axes = False
                End If

                If ToolStrip_MinMax.Checked = True Then
                    .Affiche_Max_Min = True
                Else
                    .Affiche_Max_Min = False
                End If

                ' If neither radio button is checked, Affiche_Stereo keeps its previous value.
                If RBtn_Stereo.Checked = True Then
                    .Affiche_Stereo = True
                ElseIf RBtn_Equal_Area.Checked = True Then
                    .Affiche_Stereo = False
                End If

                .Plot_Contour = CB_Isolines.Checked
                .Plot_Fill = CB_Filled.Checked
                .Plot_Points = CB_circle.Checked

                ' Guarantees a selection so that the SelectedItem.ToString calls below do not see
                ' Nothing.
                If CB_evol_Textures.SelectedItem Is Nothing Then CB_evol_Textures.SelectedItem = CB_evol_Textures.Items.Item(0)
                If CB_levelcolor_Textures.SelectedItem Is Nothing Then CB_levelcolor_Textures.SelectedItem = CB_levelcolor_Textures.Items.Item(0)

                Dim lenbre As Integer

                If lafig >= 0 Then

                    lenbre = NUD_nblevel.Value
                    ' Couleurs is sized to the level count before the Select Case fills it. Levels
                    ' is replaced by actualiselevel's result just below.
                    ReDim .Levels(lenbre - 1)
                    ReDim .Couleurs(lenbre - 1)

                    .Nb_Niveaux = lenbre

                    ' Uses the figure's own Intens_Max and Intens_Min, in the same argument order
                    ' as in initval_Figure_Poles. The panel uses the NUD limits instead, so the
                    ' values in TextBox1–12 may differ from a figure's levels even though the
                    ' colours are shared.
                    .Levels = actualiselevel(NUD_nblevel.Value, .Intens_Max, .Intens_Min, 1, CB_evol_Textures.SelectedItem.ToString)

                    ' Case k copies Button1 to ButtonK into Couleurs(0 to k − 1). Case Else also
                    ' handles 12 and writes index 11, which needs Couleurs to have twelve slots.
                    Select Case NUD_nblevel.Value
                        Case 1
                            jjjj = 1
                            .Couleurs(0) = Button1.BackColor
                        Case 2
                            jjjj = 2
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 3
                            jjjj = 3
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 4
                            jjjj = 4
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 5
                            jjjj = 5
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 6
                            jjjj = 6
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 7
                            jjjj = 7
                            .Couleurs(6) = Button7.BackColor
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 8
                            jjjj = 8
                            .Couleurs(7) = Button8.BackColor
                            .Couleurs(6) = Button7.BackColor
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 9
                            jjjj = 9
                            .Couleurs(8) = Button9.BackColor
                            .Couleurs(7) = Button8.BackColor
                            .Couleurs(6) = Button7.BackColor
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 10
                            jjjj = 10
                            .Couleurs(9) = Button10.BackColor
                            .Couleurs(8) = Button9.BackColor
                            .Couleurs(7) = Button8.BackColor
                            .Couleurs(6) = Button7.BackColor
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case 11
                            jjjj = 11
                            .Couleurs(10) = Button11.BackColor
                            .Couleurs(9) = Button10.BackColor
                            .Couleurs(8) = Button9.BackColor
                            .Couleurs(7) = Button8.BackColor
                            .Couleurs(6) = Button7.BackColor
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                        Case Else
                            jjjj = 12
                            .Couleurs(11) = Button12.BackColor
                            .Couleurs(10) = Button11.BackColor
                            .Couleurs(9) = Button10.BackColor
                            .Couleurs(8) = Button9.BackColor
                            .Couleurs(7) = Button8.BackColor
                            .Couleurs(6) = Button7.BackColor
                            .Couleurs(5) = Button6.BackColor
                            .Couleurs(4) = Button5.BackColor
                            .Couleurs(3) = Button4.BackColor
                            .Couleurs(2) = Button3.BackColor
                            .Couleurs(1) = Button2.BackColor
                            .Couleurs(0) = Button1.BackColor
                    End Select


                ElseIf La_Figure_Marque < 0 Then

                    lenbre = NUD_nblevel.Value
                    ReDim .Levels(lenbre - 1)
                    ReDim .Couleurs(lenbre - 1)
                    .Nb_Niveaux = lenbre


                    .Levels = actualiselevel(NUD_nblevel.Value, .Intens_Max, .Intens_Min, 1, CB_evol_Textures.SelectedItem.ToString)

                    For lo1 = 0 To NUD_nblevel.Value - 1
                        Select Case CB_levelcolor_Textures.SelectedItem.ToString
                            Case "Rainbow"
                                .Couleurs(lo1) = jetcolorbar(.Intens_Min, .Intens_Max, .Levels(lo1))
                            Case "Gray Scale"
                                .Couleurs(lo1) = graycolorbar_Contour(.Intens_Min, .Intens_Max, .Levels(lo1))
                            Case "Inv. Gray"
                                .Couleurs(lo1) = graycolorbar_Contour_FB(.Intens_Min, .Intens_Max, .Levels(lo1))
                            Case "All Blacks"
                                .Couleurs(lo1) = .Repere_Pen.Color
                        End Select
                    Next
                End If

                ' Line thickness is applied after both pens were created, so the Contour_Pen and
                ' Repere_Pen widths follow NUD_LineThick.
                .Epaisseur_traits = NUD_LineThick.Value
                .Contour_Pen.Width = NUD_LineThick.Value
                .Repere_Pen.Width = NUD_LineThick.Value

                .Ecriture_FontSize = NUD_Font_Size.Value
                .Plot_Composantes = False

            End With

            ' Second_Point_OK is cleared once the last figure has been processed, which is once
            ' per full Trace_Figure pass.
            If lafig = Lo_XIPF_Properties.Les_figure_pole.Count - 1 Then Second_Point_OK = False

        Catch ex As Exception
            ' After this message, Trace_Figure still goes on to plot the partly configured figure.
            MsgBox("Fatal error")
        End Try


    End Sub

    ''' <summary>
    ''' The status strip gets the 1-based picture number, while the instantgraph transfer gets that
    ''' number minus one. My.Forms.m_instantgraph is checked first so that the test itself does not
    ''' create the instantgraph default instance.
    ''' </summary>
    Private Sub Pict_PF_1_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_1.MouseMove
        Remplit_StatusStrip(1, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 0)
    End Sub

    Private Sub Pict_PF_2_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_2.MouseMove
        Remplit_StatusStrip(2, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 1)
    End Sub

    Private Sub Pict_PF_3_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_3.MouseMove
        Remplit_StatusStrip(3, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 2)
    End Sub

    Private Sub Pict_PF_4_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_4.MouseMove
        Remplit_StatusStrip(4, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 3)
    End Sub

    Private Sub Pict_PF_5_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_5.MouseMove
        Remplit_StatusStrip(5, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 4)
    End Sub

    Private Sub Pict_PF_6_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_6.MouseMove
        Remplit_StatusStrip(6, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 5)
    End Sub

    Private Sub Pict_PF_7_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_7.MouseMove
        Remplit_StatusStrip(7, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 6)
    End Sub

    Private Sub Pict_PF_8_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_8.MouseMove
        Remplit_StatusStrip(8, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 7)
    End Sub

    Private Sub Pict_PF_9_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_9.MouseMove
        Remplit_StatusStrip(9, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 8)
    End Sub

    Private Sub Pict_PF_10_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_10.MouseMove
        Remplit_StatusStrip(10, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 9)
    End Sub

    Private Sub Pict_PF_11_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_11.MouseMove
        Remplit_StatusStrip(11, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 10)
    End Sub

    Private Sub Pict_PF_12_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_12.MouseMove
        Remplit_StatusStrip(12, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 11)
    End Sub

    ''' <summary>
    ''' Picture 13 follows the same pattern, with 13 for the status strip and index 12 for
    ''' instantgraph.
    ''' </summary>
    Private Sub Pict_PF_13_MouseMove(sender As Object, e As MouseEventArgs) Handles Pict_PF_13.MouseMove
        Remplit_StatusStrip(13, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then transfert_to_instantgraph_mouse_move(e.X, e.Y, 12)
    End Sub
End Class

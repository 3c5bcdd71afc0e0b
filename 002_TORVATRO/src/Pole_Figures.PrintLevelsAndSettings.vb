' Lets the pole-figure form render figures for paper and the printer, and manages the
' contour-level, colour-bar, plot-mode and frame settings. Plot_PF_Papier draws one Pole_Figure
' into an off-screen bitmap at print scale. It temporarily multiplies sizes, offsets Color_Fill
' and renames the colour bar, then reverts those changes after plot_Graphics returns. The level
' handlers rebuild the level panel through actualise_Panel_levels and show only as many isoline
' rows as NUD_nblevel asks for. The colour-bar buttons pass the current bar to the Colorbars
' dialog through lacolorbaractuelle and read the choice back from lacolorbar. The plot-mode check
' boxes keep circle exclusive of isolines and filled, and always keep at least one ticked.
Partial Class Pole_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders PF for paper and returns the bitmap. Every size taken from the form is multiplied by
    ''' Facteur, so a font size of 10 draws at 50. The state changed on PF and colorbar_PoleFig for
    ''' the render is reverted before returning, except that PF.Le_graphics is left pointing at the
    ''' new bitmap.
    ''' </summary>
    Private Function Plot_PF_Papier(PF As Pole_Figure, Fond_blanc As Boolean) As Image
        Dim Facteur As Single = 5.0
        ' The name is captured before any swap so that the restore steps further down can put back
        ' exactly this value.
        Dim la_ColorBar_Name_5 As String = colorbar_PoleFig.name
        Me.Cursor = Cursors.WaitCursor
        Call debut_PGB("Pole Figures plotting in progress", 0, 0)
        ' The page size comes from la_taille_FdP_Print, not from the on-screen control.
        Dim The_Bitmap_4 As New Bitmap(la_taille_FdP_Print.Width, la_taille_FdP_Print.Height, Imaging.PixelFormat.Format32bppArgb)
        With PF
            ' lok is true in fill-contour mode, or when fill and contour are both on. Only then
            ' are the level colours saved here and written back after plot_Graphics, so the
            ' on-screen figure keeps the entries it had before this print render.
            Dim lok As Boolean = (.Plot_Fill_Contour = True Or (.Plot_Fill = True And .Plot_Contour = True))
            ' Sized from Nb_Niveaux; with zero levels the array is empty and both copy loops do
            ' nothing.
            Dim Les_couleurs_ini(.Nb_Niveaux - 1) As Color
            If lok = True Then
                Dim i1 As Integer
                For i1 = 0 To .Nb_Niveaux - 1 Step 1
                    Les_couleurs_ini(i1) = .Couleurs(i1)
                Next
            End If
            ' plot_Graphics draws on .Le_graphics, so pointing it at the bitmap sends the whole
            ' render off-screen.
            .Le_graphics = Graphics.FromImage(The_Bitmap_4)
            ' Without a white fill, the bitmap keeps its initial pixels and the ARGB format
            ' carries them into the image.
            If Fond_blanc = True Then
                .Le_graphics.FillRectangle(Brushes.White, New Rectangle(0, 0, The_Bitmap_4.Width, The_Bitmap_4.Height))
            End If

            .Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .Le_graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            ' The frame, text and Wulf net are forced to black for paper, whatever colours the
            ' screen view uses.
            .Repere_Pen.Color = Color.Black
            .Ecriture_Brush = Brushes.Black
            .Wulf_Brush = Brushes.Black
            ' Copies lmaxpp from the shared ODF so the figure renders with the same value as the
            ' current trace.
            .La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
            ' Raised by 10 only for this render and lowered by the same 10 right after
            ' plot_Graphics; the two steps must stay paired, or Color_Fill drifts by 10 on each
            ' print.
            .Color_Fill = .Color_Fill + 10

            ' The TORVATRO and TORVATRO_EXT colour bars are swapped for their _PRINT variants only while
            ' plot_Graphics runs, and the saved name is put back afterwards. This switch must stay
            ' before .plot_Graphics().
            If colorbar_PoleFig.name = "TORVATRO" Then
                colorbar_PoleFig.name = "TORVATRO_PRINT"
            End If

            ' A separate test rather than an ElseIf. After the first swap the name is already
            ' TORVATRO_PRINT, so this test cannot match it a second time.
            If colorbar_PoleFig.name = "TORVATRO_EXT" Then
                colorbar_PoleFig.name = "TORVATRO_EXT_PRINT"
            End If

            ' Font, line, direct-projection and component sizes are all multiplied by Facteur. A
            ' line thickness of 2 becomes 10, and both pens take that width.
            .Ecriture_FontSize = CInt(CSng(NUD_Font_Size.Value) * Facteur)
            .Epaisseur_traits = CSng(NUD_LineThick.Value) * Facteur
            .Taille_Projection_Directe = CSng(NUD_directSize.Value) * Facteur
            .Composantes_Taille = CSng(NUD_compsize.Value) * Facteur
            .Contour_Pen.Width = .Epaisseur_traits
            .Repere_Pen.Width = .Epaisseur_traits
            ' The Facteur and the /5 cancel, so the value is the control value times 4. For
            ' example, 2 becomes 8 whatever Facteur is.
            .Wulf_Trait = CSng(NUD_taille_wulf.Value * 4) * Facteur / 5

            .plot_Graphics()
            .Color_Fill = .Color_Fill - 10

            ' Only the two _PRINT names are reverted, and each goes back to the value saved at
            ' entry. For example, TORVATRO becomes TORVATRO_PRINT and then TORVATRO again.
            If colorbar_PoleFig.name = "TORVATRO_PRINT" Then
                colorbar_PoleFig.name = la_ColorBar_Name_5
            End If

            If colorbar_PoleFig.name = "TORVATRO_EXT_PRINT" Then
                colorbar_PoleFig.name = la_ColorBar_Name_5
            End If

            If lok = True Then
                Dim i1 As Integer
                For i1 = 0 To .Nb_Niveaux - 1 Step 1
                    .Couleurs(i1) = Les_couleurs_ini(i1)
                Next
            End If
        End With
        ' The cursor and the progress bar opened at entry are closed only here, on the normal
        ' return path.
        Me.Cursor = Cursors.Default
        Call fin_PGB()
        Return The_Bitmap_4
    End Function


    ''' <summary>
    ''' Prints the first pole figure. It draws into a bitmap the size of the first FlowLayoutPanel1
    ''' control, so both that control and Les_figure_pole(0) must exist. The figure's own Graphics
    ''' is swapped out and put back afterwards.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim The_Bitmap_4 As New Bitmap(FlowLayoutPanel1.Controls(0).Width * 1, FlowLayoutPanel1.Controls(0).Height * 1, Imaging.PixelFormat.Format32bppArgb)
        ' The figure's screen Graphics is saved so it can be restored once the print render is
        ' done.
        Dim l_ancien_graphics As Graphics = Lo_xipf_trace.Les_figure_pole(0).Le_graphics
        Lo_xipf_trace.Les_figure_pole(0).Le_graphics = Graphics.FromImage(The_Bitmap_4)
        Lo_xipf_trace.Les_figure_pole(0).La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
        Lo_xipf_trace.Les_figure_pole(0).plot_Graphics()


        ' Drawn in the page's unit at the time of this call; PageUnit is changed to millimetres
        ' only afterwards.
        e.Graphics.DrawImage(The_Bitmap_4, 400, 400)

        Using la_Font As New Font("arial", 14), le_Brush As New SolidBrush(Color.Black)
            e.Graphics.DrawString("ATEXATX", la_Font, le_Brush, 400, 400)
        End Using

        Dim The_Bitmap_5 = Graphics.FromImage(The_Bitmap_4)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        The_Bitmap_5.Dispose()
        ' Disposes the bitmap Graphics created for the render before the saved screen Graphics is
        ' reattached. The order matters, since after reattachment this property would point at the
        ' screen Graphics.
        Lo_xipf_trace.Les_figure_pole(0).Le_graphics.Dispose()
        Lo_xipf_trace.Les_figure_pole(0).Le_graphics = l_ancien_graphics
        The_Bitmap_4.Dispose()

    End Sub

    Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click
        Try
            ' Any exception from rebuilding the level panel is treated as meaning no figure has
            ' been plotted yet.
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))

        Catch ex As Exception
            MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub

    Private Sub Btn_Reset_Levels_Click(sender As Object, e As EventArgs) Handles Btn_Reset_Levels.Click
        Try


            ' The seeds are chosen so that the first figure replaces both; with an empty
            ' collection they survive, giving 1 for the maximum and 1000 for the minimum.
            Dim max_loc As Single = -1000.0
            Dim min_loc As Single = 1000.0
            For Each PF As Pole_Figure In Lo_xipf_trace.Les_figure_pole
                If max_loc < PF.Intens_Max Then
                    max_loc = PF.Intens_Max
                End If
                If min_loc > PF.Intens_Min Then
                    min_loc = PF.Intens_Min
                End If

            Next


            ' Clamps and rounds the scanned extremes. A maximum of 0.4 becomes 1, a maximum of
            ' 3.456 becomes 3.46, and a minimum of 0.2 becomes 0.7.
            NUD_maxlevel.Value = Math.Round(Math.Max(1, max_loc), 2).ToString
            NUD_minlevel.Value = Math.Round(Math.Max(0.7, min_loc), 2).ToString

            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
        Catch ex As Exception
            MsgBox("Please plot a pole figure before resetting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try

    End Sub


    Private Sub NUD_nblevel_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nblevel.ValueChanged
        Try
            ' The level panel is rebuilt first; if that throws, the row visibility below is left
            ' as it was.
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))

            ' All twelve rows are made visible first, so the fall-through below only needs to hide
            ' the unused tail.
            TB_Isoline_Level_1.Visible = True
            Btn_Isoline_Color_1.Visible = True
            Label17.Visible = True

            TB_Isoline_Level_2.Visible = True
            Btn_Isoline_Color_2.Visible = True
            Label18.Visible = True

            TB_Isoline_Level_3.Visible = True
            Btn_Isoline_Color_3.Visible = True
            Label19.Visible = True

            TB_Isoline_Level_4.Visible = True
            Btn_Isoline_Color_4.Visible = True
            Label20.Visible = True

            TB_Isoline_Level_5.Visible = True
            Btn_Isoline_Color_5.Visible = True
            Label21.Visible = True

            TB_Isoline_Level_6.Visible = True
            Btn_Isoline_Color_6.Visible = True
            Label22.Visible = True

            TB_Isoline_Level_7.Visible = True
            Btn_Isoline_Color_7.Visible = True
            Label23.Visible = True

            TB_Isoline_Level_8.Visible = True
            Btn_Isoline_Color_8.Visible = True
            Label24.Visible = True

            TB_Isoline_Level_9.Visible = True
            Btn_Isoline_Color_9.Visible = True
            Label25.Visible = True

            TB_Isoline_Level_10.Visible = True
            Btn_Isoline_Color_10.Visible = True
            Label26.Visible = True

            TB_Isoline_Level_11.Visible = True
            Btn_Isoline_Color_11.Visible = True
            Label27.Visible = True

            TB_Isoline_Level_12.Visible = True
            Btn_Isoline_Color_12.Visible = True
            Label28.Visible = True
            ' Jumps to the label equal to the level count and falls through, hiding every row
            ' after it. For example, 3 jumps to label 3, hiding rows 4 to 12. A count of 12 hides
            ' nothing. Any other value, such as 0 or 2.5, hides row 1 and then falls into label 1,
            ' so all twelve rows end up hidden.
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
                Case Else
                    TB_Isoline_Level_1.Visible = False
                    Btn_Isoline_Color_1.Visible = False
                    Label17.Visible = False
            End Select
1:          TB_Isoline_Level_2.Visible = False
            Btn_Isoline_Color_2.Visible = False
            Label18.Visible = False
2:          TB_Isoline_Level_3.Visible = False
            Btn_Isoline_Color_3.Visible = False
            Label19.Visible = False
3:          TB_Isoline_Level_4.Visible = False
            Btn_Isoline_Color_4.Visible = False
            Label20.Visible = False
4:          TB_Isoline_Level_5.Visible = False
            Btn_Isoline_Color_5.Visible = False
            Label21.Visible = False
5:          TB_Isoline_Level_6.Visible = False
            Btn_Isoline_Color_6.Visible = False
            Label22.Visible = False
6:          TB_Isoline_Level_7.Visible = False
            Btn_Isoline_Color_7.Visible = False
            Label23.Visible = False
7:          TB_Isoline_Level_8.Visible = False
            Btn_Isoline_Color_8.Visible = False
            Label24.Visible = False
8:          TB_Isoline_Level_9.Visible = False
            Btn_Isoline_Color_9.Visible = False
            Label25.Visible = False
9:          TB_Isoline_Level_10.Visible = False
            Btn_Isoline_Color_10.Visible = False
            Label26.Visible = False
10:         TB_Isoline_Level_11.Visible = False
            Btn_Isoline_Color_11.Visible = False
            Label27.Visible = False
11:         TB_Isoline_Level_12.Visible = False
            Btn_Isoline_Color_12.Visible = False
            Label28.Visible = False
12:

        Catch ex As Exception
            MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")
        End Try
    End Sub

    Private Sub NUDNbPole_ValueChanged(sender As Object, e As EventArgs) Handles NUDNbPole.ValueChanged

        ' Setting ColumnCount adds or drops columns at the end of the grid, so the loop only has
        ' to relabel the columns that remain, as "# 1", "# 2" and so on.
        DataGridView_PoleFig.ColumnCount = CInt(NUDNbPole.Value)
        Dim i As Integer
        For i = 0 To CInt(NUDNbPole.Value) - 1 Step 1
            DataGridView_PoleFig.Columns(i).HeaderText = "# " & (i + 1).ToString
            DataGridView_PoleFig.Columns(i).Width = 30
            ' Stops the user from reordering the pole columns by clicking a header.
            DataGridView_PoleFig.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_1.Click
        ' The button colour changes only on OK; cancelling the dialog keeps the previous colour.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_2.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_3.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_4.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_5.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_5.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_6.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_6.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_7.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_7.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_8.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_8.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_9.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_10.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_10.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_11.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_11.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Btn_Isoline_Color_12.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Isoline_Color_12.BackColor = ColorDialog1.Color
        End If
    End Sub


    Private Sub CB_evol_Textures_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_evol_Textures.SelectedIndexChanged
        Try
            ' Rebuilds the levels and then redraws; a failure in either shows the project's own
            ' MessageBox form, and its answer is not acted on.
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
            Trace_Figure()
        Catch ex As Exception

            Dim the_message As String = "Please plot a pole figure before adapting the levels."
            Dim reponse_qq As DialogResult
            Dim form_size As Boolean = False
            Dim backcolor As Boolean = False

            Dim message_d = New MessageBox(the_message, form_size, backcolor, "info")

            reponse_qq = message_d.ShowDialog()
            If reponse_qq = Windows.Forms.DialogResult.Yes Then


            ElseIf reponse_qq = Windows.Forms.DialogResult.No Then


            End If

        End Try

    End Sub


    Private Sub NUD_Increment_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Increment.ValueChanged
        Try
            ' Same rebuild and redraw sequence as for the texture-evolution choice, with the same
            ' fallback message.
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
            Trace_Figure()
        Catch ex As Exception

            Dim the_message As String = "Please plot a pole figure before adapting the levels."
            Dim reponse_qq As DialogResult
            Dim form_size As Boolean = False
            Dim backcolor As Boolean = False

            Dim message_d = New MessageBox(the_message, form_size, backcolor, "info")

            reponse_qq = message_d.ShowDialog()
            If reponse_qq = Windows.Forms.DialogResult.Yes Then


            ElseIf reponse_qq = Windows.Forms.DialogResult.No Then


            End If

        End Try
    End Sub

    Private Sub Btn_videohelp_Click(sender As Object, e As EventArgs) Handles btn_videohelp.Click

    End Sub

    Private Sub btn_colorbar_PoleFig_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig.Click
        ' The current bar must be handed over before the modal dialog opens, and lacolorbar is
        ' read back only after it closes.
        lacolorbaractuelle = colorbar_PoleFig

        Colorbars.ShowDialog()
        colorbar_PoleFig = lacolorbar
        btn_colorbar_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
    End Sub

    Private Sub btn_colorbar_PoleFig_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig_Levels.Click
        lacolorbaractuelle = colorbar_PoleFig_Levels
        Colorbars.ShowDialog()
        colorbar_PoleFig_Levels = lacolorbar
        btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PoleFig_Levels.Image_Colorbar_H

        ' Unlike the other two colour-bar buttons, this one also rebuilds the level panel, because
        ' the level colours come from this bar. It has no Try, so a failure here is not caught.
        actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
    End Sub

    Private Sub btn_colorbar_PoleFig_Direct_Proj_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig_Direct_Proj.Click
        lacolorbaractuelle = colorbar_PoleFig_DirectProj
        Colorbars.ShowDialog()
        colorbar_PoleFig_DirectProj = lacolorbar
        btn_colorbar_PoleFig_Direct_Proj.BackgroundImage = colorbar_PoleFig_DirectProj.Image_Colorbar_H
    End Sub

    Private Sub CB_colorchannel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_colorchannel.SelectedIndexChanged
        ' The direct-projection colour bar is hidden only for EBSD or E_3D data when the first
        ' colour channel is selected; in every other case it is shown.
        If (TORVATRO_TYPE = "EBSD" Or TORVATRO_TYPE = "E_3D") And CB_colorchannel.SelectedIndex = 0 Then
            btn_colorbar_PoleFig_Direct_Proj.Visible = False
            Lbl_colorbar_DirectProj.Visible = False
        Else
            btn_colorbar_PoleFig_Direct_Proj.Visible = True
            Lbl_colorbar_DirectProj.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the two option panels is visible, chosen by whether ODF mode is on.
    ''' </summary>
    Private Sub RB_ODF_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ODF.CheckedChanged
        If RB_ODF.Checked Then
            Panel_PlotOptions_ODF.Visible = True
            Panel_PlotOptions_DirProj.Visible = False
        Else
            Panel_PlotOptions_ODF.Visible = False
            Panel_PlotOptions_DirProj.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Circle is exclusive of isolines and filled. Setting Checked here raises the other boxes'
    ''' handlers, and the last test re-ticks circle if the user has just cleared the only ticked
    ''' mode.
    ''' </summary>
    Private Sub CB_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_circle.CheckedChanged
        If CB_circle.Checked Then
            CB_Isolines.Checked = False
            CB_Filled.Checked = False
        End If
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_circle.Checked = True
        End If
    End Sub

    Private Sub CB_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Isolines.CheckedChanged
        If CB_Isolines.Checked Then
            CB_circle.Checked = False
        End If
        ' Unticking isolines disables the level panel and shrinks the ODF panel to 253; ticking it
        ' restores 450.
        If CB_Isolines.Checked = False Then
            Panel_levels.Enabled = False
            Panel_PlotOptions_ODF.Height = 253

        Else
            Panel_PlotOptions_ODF.Height = 450
            Panel_levels.Enabled = True

        End If

        ' If isolines was the only mode left, re-ticking it runs this handler again. That pass
        ' sets the height to 450 and enables the level panel; the next line sets 450 again.
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_Isolines.Checked = True
            Panel_PlotOptions_ODF.Height = 450

        End If

    End Sub

    Private Sub CB_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Filled.CheckedChanged
        If CB_Filled.Checked Then
            CB_circle.Checked = False
        End If
        ' Keeps at least one plot mode ticked by re-ticking filled when it was the last one.
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_Filled.Checked = True
        End If
    End Sub

    Private Sub btn_redraw_2_Click(sender As Object, e As EventArgs) Handles btn_redraw_2.Click
        ' Unlike the other redraw buttons, this one runs the full Routine_EXE rather than only
        ' Trace_Figure.
        Routine_EXE()
        ToolStripBtn_Redraw.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves redraw buttons 1, 4, 5 and 6, and only retraces the figure.
    ''' </summary>
    Private Sub btn_redraw_3_Click(sender As Object, e As EventArgs) Handles btn_redraw_1.Click, btn_redraw_6.Click, btn_redraw_5.Click, btn_redraw_4.Click
        Trace_Figure()
    End Sub

    Private Sub btn_Calculate_Click(sender As Object, e As EventArgs) Handles btn_Calculate.Click
        ' The global step counters hold 3 and 0 only while Routine_EXE runs; afterwards they are
        ' zeroed and the progress bar is closed.
        N_Step_G = 3
        I_Step_G = 0
        Call Routine_EXE()
        N_Step_G = 0
        I_Step_G = 0
        Call fin_PGB()
        ToolStripBtn_Redraw.Enabled = True

    End Sub

    Private Sub CB_Show_Wulf_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Wulf.CheckedChanged
        ' The tool-strip button mirrors this check box, then checkcheckstate runs before the
        ' figure is retraced.
        If CB_Show_Wulf.Checked Then

            ToolStripBtn_Wulf.Checked = True
            ToolStripBtn_Wulf.CheckState = CheckState.Checked
        Else
            ToolStripBtn_Wulf.Checked = False
            ToolStripBtn_Wulf.CheckState = CheckState.Unchecked

        End If
        checkcheckstate()
        Trace_Figure()

    End Sub

    Private Sub Btn_Kearns_Click(sender As Object, e As EventArgs) Handles Btn_Kearns.Click
        Dim ND_kearns_ As Single
        Dim TD_kearns_ As Single
        Dim RD_kearns_ As Single
        ' Calcul_Kearns fills the three locals. An ND value below -0.5 is read as meaning no
        ' (00.2) pole figure is available, and the labels then ask the user to add one.
        Calcul_Kearns(ND_kearns_, TD_kearns_, RD_kearns_)

        If ND_kearns_ < -0.5 Then

            Lb_Kearns_RD.Text = "Please add"
            Lb_Kearns_TD.Text = "the (00.2)"
            Lb_Kearns_ND.Text = "Pole figure"
            Exit Sub
        End If
        ' Formats to four decimals, for example 0.25 gives "0.2500".
        Lb_Kearns_RD.Text = RD_kearns_.ToString("#0.0000")
        Lb_Kearns_TD.Text = TD_kearns_.ToString("#0.0000")
        Lb_Kearns_ND.Text = ND_kearns_.ToString("#0.0000")

    End Sub

    Private Sub CB_ShowCompo_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowCompo.CheckedChanged
        If CB_ShowCompo.Checked Then
            ' Mirrors the check box onto the tool-strip item before retracing, in the same way as
            ' the Wulf option.
            ToolStrip_Compo.Checked = True
            ToolStrip_Compo.CheckState = CheckState.Checked
        Else
            ToolStrip_Compo.Checked = False
            ToolStrip_Compo.CheckState = CheckState.Unchecked

        End If
        checkcheckstate()
        Trace_Figure()

    End Sub

    Private Sub btn_REP_1_Click(sender As Object, e As EventArgs) Handles btn_REP_1.Click
        ' frame_in_bleu resets all four frame buttons first; then only the clicked one is
        ' highlighted. The two check boxes encode the choice: frame 1 ticks both, 2 ticks north
        ' only, 3 ticks west only and 4 ticks neither.
        frame_in_bleu()
        btn_REP_1.BackgroundImage = My.Resources._1_V
        lbl_1_1.ForeColor = Color.GreenYellow
        lbl_1_2.ForeColor = Color.GreenYellow
        CB_north.Checked = True
        CB_west.Checked = True

    End Sub

    Private Sub btn_REP_2_Click(sender As Object, e As EventArgs) Handles btn_REP_2.Click
        frame_in_bleu()
        btn_REP_2.BackgroundImage = My.Resources._2_V
        lbl_2_1.ForeColor = Color.GreenYellow
        lbl_2_2.ForeColor = Color.GreenYellow
        CB_north.Checked = True
        CB_west.Checked = False
    End Sub

    Private Sub btn_REP_3_Click(sender As Object, e As EventArgs) Handles btn_REP_3.Click
        frame_in_bleu()
        btn_REP_3.BackgroundImage = My.Resources._3_V
        lbl_3_1.ForeColor = Color.GreenYellow
        lbl_3_2.ForeColor = Color.GreenYellow
        CB_north.Checked = False
        CB_west.Checked = True
    End Sub

    Private Sub btn_REP_4_Click(sender As Object, e As EventArgs) Handles btn_REP_4.Click
        frame_in_bleu()
        btn_REP_4.BackgroundImage = My.Resources._4_V
        lbl_4_1.ForeColor = Color.GreenYellow
        lbl_4_2.ForeColor = Color.GreenYellow
        CB_north.Checked = False
        CB_west.Checked = False

    End Sub

    ''' <summary>
    ''' Puts every frame button back to its _B image and every axis label back to blue, so each
    ''' frame click starts from a blank selection.
    ''' </summary>
    Private Sub frame_in_bleu()

        btn_REP_1.BackgroundImage = My.Resources._1_B
        btn_REP_2.BackgroundImage = My.Resources._2_B
        btn_REP_3.BackgroundImage = My.Resources._3_B
        btn_REP_4.BackgroundImage = My.Resources._4_B

        lbl_1_1.ForeColor = Color.DodgerBlue
        lbl_1_2.ForeColor = Color.DodgerBlue
        lbl_2_1.ForeColor = Color.DodgerBlue
        lbl_2_2.ForeColor = Color.DodgerBlue
        lbl_3_1.ForeColor = Color.DodgerBlue
        lbl_3_2.ForeColor = Color.DodgerBlue
        lbl_4_1.ForeColor = Color.DodgerBlue
        lbl_4_2.ForeColor = Color.DodgerBlue

    End Sub

    ''' <summary>
    ''' The three normal-axis choices label the frame axes cyclically: Z gives X and Y, X gives Y
    ''' and Z, and Y gives Z and X. The handlers do not test Checked, so they also run when their
    ''' button is unchecked.
    ''' </summary>
    Private Sub RB_normal_Z_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_Z.CheckedChanged
        RB_normal_X.ForeColor = Color.DodgerBlue
        RB_normal_Y.ForeColor = Color.DodgerBlue
        RB_normal_Z.ForeColor = Color.GreenYellow

        lbl_1_1.Text = "X"
        lbl_1_2.Text = "Y"
        lbl_2_1.Text = "X"
        lbl_2_2.Text = "Y"
        lbl_3_1.Text = "X"
        lbl_3_2.Text = "Y"
        lbl_4_1.Text = "X"
        lbl_4_2.Text = "Y"

    End Sub

    Private Sub RB_normal_X_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_X.CheckedChanged
        RB_normal_X.ForeColor = Color.GreenYellow
        RB_normal_Y.ForeColor = Color.DodgerBlue
        RB_normal_Z.ForeColor = Color.DodgerBlue

        lbl_1_1.Text = "Y"
        lbl_1_2.Text = "Z"
        lbl_2_1.Text = "Y"
        lbl_2_2.Text = "Z"
        lbl_3_1.Text = "Y"
        lbl_3_2.Text = "Z"
        lbl_4_1.Text = "Y"
        lbl_4_2.Text = "Z"

    End Sub

    Private Sub RB_normal_Y_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_Y.CheckedChanged
        RB_normal_X.ForeColor = Color.DodgerBlue
        RB_normal_Y.ForeColor = Color.GreenYellow
        RB_normal_Z.ForeColor = Color.DodgerBlue

        lbl_1_1.Text = "Z"
        lbl_1_2.Text = "X"
        lbl_2_1.Text = "Z"
        lbl_2_2.Text = "X"
        lbl_3_1.Text = "Z"
        lbl_3_2.Text = "X"
        lbl_4_1.Text = "Z"
        lbl_4_2.Text = "X"

    End Sub


    Private Sub btn_redraw_7_Click(sender As Object, e As EventArgs) Handles btn_redraw_7.Click
        Trace_Figure()

    End Sub

    Private Sub Btn_Save_Settings_Click(sender As Object, e As EventArgs) Handles Btn_Save_Settings.Click
        ' The options are saved before the confirmation is shown, and the dialog's answer is not
        ' used.
        Save_control_Texture_PF_Options()

        Dim the_message As String = "The settings have been saved"
        Dim reponse_qq As DialogResult
        Dim form_size As Boolean = False
        Dim backcolor As Boolean = False

        Dim message_d = New MessageBox(the_message, form_size, backcolor, "succes")

        reponse_qq = message_d.ShowDialog()
        If reponse_qq = Windows.Forms.DialogResult.Yes Then


        ElseIf reponse_qq = Windows.Forms.DialogResult.No Then


        End If

    End Sub

    Private Sub Btn_Read_Settings_Click(sender As Object, e As EventArgs) Handles Btn_Read_Settings.Click
        ' The flag is set before the read call, so Read_control_Texture_PF_Options runs with
        ' Read_PF_Options already true.
        Read_PF_Options = True
        Read_control_Texture_PF_Options()
    End Sub

End Class

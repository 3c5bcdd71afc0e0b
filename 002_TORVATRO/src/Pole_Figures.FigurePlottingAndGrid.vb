' Sizes, configures and draws the pole figure pictures of the Pole_Figures form, and checks its
' level and direction inputs. Taille_Initiale derives a base tile size in la_Size_initiale from
' the panel and the figure count. Trace_Figure scales that size by Xray_Zoom_Factor and clamps it
' to the panel. For each figure it calls Read_Plot_Param_PF to copy the form's settings into the
' figure object, then draws into a fresh bitmap and hands the bitmap to AutosizeImagePF.
' actualise_Panel_levels fills the twelve level boxes and colour buttons that Read_Plot_Param_PF
' later reads back, and CtrlGrid_Pole_Fig enables or disables the execute button from the
' direction grid.
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations


Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    Private Sub Taille_Initiale()
        Try
            ' Starting guess for Nrang is the panel's aspect ratio; the loop below replaces it
            ' whenever a candidate passes the area test.
            Dim Nrang As Integer = Math.Round(FlowLayoutPanel1.Width / FlowLayoutPanel1.Height)
            Dim la_taille_X As Integer = Int((FlowLayoutPanel1.Width - 30) / Lo_xipf_trace.Les_figure_pole.Count * Xray_Zoom_Factor)
            ' Height is tied to width as 0.8*width minus 30 pixels, here and in every size this
            ' class builds.
            Dim lataille As New Size(la_taille_X, la_taille_X * 0.8 - 30)
            Dim aire_mini As Single = 200000000
            'POUR TROUVER LE BON ALIGNEMENT
            For I = Lo_xipf_trace.Les_figure_pole.Count To 1 Step -1
                la_taille_X = Int((FlowLayoutPanel1.Width - 30) / I * Xray_Zoom_Factor)
                lataille = New Size(la_taille_X, la_taille_X * 0.8 - 30)
                If Math.Abs(FlowLayoutPanel1.Width * FlowLayoutPanel1.Height - lataille.Width * lataille.Height * Lo_xipf_trace.Les_figure_pole.Count) < aire_mini Then
                    aire_mini = FlowLayoutPanel1.Width * FlowLayoutPanel1.Height - lataille.Width * lataille.Height * Lo_xipf_trace.Les_figure_pole.Count
                    Nrang = I
                End If

            Next
            ' Width for the chosen Nrang: the panel width spread over Count/Nrang tiles.
            la_taille_X = Int((FlowLayoutPanel1.Width - 30) / Lo_xipf_trace.Les_figure_pole.Count * Nrang * Xray_Zoom_Factor)
            lataille = New Size(la_taille_X, la_taille_X * 0.8 - 30)
            ' When Nrang stacked tiles overflow the panel height, the width is recomputed from the
            ' height instead. This branch does not apply the zoom factor.
            If lataille.Height * Nrang > FlowLayoutPanel1.Height - 30 Then
                la_taille_X = Math.Round(((FlowLayoutPanel1.Height - 30) / 0.8) / Lo_xipf_trace.Les_figure_pole.Count * Nrang)
            End If
            la_Size_initiale = New Size(la_taille_X, la_taille_X * 0.8 - 30)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing until Init_Pole_Figure is True. Figure GrainNo is drawn into
    ''' FlowLayoutPanel1.Controls(GrainNo), so the panel must hold at least as many controls as
    ''' there are pole figures, in the same order.
    ''' </summary>
    Public Sub Trace_Figure()
        If Init_Pole_Figure = True Then
            Try
                Cursor = Cursors.WaitCursor
                '==================================================================================================
                'REGLAGE DE LA TAILLE DES MAPS EN FONCTION
                'DE la taille DES FIGURES INITIALES MULTIPLIEE PAR LE FACTEUR DE ZOOM
                '==================================================================================================
                Dim idtX As Integer = Math.Round(la_Size_initiale.Width * Xray_Zoom_Factor)
                'Verification que l idtX n est pas superieur a la taille du panel 
                If idtX > FlowLayoutPanel1.Width - 30 Then
                    ' Lowering the zoom factor here also affects the height computed below and any
                    ' later redraw, so the next call starts from the clamped value.
                    Xray_Zoom_Factor = (FlowLayoutPanel1.Width - 30) / la_Size_initiale.Width
                    idtX = Math.Min(idtX, FlowLayoutPanel1.Width - 30)
                End If
                ' A floor of 100 pixels keeps a tiny initial size or zoom from producing unusable
                ' pictures, even if that exceeds the panel.
                idtX = Math.Max(idtX, 100)

                Dim idtY As Integer = Math.Round(la_Size_initiale.Height * Xray_Zoom_Factor)

                If idtY > FlowLayoutPanel1.Height - 30 Then
                    Xray_Zoom_Factor = (FlowLayoutPanel1.Height - 30) / la_Size_initiale.Height
                    idtY = Math.Min(idtY, FlowLayoutPanel1.Height - 30)
                End If
                idtY = Math.Max(idtY, 100)

                Dim lataille As New Size(idtX, idtY)

                ' All controls are hidden first, so only the first Count controls are shown again
                ' by the loop; extra pictures from a larger earlier set stay hidden.
                For Each ctrl As Control In FlowLayoutPanel1.Controls
                    ctrl.Visible = False
                Next
                ' I_Step_G and N_Step_G are the shared step counters of the global progress bar.
                ' This plot counts as one step.
                I_Step_G += 1
                debut_PGB("Pole Figures plotting in progress", I_Step_G, N_Step_G)
                For GrainNo As Integer = 0 To Lo_xipf_trace.Les_figure_pole.Count - 1
                    active_PGB(1 + GrainNo, Lo_xipf_trace.Les_figure_pole.Count, I_Step_G, N_Step_G)
                    ' Copies the current form settings into figure GrainNo before drawing.
                    ' Unreadable numeric text there raises an exception that lands in this
                    ' method's catch.
                    Call Read_Plot_Param_PF(GrainNo)
                    FlowLayoutPanel1.Controls(GrainNo).Visible = True
                    FlowLayoutPanel1.Controls(GrainNo).Size = lataille

                    'cahche l image presente dans la pict
                    Dim le_bitmap As New Bitmap(FlowLayoutPanel1.Controls(GrainNo).Width * 1, FlowLayoutPanel1.Controls(GrainNo).Height * 1, PixelFormat.Format32bppArgb)
                    ' The previous Graphics of the figure is released before a new one is
                    ' attached, since plot_Graphics draws through Le_graphics.
                    If Lo_xipf_trace.Les_figure_pole(GrainNo).Le_graphics IsNot Nothing Then Lo_xipf_trace.Les_figure_pole(GrainNo).Le_graphics.Dispose()
                    Lo_xipf_trace.Les_figure_pole(GrainNo).Le_graphics = Graphics.FromImage(le_bitmap)

                    Using le_fond As New SolidBrush(FlowLayoutPanel1.Controls(GrainNo).BackColor)
                        ' Pre-fills the whole bitmap with the control's background colour so that
                        ' unpainted areas match the panel.
                        Lo_xipf_trace.Les_figure_pole(GrainNo).Le_graphics.FillRectangle(le_fond, Lo_xipf_trace.Les_figure_pole(GrainNo).Le_graphics.VisibleClipBounds)
                    End Using
                    la_phase_courante = Lo_xipf_trace.Lo_Sample.la_Phase


                    ' Every figure takes lmaxpp from the shared ODF before drawing.
                    Lo_xipf_trace.Les_figure_pole(GrainNo).La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
                    Lo_xipf_trace.Les_figure_pole(GrainNo).plot_Graphics()
                    ' Lets the window repaint and the progress bar update between figures; user
                    ' events can also run at this point.
                    Application.DoEvents()
                    AutosizeImagePF(le_bitmap, FlowLayoutPanel1.Controls(GrainNo), PictureBoxSizeMode.Normal)
                Next
                lbl_1_1.Text = TB_lbl_X.Text
                lbl_1_2.Text = TB_lbl_Y.Text

                lbl_2_1.Text = TB_lbl_X.Text
                lbl_2_2.Text = TB_lbl_Y.Text

                lbl_3_1.Text = TB_lbl_X.Text
                lbl_3_2.Text = TB_lbl_Y.Text

                lbl_4_1.Text = TB_lbl_X.Text
                lbl_4_2.Text = TB_lbl_Y.Text
                ToolStripBtn_Redraw.Enabled = True
                Cursor = Cursors.Default
                ' The progress bar is closed only when this was the last planned step, or when no
                ' step count was set.
                If (N_Step_G = I_Step_G) Or (N_Step_G = 0) Then fin_PGB()
            Catch ex As Exception
                Cursor = Cursors.Default
                fin_PGB()
                ' Shown only after the user acted in this window, not while the load plots.
                If ActiveForm Is Me Then MsgBox("Error during pole figure plotting (sub Trace_Figure): " & ex.Message, MsgBoxStyle.OkOnly, "Error")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Builds up to twelve contour levels between Intens_Min and Intens_Max, following the
    ''' progression chosen in CB_evol_Textures, and shows them with their colours. Levels past
    ''' NUD_nblevel keep the default 0 of niv and are still written to their boxes. A level count
    ''' above twelve overruns niv and ends in the catch.
    ''' </summary>
    Private Sub actualise_Panel_levels(Intens_Max As Single, Intens_Min As Single)
        Try
            ' Indices 1 to 12 map to the twelve level boxes; index 0 is not used.
            Dim niv(12) As Single

            ' Without a selected colour bar, nothing is changed.
            If colorbar_PoleFig_Levels.name Is Nothing Then Exit Sub
            ' An empty or inverted range only flags both spinners in red and leaves the existing
            ' levels untouched.
            If Intens_Min >= Intens_Max Then
                NUD_maxlevel.BackColor = Color.OrangeRed
                NUD_minlevel.BackColor = Color.OrangeRed
                Exit Sub
            Else
                NUD_maxlevel.BackColor = Color.DodgerBlue
                NUD_minlevel.BackColor = Color.DodgerBlue
            End If

            Dim couleurs() As Color
            Dim intervals() As Single


            Dim Larger_colorbar As Int32 = 300
            ' The colour bar is built twice with identical arguments: once here for its colours,
            ' and once below for its interval bounds.
            couleurs = Public_Functions.Get_Colorbars_Structure(Larger_colorbar, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type).couleurs
            intervals = Public_Functions.Get_Colorbars_Structure(Larger_colorbar, 100, colorbar_PoleFig_Levels.name, colorbar_PoleFig_Levels.Reverse, colorbar_PoleFig_Levels.custom_color1, colorbar_PoleFig_Levels.custom_color2, colorbar_PoleFig_Levels.mono_color, colorbar_PoleFig_Levels.progression_type).intervals
            niv(1) = Intens_Min
            Select Case CB_evol_Textures.SelectedItem
                ' Equal steps: with Min 1, Max 4 and 4 levels the step is 1, giving 1, 2, 3 and 4.
                ' The step is also shown, read-only, in NUD_Increment.
                Case "Linear"
                    For I = 2 To NUD_nblevel.Value
                        niv(I) = niv(I - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                    Next
                    NUD_Increment.Value = (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                    NUD_Increment.Enabled = False
                Case "Sqrt(2)"
                    ' Each step is the remaining span divided by the levels still to place, then
                    ' by Sqrt(2), so the top level stays below Max. With Min 0, Max 4 and 3 levels
                    ' this gives 0, 1.414 and 3.243.
                    For I = 2 To NUD_nblevel.Value
                        niv(I) = niv(I - 1) + (Intens_Max - niv(I - 1)) / (NUD_nblevel.Value + 1 - I) / Sqrt(2)
                    Next
                    NUD_Increment.Enabled = False
                Case "Sqrt(3)"
                    For I = 2 To NUD_nblevel.Value
                        niv(I) = niv(I - 1) + (Intens_Max - niv(I - 1)) / (NUD_nblevel.Value + 1 - I) / Sqrt(3)
                    Next
                    NUD_Increment.Enabled = False
                ' Fixed mode is the only one where the user's increment is used and editable; the
                ' top level can then pass Intens_Max.
                Case "Fixed"
                    NUD_Increment.Enabled = True
                    For I = 2 To NUD_nblevel.Value
                        niv(I) = niv(I - 1) + NUD_Increment.Value
                    Next
            End Select
            TB_Isoline_Level_1.Text = Math.Round(niv(1), 2).ToString
            TB_Isoline_Level_2.Text = Math.Round(niv(2), 2).ToString
            TB_Isoline_Level_3.Text = Math.Round(niv(3), 2).ToString
            TB_Isoline_Level_4.Text = Math.Round(niv(4), 2).ToString
            TB_Isoline_Level_5.Text = Math.Round(niv(5), 2).ToString
            TB_Isoline_Level_6.Text = Math.Round(niv(6), 2).ToString
            TB_Isoline_Level_7.Text = Math.Round(niv(7), 2).ToString
            TB_Isoline_Level_8.Text = Math.Round(niv(8), 2).ToString
            TB_Isoline_Level_9.Text = Math.Round(niv(9), 2).ToString
            TB_Isoline_Level_10.Text = Math.Round(niv(10), 2).ToString
            TB_Isoline_Level_11.Text = Math.Round(niv(11), 2).ToString
            TB_Isoline_Level_12.Text = Math.Round(niv(12), 2).ToString
            '--------------------------------------------------------------------------
            '     CONSTRUCTION DES CONTOURS
            '--------------------------------------------------------------------------
            Btn_Isoline_Color_1.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(1), couleurs, intervals, "linear")
            ' Each button is coloured by where its level falls between Intens_Min and Intens_Max
            ' on the chosen colour bar.
            Btn_Isoline_Color_2.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(2), couleurs, intervals, "linear")
            Btn_Isoline_Color_3.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(3), couleurs, intervals, "linear")
            Btn_Isoline_Color_4.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(4), couleurs, intervals, "linear")
            Btn_Isoline_Color_5.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(5), couleurs, intervals, "linear")
            Btn_Isoline_Color_6.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(6), couleurs, intervals, "linear")
            Btn_Isoline_Color_7.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(7), couleurs, intervals, "linear")
            Btn_Isoline_Color_8.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(8), couleurs, intervals, "linear")
            Btn_Isoline_Color_9.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(9), couleurs, intervals, "linear")
            Btn_Isoline_Color_10.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(10), couleurs, intervals, "linear")
            Btn_Isoline_Color_11.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(11), couleurs, intervals, "linear")
            Btn_Isoline_Color_12.BackColor = Public_Functions.Map_colorbar(Intens_Min, Intens_Max, niv(12), couleurs, intervals, "linear")
        Catch ex As Exception
            ' An error here is reported and the window stays open.
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the form's drawing settings into pole figure lafig, so later drawing depends only on
    ''' the figure object. There is no error handler here; a non-numeric Wulff or level text raises
    ''' an exception to the caller.
    ''' </summary>
    Private Sub Read_Plot_Param_PF(lafig As Integer)
        Lo_xipf_trace.Color_Channel = CB_colorchannel.SelectedItem.ToString
        With Lo_xipf_trace.Les_figure_pole(lafig)
            ' New pens and brushes are created on every call; their widths are overwritten further
            ' down from NUD_LineThick.
            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
            .Wulf_axe.X = CSng(TB_Wulfax1.Text)
            .Wulf_axe.Y = CSng(TB_Wulfax2.Text)
            .Wulf_axe.Z = CSng(TB_Wulfax3.Text)
            ' Wulf_Pas is fixed at 10 regardless of the form.
            .Wulf_Rot = TB_Wulfrot.Text
            .Wulf_Pas = 10
            .Wulf_Brush = New SolidBrush(Color.GhostWhite)
            .Wulf_Trait = NUD_taille_wulf.Value
            If RB_DirProj.Checked = True Then
                .Plot_Direct = True
                .Color_Channel = CB_colorchannel.SelectedItem.ToString
                .Color_Fill = 1
                .Taille_Projection_Directe = NUD_directSize.Value
                .nbpointstep = NUD_DirtProj_StepSize.Value

            Else
                .Plot_Direct = False
                .Color_Fill = 1
            End If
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


            .Affiche_Colorbar = ToolStripBtn_colorbar.Checked
            .Affiche_Axes = ToolStripBtn_axes.Checked
            .Affiche_Max_Min = ToolStrip_MinMax.Checked

            .Affiche_Stereo = RBtn_Stereo.Checked

            ' The orientation comes from whichever label is drawn in GreenYellow. 90 and 270
            ' degrees swap the X and Y axis labels. If several are highlighted, the last test
            ' wins; if none is, the previous rotation stays. These blocks also overwrite the
            ' labels set by the reference-system option above.
            If lbl_1_1.ForeColor = Color.GreenYellow Then
                .Affiche_Rotation = 0
                .Label_Axe_X = TB_lbl_X.Text
                .Label_Axe_Y = TB_lbl_Y.Text
            End If

            If lbl_2_1.ForeColor = Color.GreenYellow Then
                .Affiche_Rotation = 270
                .Label_Axe_X = TB_lbl_Y.Text
                .Label_Axe_Y = TB_lbl_X.Text
            End If

            If lbl_3_1.ForeColor = Color.GreenYellow Then
                .Affiche_Rotation = 90
                .Label_Axe_X = TB_lbl_Y.Text
                .Label_Axe_Y = TB_lbl_X.Text
            End If

            If lbl_4_1.ForeColor = Color.GreenYellow Then
                .Affiche_Rotation = 180
                .Label_Axe_X = TB_lbl_X.Text
                .Label_Axe_Y = TB_lbl_Y.Text
            End If
            ' Contour levels and colours are copied only for interpolated plots; direct projection
            ' keeps whatever the figure already holds.
            If RB_DirProj.Checked = False Then
                .Plot_Contour = CB_Isolines.Checked
                .Plot_Fill = CB_Filled.Checked
                .Plot_Points = CB_circle.Checked


                Dim Numniv As Integer = NUD_nblevel.Value
                ' Levels and Couleurs are resized to the level count, and Nb_Niveaux records the
                ' same count.
                ReDim .Levels(Numniv - 1)
                ReDim .Couleurs(Numniv - 1)
                .Nb_Niveaux = Numniv
                ' The nested tests fall through from the highest used index down to 0. With 3
                ' levels the first three tests pass and the fourth fails, so only Levels(2), (1)
                ' and (0) are filled from boxes 3, 2 and 1. Above twelve levels only indices 0 to
                ' 11 are filled and the rest stay 0.
                If NUD_nblevel.Value <> 1 Then
                    If NUD_nblevel.Value <> 2 Then
                        If NUD_nblevel.Value <> 3 Then
                            If NUD_nblevel.Value <> 4 Then
                                If NUD_nblevel.Value <> 5 Then
                                    If NUD_nblevel.Value <> 6 Then
                                        If NUD_nblevel.Value <> 7 Then
                                            If NUD_nblevel.Value <> 8 Then
                                                If NUD_nblevel.Value <> 9 Then
                                                    If NUD_nblevel.Value <> 10 Then
                                                        If NUD_nblevel.Value <> 11 Then
                                                            .Levels(11) = TB_Isoline_Level_12.Text
                                                            .Couleurs(11) = Btn_Isoline_Color_12.BackColor
                                                        End If
                                                        .Levels(10) = TB_Isoline_Level_11.Text
                                                        .Couleurs(10) = Btn_Isoline_Color_11.BackColor
                                                    End If
                                                    .Levels(9) = TB_Isoline_Level_10.Text
                                                    .Couleurs(9) = Btn_Isoline_Color_10.BackColor
                                                End If
                                                .Levels(8) = TB_Isoline_Level_9.Text
                                                .Couleurs(8) = Btn_Isoline_Color_9.BackColor
                                            End If
                                            .Levels(7) = TB_Isoline_Level_8.Text
                                            .Couleurs(7) = Btn_Isoline_Color_8.BackColor
                                        End If
                                        .Levels(6) = TB_Isoline_Level_7.Text
                                        .Couleurs(6) = Btn_Isoline_Color_7.BackColor
                                    End If
                                    .Levels(5) = TB_Isoline_Level_6.Text
                                    .Couleurs(5) = Btn_Isoline_Color_6.BackColor
                                End If
                                .Levels(4) = TB_Isoline_Level_5.Text
                                .Couleurs(4) = Btn_Isoline_Color_5.BackColor
                            End If
                            .Levels(3) = TB_Isoline_Level_4.Text
                            .Couleurs(3) = Btn_Isoline_Color_4.BackColor
                        End If
                        .Levels(2) = TB_Isoline_Level_3.Text
                        .Couleurs(2) = Btn_Isoline_Color_3.BackColor
                    End If
                    .Levels(1) = TB_Isoline_Level_2.Text
                    .Couleurs(1) = Btn_Isoline_Color_2.BackColor
                End If
                .Levels(0) = TB_Isoline_Level_1.Text
                .Couleurs(0) = Btn_Isoline_Color_1.BackColor
                ' With CB_All_Same_Level checked, the boxes just read are replaced by levels
                ' computed from this figure's own intensity range.
                If .Experimental = True Then
                    If CB_All_Same_Level.Checked = True Then .Levels = actualiselevel(NUD_nblevel.Value, .Intens_Max, .Intens_Min, NUD_Increment.Value, CB_evol_Textures.SelectedItem.ToString)
                Else
                    If CB_All_Same_Level.Checked = True Then
                        ' A non-experimental figure whose maximum and minimum are both near zero
                        ' gets the range 0.7 to 4 before its levels are computed. The new range is
                        ' also stored in the figure.
                        If Math.Abs(.Intens_Max) < 0.0001 And Math.Abs(.Intens_Min) < 0.00001 Then
                            .Intens_Max = 4
                            .Intens_Min = 0.7
                        End If
                        .Levels = actualiselevel(NUD_nblevel.Value, .Intens_Max, .Intens_Min, NUD_Increment.Value, CB_evol_Textures.SelectedItem.ToString)
                    End If
                End If

            End If
            .Epaisseur_traits = NUD_LineThick.Value
            .Contour_Pen.Width = NUD_LineThick.Value
            .Repere_Pen.Width = NUD_LineThick.Value
            .Ecriture_FontSize = NUD_Font_Size.Value

            If ToolStrip_Compo.Checked = True Then
                .Plot_Composantes = True
                .Composantes_Taille = NUD_compsize.Value
                .Affiche_Composantes_Nom = False
                .Affiche_Composantes_Symbol = False
                .Affiche_Composantes_Points = False
                ' Symbol and points are exclusive choices; any other choice shows both names and
                ' points.
                If RB_symbol.Checked = True Then
                    .Affiche_Composantes_Symbol = True
                ElseIf RB_Points.Checked = True Then
                    .Affiche_Composantes_Points = True
                Else
                    .Affiche_Composantes_Nom = True
                    .Affiche_Composantes_Points = True
                End If
                ' Showing components only switches off every intensity layer, including a direct
                ' projection set earlier.
                If CB_ShowCompo_Only.Checked Then
                    .Plot_Contour = False
                    .Plot_Direct = False
                    .Plot_Fill = False
                    .Plot_Fill_Contour = False
                End If
                If lo_Components IsNot Nothing Then
                    ' The component list is refilled from lo_Components when Premier_Point_OK is
                    ' False or Second_Point_OK is True.
                    If Premier_Point_OK = False Then
                        .Les_Composantes.Clear()
                        For Each c In lo_Components
                            .Les_Composantes.Add(c)
                        Next
                    End If
                    If Second_Point_OK = True Then
                        .Les_Composantes.Clear()
                        For Each c In lo_Components
                            .Les_Composantes.Add(c)
                        Next
                    End If
                End If
            Else
                .Plot_Composantes = False
            End If
            ' Second_Point_OK is cleared only after the last figure, so during one Trace_Figure
            ' pass every figure receives the same refilled components.
            If lafig = Lo_xipf_trace.Les_figure_pole.Count - 1 Then Second_Point_OK = False
        End With
    End Sub
    ''' <summary>
    ''' Checks the first three rows of each pole figure column in DataGridView_PoleFig. A
    ''' non-numeric cell is marked red and sets errphase; numeric cells are marked blue. A column
    ''' whose squared length is below 0.001 is marked red in full, e.g. (0, 0.02, 0.02) gives
    ''' 0.0008. A grid with fewer rows or columns than this expects raises an error that is
    ''' reported.
    ''' </summary>
    Private Sub CtrlGrid_Pole_Fig()
        errphase = 0

        Try
            If DataGridView_PoleFig.ColumnCount <> 0 And DataGridView_PoleFig.RowCount <> 0 Then
                Dim somme As Single
                Dim strgg As String
                For I = 0 To Lo_xipf_trace.NBpolefigure - 1
                    somme = 0
                    For j = 0 To 2
                        strgg = DataGridView_PoleFig.Rows(j).Cells(I).Value
                        If IsNumeric(strgg) = False Then
                            'Jai un gros souci
                            errphase = 1
                            DataGridView_PoleFig.Rows(j).Cells(I).Style.BackColor = Color.OrangeRed
                        Else
                            DataGridView_PoleFig.Rows(j).Cells(I).Style.BackColor = Color.DodgerBlue
                            somme = somme + (strgg * strgg)
                        End If
                    Next
                    If somme < 0.001 Then
                        errphase = 1
                        DataGridView_PoleFig.Rows(0).Cells(I).Style.BackColor = Color.OrangeRed
                        DataGridView_PoleFig.Rows(1).Cells(I).Style.BackColor = Color.OrangeRed
                        DataGridView_PoleFig.Rows(2).Cells(I).Style.BackColor = Color.OrangeRed
                    End If
                Next I
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.ToString, MsgBoxStyle.OkOnly, "Error")
        End Try
        ' Any grid error disables execution. Otherwise the button is enabled only when errtbox is
        ' 0; if errtbox is not 0, its state is left as it was.
        If errphase = 1 Then
            ToolStripBtn_EXE.Enabled = False
            Exit Sub
        End If
        If errtbox = 0 Then ToolStripBtn_EXE.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the cursor position for picture 1 in the status strip. The position goes to the
    ''' instant graph only when that form exists and has a window handle. The status index is
    ''' 1-based and the instant-graph index is 0-based, as in the three handlers below.
    ''' </summary>
    Private Sub Pict_PF_1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_1.MouseMove
        Dim ipc As Integer = 1
        Call Remplit_StatusStrip(ipc, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, 0)
        End If
    End Sub

    Private Sub Pict_PF_2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_2.MouseMove
        Dim ipc As Integer = 2
        Call Remplit_StatusStrip(ipc, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, 1)
        End If
    End Sub

    Private Sub Pict_PF_3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_3.MouseMove
        Dim ipc As Integer = 3
        Call Remplit_StatusStrip(ipc, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, 2)
        End If
    End Sub
    Private Sub Pict_PF_4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_PF_4.MouseMove
        Dim ipc As Integer = 4
        Call Remplit_StatusStrip(ipc, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated = True Then
            Call transfert_to_instantgraph_mouse_move(e.X, e.Y, 3)
        End If
    End Sub

End Class

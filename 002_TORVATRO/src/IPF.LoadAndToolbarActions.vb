' Builds and redraws the inverse pole figures shown on this form. On load, the form hides its tab
' headers, enables only the projection options that suit TORVATRO_TYPE, and runs the same
' computation as the execute button. Routine_EXE rebuilds Lo_xipf_trace.Les_figure_pole_inverse
' from the direction grid, one figure per column. It then fills each figure with copied Euler data
' or a computed distribution, sets shared intensity limits and draws. Texturex_Succes is the
' shared failure flag: it is set True before a run, the routines called may clear it, and the form
' then closes. Toolbar handlers only change zoom or display flags before calling Trace_Figure
' again, while Trace_Figure_papier renders one figure into a separate enlarged bitmap.
Option Explicit On
Partial Public Class IPF
    Inherits System.Windows.Forms.Form

    Private Sub IPF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Must start True, because Routine_EXE and the routines it calls only ever set it to
        ' False, and a False value after the run closes the form.
        Texturex_Succes = True
        leresize = False
        ' The flag stays False during the whole first computation and becomes True only once the
        ' figures are drawn.
        Init_Inv_Pole_Figure = False
        Call initval_Inverse_Figure_Poles()
        Tab_Control_IPF.Appearance = TabAppearance.FlatButtons
        ' A one-pixel item height with flat buttons and fixed sizing hides the tab headers, so
        ' pages are switched from the menu buttons instead.
        Tab_Control_IPF.ItemSize = New Size(0, 1)
        Tab_Control_IPF.SizeMode = TabSizeMode.Fixed
        Btn_menu_Plotting.ForeColor = Color.GreenYellow
        Call color_bouton_menu(FlowLayoutPanel10, 0)

        Panel_Select_ORLI.Visible = False



        FlowLayoutPanel1.CreateControl()
        Call checkcheckstate()

        Select Case TORVATRO_TYPE
            Case "EBSD", "E_3D", "ORLI"
                RB_DirProj.Enabled = True
                RB_ODF.Enabled = True
            Case "VPSC"
                RB_DirProj.Enabled = True
                RB_ODF.Enabled = True
                Panel_Select_ORLI.Visible = True
                ' Value is set again after Maximum changes so that it lands on lo_vpsc.Nb_Orli,
                ' the last orientation set, within the new range.
                NUD_Select_Orientation_Set.Value = NUD_Select_Orientation_Set.Maximum
                NUD_Select_Orientation_Set.Maximum = lo_vpsc.Nb_Orli
                NUD_Select_Orientation_Set.Value = lo_vpsc.Nb_Orli

            Case "CLMN", "XIPF"
                ' These sources have no direct projection or ODF option, so direct projection is
                ' unchecked before it is disabled, which forces the computed path in Routine_EXE.
                RB_DirProj.Checked = False
                RB_DirProj.Enabled = False
                RB_ODF.Enabled = False
        End Select

        ' The step counters are set to 3 and 0 for the run and cleared afterwards, before fin_PGB
        ' is called.
        N_Step_G = 3
        I_Step_G = 0
        Call Routine_EXE()
        If Texturex_Succes = False Then
            ' Routine_EXE may already have closed the form itself; this exit stops the rest of the
            ' load from running.
            Call Me.Close()
            Exit Sub
        End If
        N_Step_G = 0
        I_Step_G = 0
        Call fin_PGB()
        Init_Inv_Pole_Figure = True

    End Sub

    Private Sub ToolStripBtn_EXE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_EXE.Click

        N_Step_G = 3
        I_Step_G = 0
        ' No success check follows here, because Routine_EXE closes the form itself whenever
        ' Texturex_Succes turns False.
        Call Routine_EXE()
        N_Step_G = 0
        I_Step_G = 0
        Call fin_PGB()


        ' The texture results in the main interface are refreshed after every recomputation.
        EBSD_Interface.actualise_results_texture()
    End Sub


    Private Sub Routine_EXE()
        Dim Inv_pl_fig As Inverse_Pole_Figure
        ' Moving focus off the grid ends any cell edit in progress, so the values read below are
        ' the committed ones.
        Me.SelectNextControl(DataGridView_IPF, True, True, True, True)

        If Pole_Figures.CtrldataGridView(DataGridView_IPF) = False Then
            Texturex_Succes = False
            Exit Sub
        End If
        ' The list is emptied from the end, so each RemoveAt targets the current last item and no
        ' index shifts.
        For i = Lo_xipf_trace.Les_figure_pole_inverse.Count To 1 Step -1
            Lo_xipf_trace.Les_figure_pole_inverse.RemoveAt(i - 1)
        Next
        ' Each grid column gives one figure, and rows 0 to 2 of that column hold the x, y and z
        ' components of its direction.
        For i As Integer = 0 To NUDNbPole.Value - 1
            Inv_pl_fig = New Inverse_Pole_Figure

            Inv_pl_fig.Composantes_Taille = NUD_compsize.Value
            Inv_pl_fig.Plot_Composantes = ToolStrip_Compo.Checked
            Inv_pl_fig.Affiche_Composantes_Points = RB_Points.Checked
            Inv_pl_fig.Affiche_Composantes_Nom = RB_letter.Checked
            Inv_pl_fig.Affiche_Composantes_Symbol = RB_symbol.Checked
            Inv_pl_fig.xyz(0) = Me.DataGridView_IPF.Rows.Item(0).Cells(i).Value ' l'indice demarre a zero
            Inv_pl_fig.xyz(1) = Me.DataGridView_IPF.Rows.Item(1).Cells(i).Value
            Inv_pl_fig.xyz(2) = Me.DataGridView_IPF.Rows.Item(2).Cells(i).Value
            ' Angular steps are floored at 1, so a zero in the spin box still gives a step of 1.
            Inv_pl_fig.PasKhi = Math.Max(1, Me.NUD_inc.Value)
            Inv_pl_fig.PasPhi = Math.Max(1, Me.NUD_azi.Value)

            Inv_pl_fig.La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
            Inv_pl_fig.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
            Lo_xipf_trace.Les_figure_pole_inverse.Add(Inv_pl_fig)
            ' Index i matches the figure just added, because the list was emptied first and
            ' figures are appended in column order.
            Call Read_Plot_Param_IPF(i)
            Call Fixe_les_Limites(i)
            If Texturex_Succes = False Then
                Call Me.Close()
                Exit Sub
            End If
        Next


        Select Case TORVATRO_TYPE
            Case "EBSD", "E_3D", "ORLI", "VPSC"
                Call ODF_CLMN.Read_Param_CLMN("texture")
                If RB_DirProj.Checked Then
                    For l As Integer = 0 To NUDNbPole.Value - 1

                        ' Clone gives each figure its own array instances, so changes made through
                        ' one figure do not reach the shared arrays or the other figures.
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Poids = Lo_xipf_trace.Poids.Clone
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Color_Map = Lo_xipf_trace.Color_Map.Clone
                        ' In the direct-projection case the inclination step is overridden to 0,
                        ' replacing the value of at least 1 set above.
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).PasKhi = 0

                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi1_Max = Lo_xipf_trace.Euler_Phi1_Max
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi_Max = Lo_xipf_trace.Euler_Phi_Max
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi2_Max = Lo_xipf_trace.Euler_Phi2_Max
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi1_Min = Lo_xipf_trace.Euler_Phi1_Min
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi_Min = Lo_xipf_trace.Euler_Phi_Min
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Euler_Phi2_Min = Lo_xipf_trace.Euler_Phi2_Min
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Poids_Max = Lo_xipf_trace.Poids_Max
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Poids_Min = Lo_xipf_trace.Poids_Min
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Current_Map_Value_Max = Lo_xipf_trace.current_Map_Value_Max
                        Lo_xipf_trace.Les_figure_pole_inverse.Item(l).Current_Map_Value_Min = Lo_xipf_trace.current_Map_Value_Min

                    Next
                Else
                    Call Lo_xipf_trace.Calcul_CLMN_IPF_VB(mypath, DirName_TORVATRO)
                    If Texturex_Succes = False Then
                        Call Me.Close()
                        Exit Sub
                    End If
                End If
            Case "CLMN"
                Call Lo_xipf_trace.Calcul_IPF_VB(mypath, DirName_TORVATRO)
                If Texturex_Succes = False Then
                    Call Me.Close()
                    Exit Sub
                End If
            Case "XIPF"
                ' The XIPF sample is passed to lo_ODF_Sections before the calculation runs.
                lo_ODF_Sections.Lo_Sample = lo_XIPF.Lo_Sample
                Call Lo_xipf_trace.Calcul_IPF_VB(mypath, DirName_TORVATRO)
                If Texturex_Succes = False Then
                    Call Me.Close()
                    Exit Sub
                End If
        End Select
        Dim MAX_Val As Single
        Dim Min_Val As Single
        ' The start values sit outside the expected range, so the first figure always replaces
        ' them; the result is the highest maximum and lowest minimum over all figures.
        MAX_Val = -1000
        Min_Val = 1000
        For Each IPF As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse
            If MAX_Val < IPF.Intens_Max Then MAX_Val = IPF.Intens_Max
            If Min_Val > IPF.Intens_Min Then Min_Val = IPF.Intens_Min
        Next
        ' A floor applies to both levels, for example a maximum of 0.6 shows as 1, and a minimum
        ' of 0.2 shows as 0.7.
        NUD_maxlevel.Value = Math.Max(1, MAX_Val)
        NUD_minlevel.Value = Math.Max(0.7, Min_Val)
        ' With the scale kept, the stored movie limits replace the computed ones, so successive
        ' runs share one colour scale.
        If CB_keep_scale.Checked Then
            NUD_maxlevel.Value = intens_max_movie
            NUD_minlevel.Value = intens_min_movie
        End If
        ' The flag is False while actualise_Panel_levels rewrites the level panel, just as it is
        ' during the first load, and is restored afterwards.
        Init_Inv_Pole_Figure = False
        Call actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
        Init_Inv_Pole_Figure = True
        Xray_Zoom_Factor = 1
        Call Taille_Initiale()
        Call Trace_Figure()

    End Sub

    Private Sub ToolStripBtn_Redraw_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Redraw.Click
        Call Trace_Figure()
    End Sub


    Private Sub ToolStripButton_Xray_Zoom_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Xray_Zoom_Plus.Click
        ' Each click adds 0.1, capped at 5.
        Xray_Zoom_Factor = Math.Min(Xray_Zoom_Factor + 0.1, 5)

        Call Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Xray_Zoom_moins.Click
        ' Each click subtracts 0.1, floored at 0.8; for example 0.85 becomes Max(0.75, 0.8) = 0.8.
        Xray_Zoom_Factor = Math.Max(Xray_Zoom_Factor - 0.1, 0.8)
        Call Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_Resize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Xray_Zoom_Resize.Click
        Xray_Zoom_Factor = 1
        Call Taille_Initiale()
        Call Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_RefSys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_RefSys.Click
        ' checkcheckstate reads the toolbar toggles before the redraw, which is why each toggle
        ' handler calls it first.
        Call checkcheckstate()
        Call Trace_Figure()
    End Sub

    Private Sub ToolStrip_MinMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_MinMax.Click
        Call checkcheckstate()
        Call Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_colorbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_colorbar.Click
        Call checkcheckstate()
        Call Trace_Figure()
    End Sub

    Private Sub ToolStrip_Compo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_Compo.Click
        Call checkcheckstate()
        Call Trace_Figure()
        ' After drawing, the components checkbox is made to mirror the toolbar toggle.
        If ToolStrip_Compo.Checked Then
            CB_ShowCompo.Checked = True
        Else
            CB_ShowCompo.Checked = False
        End If
    End Sub


    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim Nb As Integer
        Nb = DataGridView_IPF.SelectedCells.Count

        Dim indexcol As Integer
        indexcol = DataGridView_IPF.SelectedCells.Item(0).ColumnIndex
        indexcol = 1
        Me.Cursor = Cursors.WaitCursor
        ' With indexcol forced to 1, index 0 is used, so the viewer receives the phase of the
        ' first figure.
        Call Dview.Set_Phase(Lo_xipf_trace.Les_figure_pole_inverse(indexcol - 1).la_phase)
        Dview.Panel9.Visible = False
        Dview.lbl_info.Text = "Pick a point in a pole figure"

        Call Dview.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub transfert_to_dview(xx As Single, yy As Single, num_fig As Integer)

        Dim Radius As Single
        Dim theta As Single
        Dim phi As Single
        Call Lo_xipf_trace.Les_figure_pole_inverse(num_fig).Get_Status_Info(xx, yy, Radius, theta, phi)
        ' When Get_Status_Info sets all three outputs to -1, nothing is sent to the viewer.
        If Radius = -1 And theta = -1 And phi = -1 Then
            Exit Sub
        End If

        Dim le_niveau As Integer
        Dim Colorref As Color

        le_niveau = Lo_xipf_trace.Les_figure_pole_inverse(num_fig).Nb_Niveaux - 1
        ' The colour comes from phi, placed on the jet scale between the first and last contour
        ' levels of this figure.
        Colorref = jetcolorbar(Lo_xipf_trace.Les_figure_pole_inverse(num_fig).Levels(0), Lo_xipf_trace.Les_figure_pole_inverse(num_fig).Levels(le_niveau), phi)

        Dim vec1 As vecteur
        Dim vec2 As vecteur
        ' Theta acts as the polar angle and Radius as the azimuth, both in degrees converted with
        ' rad, giving a unit vector.
        vec2.X = Math.Sin(theta * rad) * Math.Cos(Radius * rad)
        vec2.Y = Math.Sin(theta * rad) * Math.Sin(Radius * rad)
        vec2.Z = Math.Cos(theta * rad)
        vec1.X = Lo_xipf_trace.Les_figure_pole_inverse(num_fig).xyz(0)
        vec1.Y = Lo_xipf_trace.Les_figure_pole_inverse(num_fig).xyz(1)
        vec1.Z = Lo_xipf_trace.Les_figure_pole_inverse(num_fig).xyz(2)
        ' The figure direction is normalised, so a grid entry such as (1, 1, 0) becomes about
        ' (0.707, 0.707, 0).
        vec1 = Public_Functions.normvec(vec1)
        Dim leg As String
        ' The components are joined with no separators, so the direction 0, 0, 1 gives the label
        ' "(001)".
        leg = "Inv. pole figure" & " (" & Lo_xipf_trace.Les_figure_pole_inverse(num_fig).xyz(0).ToString & Lo_xipf_trace.Les_figure_pole_inverse(num_fig).xyz(1).ToString & Lo_xipf_trace.Les_figure_pole_inverse(num_fig).xyz(2).ToString & ")"
        Call Dview.change_Orientation3D(vec1.X, vec1.Y, vec1.Z, vec2.X, vec2.Y, vec2.Z, Colorref.R, Colorref.G, Colorref.B, leg)

    End Sub

    Private Sub RB_ContourFill_CheckedChanged(sender As Object, e As EventArgs)


    End Sub

    Private Function Trace_Figure_papier(ByVal IPF As Inverse_Pole_Figure) As Image

        Dim le_name_colorbar As String

        le_name_colorbar = colorbar_InvPole.name
        Dim Xray_Zoom_Factor_Forprint As Single
        ' All print sizes are the screen settings times 5, for example a font size of 8 becomes
        ' 40.
        Xray_Zoom_Factor_Forprint = 5

        Dim NewBitmap_forPrint As New Bitmap(la_taille_IPF_Print.Width, la_taille_IPF_Print.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim contour As Boolean

        With IPF
            ' Grey contour colours are used when filled contours are chosen, or when fill and
            ' contour lines are both on.
            contour = .Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour)
            Dim coul(0 To .Nb_Niveaux - 1) As Color
            ' Redirecting the figure's graphics to the new bitmap sends plot_Graphics output into
            ' the print image rather than to the screen.
            .Le_graphics = Graphics.FromImage(NewBitmap_forPrint)
            .Le_graphics.FillRectangle(Brushes.White, New Rectangle(0, 0, NewBitmap_forPrint.Width, NewBitmap_forPrint.Height))
            .Ecriture_FontSize = NUD_Font_Size.Value * Xray_Zoom_Factor_Forprint
            .Repere_Pen.Color = Color.Black
            .Ecriture_Brush = Brushes.Black
            .Couleur_Fond = Color.White
            If contour Then
                ' The screen colours are saved in coul, so they can be written back once the grey
                ' version has been drawn.
                For i = 0 To .Nb_Niveaux - 1
                    coul(i) = .Couleurs(i)
                Next
                For i = 0 To .Nb_Niveaux - 1
                    .Couleurs(i) = graycolorbar_Contour(NUD_minlevel.Value, NUD_maxlevel.Value, .Levels(i))
                Next
            End If

            If TORVATRO_TYPE = "ORLI" And .Plot_Direct Then
                ' For ORLI direct projections, every point colour is set to the pen colour, which
                ' is black, for the printed image.
                For i = 0 To .Euler_Phi.Length - 1
                    .Color_Map(i) = .Repere_Pen.Color
                Next
            End If

            ' Only the TORVATRO and TORVATRO_EXT colour bars switch to a print variant. The saved name is
            ' restored after plotting.
            If colorbar_InvPole.name = "TORVATRO" Then
                colorbar_InvPole.name = "TORVATRO_PRINT"
            End If
            If colorbar_InvPole.name = "TORVATRO_EXT" Then
                colorbar_InvPole.name = "TORVATRO_EXT_PRINT"
            End If
            .Ecriture_FontSize = NUD_Font_Size.Value * Xray_Zoom_Factor_Forprint
            .Epaisseur_traits = NUD_LineThick.Value * Xray_Zoom_Factor_Forprint
            .Taille_Projection_Directe = NUD_directSize.Value * Xray_Zoom_Factor_Forprint
            .Contour_Pen.Width = .Epaisseur_traits
            .Repere_Pen.Width = .Epaisseur_traits
            .plot_Graphics()

            If colorbar_InvPole.name = "TORVATRO_PRINT" Then
                colorbar_InvPole.name = le_name_colorbar
            End If
            If colorbar_InvPole.name = "TORVATRO_EXT_PRINT" Then
                colorbar_InvPole.name = le_name_colorbar
            End If

            ' The saved screen colours are restored, so the next screen redraw keeps its normal
            ' palette.
            If contour Then
                For i = 0 To .Nb_Niveaux - 1
                    .Couleurs(i) = coul(i)
                Next
            End If
        End With

        Return NewBitmap_forPrint
    End Function

End Class

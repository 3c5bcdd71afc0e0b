' Saves the pole-figure form's plotting options to an XML file in the user folder and restores
' them. It also runs the pole-figure calculation and drawing, and handles the form's toolbar
' buttons. The save routine walks the controls group by group, writing nested tags with a depth
' counter, and the read routine looks the same tag names up again. Routine_EXE rebuilds the "REC"
' pole figures in Lo_xipf_trace from the hkl grid, picks a computation by TORVATRO_TYPE, sets
' contour levels from the computed intensities unless options were just read, and calls
' Trace_Figure. The closing handler drops those "REC" figures again.
Imports System.ComponentModel
Imports System.IO

Imports NationalInstruments.DAQmx

Imports NationalInstruments

Imports System.Windows.Forms


Imports PureHDF
Imports PureHDF.Filters

Imports System.Management

Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the whole options document as one string, control by control, and writes it in a
    ''' single step at the end, so the file is only touched once the string is complete.
    ''' </summary>
    Private Sub Save_control_Texture_PF_Options()

        ' The same path is read back by Read_control_Texture_PF_Options, so both must change
        ' together.
        Dim xml_title As String = mypath & "\user\Texture_PF_Options.xml"
        Dim cell_content As String

        ' i_line is the nesting depth handed to every writer: it is raised after each opening tag
        ' and lowered before the matching closing tag, so it returns to 0 at the root's closing
        ' tag.
        Dim i_line As Integer = 0
        cell_content = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf

        ' Root element; every group below sits inside it and is closed at the very end.
        cell_content = cell_content & write_xml_balise("Texture_PF_Options", i_line)

        i_line = i_line + 1
        cell_content = cell_content & write_xml_balise("General_Plotting_Options", i_line)

        ' One level deeper for the children of General_Plotting_Options.
        i_line = i_line + 1
        cell_content = cell_content & write_xml_balise_RB(RB_ODF, i_line)
        cell_content = cell_content & write_xml_balise_RB(RB_DirProj, i_line)

        ' Lowered before the closing tag so it lines up with its opening tag.
        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/General_Plotting_Options", i_line)

        cell_content = cell_content & write_xml_balise("Pole_Figures", i_line)
        i_line = i_line + 1

        cell_content = cell_content & write_xml_balise_NUD(NUDNbPole, i_line)
        ' One h, k and l entry is written per pole figure, numbered from 1, taken from rows 0, 1
        ' and 2 of the grid column. For example, with NUDNbPole = 2 the tags h1 k1 l1 h2 k2 l2 are
        ' written.
        For iloop As Integer = 0 To NUDNbPole.Value - 1
            cell_content = cell_content & write_xml_balise_Single("h" & (iloop + 1).ToString, DataGridView_PoleFig.Rows(0).Cells(iloop).Value, i_line)
            cell_content = cell_content & write_xml_balise_Single("k" & (iloop + 1).ToString, DataGridView_PoleFig.Rows(1).Cells(iloop).Value, i_line)
            cell_content = cell_content & write_xml_balise_Single("l" & (iloop + 1).ToString, DataGridView_PoleFig.Rows(2).Cells(iloop).Value, i_line)
        Next

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Pole_Figures", i_line)

        cell_content = cell_content & write_xml_balise("Plotting_Options_ODF", i_line)
        i_line = i_line + 1

        cell_content = cell_content & write_xml_balise_CB(CB_Filled, i_line)
        cell_content = cell_content & write_xml_balise_CB(CB_Isolines, i_line)

        cell_content = cell_content & write_xml_balise_CB(CB_circle, i_line)

        ' Only the colour bar's name is stored; the reader rebuilds the bar from that name.
        cell_content = cell_content & write_xml_balise_texte("Colorbar_PoleFig", colorbar_PoleFig.name, i_line)


        cell_content = cell_content & write_xml_balise("Levels", i_line)
        i_line = i_line + 1

        cell_content = cell_content & write_xml_balise_NUD(NUD_minlevel, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_maxlevel, i_line)
        cell_content = cell_content & write_xml_balise_ComBo(CB_evol_Textures, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_Increment, i_line)
        cell_content = cell_content & write_xml_balise_CB(CB_All_Same_Level, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_nblevel, i_line)

        cell_content = cell_content & write_xml_balise_NUD(NUD_LineThick, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_1, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_1, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_2, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_2, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_3, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_3, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_4, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_4, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_5, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_5, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_6, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_6, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_7, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_7, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_8, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_8, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_9, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_9, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_10, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_10, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_11, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_11, i_line)

        cell_content = cell_content & write_xml_balise_TB(TB_Isoline_Level_12, i_line)
        cell_content = cell_content & write_xml_balise_btn_color(Btn_Isoline_Color_12, i_line)

        ' A tag name differing from the control names above, written as free text like the other
        ' colour bars.
        cell_content = cell_content & write_xml_balise_texte("Colorbar_PoleFig_Levels", colorbar_PoleFig_Levels.name, i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Levels", i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Plotting_Options_ODF", i_line)

        cell_content = cell_content & write_xml_balise("Plotting_Options_Direct_Proj", i_line)
        i_line = i_line + 1

        cell_content = cell_content & write_xml_balise_NUD(NUD_directSize, i_line)
        cell_content = cell_content & write_xml_balise_ComBo(CB_colorchannel, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_DirtProj_StepSize, i_line)
        cell_content = cell_content & write_xml_balise_texte("colorbar_PoleFig_DirectProj", colorbar_PoleFig_DirectProj.name, i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Plotting_Options_Direct_Proj", i_line)

        cell_content = cell_content & write_xml_balise("Other_Plotting_Options", i_line)
        i_line = i_line + 1

        cell_content = cell_content & write_xml_balise("Legend_Options", i_line)
        i_line = i_line + 1
        cell_content = cell_content & write_xml_balise_TB(TB_lbl_X, i_line)
        cell_content = cell_content & write_xml_balise_TB(TB_lbl_Y, i_line)
        cell_content = cell_content & write_xml_balise_CB(CB_north, i_line)
        cell_content = cell_content & write_xml_balise_CB(CB_west, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_Font_Size, i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Legend_Options", i_line)

        cell_content = cell_content & write_xml_balise("PF_Plotting_Options", i_line)
        i_line = i_line + 1
        cell_content = cell_content & write_xml_balise_RB(RBtn_Stereo, i_line)
        cell_content = cell_content & write_xml_balise_RB(RBtn_Equal_Area, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_azi, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_inc, i_line)
        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/PF_Plotting_Options", i_line)

        cell_content = cell_content & write_xml_balise("Wulfnet_Options", i_line)
        i_line = i_line + 1
        cell_content = cell_content & write_xml_balise_CB(CB_Show_Wulf, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_taille_wulf, i_line)
        cell_content = cell_content & write_xml_balise_TB(TB_Wulfrot, i_line)
        cell_content = cell_content & write_xml_balise_TB(TB_Wulfax1, i_line)
        cell_content = cell_content & write_xml_balise_TB(TB_Wulfax2, i_line)
        cell_content = cell_content & write_xml_balise_TB(TB_Wulfax3, i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Wulfnet_Options", i_line)

        cell_content = cell_content & write_xml_balise("Componenets_Plotting_Options", i_line)
        i_line = i_line + 1
        cell_content = cell_content & write_xml_balise_CB(CB_ShowCompo, i_line)
        cell_content = cell_content & write_xml_balise_CB(CB_ShowCompo_Only, i_line)
        cell_content = cell_content & write_xml_balise_RB(RB_Points, i_line)
        cell_content = cell_content & write_xml_balise_RB(RB_letter, i_line)
        cell_content = cell_content & write_xml_balise_RB(RB_symbol, i_line)
        cell_content = cell_content & write_xml_balise_NUD(NUD_compsize, i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Componenets_Plotting_Options", i_line)

        cell_content = cell_content & write_xml_balise("Projection_Frame", i_line)
        i_line = i_line + 1

        cell_content = cell_content & write_xml_balise_RB(RB_normal_X, i_line)
        cell_content = cell_content & write_xml_balise_RB(RB_normal_Y, i_line)
        cell_content = cell_content & write_xml_balise_RB(RB_normal_Z, i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Projection_Frame", i_line)


        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Other_Plotting_Options", i_line)

        i_line = i_line - 1
        cell_content = cell_content & write_xml_balise("/Texture_PF_Options", i_line)

        ' StreamWriter opened on a path overwrites any earlier file of that name.
        Dim writer As New System.IO.StreamWriter(xml_title)
        writer.WriteLine(cell_content)
        writer.Close()

    End Sub
    ''' <summary>
    ''' Restores controls from the file written by Save_control_Texture_PF_Options. Each value is
    ''' located by its tag name, so the order of the lookups does not have to match the order of the
    ''' file.
    ''' </summary>
    Private Sub Read_control_Texture_PF_Options()
        Dim xml_Content As String

        ' A missing or unreadable file ends the routine quietly, leaving every control at its
        ' current value.
        Try
            Dim xml_title As String = mypath & "\user\Texture_PF_Options.xml"
            Dim reader As New System.IO.StreamReader(xml_title)
            xml_Content = reader.ReadToEnd()
            reader.Close()
        Catch ex As Exception
            Exit Sub
        End Try

        read_xml_balise_RB(RB_ODF, xml_Content)
        read_xml_balise_RB(RB_DirProj, xml_Content)

        ' NUDNbPole must be restored before the loop below, since it sets how many h/k/l triplets
        ' are looked up.
        read_xml_balise_NUD(NUDNbPole, xml_Content)
        Dim h1 As Single
        Dim k1 As Single
        Dim l1 As Single
        For iloop As Integer = 0 To NUDNbPole.Value - 1
            read_xml_balise_single("h" & (iloop + 1).ToString, h1, xml_Content)
            read_xml_balise_single("k" & (iloop + 1).ToString, k1, xml_Content)
            read_xml_balise_single("l" & (iloop + 1).ToString, l1, xml_Content)
            ' A triplet whose three values are all zero leaves the grid column unchanged, so a (0
            ' 0 0) entry never replaces an existing reflection.
            If (Math.Abs(h1) + Math.Abs(k1) + Math.Abs(l1) > 0) Then
                DataGridView_PoleFig.Rows(0).Cells(iloop).Value = h1
                DataGridView_PoleFig.Rows(1).Cells(iloop).Value = k1
                DataGridView_PoleFig.Rows(2).Cells(iloop).Value = l1
            End If
        Next

        read_xml_balise_CB(CB_Filled, xml_Content)
        read_xml_balise_CB(CB_Isolines, xml_Content)
        read_xml_balise_CB(CB_circle, xml_Content)

        Dim colorbar_str As String

        ' colorbar_str is reset before each lookup so the second bar never starts from the first
        ' bar's name.
        colorbar_str = ""
        read_xml_balise_texte("Colorbar_PoleFig", colorbar_str, xml_Content)
        ' The bar is rebuilt from its stored name and the current colours of the Colorbars form's
        ' buttons, then its Image_Colorbar_H image is stretched over the button that represents
        ' it.
        colorbar_PoleFig = Get_Colorbars_Structure(300, 100, colorbar_str, False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
        btn_colorbar_PoleFig.BackgroundImageLayout = ImageLayout.Stretch

        read_xml_balise_NUD(NUD_minlevel, xml_Content)
        read_xml_balise_NUD(NUD_maxlevel, xml_Content)
        read_xml_balise_ComBo(CB_evol_Textures, xml_Content)
        read_xml_balise_NUD(NUD_Increment, xml_Content)
        read_xml_balise_CB(CB_All_Same_Level, xml_Content)
        read_xml_balise_NUD(NUD_nblevel, xml_Content)

        read_xml_balise_NUD(NUD_LineThick, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_1, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_1, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_2, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_2, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_3, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_3, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_4, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_4, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_5, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_5, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_6, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_6, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_7, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_7, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_8, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_8, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_9, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_9, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_10, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_10, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_11, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_11, xml_Content)

        read_xml_balise_TB(TB_Isoline_Level_12, xml_Content)
        read_xml_balise_btn_color(Btn_Isoline_Color_12, xml_Content)

        read_xml_balise_NUD(NUD_directSize, xml_Content)
        read_xml_balise_ComBo(CB_colorchannel, xml_Content)
        read_xml_balise_NUD(NUD_DirtProj_StepSize, xml_Content)

        colorbar_str = ""
        ' Same rebuild as for Colorbar_PoleFig, for the direct-projection bar and its button.
        read_xml_balise_texte("colorbar_PoleFig_DirectProj", colorbar_str, xml_Content)
        colorbar_PoleFig_DirectProj = Get_Colorbars_Structure(300, 100, colorbar_str, False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_PoleFig_Direct_Proj.BackgroundImage = colorbar_PoleFig_DirectProj.Image_Colorbar_H
        btn_colorbar_PoleFig_Direct_Proj.BackgroundImageLayout = ImageLayout.Stretch


        read_xml_balise_TB(TB_lbl_X, xml_Content)
        read_xml_balise_TB(TB_lbl_Y, xml_Content)
        read_xml_balise_CB(CB_north, xml_Content)
        read_xml_balise_CB(CB_west, xml_Content)
        read_xml_balise_NUD(NUD_Font_Size, xml_Content)

        read_xml_balise_RB(RBtn_Stereo, xml_Content)
        read_xml_balise_RB(RBtn_Equal_Area, xml_Content)
        read_xml_balise_NUD(NUD_azi, xml_Content)
        read_xml_balise_NUD(NUD_inc, xml_Content)

        read_xml_balise_CB(CB_Show_Wulf, xml_Content)
        read_xml_balise_NUD(NUD_taille_wulf, xml_Content)
        read_xml_balise_TB(TB_Wulfrot, xml_Content)
        read_xml_balise_TB(TB_Wulfax1, xml_Content)
        read_xml_balise_TB(TB_Wulfax2, xml_Content)
        read_xml_balise_TB(TB_Wulfax3, xml_Content)

        read_xml_balise_CB(CB_ShowCompo, xml_Content)
        read_xml_balise_CB(CB_ShowCompo_Only, xml_Content)
        read_xml_balise_RB(RB_Points, xml_Content)
        read_xml_balise_RB(RB_letter, xml_Content)
        read_xml_balise_RB(RB_symbol, xml_Content)
        read_xml_balise_NUD(NUD_compsize, xml_Content)

        read_xml_balise_RB(RB_normal_X, xml_Content)
        read_xml_balise_RB(RB_normal_Y, xml_Content)
        read_xml_balise_RB(RB_normal_Z, xml_Content)

    End Sub

    ''' <summary>
    ''' Pole figures marked "REC" belong to this form, so they are dropped from the shared list when
    ''' it closes; other entries stay.
    ''' </summary>
    Private Sub Pole_Figures_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Iterating from the end means RemoveAt never shifts an element the loop has still to
        ' visit.
        For iloop = Lo_xipf_trace.Les_figure_pole.Count To 1 Step -1
            If Lo_xipf_trace.Les_figure_pole(iloop - 1).PF_Type = "REC" Then
                Lo_xipf_trace.Les_figure_pole.RemoveAt(iloop - 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Wraps Routine_EXE with the global step counters used by the progress display, reset and
    ''' closed with fin_PGB afterwards; then enables Redraw and refreshes the texture results on
    ''' EBSD_Interface.
    ''' </summary>
    Private Sub ToolStripBtn_EXE_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_EXE.Click


        N_Step_G = 3
        I_Step_G = 0

        Routine_EXE()

        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()

        ToolStripBtn_Redraw.Enabled = True
        EBSD_Interface.actualise_results_texture()
    End Sub
    ''' <summary>
    ''' Full run: validate the hkl grid, replace the "REC" figures, compute them according to
    ''' TORVATRO_TYPE, set the contour levels and draw.
    ''' </summary>
    Public Sub Routine_EXE()
        Dim ipf As Pole_Figure
        Dim str_lmaxpp(3) As String

        FlowLayoutPanel1.Visible = False

        ' Moving focus off the grid ends any cell still being edited, so CtrldataGridView checks
        ' the committed values.
        SelectNextControl(DataGridView_PoleFig, True, True, True, True)
        If Not CtrldataGridView(DataGridView_PoleFig) Then
            Exit Sub
        End If

        ' Figures from an earlier run are removed back to front before new ones are added, so each
        ' run leaves only the current set of "REC" entries.
        For iloop As Integer = Lo_xipf_trace.Les_figure_pole.Count To 1 Step -1
            If Lo_xipf_trace.Les_figure_pole(iloop - 1).PF_Type = "REC" Then
                Lo_xipf_trace.Les_figure_pole.RemoveAt(iloop - 1)
            End If
        Next

        ' One new figure per grid column, taking its hkl from rows 0 to 2 and the shared lmaxpp
        ' and phase of Lo_xipf_trace.
        For iloop As Integer = 0 To NUDNbPole.Value - 1

            ipf = New Pole_Figure
            ipf.Composantes_Taille = NUD_compsize.Value
            ipf.Plot_Composantes = ToolStrip_Compo.Checked
            ipf.Affiche_Composantes_Points = CB_ShowCompo_Only.Checked
            ipf.PF_Type = "REC"

            ipf.hkl(0) = DataGridView_PoleFig.Rows(0).Cells(iloop).Value
            ipf.hkl(1) = DataGridView_PoleFig.Rows(1).Cells(iloop).Value
            ipf.hkl(3) = DataGridView_PoleFig.Rows(2).Cells(iloop).Value

            ' Steps are held at 1 or more; for example NUD_inc = 0 gives PasKhi = 1.
            ipf.PasKhi = Math.Max(1, NUD_inc.Value)
            ipf.PasPhi = Math.Max(1, NUD_azi.Value)

            ipf.La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp

            ipf.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
            Lo_xipf_trace.Les_figure_pole.Add(ipf)

            ' Called after the Add, once figure iloop has been appended to the list.
            Read_Plot_Param_PF(iloop)
        Next

        Select Case TORVATRO_TYPE

            Case "EBSD", "E_3D", "ORLI", "VPSC"

                ODF_CLMN.Read_Param_CLMN("texture")

                ' Phase symmetry "C1" forces direct projection whatever the radio buttons said.
                If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then
                    RB_DirProj.Checked = True
                End If

                If RB_DirProj.Checked Then
                    For iloop As Integer = 0 To NUDNbPole.Value - 1
                        ' Each figure gets its own Clone of the orientation, weight, map-value and
                        ' colour arrays. These hold value types, so the copies share no elements
                        ' with Lo_xipf_trace. The min/max scalars are copied alongside.
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi1 = CType(Lo_xipf_trace.Euler_Phi1.Clone, Single())
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi = CType(Lo_xipf_trace.Euler_Phi.Clone, Single())
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi2 = CType(Lo_xipf_trace.Euler_Phi2.Clone, Single())

                        Lo_xipf_trace.Les_figure_pole(iloop).Poids = CType(Lo_xipf_trace.Poids.Clone, Single())
                        Lo_xipf_trace.Les_figure_pole(iloop).Current_Map_Value = CType(Lo_xipf_trace.current_Map_Value.Clone, Single())

                        Lo_xipf_trace.Les_figure_pole(iloop).Color_Map = CType(Lo_xipf_trace.Color_Map.Clone, System.Drawing.Color())

                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi1_Max = Lo_xipf_trace.Euler_Phi1_Max
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi_Max = Lo_xipf_trace.Euler_Phi_Max
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi2_Max = Lo_xipf_trace.Euler_Phi2_Max

                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi1_Min = Lo_xipf_trace.Euler_Phi1_Min
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi_Min = Lo_xipf_trace.Euler_Phi_Min
                        Lo_xipf_trace.Les_figure_pole(iloop).Euler_Phi2_Min = Lo_xipf_trace.Euler_Phi2_Min

                        Lo_xipf_trace.Les_figure_pole(iloop).Poids_Max = Lo_xipf_trace.Poids_Max
                        Lo_xipf_trace.Les_figure_pole(iloop).Poids_Min = Lo_xipf_trace.Poids_Min
                        Lo_xipf_trace.Les_figure_pole(iloop).Current_Map_Value_Max = Lo_xipf_trace.current_Map_Value_Max
                        Lo_xipf_trace.Les_figure_pole(iloop).Current_Map_Value_Min = Lo_xipf_trace.current_Map_Value_Min
                    Next

                Else
                    ' Without direct projection these types are computed through
                    ' Calcul_CLMN_PF_VB; "CLMN" and "XIPF" use Calcul_PF_VB instead.
                    Lo_xipf_trace.Calcul_CLMN_PF_VB(mypath, DirName_TORVATRO)
                End If

            Case "CLMN"
                Lo_xipf_trace.Calcul_PF_VB(mypath, DirName_TORVATRO)

            Case "XIPF"

                ' For "XIPF" the sample and ODF are taken from lo_XIPF before computing.
                Lo_xipf_trace.Lo_Sample = lo_XIPF.Lo_Sample
                Lo_xipf_trace.l_ODF = lo_XIPF.l_ODF

                Lo_xipf_trace.Calcul_PF_VB(mypath, DirName_TORVATRO)

        End Select

        ' Direct projection draws at once and skips the contour-level setup below.
        If RB_DirProj.Checked Then
            Xray_Zoom_Factor = 1
            Taille_Initiale()
            FlowLayoutPanel1.Visible = True
            Trace_Figure()
            Exit Sub
        End If


        ' Start values that any real intensity replaces. With an empty list they stay crossed
        ' (1000 > -1000), which the check below catches.
        Dim int_max As Single = -1000
        Dim int_min As Single = 1000

        ' Spans every figure in the shared list, not only the new ones, and reapplies lmaxpp to
        ' each.
        For Each ipf In Lo_xipf_trace.Les_figure_pole
            ipf.La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
            If int_max < ipf.Intens_Max Then int_max = ipf.Intens_Max
            If int_min > ipf.Intens_Min Then int_min = ipf.Intens_Min
        Next

        ' When options were just read from file, their levels are kept and the flag is consumed so
        ' the next run recomputes them.
        If Not Read_PF_Options Then

            ' No intensities were found, so default levels 1 and 0.7 are used.
            If int_min > int_max Then
                NUD_maxlevel.Value = 1
                NUD_minlevel.Value = 0.7
            Else
                ' Levels are held at least 1 and 0.7. For example intensities from 0.2 to 0.8 give
                ' max 1 and min 0.7, while 0.5 to 3.4 give 3.4 and 0.7.
                NUD_maxlevel.Value = Math.Max(1, int_max)
                NUD_minlevel.Value = Math.Max(0.7, int_min)
                ' Keep-scale overrides the computed range with the movie's intensity range.
                If CB_keep_scale.Checked Then
                    NUD_maxlevel.Value = intens_max_movie
                    NUD_minlevel.Value = intens_min_movie
                End If

            End If

            ' Init_Pole_Figure is False only while actualise_Panel_levels runs and True again
            ' right after.
            Init_Pole_Figure = False
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Init_Pole_Figure = True
        Else
            Init_Pole_Figure = True
            Read_PF_Options = False
        End If

        Xray_Zoom_Factor = 1
        Taille_Initiale()
        FlowLayoutPanel1.Visible = True
        Trace_Figure()

    End Sub

    ''' <summary>
    ''' Each of these toolbar toggles restyles the buttons and then redraws the figure.
    ''' </summary>
    Private Sub ToolStripBtn_RefSys_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_RefSys.Click
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStrip_MinMax_Click(sender As Object, e As EventArgs) Handles ToolStrip_MinMax.Click
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_colorbar_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_colorbar.Click
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_axes_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_axes.Click
        checkcheckstate()
        Trace_Figure()
    End Sub

    ''' <summary>
    ''' Mirrors the toolbar state into CB_Show_Wulf; no redraw is called here.
    ''' </summary>
    Private Sub ToolStripBtn_Wulf_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Wulf.Click
        checkcheckstate()
        If ToolStripBtn_Wulf.Checked Then
            CB_Show_Wulf.Checked = True
        Else
            CB_Show_Wulf.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the toolbar state into CB_ShowCompo; no redraw is called here.
    ''' </summary>
    Private Sub ToolStrip_Compo_Click(sender As Object, e As EventArgs) Handles ToolStrip_Compo.Click
        checkcheckstate()
        If ToolStrip_Compo.Checked Then
            CB_ShowCompo.Checked = True
        Else
            CB_ShowCompo.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Only ToolStripButton items of ToolStrip2 are restyled: checked ones get the lighter grey
    ''' (68, 76, 84), the rest the darker (38, 46, 54).
    ''' </summary>
    Private Sub checkcheckstate()
        For Each button As ToolStripButton In ToolStrip2.Items.OfType(Of ToolStripButton)()
            If button.CheckState = CheckState.Checked Then
                button.BackColor = Color.FromArgb(255, 68, 76, 84)
            Else
                button.BackColor = Color.FromArgb(255, 38, 46, 54)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens Dview with a pole figure's phase so a point can be picked. index is set to 1 whatever
    ''' the selection, so the phase always comes from the first figure in the list.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim n_pf_selec As Integer = DataGridView_PoleFig.SelectedCells.Count
        Dim index As Integer = DataGridView_PoleFig.SelectedCells(0).ColumnIndex

        index = 1


        ' The wait cursor covers the Set_Phase call and opening Dview.
        Me.Cursor = Cursors.WaitCursor
        Dview.Set_Phase(Lo_xipf_trace.Les_figure_pole(index - 1).la_phase)
        Dview.Panel9.Visible = False
        Dview.lbl_info.Text = "Pick a point in a pole figure"
        Dview.Show()
        Me.Cursor = Cursors.Default

    End Sub

End Class

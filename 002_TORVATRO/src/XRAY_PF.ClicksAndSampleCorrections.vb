' Handles mouse and toolbar events of the pole figure form: a right-click on a pole figure picture
' box records which figure and which point were marked, and the context-menu, save and clipboard
' commands later read that mark from La_Figure_Marque and Coord_Marque. Other clicks send the
' point to the instant graph window instead. The execute button checks the pole figure grid, runs
' the texture analysis on lo_XIPF and redraws, while the display toggles only redraw. The
' sample-correction check boxes form a set where checking one clears the others, and their labels
' fold or unfold the matching panels. Images are made by drawing figures into print-size bitmaps,
' either one figure at a time or all figures tiled by type into one PNG.
Imports System.ComponentModel
Imports System.Math

Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A right-click stores figure number 16 and the click position for the context menu.
    ''' La_Figure_Marque is one-based, because the save and point commands read
    ''' Les_figure_pole(La_Figure_Marque - 1). Any other button passes the point to the instant
    ''' graph with a zero-based index, here 15. That happens only when the instant graph form
    ''' instance exists and its window handle has been created.
    ''' </summary>
    Private Sub XRay_PF_16_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_16.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 16
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 15)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 17; any other button sends index 16 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_17_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_17.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 17
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 16)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 18; any other button sends index 17 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_18_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_18.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 18
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 17)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 19; any other button sends index 18 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_19_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_19.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 19
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 18)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 20; any other button sends index 19 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_20_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_20.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 20
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 19)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 21; any other button sends index 20 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_21_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_21.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 21
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 20)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 22; any other button sends index 21 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_22_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_22.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 22
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 21)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 23; any other button sends index 22 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_23_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_23.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 23
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 22)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 24; any other button sends index 23 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_24_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_24.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 24
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 23)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 25; any other button sends index 24 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_25_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_25.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 25
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 24)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 26; any other button sends index 25 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_26_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_26.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 26
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 25)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 27; any other button sends index 26 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_27_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_27.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 27
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 26)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 28; any other button sends index 27 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_28_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_28.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 28
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 27)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 29; any other button sends index 28 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_29_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_29.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 29
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 28)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 30; any other button sends index 29 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_30_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_30.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 30
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 29)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 31; any other button sends index 30 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_31_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_31.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 31
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 30)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 32; any other button sends index 31 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_32_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_32.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 32
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 31)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 33; any other button sends index 32 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_33_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_33.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 33
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 32)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 34; any other button sends index 33 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_34_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_34.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 34
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 33)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 35; any other button sends index 34 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_35_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_35.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 35
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 34)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 36; any other button sends index 35 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_36_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_36.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 36
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 35)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 37; any other button sends index 36 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_37_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_37.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 37
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 36)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 38; any other button sends index 37 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_38_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_38.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 38
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 37)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 39; any other button sends index 38 to the instant graph.
    ''' </summary>
    Private Sub XRay_PF_39_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_39.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 39
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 38)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks figure 40, the last picture box here; any other button sends index 39 to
    ''' the instant graph.
    ''' </summary>
    Private Sub XRay_PF_40_MouseDown(sender As Object, e As MouseEventArgs) Handles XRay_PF_40.MouseDown
        If (e.Button = MouseButtons.Right) Then
            La_Figure_Marque = 40
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
                transfert_to_instantgraph(e.X, e.Y, 39)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resizes the pole figure grid to the chosen count. It labels only the columns beyond those
    ''' taken by figures of type EXP, ENO or MXP, so earlier headers are left as they were. Nothing
    ''' changes, not even the column count, while lo_XIPF is Nothing.
    ''' </summary>
    Private Sub NUDNbPole_ValueChanged(sender As Object, e As EventArgs) Handles NUDNbPole.ValueChanged

        Dim nb_PF As Integer = 0
        If lo_XIPF IsNot Nothing Then
            For Each la_pf As Pole_Figure In lo_XIPF.Les_figure_pole
                If la_pf.PF_Type = "EXP" Or la_pf.PF_Type = "ENO" Or la_pf.PF_Type = "MXP" Then
                    nb_PF += 1
                End If
            Next
            ' Shrinking the count drops the rightmost columns, and growing it appends columns that
            ' the loop below names.
            DataGridView_PoleFig.ColumnCount = NUDNbPole.Value
            ' For example, with 2 such figures and a value of 4, columns 2 and 3 get headers built
            ' with Str, which pads positive numbers with a leading space, giving "# 3" and "# 4".
            ' When the figure count is not below the value, the loop is skipped.
            For i As Integer = nb_PF To CInt(NUDNbPole.Value) - 1
                DataGridView_PoleFig.Columns(i).HeaderText = "#" + Str((i + 1))
                DataGridView_PoleFig.Columns(i).Width = 30
            Next

        End If

    End Sub
    ''' <summary>
    ''' Runs the full analysis in order: grid check, parameter read, texture analysis, parameter
    ''' write, redraw and result display. After that it offers the ODF for saving.
    ''' </summary>
    Private Sub ToolStripBtn_EXE_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_EXE.Click
        ' Moving focus off the grid ends any cell edit in progress, so the check and the parameter
        ' read see the value just typed.
        Me.SelectNextControl(DataGridView_PoleFig, True, True, True, True)
        ' The later steps run only when CtrldataGridView accepts the grid contents; otherwise
        ' nothing changes.
        If Pole_Figures.CtrldataGridView(DataGridView_PoleFig) Then
            Read_Analyse_Param_PF()
            ' The analysis uses the parameters read just above, so Read_Analyse_Param_PF must come
            ' first.
            lo_XIPF.Analyse_Texture_VB(mypath, DirName_TORVATRO)
            ' The zoom is reset to 0.9 before the parameters are written and the figures are
            ' redrawn.
            Xray_Zoom_Factor = 0.9
            Write_Recal_Parameter()
            redraw_xipf_exp()
            Trace_Resultats_XRay()
            ' The save button is highlighted, given the tooltip "Save ODF" and enabled only after
            ' a run that passed the grid check.
            ToolStripButton_save.BackColor = Color.OrangeRed
            ToolStripButton_save.ToolTipText = "Save ODF"
            ToolStripButton_save.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Opens the components window when the toggle is checked, then redraws on every click, checked
    ''' or not.
    ''' </summary>
    Private Sub ToolStrip_Compo_Click(sender As Object, e As EventArgs) Handles ToolStrip_Compo.Click
        If ToolStrip_Compo.Checked Then
            ' Show is called only while the window has no handle, so repeated clicks do not show
            ' an already open window again.
            If Not Components_XIPF.IsHandleCreated Then
                Components_XIPF.Show()
            End If
        End If

        redraw_xipf_exp()
    End Sub
    ''' <summary>
    ''' Each display toggle here only triggers redraw_xipf_exp.
    ''' </summary>
    Private Sub ToolStripBtn_RefSys_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_RefSys.Click
        redraw_xipf_exp()
    End Sub
    Private Sub ToolStrip_MinMax_Click(sender As Object, e As EventArgs) Handles ToolStrip_MinMax.Click
        redraw_xipf_exp()
    End Sub
    Private Sub ToolStripBtn_axes_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_axes.Click
        redraw_xipf_exp()
    End Sub
    Private Sub ToolStripBtn_Wulf_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Wulf.Click
        redraw_xipf_exp()
    End Sub
    ''' <summary>
    ''' Sets the first point on the figure last marked by a right-click, at the stored click
    ''' position. When Set_First_point leaves la_valeur True, the components toggle is checked
    ''' before the redraw.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim la_valeur As Boolean
        lo_XIPF.Set_First_point(La_Figure_Marque, Coord_Marque, la_valeur)
        If la_valeur Then
            ToolStrip_Compo.Checked = True
        End If
        redraw_xipf_exp()
    End Sub

    ''' <summary>
    ''' Works like the first-point command, but for the second point.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim la_valeur As Boolean = False
        lo_XIPF.Set_Second_point(La_Figure_Marque, Coord_Marque, la_valeur)
        ' Setting Checked from code does not raise the toggle's Click event, so the components
        ' window is not opened here; only the redraw follows.
        If la_valeur Then
            ToolStrip_Compo.Checked = True
        End If
        redraw_xipf_exp()
    End Sub

    ''' <summary>
    ''' Each section label folds or unfolds its own panel by passing that panel and its stored size
    ''' field to repli_Petit_Panel.
    ''' </summary>
    Private Sub lbl_Xray_SpecCorr_FromFile_Click(sender As Object, e As EventArgs) Handles lbl_Xray_SpecCorr_FromFile.Click
        repli_Petit_Panel(Panel_Xray_SpecCorr_FromFile, Panel_Xray_SpecCorr_FromFile_Taille)
    End Sub

    Private Sub lbl_Xray_SpecCorr_Rectangular_Click(sender As Object, e As EventArgs) Handles lbl_Xray_SpecCorr_Rectangular.Click
        repli_Petit_Panel(Panel_Xray_SpecCorr_Rectangular, Panel_Xray_SpecCorr_Rectangular_Taille)
    End Sub

    Private Sub lbl_Xray_SpecCorr_Tubular_Click(sender As Object, e As EventArgs) Handles lbl_Xray_SpecCorr_Tubular.Click
        repli_Petit_Panel(Panel_Xray_SpecCorr_Tubular, Panel_Xray_SpecCorr_Tubular_Taille)
    End Sub

    Private Sub lbl_Xray_SpecCorr_Wire_Click(sender As Object, e As EventArgs) Handles lbl_Xray_SpecCorr_Wire.Click
        repli_Petit_Panel(Panel_Xray_SpecCorr_Wire, Panel_Xray_SpecCorr_Wire_Taille)
    End Sub

    Private Sub lbl_Xray_SpecCorr_Circular_Click(sender As Object, e As EventArgs) Handles lbl_Xray_SpecCorr_Circular.Click
        repli_Petit_Panel(Panel_Xray_SpecCorr_Circular, Panel_Xray_SpecCorr_Circular_Taille)
    End Sub

    Private Sub lbl_Xray_SpecCorr_ThinFilm_Click(sender As Object, e As EventArgs) Handles lbl_Xray_SpecCorr_ThinFilm.Click
        repli_Petit_Panel(Panel_Xray_SpecCorr_ThinFilm, Panel_Xray_SpecCorr_ThinFilm_Taille)
    End Sub

    ''' <summary>
    ''' Checking one correction box clears the other five, so at most one correction is selected.
    ''' Unchecking a box clears nothing, so having no correction selected is allowed.
    ''' </summary>
    Private Sub CB_Xray_Cor_BkGd_from_file_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xray_Cor_BkGd_from_file.CheckedChanged
        ' Clearing the others raises their CheckedChanged handlers, but each does nothing because
        ' its box is now unchecked, so the chain stops after one pass.
        If CB_Xray_Cor_BkGd_from_file.Checked Then
            CB_Xray_Cor_Thin_Film.Checked = False
            CB_Xray_Cor_Wire.Checked = False
            CB_Xray_Cor_Tube.Checked = False
            CB_Xray_Cor_Sample_Shape.Checked = False
            CB_Xray_Cor_Sample_Circulaire.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the same exclusion rule, for the rectangular sample-shape correction.
    ''' </summary>
    Private Sub CB_Xray_Cor_Sample_Shape_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xray_Cor_Sample_Shape.CheckedChanged
        If CB_Xray_Cor_Sample_Shape.Checked Then
            CB_Xray_Cor_Thin_Film.Checked = False
            CB_Xray_Cor_Wire.Checked = False
            CB_Xray_Cor_Tube.Checked = False
            CB_Xray_Cor_Sample_Circulaire.Checked = False
            CB_Xray_Cor_BkGd_from_file.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same exclusion rule, for the tubular correction.
    ''' </summary>
    Private Sub CB_Xray_Cor_Tube_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xray_Cor_Tube.CheckedChanged
        If CB_Xray_Cor_Tube.Checked Then
            CB_Xray_Cor_Thin_Film.Checked = False
            CB_Xray_Cor_Wire.Checked = False
            CB_Xray_Cor_Sample_Shape.Checked = False
            CB_Xray_Cor_Sample_Circulaire.Checked = False
            CB_Xray_Cor_BkGd_from_file.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same exclusion rule, for the wire correction.
    ''' </summary>
    Private Sub CB_Xray_Cor_Wire_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xray_Cor_Wire.CheckedChanged
        If CB_Xray_Cor_Wire.Checked Then
            CB_Xray_Cor_Thin_Film.Checked = False
            CB_Xray_Cor_Tube.Checked = False
            CB_Xray_Cor_Sample_Shape.Checked = False
            CB_Xray_Cor_Sample_Circulaire.Checked = False
            CB_Xray_Cor_BkGd_from_file.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same exclusion rule, for the circular sample correction.
    ''' </summary>
    Private Sub CB_Xray_Cor_Sample_Circulaire_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xray_Cor_Sample_Circulaire.CheckedChanged
        If CB_Xray_Cor_Sample_Circulaire.Checked Then
            CB_Xray_Cor_Thin_Film.Checked = False
            CB_Xray_Cor_Wire.Checked = False
            CB_Xray_Cor_Tube.Checked = False
            CB_Xray_Cor_Sample_Shape.Checked = False
            CB_Xray_Cor_BkGd_from_file.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same exclusion rule, for the thin-film correction.
    ''' </summary>
    Private Sub CB_Xray_Cor_Thin_Film_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xray_Cor_Thin_Film.CheckedChanged
        If CB_Xray_Cor_Thin_Film.Checked Then
            CB_Xray_Cor_Wire.Checked = False
            CB_Xray_Cor_Tube.Checked = False
            CB_Xray_Cor_Sample_Shape.Checked = False
            CB_Xray_Cor_Sample_Circulaire.Checked = False
            CB_Xray_Cor_BkGd_from_file.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the ODF in binary once the user confirms a file in the dialog. FileOk can be
    ''' cancelled through e, but this handler never cancels it.
    ''' </summary>
    Private Sub SaveFileDialog_LODF_FileOk(sender As Object, e As CancelEventArgs) Handles SaveFileDialog_LODF.FileOk
        lo_XIPF.l_ODF.write_bin(55)
    End Sub

    ''' <summary>
    ''' Stores the cursor offset from the form's top-left corner in screen coordinates, and the move
    ''' handler subtracts it so the form follows the cursor without jumping. For example, a form at
    ''' (100, 50) pressed at (130, 60) gives an offset of (30, 10), and dragging to (200, 100)
    ''' places the form at (170, 90).
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        ' Only a left-button drag moves the form.
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Renders the figure last marked by a right-click into a print-size bitmap and saves it as a
    ''' PNG. It needs La_Figure_Marque to be set, because it indexes
    ''' Les_figure_pole(La_Figure_Marque - 1).
    ''' </summary>
    Private Sub ToolStrip_btn_save_Click(sender As Object, e As EventArgs) Handles ToolStrip_btn_save.Click
        ' Font size and line widths taken from the form controls are multiplied by 5 for the print
        ' bitmap.
        Dim multiplikateur As Single = 5
        SaveFileDialog_Images.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_Images.InitialDirectory = DirName_TORVATRO
        ' The name is up to the first 8 characters of FileSansExt, then "_PF", then hkl entries 0,
        ' 1 and 3. For example, "sample_long" with those entries 1, 1, 0 gives
        ' "sample_l_PF110.png", while a 5-character name is kept whole because of Math.Min.
        SaveFileDialog_Images.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + "_PF" +
            lo_XIPF.Les_figure_pole(La_Figure_Marque - 1).hkl(0).ToString + lo_XIPF.Les_figure_pole(La_Figure_Marque - 1).hkl(1).ToString +
            lo_XIPF.Les_figure_pole(La_Figure_Marque - 1).hkl(3).ToString + ".png"
        If SaveFileDialog_Images.ShowDialog() = DialogResult.OK Then
            ' The size comes from la_taille_FdP_Print, not from the screen picture box.
            Dim Bmp As New Bitmap(la_taille_FdP_Print.Width, la_taille_FdP_Print.Height, Imaging.PixelFormat.Format32bppArgb)
            With lo_XIPF.Les_figure_pole(La_Figure_Marque - 1)
                ' Fill-and-contour is on either through the combined flag or when both separate
                ' flags are set.
                Dim is_fill_and_contour As Boolean = .Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour)
                Dim couleurs_remember(.Nb_Niveaux - 1) As Color
                ' The figure's own plot_Graphics is reused by pointing its Le_graphics at the
                ' bitmap, and its pens and brushes are switched to black.
                .Le_graphics = Graphics.FromImage(Bmp)
                .Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                .Le_graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                .Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                .Repere_Pen.Color = Color.Black
                .Ecriture_Brush = Brushes.Black
                .Wulf_Brush = Brushes.Black
                ' In fill-and-contour mode, the level colours are copied aside and copied back
                ' after plotting, so any change plot_Graphics makes to Couleurs does not carry
                ' over to the screen.
                If is_fill_and_contour Then
                    For k = 0 To .Nb_Niveaux - 1
                        couleurs_remember(k) = .Couleurs(k)
                    Next
                End If
                ' Color_Fill is raised by 10 only for this drawing and lowered again right after
                ' plot_Graphics.
                .Color_Fill += 10
                .Ecriture_FontSize = NUD_Font_Size.Value * multiplikateur
                .Epaisseur_traits = NUD_LineThick.Value * multiplikateur
                .Contour_Pen.Width = .Epaisseur_traits
                .Repere_Pen.Width = .Epaisseur_traits
                ' Multiplying by 4 and 5 and then dividing by 5 reduces to 4, so a Wulf setting of
                ' 2 gives a Wulf_Trait of 8, while a font size of 8 becomes 40.
                .Wulf_Trait = NUD_taille_wulf.Value * 4 * multiplikateur / 5
                .plot_Graphics()
                .Color_Fill -= 10
                If is_fill_and_contour Then
                    For k = 0 To .Nb_Niveaux - 1
                        .Couleurs(k) = couleurs_remember(k)
                    Next
                End If
            End With
            ' The file is written only after OK; cancelling the dialog draws nothing.
            Bmp.Save(SaveFileDialog_Images.FileName, Imaging.ImageFormat.Png)
        End If
    End Sub

    ''' <summary>
    ''' Copies the marked figure to the clipboard, asking Plot_PF_Papier with True where the tiled
    ''' image uses False. Like the single save, it needs a figure to have been marked by a
    ''' right-click.
    ''' </summary>
    Private Sub ToolStrip_clipboard_Click(sender As Object, e As EventArgs) Handles ToolStrip_clipboard.Click
        Dim bmp As Bitmap = Plot_PF_Papier(lo_XIPF.Les_figure_pole(La_Figure_Marque - 1), True)
        Clipboard.SetImage(bmp)
        bmp.Dispose()
    End Sub

    Private Sub ToolStrip_btn_save_all_Click(sender As Object, e As EventArgs) Handles ToolStrip_btn_save_all.Click


    End Sub

    ''' <summary>
    ''' Tiles every EXP/MXP, COR and REC figure into one PNG. There is one row per type present, in
    ''' the order experimental, COR, REC, and as many columns as the largest count of any type.
    ''' </summary>
    Private Sub ToolStrip_Save_all_One_Image_Click(sender As Object, e As EventArgs) Handles ToolStrip_Save_all_One_Image.Click
        Dim la_bmp As Bitmap
        Dim j As Integer = 0
        Dim j_cor As Integer = 0
        Dim j_rec As Integer = 0
        SaveFileDialog_Images.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_Images.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_Images.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + "_PF_all.png"
        If SaveFileDialog_Images.ShowDialog() = DialogResult.OK Then
            Dim nb_exp As Integer = 0
            Dim nb_cor As Integer = 0
            Dim nb_rec As Integer = 0
            ' This first pass only counts figures of each type to size the bitmap; ENO and any
            ' other type are not counted or drawn.
            For Each la_pf In lo_XIPF.Les_figure_pole
                If la_pf.PF_Type = "EXP" Or la_pf.PF_Type = "MXP" Then
                    nb_exp += 1
                End If
                If la_pf.PF_Type = "COR" Then
                    nb_cor += 1
                End If
                If la_pf.PF_Type = "REC" Then
                    nb_rec += 1
                End If
            Next
            ' For example, 3 EXP, 2 COR and 0 REC give 3 columns and 2 rows, so the bitmap is 3
            ' print widths by 2 print heights.
            Dim nb_pf_max As Integer = Math.Max(Math.Max(nb_exp, nb_cor), nb_rec)
            Dim nb_type As Integer = 0
            If nb_exp <> 0 Then nb_type += 1
            If nb_cor <> 0 Then nb_type += 1
            If nb_rec <> 0 Then nb_type += 1
            ' With no figure of these types the bitmap would have a zero size, so the user is told
            ' and nothing is saved.
            If nb_type = 0 Or nb_pf_max = 0 Then
                MsgBox("No images to plot.")
                Exit Sub
            End If

            Dim Bmp As New Bitmap(la_taille_FdP_Print.Width * nb_pf_max, la_taille_FdP_Print.Height * nb_type, Imaging.PixelFormat.Format32bppArgb)
            Dim gr_AllPFs As Graphics = Graphics.FromImage(Bmp)
            j = 0
            j_cor = 0
            j_rec = 0

            ' The second pass draws each figure into its cell, whose column is the running count
            ' within its type minus one.
            For Each la_pf In lo_XIPF.Les_figure_pole
                If la_pf.PF_Type = "EXP" Or la_pf.PF_Type = "MXP" Then
                    j += 1
                    la_bmp = Plot_PF_Papier(la_pf, False)
                    gr_AllPFs.DrawImage(la_bmp, New Rectangle((j - 1) * la_bmp.Width, 0, la_bmp.Width, la_bmp.Height))
                    la_bmp.Dispose()
                End If
                If la_pf.PF_Type = "COR" Then
                    j_cor += 1
                    la_bmp = Plot_PF_Papier(la_pf, False)
                    Dim decal_hauteur As Single = 0
                    ' A COR figure goes to row 1 if an experimental figure has already been drawn,
                    ' and to row 0 otherwise. Because j counts only figures met so far, this
                    ' layout needs experimental figures to come before COR and REC figures in
                    ' Les_figure_pole.
                    If j <> 0 Then decal_hauteur = 1
                    gr_AllPFs.DrawImage(la_bmp, New Rectangle((j_cor - 1) * la_bmp.Width, la_bmp.Height * decal_hauteur, la_bmp.Width, la_bmp.Height))
                    la_bmp.Dispose()
                End If
                If la_pf.PF_Type = "REC" Then
                    j_rec += 1
                    la_bmp = Plot_PF_Papier(la_pf, False)
                    Dim decal_hauteur As Single = 0
                    If j <> 0 Then decal_hauteur = 1
                    ' A REC figure moves one row down if experimental figures were already drawn
                    ' and one more if COR figures were. For example, 2 EXP, 0 COR and 2 REC put
                    ' the second REC at column 1, row 1.
                    If j_cor <> 0 Then decal_hauteur += 1
                    gr_AllPFs.DrawImage(la_bmp, New Rectangle((j_rec - 1) * la_bmp.Width, la_bmp.Height * decal_hauteur, la_bmp.Width, la_bmp.Height))
                    la_bmp.Dispose()
                End If

            Next

            ' The image is saved before its Graphics is released, and both are disposed after
            ' saving.
            Bmp.Save(SaveFileDialog_Images.FileName, Imaging.ImageFormat.Png)
            gr_AllPFs.Dispose()
            Bmp.Dispose()

        End If

    End Sub


End Class

' Prepares the inverse pole figure window and manages its contour-level panel. Initialisation
' first binds the ODF and phase of the shared trace object according to TORVATRO_TYPE. It then
' fills the colour-channel list and loads three default sample directions into the grid. Next it
' builds the three colorbars and sets the plotting defaults, and finally chooses the
' direct-projection step size. The levels region recomputes up to twelve contour values from the
' minimum and maximum boxes through actualise_Panel_levels, writes them to twelve text boxes and
' colours the matching buttons from the levels colorbar; most handlers then call Trace_Figure to
' redraw. The levels colorbar must exist before any of this works, since actualise_Panel_levels
' returns early while its name is Nothing.
Imports System.Math
Imports Accord.Math
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports Flee.PublicTypes
Imports HDF5DotNet
Imports LiveCharts

Partial Public Class IPF
  Inherits System.Windows.Forms.Form


#Region "COMPONENT_INITIALIZATION"
  ''' <summary>
  ''' Sets every control of the window to its default before the first plot. For CLMN and XIPF the
  ''' trace object borrows the ODF and phase from the matching source object. For ORLI, VPSC, EBSD
  ''' and E_3D the colour-channel list is refilled with the channels those data carry. Any other
  ''' type leaves both untouched. Later steps read Lo_xipf_trace.Lo_Sample.la_Phase, so the binding
  ''' has to come first.
  ''' </summary>
  Private Sub initval_Inverse_Figure_Poles()

    Select Case TORVATRO_TYPE
      Case "CLMN"
        ' For columns the source object itself serves as the trace's ODF, while XIPF passes on its
        ' own inner l_ODF.
        Lo_xipf_trace.l_ODF = lo_CLMN
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_CLMN.la_phase
      Case "XIPF"
        Lo_xipf_trace.l_ODF = lo_XIPF.l_ODF
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_XIPF.Lo_Sample.la_Phase

      Case "ORLI"
        CB_colorchannel.Items.Clear()
        CB_colorchannel.Items.Add("Phi1")
        CB_colorchannel.Items.Add("Phi")
        CB_colorchannel.Items.Add("Phi2")
        CB_colorchannel.Items.Add("Vol. Fraction")
        CB_colorchannel.Items.Add("Channel 1")
        CB_colorchannel.Items.Add("Channel 2")
        CB_colorchannel.Items.Add("Channel 3")
        CB_colorchannel.Items.Add("Channel 4")
        CB_colorchannel.Items.Add("Channel 5")
        ' Index 3 is "Vol. Fraction"; this pick is replaced further down when the first channel is
        ' selected for every type.
        CB_colorchannel.SelectedItem = CB_colorchannel.Items(3)
      Case "VPSC"
        CB_colorchannel.Items.Clear()
        CB_colorchannel.Items.Add("Phi1")
        CB_colorchannel.Items.Add("Phi")
        CB_colorchannel.Items.Add("Phi2")
        CB_colorchannel.Items.Add("Vol. Fraction")
        CB_colorchannel.Items.Add("Taylor_Factor")
        CB_colorchannel.Items.Add("Plastic_Power")
        CB_colorchannel.Items.Add("Omega_1")
        CB_colorchannel.Items.Add("Omega_2")
        CB_colorchannel.Items.Add("Omega_3")
        CB_colorchannel.SelectedItem = CB_colorchannel.Items(3)

      ' The EBSD and E_3D lists start with "Current Map", so each later entry sits one index
      ' higher than in the ORLI list.
      Case "EBSD", "E_3D"

        CB_colorchannel.Items.Clear()
        CB_colorchannel.Items.Add("Current Map")
        CB_colorchannel.Items.Add("Phi1")
        CB_colorchannel.Items.Add("Phi")
        CB_colorchannel.Items.Add("Phi2")
        CB_colorchannel.Items.Add("Vol. Fraction")
        CB_colorchannel.Items.Add("Channel 1")
        CB_colorchannel.Items.Add("Channel 2")
        CB_colorchannel.Items.Add("Channel 3")
        CB_colorchannel.Items.Add("Channel 4")
        CB_colorchannel.Items.Add("Channel 5")
        CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)


    End Select
    ' The grid holds one column per pole direction and three rows for its components. The defaults
    ' form the identity matrix, so the three poles are the X, Y and Z sample axes.
    NUDNbPole.Value = 3
    DataGridView_IPF.RowCount = 3
    DataGridView_IPF.ColumnCount = NUDNbPole.Value

    DataGridView_IPF.Rows(0).Cells(0).Value = 1
    DataGridView_IPF.Rows(1).Cells(0).Value = 0
    DataGridView_IPF.Rows(2).Cells(0).Value = 0
    DataGridView_IPF.Columns(0).HeaderText = "X"

    DataGridView_IPF.Rows(0).Cells(1).Value = 0
    DataGridView_IPF.Rows(1).Cells(1).Value = 1
    DataGridView_IPF.Rows(2).Cells(1).Value = 0
    DataGridView_IPF.Columns(1).HeaderText = "Y"

    DataGridView_IPF.Rows(0).Cells(2).Value = 0
    DataGridView_IPF.Rows(1).Cells(2).Value = 0
    DataGridView_IPF.Rows(2).Cells(2).Value = 1
    DataGridView_IPF.Columns(2).HeaderText = "Z"

    ' Columns get a narrow fixed width, and sorting is disabled because sorting a column would
    ' reorder the components within it.
    For i As Integer = 0 To NUDNbPole.Value - 1
      DataGridView_IPF.Columns(i).Width = 30


      DataGridView_IPF.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

      DataGridView_IPF.Rows(0).Cells(i).Selected = True
    Next

    NUD_azi.Value = 1
    NUD_inc.Value = 1

    ' Default display: stereographic projection, filled contours, 12 levels, with the reference
    ' system and colorbar shown.
    RBtn_Stereo.Checked = True
    CB_Filled.Checked = True
    NUD_nblevel.Value = 12
    NUD_LineThick.Value = 1
    ToolStripBtn_RefSys.Checked = True
    ToolStripBtn_colorbar.Checked = True

    NUD_LineThick.Value = 1

    ' The main and direct-projection bars use "TORVATRO_EXT" unreversed, while the levels bar below
    ' uses reversed "BLACKANDWHITE". All take their custom colours from the Colorbars window
    ' buttons.
    colorbar_InvPole = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
    ' The colorbar's horizontal image is stretched over its button, so the button previews the
    ' gradient at any button size.
    btn_colorbar_InvPoleFig.BackgroundImage = colorbar_InvPole.Image_Colorbar_H
    btn_colorbar_InvPoleFig.BackgroundImageLayout = ImageLayout.Stretch

    colorbar_InvPole_Levels = Public_Functions.Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
    btn_colorbar_InvPoleFig_Levels.BackgroundImage = colorbar_InvPole_Levels.Image_Colorbar_H
    btn_colorbar_InvPoleFig_Levels.BackgroundImageLayout = ImageLayout.Stretch

    colorbar_InvPole_DirectProj = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
    btn_colorbar_InvPoleFig_Direct_Proj.BackgroundImage = colorbar_InvPole_DirectProj.Image_Colorbar_H
    btn_colorbar_InvPoleFig_Direct_Proj.BackgroundImageLayout = ImageLayout.Stretch

    ' The default contour range is 0.7 to 4.0 with 12 levels and the first spacing mode; these
    ' values are handed to actualiselevel.
    NUD_nblevel.Value = 12
    NUD_maxlevel.Value = 4.0
    NUD_minlevel.Value = 0.7
    CB_evol.SelectedItem = CB_evol.Items(0)
    actualiselevel(NUD_nblevel.Value, NUD_maxlevel.Value, NUD_minlevel.Value, NUD_Increment.Value, CB_evol.SelectedItem.ToString)

    ToolStrip_Compo.Checked = False
    NUD_compsize.Value = 8
    RB_Points.Checked = True
    RB_ODF.Enabled = True

    ' Direct projection starts checked only when EBSD data were selected for this trace.
    If Lo_xipf_trace.Data_Selected_EBSD = True Then
      RB_DirProj.Checked = True
    Else
      RB_DirProj.Checked = False
    End If

    ' A phase with C1 symmetry overrides that choice: direct projection is forced on and the ODF
    ' mode is disabled, so the user cannot switch to it.
    If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then

      RB_DirProj.Checked = True
      RB_ODF.Enabled = False

    End If

    NUD_directSize.Value = 4

    ' The first channel ends up selected for every data type, replacing the index 3 chosen above
    ' for ORLI and VPSC.
    CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)

    ' A step size already stored on the trace (1 or more) is reused. Otherwise the step grows with
    ' the EBSD map's pixel count: 500 pixels gives 1, 25 000 gives 10 and 250 000 gives 100.
    ' Without an EBSD map the step is 1.
    If Lo_xipf_trace.DirProj_Stepsize >= 1 Then
      NUD_DirtProj_StepSize.Value = Max(1, Lo_xipf_trace.DirProj_Stepsize)
    ElseIf lo_EBSD IsNot Nothing Then
      Select Case lo_EBSD.nbpix
        Case < 1000
          NUD_DirtProj_StepSize.Value = 1
        Case 1000 To 9999
          NUD_DirtProj_StepSize.Value = 2
        Case 10000 To 100000
          NUD_DirtProj_StepSize.Value = 10
        Case > 100000
          NUD_DirtProj_StepSize.Value = 100
      End Select
    Else
      NUD_DirtProj_StepSize.Value = 1
    End If

    ' The local-value readout starts empty.
    lbl_localval.Text = ""

    Taille_Initiale()

  End Sub


  ''' <summary>
  ''' Gives each checked button of ToolStrip2 a lighter background and each unchecked one the darker
  ''' base colour. The colours only follow the check state when this runs.
  ''' </summary>
  Private Sub checkcheckstate()
    For Each boutton As ToolStripButton In ToolStrip2.Items.OfType(Of ToolStripButton)()
      If boutton.CheckState = CheckState.Checked Then
        boutton.BackColor = Drawing.Color.FromArgb(255, 68, 76, 84)
      Else
        boutton.BackColor = Drawing.Color.FromArgb(255, 38, 46, 54)
      End If
    Next boutton

  End Sub

  ''' <summary>
  ''' Dragging the form by Label4 starts here: the press stores the cursor's offset from the form's
  ''' top-left corner in leX and leY.
  ''' </summary>
  Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
    leX = MousePosition.X - Me.Location.X
    leY = MousePosition.Y - Me.Location.Y
  End Sub

  ''' <summary>
  ''' While the left button is held, the form is placed at the cursor position minus that offset, so
  ''' the grabbed point stays under the cursor. For example, a form at (100,50) grabbed at screen
  ''' (130,60) has offset (30,10); moving the cursor to (200,90) puts the form at (170,80).
  ''' </summary>
  Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
    If e.Button = MouseButtons.Left Then
      newpoint = MousePosition
      newpoint.X -= leX
      newpoint.Y -= leY
      Location = newpoint
    End If
  End Sub

  ''' <summary>
  ''' Rize_Done is set on every resize and cleared on every move, so it records whether the later of
  ''' the two events was a resize.
  ''' </summary>
  Private Sub IPF_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    Rize_Done = True

  End Sub

  Private Sub Pole_Figures_Move(sender As Object, e As System.EventArgs) Handles Me.Move
    Rize_Done = False


  End Sub

  Private Sub Pole_Figures_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd

  End Sub
#End Region

#Region "LEVELS"

  ''' <summary>
  ''' Rebuilds the level panel from the current min and max boxes, then redraws. Any exception is
  ''' reported with a prompt to plot a figure first.
  ''' </summary>
  Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click
    Try
      actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
      Trace_Figure()
    Catch ex As Exception
      MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")
    End Try
  End Sub

  ''' <summary>
  ''' Resets the range to the overall intensity extremes across all inverse pole figures of the
  ''' trace, then rebuilds the panel and redraws.
  ''' </summary>
  Private Sub Btn_Reset_Levels_Click(sender As Object, e As EventArgs) Handles Btn_Reset_Levels.Click
    Try
      Dim Intens_Max, Intens_Min As Single

      ' These starting values are replaced by the first figure whose intensities lie within ±1000.
      Intens_Max = -1000.0
      Intens_Min = 1000.0

      For Each invpole As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse
        If Intens_Max < invpole.Intens_Max Then Intens_Max = invpole.Intens_Max
        If Intens_Min > invpole.Intens_Min Then Intens_Min = invpole.Intens_Min
      Next

      ' Both values are rounded to two decimals, the maximum is floored at 1.0 and the minimum at
      ' 0.7. For example, maxima 3.456 and 5.1 with minima 0.2 and 0.5 give max 5.1 and min 0.7.
      ' With no figures the starting values would give max 1 and min 1000, a range that
      ' actualise_Panel_levels refuses because the minimum is not below the maximum.
      NUD_maxlevel.Value = Round(Max(1.0, Intens_Max), 2).ToString()
      NUD_minlevel.Value = Round(Max(0.7, Intens_Min), 2).ToString()

      actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
      Trace_Figure()
    Catch ex As Exception
      MsgBox("Please plot a pole figure before resetting the levels.", MsgBoxStyle.Information, "A T E X")
    End Try
  End Sub

  Private Sub NUD_nblevel_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nblevel.ValueChanged
    Dim level As Integer
    Try

      ' Values are recomputed for the new count, but unlike the other level handlers no redraw
      ' follows.
      actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
      ' Every row of text box, colour button and label is shown first, so each case below only has
      ' to hide the rows past the count.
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
      ' Case n hides rows n+1 to 12. For example, 5 leaves rows 1 to 5 visible, and 12 hides
      ' nothing.
      Select Case NUD_nblevel.Value
        Case 1
          level = 1
          TextBox2.Visible = False
          Button2.Visible = False
          Label18.Visible = False
          level = 2
          TextBox3.Visible = False
          Button3.Visible = False
          Label19.Visible = False
          level = 3
          TextBox4.Visible = False
          Button4.Visible = False
          Label20.Visible = False
          level = 4
          TextBox5.Visible = False
          Button5.Visible = False
          Label21.Visible = False
          level = 5
          TextBox6.Visible = False
          Button6.Visible = False
          Label22.Visible = False
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 2
          level = 2
          TextBox3.Visible = False
          Button3.Visible = False
          Label19.Visible = False
          level = 3
          TextBox4.Visible = False
          Button4.Visible = False
          Label20.Visible = False
          level = 4
          TextBox5.Visible = False
          Button5.Visible = False
          Label21.Visible = False
          level = 5
          TextBox6.Visible = False
          Button6.Visible = False
          Label22.Visible = False
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 3
          level = 3
          TextBox4.Visible = False
          Button4.Visible = False
          Label20.Visible = False
          level = 4
          TextBox5.Visible = False
          Button5.Visible = False
          Label21.Visible = False
          level = 5
          TextBox6.Visible = False
          Button6.Visible = False
          Label22.Visible = False
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 4
          level = 4
          TextBox5.Visible = False
          Button5.Visible = False
          Label21.Visible = False
          level = 5
          TextBox6.Visible = False
          Button6.Visible = False
          Label22.Visible = False
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 5
          level = 5
          TextBox6.Visible = False
          Button6.Visible = False
          Label22.Visible = False
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 6
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 7
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 8
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 9
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 10
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 11
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12
        Case 12
          level = 12
        ' Any count outside 1 to 12, such as 0, hides all twelve rows.
        Case Else
          TextBox1.Visible = False
          Button1.Visible = False
          Label17.Visible = False
          level = 1
          TextBox2.Visible = False
          Button2.Visible = False
          Label18.Visible = False
          level = 2
          TextBox3.Visible = False
          Button3.Visible = False
          Label19.Visible = False
          level = 3
          TextBox4.Visible = False
          Button4.Visible = False
          Label20.Visible = False
          level = 4
          TextBox5.Visible = False
          Button5.Visible = False
          Label21.Visible = False
          level = 5
          TextBox6.Visible = False
          Button6.Visible = False
          Label22.Visible = False
          level = 6
          TextBox7.Visible = False
          Button7.Visible = False
          Label23.Visible = False
          level = 7
          TextBox8.Visible = False
          Button8.Visible = False
          Label24.Visible = False
          level = 8
          TextBox9.Visible = False
          Button9.Visible = False
          Label25.Visible = False
          level = 9
          TextBox10.Visible = False
          Button10.Visible = False
          Label26.Visible = False
          level = 10
          TextBox11.Visible = False
          Button11.Visible = False
          Label27.Visible = False
          level = 11
          TextBox12.Visible = False
          Button12.Visible = False
          Label28.Visible = False
          level = 12


      End Select

    Catch
      ' Unlike the click handlers, a failure here disposes and closes the window after the
      ' message.
      MsgBox("Error during level setting.")
      Dispose()
      Close()
    End Try
  End Sub

  ''' <summary>
  ''' Switching the spacing mode recomputes the levels and redraws.
  ''' </summary>
  Private Sub CB_evol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_evol.SelectedIndexChanged
    Try

      actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
      Trace_Figure()
    Catch ex As Exception
      MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")
    End Try
  End Sub

  ''' <summary>
  ''' A new increment recomputes and redraws. The Linear mode writes this box from inside
  ''' actualise_Panel_levels, which can raise this handler again.
  ''' </summary>
  Private Sub NUD_Increment_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Increment.ValueChanged
    Try
      actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
      Trace_Figure()
    Catch ex As Exception
      MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")
    End Try
  End Sub

  ''' <summary>
  ''' Runs the same recompute and redraw for a change of level colouring.
  ''' </summary>
  Private Sub CB_levelcolor_SelectedIndexChanged(sender As Object, e As EventArgs)
    Try
      actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
      Trace_Figure()
    Catch ex As Exception
      MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")
    End Try
  End Sub

  ''' <summary>
  ''' Fills col_niv(1..n), where n is NUD_nblevel, upward from Intens_Min according to the CB_evol
  ''' mode. It writes all twelve values, rounded to two decimals, into the text boxes and colours
  ''' each button by mapping its value between Intens_Min and Intens_Max on the levels colorbar.
  ''' Index 0 of col_niv is unused and entries above n stay 0. Every run overwrites colours picked
  ''' by hand through the buttons.
  ''' </summary>
  Private Sub actualise_Panel_levels(Intens_Max As Single, Intens_Min As Single)


    Try

      Dim col_niv(12) As Single

      ' Returns before anything else while the levels colorbar has no name, which is the case
      ' until initialisation assigns colorbar_InvPole_Levels.
      If colorbar_InvPole_Levels.name Is Nothing Then Exit Sub

      ' An empty or inverted range turns both range boxes orange-red and leaves the panel as it
      ' was; a valid range restores their blue.
      If Intens_Min >= Intens_Max Then
        NUD_maxlevel.BackColor = Color.OrangeRed
        NUD_minlevel.BackColor = Color.OrangeRed
        Exit Sub
      Else
        NUD_maxlevel.BackColor = Color.DodgerBlue
        NUD_minlevel.BackColor = Color.DodgerBlue

      End If


      ' The same colorbar settings are built twice, once for the colour table and once for its
      ' interval positions, and both are passed together to Map_colorbar.
      Dim col_img_colorbar As Color() = Get_Colorbars_Structure(300, 100, colorbar_InvPole_Levels.name, colorbar_InvPole_Levels.Reverse, colorbar_InvPole_Levels.custom_color1, colorbar_InvPole_Levels.custom_color2, colorbar_InvPole_Levels.mono_color, colorbar_InvPole_Levels.progression_type).couleurs
      Dim shift_muanyl As Single() = Get_Colorbars_Structure(300, 100, colorbar_InvPole_Levels.name, colorbar_InvPole_Levels.Reverse, colorbar_InvPole_Levels.custom_color1, colorbar_InvPole_Levels.custom_color2, colorbar_InvPole_Levels.mono_color, colorbar_InvPole_Levels.progression_type).intervals


      col_niv(1) = Intens_Min
      Select Case CB_evol.SelectedItem
        ' Linear mode uses equal steps of (max − min)/(n − 1), so the last level equals max. For
        ' example, min 0.7, max 4.0 and 12 levels give a step of 0.3 and levels 0.7, 1.0, …, 4.0.
        ' The step is shown in the disabled increment box.
        Case "Linear"
          For i As Decimal = 2 To NUD_nblevel.Value
            col_niv(i) = col_niv(i - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)

          Next
          NUD_Increment.Enabled = False
          NUD_Increment.Value = (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)

        ' Sqrt(2) mode: each level adds the remaining gap to max, split over the remaining steps
        ' and divided by √2, so every step falls short and the last level stays below max. For
        ' example, 2 levels from 0.7 to 4.0 give 0.7 + 3.3/1/1.414 ≈ 3.03.
        Case "Sqrt(2)"
          For i As Decimal = 2 To NUD_nblevel.Value
            col_niv(i) = col_niv(i - 1) + (Intens_Max - col_niv(i - 1)) / (NUD_nblevel.Value + 1 - i) / System.Math.Sqrt(2)
          Next
          NUD_Increment.Enabled = False

        ' Sqrt(3) mode works the same way with √3, so the levels sit lower: the same 2-level case
        ' gives 0.7 + 3.3/1.732 ≈ 2.61.
        Case "Sqrt(3)"

          For i As Decimal = 2 To NUD_nblevel.Value
            col_niv(i) = col_niv(i - 1) + (Intens_Max - col_niv(i - 1)) / (NUD_nblevel.Value + 1 - i) / System.Math.Sqrt(3)
          Next
          NUD_Increment.Enabled = False

        ' Fixed mode sets level i to min + (i − 1) × increment, independent of max, so levels can
        ' run past it. For example, 12 levels from 0.7 with increment 0.5 end at 6.2.
        Case "Fixed"
          NUD_Increment.Enabled = True

          For i As Decimal = 2 To NUD_nblevel.Value
            col_niv(i) = col_niv(i - 1) + (NUD_Increment.Value)
          Next
      End Select


      ' All twelve boxes are written whatever the count; those beyond n receive 0.
      TextBox1.Text = Round(col_niv(1), 2).ToString()
      TextBox2.Text = Round(col_niv(2), 2).ToString()
      TextBox3.Text = Round(col_niv(3), 2).ToString()
      TextBox4.Text = Round(col_niv(4), 2).ToString()
      TextBox5.Text = Round(col_niv(5), 2).ToString()
      TextBox6.Text = Round(col_niv(6), 2).ToString()
      TextBox7.Text = Round(col_niv(7), 2).ToString()
      TextBox8.Text = Round(col_niv(8), 2).ToString()
      TextBox9.Text = Round(col_niv(9), 2).ToString()
      TextBox10.Text = Round(col_niv(10), 2).ToString()
      TextBox11.Text = Round(col_niv(11), 2).ToString()
      TextBox12.Text = Round(col_niv(12), 2).ToString()

      ' Each button takes the colour Map_colorbar returns for its level within the min–max range
      ' of the levels colorbar.
      Button1.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(1), col_img_colorbar, shift_muanyl, "linear")
      Button2.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(2), col_img_colorbar, shift_muanyl, "linear")
      Button3.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(3), col_img_colorbar, shift_muanyl, "linear")
      Button4.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(4), col_img_colorbar, shift_muanyl, "linear")
      Button5.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(5), col_img_colorbar, shift_muanyl, "linear")
      Button6.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(6), col_img_colorbar, shift_muanyl, "linear")
      Button7.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(7), col_img_colorbar, shift_muanyl, "linear")
      Button8.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(8), col_img_colorbar, shift_muanyl, "linear")
      Button9.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(9), col_img_colorbar, shift_muanyl, "linear")
      Button10.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(10), col_img_colorbar, shift_muanyl, "linear")
      Button11.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(11), col_img_colorbar, shift_muanyl, "linear")
      Button12.BackColor = Map_colorbar(Intens_Min, Intens_Max, col_niv(12), col_img_colorbar, shift_muanyl, "linear")

    Catch
      MsgBox("Error during level setting (sub Actualise_Panel_levels)")
      Dispose()
      Close()
    End Try

  End Sub

  ''' <summary>
  ''' Lets the user override the colour of level 1 through the colour dialog; Cancel keeps the
  ''' current colour. The next actualise_Panel_levels run replaces it with the mapped colour. The
  ''' handlers below do the same for their own buttons.
  ''' </summary>
  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button1.BackColor = ColorDialog1.Color
    End If
  End Sub

  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button2.BackColor = ColorDialog1.Color

    End If
  End Sub

  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button3.BackColor = ColorDialog1.Color

    End If
  End Sub

  Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button4.BackColor = ColorDialog1.Color

    End If
  End Sub

  Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button5.BackColor = ColorDialog1.Color
    End If
  End Sub

  Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button6.BackColor = ColorDialog1.Color

    End If
  End Sub

  Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button7.BackColor = ColorDialog1.Color

    End If
  End Sub

  Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button8.BackColor = ColorDialog1.Color
    End If
  End Sub

  Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Button9.BackColor = ColorDialog1.Color

    End If
  End Sub

#End Region


End Class

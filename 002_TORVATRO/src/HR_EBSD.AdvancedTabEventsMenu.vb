' Keeps the Advanced tab's controls and form-level fields in step, and drives the side menu that
' switches the main tab control. A shared flag, EventsOn, ties the parts together. The two
' Update_GUI routines clear it while they write values into controls, then set it again. Every
' guarded handler returns at once while it is False, so values written by code are not copied
' back. With the flag set, checkbox, radio and numeric handlers copy user input into fields, and
' range minimums are accepted only while they stay below their maximum control. All menu buttons
' share one click handler that highlights the pressed button and selects its tab, and a resize
' reapplies that highlight from whichever tab is selected.
Imports System
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Reflection.Emit
Imports System.Net.Sockets
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Management

Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow
Imports Accord.Statistics
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports Accord.Math.Geometry

Imports NationalInstruments

Imports System.Windows

Imports PureHDF
Imports PureHDF.VOL.Native

Imports LiveCharts
Imports LiveCharts.Wpf

Imports System.Windows.Forms.Integration
Imports WpfControlLibrary3D


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows two 3x3 matrices in two label grids, each entry rounded to four decimals. Entries that
    ''' are zero or positive get one leading space, so they line up with negative entries and their
    ''' minus sign. For example, 0.98766 is shown as " 0.9877" and -0.25 as "-0.2500".
    ''' </summary>
    Private Sub TAB_Adv___Update_GUI___Matpass()

        ' Cleared for the whole update so guarded handlers ignore any events it causes. The last
        ' line sets it back to True, so anything added here must run before that line.
        EventsOn = False

        ' Each padding string starts empty and stays empty for a negative entry. The sign tests
        ' below set it to a space.
        Dim str_sp_RESU_00 As String = ""
        Dim str_sp_RESU_01 As String = ""
        Dim str_sp_RESU_02 As String = ""
        Dim str_sp_RESU_10 As String = ""
        Dim str_sp_RESU_11 As String = ""
        Dim str_sp_RESU_12 As String = ""
        Dim str_sp_RESU_20 As String = ""
        Dim str_sp_RESU_21 As String = ""
        Dim str_sp_RESU_22 As String = ""

        Dim str_sp_DICM_00 As String = ""
        Dim str_sp_DICM_01 As String = ""
        Dim str_sp_DICM_02 As String = ""
        Dim str_sp_DICM_10 As String = ""
        Dim str_sp_DICM_11 As String = ""
        Dim str_sp_DICM_12 As String = ""
        Dim str_sp_DICM_20 As String = ""
        Dim str_sp_DICM_21 As String = ""
        Dim str_sp_DICM_22 As String = ""


        ' The sign is tested on the unrounded value, one entry at a time, in the same row/column
        ' order as the label names.
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(0, 0) >= 0) Then str_sp_RESU_00 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(0, 1) >= 0) Then str_sp_RESU_01 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(0, 2) >= 0) Then str_sp_RESU_02 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(1, 0) >= 0) Then str_sp_RESU_10 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(1, 1) >= 0) Then str_sp_RESU_11 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(1, 2) >= 0) Then str_sp_RESU_12 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 0) >= 0) Then str_sp_RESU_20 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 1) >= 0) Then str_sp_RESU_21 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 2) >= 0) Then str_sp_RESU_22 = " "

        ' Math.Round then the "0.0000" format always gives exactly four decimals, so every label
        ' in the grid has the same width after padding.
        Lbl_TAB_Adv_MatRESU_00.Text = str_sp_RESU_00 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(0, 0), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_01.Text = str_sp_RESU_01 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(0, 1), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_02.Text = str_sp_RESU_02 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(0, 2), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_10.Text = str_sp_RESU_10 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(1, 0), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_11.Text = str_sp_RESU_11 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(1, 1), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_12.Text = str_sp_RESU_12 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(1, 2), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_20.Text = str_sp_RESU_20 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 0), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_21.Text = str_sp_RESU_21 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 1), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatRESU_22.Text = str_sp_RESU_22 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 2), 4).ToString("0.0000")

        ' The second matrix is padded and formatted on its own, with the same rule as the first.
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(0, 0) >= 0) Then str_sp_DICM_00 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(0, 1) >= 0) Then str_sp_DICM_01 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(0, 2) >= 0) Then str_sp_DICM_02 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(1, 0) >= 0) Then str_sp_DICM_10 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(1, 1) >= 0) Then str_sp_DICM_11 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(1, 2) >= 0) Then str_sp_DICM_12 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 0) >= 0) Then str_sp_DICM_20 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 1) >= 0) Then str_sp_DICM_21 = " "
        If (TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 2) >= 0) Then str_sp_DICM_22 = " "

        Lbl_TAB_Adv_MatDICM_00.Text = str_sp_DICM_00 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(0, 0), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_01.Text = str_sp_DICM_01 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(0, 1), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_02.Text = str_sp_DICM_02 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(0, 2), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_10.Text = str_sp_DICM_10 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(1, 0), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_11.Text = str_sp_DICM_11 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(1, 1), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_12.Text = str_sp_DICM_12 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(1, 2), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_20.Text = str_sp_DICM_20 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 0), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_21.Text = str_sp_DICM_21 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 1), 4).ToString("0.0000")
        Lbl_TAB_Adv_MatDICM_22.Text = str_sp_DICM_22 & Math.Round(TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 2), 4).ToString("0.0000")

        EventsOn = True


    End Sub


    ''' <summary>
    ''' Copies the four absolute-value plot options from their boolean fields into their checkboxes.
    ''' Setting Checked raises CheckedChanged. Because EventsOn is False here, any handler guarded
    ''' by it does not write the value back.
    ''' </summary>
    Private Sub TAB_Adv___Update_GUI___PlotOptions()

        EventsOn = False

        If (TAB_Adv_IGvsSR__Wij_CSd_Abs = True) Then
            CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Checked = True
        Else
            CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Checked = False
        End If

        If (TAB_Adv_IGvsSR__Dis_____Abs = True) Then
            CB_TAB_Adv_IGvsSR__Dis_____Abs.Checked = True
        Else
            CB_TAB_Adv_IGvsSR__Dis_____Abs.Checked = False
        End If

        If (TAB_Adv_INDvsSR_Wij_CS1_Abs = True) Then
            CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Checked = True
        Else
            CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Checked = False
        End If

        If (TAB_Adv_INDvsSR_Dis_____Abs = True) Then
            CB_TAB_Adv_INDvsSR_Dis_____Abs.Checked = True
        Else
            CB_TAB_Adv_INDvsSR_Dis_____Abs.Checked = False
        End If

        EventsOn = True


    End Sub


    ''' <summary>
    ''' Redraws the maps on demand. It is ignored while EventsOn is False, so a click that arrives
    ''' during a GUI refresh does nothing.
    ''' </summary>
    Private Sub Btn_TAB_Adv_DrawMaps_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Adv_DrawMaps.Click

        If (EventsOn = False) Then Exit Sub
        TAB_Adv___Plot_Maps()


    End Sub




    ''' <summary>
    ''' Each handler in this group copies its checkbox's Checked state into a matching boolean field
    ''' and changes nothing else. No plot is redrawn here, so a change shows up only when the maps
    ''' are next drawn.
    ''' </summary>
    Private Sub CB_TAB_Adv_Plot_Wij_IG__CSd_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_Wij_IG__CSd.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_Wij_IG__CSd.Checked = True) Then TAB_Adv_Plot_Wij_IG__CSd = True Else TAB_Adv_Plot_Wij_IG__CSd = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_Wij_IG__CS1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_Wij_IG__CS1.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_Wij_IG__CS1.Checked = True) Then TAB_Adv_Plot_Wij_IG__CS1 = True Else TAB_Adv_Plot_Wij_IG__CS1 = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_Dis_IG______CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_Dis_IG_____.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_Dis_IG_____.Checked = True) Then TAB_Adv_Plot_Dis_IG_____ = True Else TAB_Adv_Plot_Dis_IG_____ = False
    End Sub
    ''' <summary>
    ''' The Handles clause ties this method to the hij_IG__CSd checkbox and sets the CSd field. The
    ''' method name does not match that control, so go by the Handles clause when rewiring it.
    ''' </summary>
    Private Sub CB_TAB_Adv_Plot_hij_IG______CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_hij_IG__CSd.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_hij_IG__CSd.Checked = True) Then TAB_Adv_Plot_hij_IG__CSd = True Else TAB_Adv_Plot_hij_IG__CSd = False
    End Sub



    ''' <summary>
    ''' Same pattern for the SR options: one checkbox feeds one field.
    ''' </summary>
    Private Sub CB_TAB_Adv_Plot_Wij_SR__CSd_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_Wij_SR__CSd.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_Wij_SR__CSd.Checked = True) Then TAB_Adv_Plot_Wij_SR__CSd = True Else TAB_Adv_Plot_Wij_SR__CSd = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_Eij_SR__CSd_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_Eij_SR__CSd.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_Eij_SR__CSd.Checked = True) Then TAB_Adv_Plot_Eij_SR__CSd = True Else TAB_Adv_Plot_Eij_SR__CSd = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_hij_sr______CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_hij_SR__CSd.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_hij_SR__CSd.Checked = True) Then TAB_Adv_Plot_hij_SR__CSd = True Else TAB_Adv_Plot_hij_SR__CSd = False
    End Sub

    ''' <summary>
    ''' Same pattern for the IG-versus-SR and IND-versus-SR plot options.
    ''' </summary>
    Private Sub CB_TAB_Adv_Plot_IGvsSR__Wij_CSd_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Checked = True) Then TAB_Adv_Plot_IGvsSR__Wij_CSd = True Else TAB_Adv_Plot_IGvsSR__Wij_CSd = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_IGvsSR__Dis_____CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_IGvsSR__Dis____.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_IGvsSR__Dis____.Checked = True) Then TAB_Adv_Plot_IGvsSR__Dis____ = True Else TAB_Adv_Plot_IGvsSR__Dis____ = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_INDvsSR_Wij_CS1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Checked = True) Then TAB_Adv_Plot_INDvsSR_Wij_CS1 = True Else TAB_Adv_Plot_INDvsSR_Wij_CS1 = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_INDvsSR_Dis_____CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_INDvsSR_Dis____.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_INDvsSR_Dis____.Checked = True) Then TAB_Adv_Plot_INDvsSR_Dis____ = True Else TAB_Adv_Plot_INDvsSR_Dis____ = False
    End Sub


    ''' <summary>
    ''' Same pattern for the FMT and FT options.
    ''' </summary>
    Private Sub CB_TAB_Adv_Plot_FMT_PH______CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_FMT_PH_____.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_FMT_PH_____.Checked = True) Then TAB_Adv_Plot_FMT_PH_____ = True Else TAB_Adv_Plot_FMT_PH_____ = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_FMT_Scale___CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_FMT_Scale__.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_FMT_Scale__.Checked = True) Then TAB_Adv_Plot_FMT_Scale__ = True Else TAB_Adv_Plot_FMT_Scale__ = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_FMT_RotZ____CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_FMT_RotZ___.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_FMT_RotZ___.Checked = True) Then TAB_Adv_Plot_FMT_RotZ___ = True Else TAB_Adv_Plot_FMT_RotZ___ = False
    End Sub
    Private Sub CB_TAB_Adv_Plot_FT__PH______CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_FT__PH_____.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_FT__PH_____.Checked = True) Then TAB_Adv_Plot_FT__PH_____ = True Else TAB_Adv_Plot_FT__PH_____ = False
    End Sub
    ''' <summary>
    ''' The FT tX checkbox feeds the field TAB_Adv_Plot_FT__ShiftXY, whose name differs from the
    ''' control's. Search by the field name when tracing its use.
    ''' </summary>
    Private Sub CB_TAB_Adv_Plot_FT__tX______CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_Plot_FT__tX_____.CheckedChanged
        If (EventsOn = False) Then Exit Sub
        If (CB_TAB_Adv_Plot_FT__tX_____.Checked = True) Then TAB_Adv_Plot_FT__ShiftXY = True Else TAB_Adv_Plot_FT__ShiftXY = False
    End Sub


    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so it reacts to user clicks, not to Checked being set
    ''' by code. The unit test makes a second click on an already chosen unit do nothing. That stops
    ''' the convert flag from being raised again and the refresh from running twice.
    ''' </summary>
    Private Sub RB_TAB_Adv_Unit_Wij_DEG_Click(sender As Object, e As EventArgs) Handles RB_TAB_Adv_Unit_Wij_DEG.Click
        If (EventsOn = False) Then Exit Sub
        If ((RB_TAB_Adv_Unit_Wij_DEG.Checked = True) And (TAB_Adv_Unit_Wij <> "°")) Then
            TAB_Adv_Unit_Wij = "°"
            TAB_Adv_Convert_Wij = True
            TAB_Adv___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub
    ''' <summary>
    ''' The radian choice is stored as exactly the string assigned here. The comparison uses that
    ''' same string, so both must be changed together.
    ''' </summary>
    Private Sub RB_TAB_adv_Unit_Wij_RAD_Click(sender As Object, e As EventArgs) Handles RB_TAB_Adv_Unit_Wij_RAD.Click
        If (EventsOn = False) Then Exit Sub
        If ((RB_TAB_Adv_Unit_Wij_RAD.Checked = True) And (TAB_Adv_Unit_Wij <> "")) Then
            TAB_Adv_Unit_Wij = ""
            TAB_Adv_Convert_Wij = True
            TAB_Adv___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the angle unit, for the strain unit with the STRAIN refresh. Other code
    ''' reading TAB_Adv_Unit_Eij must treat this string as the standard unit.
    ''' </summary>
    Private Sub RB_TAB_adv_Unit_Eij_Std_Click(sender As Object, e As EventArgs) Handles RB_TAB_Adv_Unit_Eij_Std.Click
        If (EventsOn = False) Then Exit Sub
        If ((RB_TAB_Adv_Unit_Eij_Std.Checked = True) And (TAB_Adv_Unit_Eij <> "")) Then
            TAB_Adv_Unit_Eij = ""
            TAB_Adv_Convert_Eij = True
            TAB_Adv___Update_GUI___Units_and_MinMax("STRAIN")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all ten menu buttons. It resets every button in the panel, highlights the
    ''' sender, then picks the tab from the sender's Name. The whole body is inside a Try whose
    ''' Catch is empty. If sender is not a Button, DirectCast throws and the work stops quietly
    ''' after the reset loop.
    ''' </summary>
    Private Sub Btn_menu_Home_Click(sender As Object, e As EventArgs) Handles Btn_menu_Home.Click, Btn_menu_Config.Click, Btn_menu_Pattern.Click, Btn_menu_DIC.Click, Btn_menu_Map.Click, Btn_menu_Sol.Click, Btn_menu_Res.Click, Btn_menu_Exp.Click, Btn_menu_Rsd.Click, Btn_menu_Adv.Click
        Try

            color_bouton_menu(FlowLayoutPanel10, 0)


            ' ctrl is typed as Object here, so ForeColor and FlatAppearance are reached through
            ' late binding. The TypeOf test keeps non-Button controls, which have no
            ' FlatAppearance, out of the loop.
            For Each ctrl In FlowLayoutPanel10.Controls
                If (TypeOf ctrl Is Button) Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next

            Dim pressedBtn As Button = DirectCast(sender, Button)
            ' FromArgb with 255 makes a fully opaque copy of the button's own BackColor. It is
            ' used for both the text and the one-pixel border of the active button.
            Dim buttonColor As Color = Color.FromArgb(255, pressedBtn.BackColor)
            pressedBtn.ForeColor = buttonColor
            pressedBtn.FlatAppearance.BorderColor = buttonColor
            pressedBtn.FlatAppearance.BorderSize = 1


            ' Matches on the control's Name string, so renaming a menu button in the designer
            ' breaks its link to the tab without any error. An unknown name falls into the empty
            ' Case Else and leaves the tab unchanged.
            Select Case pressedBtn.Name
                Case "Btn_menu_Home"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Home
                Case "Btn_menu_Config"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Config
                Case "Btn_menu_Pattern"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Pattern
                Case "Btn_menu_DIC"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_DIC
                Case "Btn_menu_Map"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Map
                Case "Btn_menu_Sol"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Sol
                Case "Btn_menu_Res"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Res
                Case "Btn_menu_Exp"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Exp
                Case "Btn_menu_Rsd"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Rsd
                Case "Btn_menu_Adv"
                    Tab_Control_HR_EBSD.SelectedTab = TAB_Adv
                Case Else

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the reverse of the menu handler: it finds the button for the currently selected tab and
    ''' reapplies the highlight. It does not call color_bouton_menu. The selected tab must be one of
    ''' the ten listed. Otherwise pressedBtn stays Nothing and the highlight lines below throw, with
    ''' no Try around them.
    ''' </summary>
    Private Sub select_le_bon_bouton()

        Dim pressedBtn As Button

        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Home) Then pressedBtn = Btn_menu_Home
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Config) Then pressedBtn = Btn_menu_Config
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Pattern) Then pressedBtn = Btn_menu_Pattern
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_DIC) Then pressedBtn = Btn_menu_DIC
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Map) Then pressedBtn = Btn_menu_Map
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Sol) Then pressedBtn = Btn_menu_Sol
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Res) Then pressedBtn = Btn_menu_Res
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Exp) Then pressedBtn = Btn_menu_Exp
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Rsd) Then pressedBtn = Btn_menu_Rsd
        If (Tab_Control_HR_EBSD.SelectedTab Is TAB_Adv) Then pressedBtn = Btn_menu_Adv


        ' Same reset loop as in the click handler, so exactly one button ends up highlighted.
        For Each ctrl In FlowLayoutPanel10.Controls
            If (TypeOf ctrl Is Button) Then
                ctrl.ForeColor = Color.GhostWhite
                ctrl.FlatAppearance.BorderSize = 0
            End If
        Next

        Dim buttonColor As Color = Color.FromArgb(255, pressedBtn.BackColor)
        pressedBtn.ForeColor = buttonColor
        pressedBtn.FlatAppearance.BorderColor = buttonColor
        pressedBtn.FlatAppearance.BorderSize = 1

    End Sub

    ''' <summary>
    ''' On every resize, resize_bouton_menu runs first with the arguments 0 and 3000. After it
    ''' returns, the highlight is reapplied from the selected tab, so the current tab's button is
    ''' marked again after the resize.
    ''' </summary>
    Private Sub HR_EBSD_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
        select_le_bon_bouton()

    End Sub


    ''' <summary>
    ''' Micro-strain choice. The stored unit string is the literal used both in the test and in the
    ''' assignment.
    ''' </summary>
    Private Sub RB_TAB_adv_Unit_Eij_µst_Click(sender As Object, e As EventArgs) Handles RB_TAB_Adv_Unit_Eij_µst.Click
        If (EventsOn = False) Then Exit Sub
        If ((RB_TAB_Adv_Unit_Eij_µst.Checked = True) And (TAB_Adv_Unit_Eij <> "µstrain")) Then
            TAB_Adv_Unit_Eij = "µstrain"
            TAB_Adv_Convert_Eij = True
            TAB_Adv___Update_GUI___Units_and_MinMax("STRAIN")
        End If
    End Sub

    ''' <summary>
    ''' Each handler in this group accepts a new minimum only if it is strictly below the paired Max
    ''' control's current value, and stores it as Single. Otherwise it puts the last accepted field
    ''' value back into the control. That assignment raises ValueChanged again, the restored value
    ''' passes the test, and the loop ends. Example: field 0, Max 5, user types 7. 7 &lt; 5 fails,
    ''' the control goes back to 0, and the second call stores 0. Typing exactly 5 is also rejected.
    ''' </summary>
    Private Sub NUD_TAB_Adv_Wij_IG__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Wij_IG__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_Wij_IG__Min.Value < NUD_TAB_Adv_Wij_IG__Max.Value) Then TAB_Adv_Wij_IG__Min = Convert.ToSingle(NUD_TAB_Adv_Wij_IG__Min.Value) Else NUD_TAB_Adv_Wij_IG__Min.Value = TAB_Adv_Wij_IG__Min
    End Sub
    Private Sub NUD_TAB_Adv_Dis_IG__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Dis_IG__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_Dis_IG__Min.Value < NUD_TAB_Adv_Dis_IG__Max.Value) Then TAB_Adv_Dis_IG__Min = Convert.ToSingle(NUD_TAB_Adv_Dis_IG__Min.Value) Else NUD_TAB_Adv_Dis_IG__Min.Value = TAB_Adv_Dis_IG__Min
    End Sub
    Private Sub NUD_TAB_Adv_hij_IG__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_hij_IG__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_hij_IG__Min.Value < NUD_TAB_Adv_hij_IG__Max.Value) Then TAB_Adv_hij_IG__Min = Convert.ToSingle(NUD_TAB_Adv_hij_IG__Min.Value) Else NUD_TAB_Adv_hij_IG__Min.Value = TAB_Adv_hij_IG__Min
    End Sub

    ''' <summary>
    ''' Same rule for the SR ranges. The check reads the Max control, not the Max field, so the two
    ''' must agree for the rule to hold.
    ''' </summary>
    Private Sub NUD_TAB_Adv_Wij_SR__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Wij_SR__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_Wij_SR__Min.Value < NUD_TAB_Adv_Wij_SR__Max.Value) Then TAB_Adv_Wij_SR__Min = Convert.ToSingle(NUD_TAB_Adv_Wij_SR__Min.Value) Else NUD_TAB_Adv_Wij_SR__Min.Value = TAB_Adv_Wij_SR__Min
    End Sub
    Private Sub NUD_TAB_Adv_Eij_SR__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Eij_SR__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_Eij_SR__Min.Value < NUD_TAB_Adv_Eij_SR__Max.Value) Then TAB_Adv_Eij_SR__Min = Convert.ToSingle(NUD_TAB_Adv_Eij_SR__Min.Value) Else NUD_TAB_Adv_Eij_SR__Min.Value = TAB_Adv_Eij_SR__Min
    End Sub
    Private Sub NUD_TAB_Adv_hij_SR__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_hij_SR__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_hij_SR__Min.Value < NUD_TAB_Adv_hij_SR__Max.Value) Then TAB_Adv_hij_SR__Min = Convert.ToSingle(NUD_TAB_Adv_hij_SR__Min.Value) Else NUD_TAB_Adv_hij_SR__Min.Value = TAB_Adv_hij_SR__Min
    End Sub

    ''' <summary>
    ''' Same rule for the IG-versus-SR and IND-versus-SR ranges.
    ''' </summary>
    Private Sub NUD_TAB_Adv_IGvsSR__Wij_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_IGvsSR__Wij_Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_IGvsSR__Wij_Min.Value < NUD_TAB_Adv_IGvsSR__Wij_Max.Value) Then TAB_Adv_IGvsSR__Wij_Min = Convert.ToSingle(NUD_TAB_Adv_IGvsSR__Wij_Min.Value) Else NUD_TAB_Adv_IGvsSR__Wij_Min.Value = TAB_Adv_IGvsSR__Wij_Min
    End Sub
    Private Sub NUD_TAB_Adv_IGvsSR__Dis_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_IGvsSR__Dis_Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_IGvsSR__Dis_Min.Value < NUD_TAB_Adv_IGvsSR__Dis_Max.Value) Then TAB_Adv_IGvsSR__Dis_Min = Convert.ToSingle(NUD_TAB_Adv_IGvsSR__Dis_Min.Value) Else NUD_TAB_Adv_IGvsSR__Dis_Min.Value = TAB_Adv_IGvsSR__Dis_Min
    End Sub
    Private Sub NUD_TAB_Adv_INDvsSR_Wij_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_INDvsSR_Wij_Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_INDvsSR_Wij_Min.Value < NUD_TAB_Adv_INDvsSR_Wij_Max.Value) Then TAB_Adv_INDvsSR_Wij_Min = Convert.ToSingle(NUD_TAB_Adv_INDvsSR_Wij_Min.Value) Else NUD_TAB_Adv_INDvsSR_Wij_Min.Value = TAB_Adv_INDvsSR_Wij_Min
    End Sub
    Private Sub NUD_TAB_Adv_INDvsSR_Dis_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_INDvsSR_Dis_Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_INDvsSR_Dis_Min.Value < NUD_TAB_Adv_INDvsSR_Dis_Max.Value) Then TAB_Adv_INDvsSR_Dis_Min = Convert.ToSingle(NUD_TAB_Adv_INDvsSR_Dis_Min.Value) Else NUD_TAB_Adv_INDvsSR_Dis_Min.Value = TAB_Adv_INDvsSR_Dis_Min
    End Sub

    ''' <summary>
    ''' Same rule for the FMT PH range. Convert.ToSingle keeps about seven significant digits of the
    ''' Decimal, so 0.1234567891 is stored as roughly 0.1234568. A later restore then shows that
    ''' shortened value.
    ''' </summary>
    Private Sub NUD_TAB_Adv_FMT_PH__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FMT_PH__Min.ValueChanged
        If (EventsOn = False) Then Exit Sub
        If (NUD_TAB_Adv_FMT_PH__Min.Value < NUD_TAB_Adv_FMT_PH__Max.Value) Then TAB_Adv_FMT_PH__Min = Convert.ToSingle(NUD_TAB_Adv_FMT_PH__Min.Value) Else NUD_TAB_Adv_FMT_PH__Min.Value = TAB_Adv_FMT_PH__Min
    End Sub

End Class

' Computes and paints the contour levels for two panels, and loads xrdml measurement files into
' the form's shared pole-figure data set. The two level routines take a minimum and a maximum
' intensity. They build up to twelve levels by the spacing rule picked in a combo box, write the
' levels to twelve text boxes and colour twelve buttons from the active colour bar. The two
' *_couleurs routines later read those text boxes back, so edited values can recolour the buttons.
' The xrdml reader works on the field Lo_xipf_JALROTEC: mode 1 of panaflag replaces the set, and
' modes 2 and 3 merge background or defocusing files into the set already held there.
Imports Accord
Imports Accord.Statistics.Analysis
Imports System.IO
Imports System
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.VisualBasic.FileIO
Imports TensileTest
Imports System.CodeDom
Imports System.Runtime.InteropServices
Imports PureHDF
Imports Accord.Math.Transforms

Imports System.Windows
Imports Accord.Imaging
Imports TORVATRO.Lumenera_Camera
Imports System.Windows.Forms

Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

#Region "Pannel Levels : redimention, actualisation, ..."


    ''' <summary>
    ''' Builds the levels for the pole-figure panel, starting at Intens_Min, up to NUD_nblevel
    ''' levels, and shows each level with its colour. The array is used 1-based. An inverted or
    ''' equal range only turns the two limit spinners OrangeRed and leaves the panel as it was. Any
    ''' exception shows a message and then disposes and closes the whole form. A level count above
    ''' 12 would overrun levels and raise such an exception.
    ''' </summary>
    Private Sub actualise_Panel_levels(ByVal Intens_Max As Single, ByVal Intens_Min As Single)
        Try
            ' Indices 1 to 12 map to the twelve text boxes and buttons. Slots past the chosen
            ' count keep their default 0 and are still displayed and coloured.
            Dim levels(12) As Single

            ' Without a selected colour bar nothing is updated, not even the warning colours
            ' below.
            If Me.colorbar_PF_jalrotec_isoline.name Is Nothing Then Exit Sub
            If Intens_Min >= Intens_Max Then
                NUD_maxlevel.BackColor = System.Drawing.Color.OrangeRed
                NUD_minlevel.BackColor = System.Drawing.Color.OrangeRed
            Else
                NUD_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
                NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
                Dim colorbar_couleurs() As System.Drawing.Color
                Dim colorbar_intervals() As Single
                ' Both calls build the same colour bar with identical arguments. One keeps the
                ' colours and the other keeps the interval bounds that Map_colorbar pairs with
                ' them.
                colorbar_couleurs = Get_Colorbars_Structure(300, 100, Me.colorbar_PF_jalrotec_isoline.name, Me.colorbar_PF_jalrotec_isoline.Reverse, Me.colorbar_PF_jalrotec_isoline.custom_color1, Me.colorbar_PF_jalrotec_isoline.custom_color2, Me.colorbar_PF_jalrotec_isoline.mono_color, Me.colorbar_PF_jalrotec_isoline.progression_type).couleurs
                colorbar_intervals = Get_Colorbars_Structure(300, 100, Me.colorbar_PF_jalrotec_isoline.name, Me.colorbar_PF_jalrotec_isoline.Reverse, Me.colorbar_PF_jalrotec_isoline.custom_color1, Me.colorbar_PF_jalrotec_isoline.custom_color2, Me.colorbar_PF_jalrotec_isoline.mono_color, Me.colorbar_PF_jalrotec_isoline.progression_type).intervals
                levels(1) = Intens_Min
                ' The spacing rule is chosen by the combo box text. An item that matches no case
                ' leaves every level after the first at 0.
                Select Case CB_evol_Textures.SelectedItem
                    Case "Linear"
                        ' Equal steps of (max - min)/(n - 1) bring level n to Intens_Max. For
                        ' example, min 0, max 10 and n 6 give 0, 2, 4, 6, 8, 10.
                        For k = 2 To NUD_nblevel.Value
                            levels(k) = levels(k - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                        Next k
                        ' Shows the computed linear step, capped at the control's Maximum
                        ' because a NumericUpDown throws when Value is set out of range.
                        NUD_Increment.Value = Math.Min((Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1), NUD_Increment.Maximum)
                        ' Here the computed step is for display only. The spinner is enabled just
                        ' in Fixed mode, where its value drives the loop.
                        NUD_Increment.Enabled = False
                    Case "Sqrt(2)"
                        For k = 2 To NUD_nblevel.Value
                            ' Each step takes the gap still left to Intens_Max, divides it over
                            ' the remaining n + 1 - k steps and then by sqrt 2, so the last level
                            ' stays below the maximum. For example, min 0, max 10 and n 3 give 0,
                            ' 3.54, 8.11.
                            levels(k) = levels(k - 1) + (Intens_Max - levels(k - 1)) / (NUD_nblevel.Value + 1 - k) / Math.Sqrt(2)
                        Next k
                        NUD_Increment.Enabled = False
                    Case "Sqrt(3)"
                        For k = 2 To NUD_nblevel.Value
                            ' Same scheme with sqrt 3, which keeps the levels lower. For example,
                            ' min 0, max 10 and n 3 give 0, 2.89, 6.99.
                            levels(k) = levels(k - 1) + (Intens_Max - levels(k - 1)) / (NUD_nblevel.Value + 1 - k) / Math.Sqrt(3)
                        Next k
                        NUD_Increment.Enabled = False
                    Case "Fixed"
                        NUD_Increment.Enabled = True
                        ' Fixed adds the spinner's increment at each step without comparing
                        ' against Intens_Max, so the top levels can pass the maximum. For example,
                        ' min 0, increment 3 and n 5 end at 12 whatever the maximum is.
                        For k = 2 To NUD_nblevel.Value
                            levels(k) = levels(k - 1) + NUD_Increment.Value
                        Next k
                End Select
                ' Values are rounded to two decimals for display. actualise_Panel_levels_couleurs
                ' parses these strings back later, so it sees the rounded levels.
                TextBox1.Text = Math.Round(levels(1), 2).ToString
                TextBox2.Text = Math.Round(levels(2), 2).ToString
                TextBox3.Text = Math.Round(levels(3), 2).ToString
                TextBox4.Text = Math.Round(levels(4), 2).ToString
                TextBox5.Text = Math.Round(levels(5), 2).ToString
                TextBox6.Text = Math.Round(levels(6), 2).ToString
                TextBox7.Text = Math.Round(levels(7), 2).ToString
                TextBox8.Text = Math.Round(levels(8), 2).ToString
                TextBox9.Text = Math.Round(levels(9), 2).ToString
                TextBox10.Text = Math.Round(levels(10), 2).ToString
                TextBox11.Text = Math.Round(levels(11), 2).ToString
                TextBox12.Text = Math.Round(levels(12), 2).ToString

                ' Colours are placed on the Intens_Min to Intens_Max range, not on the span of the
                ' levels. Fixed levels past the maximum are therefore handed to Map_colorbar
                ' outside that range.
                Button1.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(1), colorbar_couleurs, colorbar_intervals, "linear")
                Button2.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(2), colorbar_couleurs, colorbar_intervals, "linear")
                Button3.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(3), colorbar_couleurs, colorbar_intervals, "linear")
                Button4.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(4), colorbar_couleurs, colorbar_intervals, "linear")
                Button5.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(5), colorbar_couleurs, colorbar_intervals, "linear")
                Button6.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(6), colorbar_couleurs, colorbar_intervals, "linear")
                Button7.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(7), colorbar_couleurs, colorbar_intervals, "linear")
                Button8.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(8), colorbar_couleurs, colorbar_intervals, "linear")
                Button9.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(9), colorbar_couleurs, colorbar_intervals, "linear")
                Button10.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(10), colorbar_couleurs, colorbar_intervals, "linear")
                Button11.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(11), colorbar_couleurs, colorbar_intervals, "linear")
                Button12.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(12), colorbar_couleurs, colorbar_intervals, "linear")
            End If
        Catch
            ' The form is disposed and closed, so a level error ends the whole window rather than
            ' just this panel.
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of actualise_Panel_levels for the EUL panel. It is driven by CB_evol_ODF,
    ''' NUD_nblevel_EUL and the EUL colour bar, and it writes to TB_1..TB_12 and btn_1..btn_12. It
    ''' shares the NUD_Increment spinner with the pole-figure panel, so a Linear run here overwrites
    ''' the increment that the other panel's Fixed mode would read.
    ''' </summary>
    Private Sub actualise_Panel_levels_eul(ByVal Intens_Max As Single, ByVal Intens_Min As Single)
        Try
            Dim levels(12) As Single
            ' The range is checked before the colour bar here, so the warning colours change even
            ' when no EUL colour bar is set.
            If Intens_Min >= Intens_Max Then
                NUD_maxlevel_EUL.BackColor = System.Drawing.Color.OrangeRed
                NUD_minlevel_EUL.BackColor = System.Drawing.Color.OrangeRed
            Else
                NUD_maxlevel_EUL.BackColor = System.Drawing.Color.DodgerBlue
                NUD_minlevel_EUL.BackColor = System.Drawing.Color.DodgerBlue
                levels(1) = Intens_Min
                ' With no colour bar the routine stops after the spinner colours and levels(1),
                ' leaving the text boxes and buttons untouched.
                If Me.colorbar_EUL_jalrotec_isoline.name Is Nothing Then Exit Sub
                Dim colorbar_couleurs() As System.Drawing.Color
                Dim colorbar_intervals() As Single
                colorbar_couleurs = Get_Colorbars_Structure(300, 100, Me.colorbar_EUL_jalrotec_isoline.name, Me.colorbar_EUL_jalrotec_isoline.Reverse, Me.colorbar_EUL_jalrotec_isoline.custom_color1, Me.colorbar_EUL_jalrotec_isoline.custom_color2, Me.colorbar_EUL_jalrotec_isoline.mono_color, Me.colorbar_EUL_jalrotec_isoline.progression_type).couleurs
                colorbar_intervals = Get_Colorbars_Structure(300, 100, Me.colorbar_EUL_jalrotec_isoline.name, Me.colorbar_EUL_jalrotec_isoline.Reverse, Me.colorbar_EUL_jalrotec_isoline.custom_color1, Me.colorbar_EUL_jalrotec_isoline.custom_color2, Me.colorbar_EUL_jalrotec_isoline.mono_color, Me.colorbar_EUL_jalrotec_isoline.progression_type).intervals
                Select Case CB_evol_ODF.SelectedItem
                    Case "Linear"
                        For k = 2 To NUD_nblevel_EUL.Value
                            levels(k) = levels(k - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel_EUL.Value - 1)
                        Next k
                        ' This is the same spinner the pole-figure panel uses. Disabling it before
                        ' setting the value does not change the stored step.
                        NUD_Increment.Enabled = False
                        NUD_Increment.Value = Math.Min((Intens_Max - Intens_Min) / (NUD_nblevel_EUL.Value - 1), NUD_Increment.Maximum)
                    Case "Sqrt(2)"
                        For k = 2 To NUD_nblevel_EUL.Value
                            ' Same remaining-gap scheme as the pole-figure panel, with n taken
                            ' from NUD_nblevel_EUL.
                            levels(k) = levels(k - 1) + (Intens_Max - levels(k - 1)) / (NUD_nblevel_EUL.Value + 1 - k) / Math.Sqrt(2)
                        Next k
                        NUD_Increment.Enabled = False
                    Case "Sqrt(3)"
                        For k = 2 To NUD_nblevel_EUL.Value
                            levels(k) = levels(k - 1) + (Intens_Max - levels(k - 1)) / (NUD_nblevel_EUL.Value + 1 - k) / Math.Sqrt(3)
                        Next k
                        NUD_Increment.Enabled = False
                    Case "Fixed"
                        NUD_Increment.Enabled = True
                        For k = 2 To NUD_nblevel_EUL.Value
                            ' Reads the shared increment, so a step left there by either panel's
                            ' Linear mode applies here as well.
                            levels(k) = levels(k - 1) + NUD_Increment.Value
                        Next k
                End Select
                ' These strings become the input of actualise_Panel_levels_eul_couleurs.
                TB_1.Text = Math.Round(levels(1), 2).ToString
                TB_2.Text = Math.Round(levels(2), 2).ToString
                TB_3.Text = Math.Round(levels(3), 2).ToString
                TB_4.Text = Math.Round(levels(4), 2).ToString
                TB_5.Text = Math.Round(levels(5), 2).ToString
                TB_6.Text = Math.Round(levels(6), 2).ToString
                TB_7.Text = Math.Round(levels(7), 2).ToString
                TB_8.Text = Math.Round(levels(8), 2).ToString
                TB_9.Text = Math.Round(levels(9), 2).ToString
                TB_10.Text = Math.Round(levels(10), 2).ToString
                TB_11.Text = Math.Round(levels(11), 2).ToString
                TB_12.Text = Math.Round(levels(12), 2).ToString

                btn_1.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(1), colorbar_couleurs, colorbar_intervals, "linear")
                btn_2.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(2), colorbar_couleurs, colorbar_intervals, "linear")
                btn_3.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(3), colorbar_couleurs, colorbar_intervals, "linear")
                btn_4.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(4), colorbar_couleurs, colorbar_intervals, "linear")
                btn_5.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(5), colorbar_couleurs, colorbar_intervals, "linear")
                btn_6.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(6), colorbar_couleurs, colorbar_intervals, "linear")
                btn_7.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(7), colorbar_couleurs, colorbar_intervals, "linear")
                btn_8.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(8), colorbar_couleurs, colorbar_intervals, "linear")
                btn_9.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(9), colorbar_couleurs, colorbar_intervals, "linear")
                btn_10.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(10), colorbar_couleurs, colorbar_intervals, "linear")
                btn_11.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(11), colorbar_couleurs, colorbar_intervals, "linear")
                btn_12.BackColor = Map_colorbar(Intens_Min, Intens_Max, levels(12), colorbar_couleurs, colorbar_intervals, "linear")
            End If
        Catch
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Recolours the twelve pole-figure buttons from whatever is typed in TextBox1..TextBox12,
    ''' without recomputing the levels. The colour range runs from the first level to the level at
    ''' position NUD_nblevel, so hand-edited limits move the scale. For example, levels 0, 5, 20
    ''' with n 3 give the range 0 to 20, and level 5 is mapped within it.
    ''' </summary>
    Private Sub actualise_Panel_levels_couleurs()

        Try
            Dim levels(12) As Single
            If Me.colorbar_PF_jalrotec_isoline.name Is Nothing Then Exit Sub

            Dim colorbar_couleurs() As System.Drawing.Color
            Dim colorbar_intervals() As Single
            colorbar_couleurs = Get_Colorbars_Structure(300, 100, Me.colorbar_PF_jalrotec_isoline.name, Me.colorbar_PF_jalrotec_isoline.Reverse, Me.colorbar_PF_jalrotec_isoline.custom_color1, Me.colorbar_PF_jalrotec_isoline.custom_color2, Me.colorbar_PF_jalrotec_isoline.mono_color, Me.colorbar_PF_jalrotec_isoline.progression_type).couleurs
            colorbar_intervals = Get_Colorbars_Structure(300, 100, Me.colorbar_PF_jalrotec_isoline.name, Me.colorbar_PF_jalrotec_isoline.Reverse, Me.colorbar_PF_jalrotec_isoline.custom_color1, Me.colorbar_PF_jalrotec_isoline.custom_color2, Me.colorbar_PF_jalrotec_isoline.mono_color, Me.colorbar_PF_jalrotec_isoline.progression_type).intervals
            ' CSng parses with the current culture, which is the same one ToString used when the
            ' boxes were filled. Blank or non-numeric text throws and lands in the Catch, which
            ' closes the form.
            levels(1) = CSng(TextBox1.Text)
            levels(2) = CSng(TextBox2.Text)
            levels(3) = CSng(TextBox3.Text)
            levels(4) = CSng(TextBox4.Text)
            levels(5) = CSng(TextBox5.Text)
            levels(6) = CSng(TextBox6.Text)
            levels(7) = CSng(TextBox7.Text)
            levels(8) = CSng(TextBox8.Text)
            levels(9) = CSng(TextBox9.Text)
            levels(10) = CSng(TextBox10.Text)
            levels(11) = CSng(TextBox11.Text)
            levels(12) = CSng(TextBox12.Text)
            Dim inmin As Single = levels(1)
            ' The upper bound is the last active level, not the highest typed value. If the boxes
            ' are not in ascending order, the range handed to Map_colorbar is inverted.
            Dim inmax As Single = levels(NUD_nblevel.Value)
            Button1.BackColor = Map_colorbar(inmin, inmax, levels(1), colorbar_couleurs, colorbar_intervals, "linear")
            Button2.BackColor = Map_colorbar(inmin, inmax, levels(2), colorbar_couleurs, colorbar_intervals, "linear")
            Button3.BackColor = Map_colorbar(inmin, inmax, levels(3), colorbar_couleurs, colorbar_intervals, "linear")
            Button4.BackColor = Map_colorbar(inmin, inmax, levels(4), colorbar_couleurs, colorbar_intervals, "linear")
            Button5.BackColor = Map_colorbar(inmin, inmax, levels(5), colorbar_couleurs, colorbar_intervals, "linear")
            Button6.BackColor = Map_colorbar(inmin, inmax, levels(6), colorbar_couleurs, colorbar_intervals, "linear")
            Button7.BackColor = Map_colorbar(inmin, inmax, levels(7), colorbar_couleurs, colorbar_intervals, "linear")
            Button8.BackColor = Map_colorbar(inmin, inmax, levels(8), colorbar_couleurs, colorbar_intervals, "linear")
            Button9.BackColor = Map_colorbar(inmin, inmax, levels(9), colorbar_couleurs, colorbar_intervals, "linear")
            Button10.BackColor = Map_colorbar(inmin, inmax, levels(10), colorbar_couleurs, colorbar_intervals, "linear")
            Button11.BackColor = Map_colorbar(inmin, inmax, levels(11), colorbar_couleurs, colorbar_intervals, "linear")
            Button12.BackColor = Map_colorbar(inmin, inmax, levels(12), colorbar_couleurs, colorbar_intervals, "linear")
        Catch
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart for the EUL panel. It reads TB_1..TB_12 and takes the top of the range from the
    ''' level at position NUD_nblevel_EUL.
    ''' </summary>
    Private Sub actualise_Panel_levels_eul_couleurs()

        Try
            Dim levels(12) As Single
            If Me.colorbar_EUL_jalrotec_isoline.name Is Nothing Then Exit Sub

            Dim colorbar_couleurs() As System.Drawing.Color
            Dim colorbar_intervals() As Single
            colorbar_couleurs = Get_Colorbars_Structure(300, 100, Me.colorbar_EUL_jalrotec_isoline.name, Me.colorbar_EUL_jalrotec_isoline.Reverse, Me.colorbar_EUL_jalrotec_isoline.custom_color1, Me.colorbar_EUL_jalrotec_isoline.custom_color2, Me.colorbar_EUL_jalrotec_isoline.mono_color, Me.colorbar_EUL_jalrotec_isoline.progression_type).couleurs
            colorbar_intervals = Get_Colorbars_Structure(300, 100, Me.colorbar_EUL_jalrotec_isoline.name, Me.colorbar_EUL_jalrotec_isoline.Reverse, Me.colorbar_EUL_jalrotec_isoline.custom_color1, Me.colorbar_EUL_jalrotec_isoline.custom_color2, Me.colorbar_EUL_jalrotec_isoline.mono_color, Me.colorbar_EUL_jalrotec_isoline.progression_type).intervals
            levels(1) = CSng(TB_1.Text)
            levels(2) = CSng(TB_2.Text)
            levels(3) = CSng(TB_3.Text)
            levels(4) = CSng(TB_4.Text)
            levels(5) = CSng(TB_5.Text)
            levels(6) = CSng(TB_6.Text)
            levels(7) = CSng(TB_7.Text)
            levels(8) = CSng(TB_8.Text)
            levels(9) = CSng(TB_9.Text)
            levels(10) = CSng(TB_10.Text)
            levels(11) = CSng(TB_11.Text)
            levels(12) = CSng(TB_12.Text)
            Dim inmin As Single = levels(1)
            Dim inmax As Single = levels(NUD_nblevel_EUL.Value)
            btn_1.BackColor = Map_colorbar(inmin, inmax, levels(1), colorbar_couleurs, colorbar_intervals, "linear")
            btn_2.BackColor = Map_colorbar(inmin, inmax, levels(2), colorbar_couleurs, colorbar_intervals, "linear")
            btn_3.BackColor = Map_colorbar(inmin, inmax, levels(3), colorbar_couleurs, colorbar_intervals, "linear")
            btn_4.BackColor = Map_colorbar(inmin, inmax, levels(4), colorbar_couleurs, colorbar_intervals, "linear")
            btn_5.BackColor = Map_colorbar(inmin, inmax, levels(5), colorbar_couleurs, colorbar_intervals, "linear")
            btn_6.BackColor = Map_colorbar(inmin, inmax, levels(6), colorbar_couleurs, colorbar_intervals, "linear")
            btn_7.BackColor = Map_colorbar(inmin, inmax, levels(7), colorbar_couleurs, colorbar_intervals, "linear")
            btn_8.BackColor = Map_colorbar(inmin, inmax, levels(8), colorbar_couleurs, colorbar_intervals, "linear")
            btn_9.BackColor = Map_colorbar(inmin, inmax, levels(9), colorbar_couleurs, colorbar_intervals, "linear")
            btn_10.BackColor = Map_colorbar(inmin, inmax, levels(10), colorbar_couleurs, colorbar_intervals, "linear")
            btn_11.BackColor = Map_colorbar(inmin, inmax, levels(11), colorbar_couleurs, colorbar_intervals, "linear")
            btn_12.BackColor = Map_colorbar(inmin, inmax, levels(12), colorbar_couleurs, colorbar_intervals, "linear")
        Catch
            MsgBox("Error during level setting (sub Actualise_Panel_levels)")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub
#End Region

#Region "Panalytical"
    ''' <summary>
    ''' Reads one or more xrdml files into Lo_xipf_JALROTEC, in the mode set by the field panaflag.
    ''' Mode 1 loads a new data set, mode 2 merges background files and mode 3 merges defocusing
    ''' files into the set already held. Any other value does nothing. Each mode catches its own
    ''' errors with a message box, and unlike the level routines it leaves the form open.
    ''' </summary>
    Private Sub read_Panalytical_xrdml(ByRef Data_Files() As OpenDialogInfo)
        ' File reading

        Dim Condition_Panalytical() As String = New String(50) {}
        ' A new reader is made on each call. Modes 2 and 3 feed it the current data set through
        ' Read_From_XIPF before reading the new files.
        Dim file_reader As New PANALYTICAL_File
        ' An empty selection gives a zero-length path array below, because the array bound is
        ' nb_file - 1.
        Dim nb_file As Integer = Data_Files.Count
        Select Case panaflag
            Case 1
                Try
                    ' This clears the previous pole figures. Convert_to_TORVATRO then replaces
                    ' Lo_xipf_JALROTEC with the object it returns.
                    Lo_xipf_JALROTEC.Les_figure_pole.Clear()
                    ' The reader receives only the full paths, in the order of Data_Files.
                    Dim Data_Files_fullpath(nb_file - 1) As String
                    For k1 = 0 To nb_file - 1
                        Data_Files_fullpath(k1) = Data_Files(k1).fullpath
                    Next
                    file_reader.read_xrdml(panaflag, Data_Files_fullpath)
                    Lo_xipf_JALROTEC = file_reader.Convert_to_TORVATRO
                    ' Every mode ends by refilling this grid from the updated set.
                    Rempli_gridview_1(Lo_xipf_JALROTEC)

                    With Lo_xipf_JALROTEC
                        ' Setting the spinner throws if the count is outside its Minimum..Maximum.
                        ' Les_figure_pole(0) throws on an empty set. Either error ends in the
                        ' Catch after the field has already been replaced.
                        NUDNbPole.Value = .Les_figure_pole.Count
                        ' The maximum declination is taken from the first pole figure only.
                        NUD_MaxDecli.Value = .Les_figure_pole(0).Max_Khi

                        ' Grid column k describes pole figure k. Rows 0, 1 and 2 take hkl elements
                        ' 0, 1 and 3, so element 2 is not shown.
                        For k As Integer = 0 To NUDNbPole.Value - 1
                            DataGridView_PoleFig.Rows(0).Cells(k).Value = .Les_figure_pole(k).hkl(0)
                            DataGridView_PoleFig.Rows(1).Cells(k).Value = .Les_figure_pole(k).hkl(1)
                            DataGridView_PoleFig.Rows(2).Cells(k).Value = .Les_figure_pole(k).hkl(3)
                            DataGridView_PoleFig.Columns.Item(k).HeaderText = "# " & (k + 1).ToString
                            DataGridView_PoleFig.Columns(k).Width = 30
                            DataGridView_PoleFig.Columns.Item(k).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next k
                    End With

                    ' Each pole figure is given the sample's phase, so it can be read from the
                    ' figure itself later.
                    For Each pole In Lo_xipf_JALROTEC.Les_figure_pole
                        pole.la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
                    Next

                    ' These buttons are enabled only after a successful load. On failure the Catch
                    ' skips these lines.
                    btn_load_corr_file.Enabled = True
                    btn_load_defuck_file.Enabled = True

                Catch
                    MsgBox("The 'DML' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                End Try
            Case 2
                Try

                    With Lo_xipf_JALROTEC
                        'Background
                        For i = .Les_figure_pole.Count To 1 Step -1
                            If .Les_figure_pole(i - 1).PF_Type = "COR" Or .Les_figure_pole(i - 1).PF_Type = "CNO" Then .Les_figure_pole.RemoveAt(i - 1)
                        Next i
                        For i = .Les_figure_pole.Count To 1 Step -1
                            If .Les_figure_pole(i - 1).PF_Type = "REC" Then .Les_figure_pole.RemoveAt(i - 1)
                        Next i
                    End With
                    Dim Data_Files_fullpath(nb_file - 1) As String
                    For k1 = 0 To nb_file - 1
                        Data_Files_fullpath(k1) = Data_Files(k1).fullpath
                    Next
                    ' Order matters here. The reader first takes the current data set, then the
                    ' new files, and only then merges the background back into Lo_xipf_JALROTEC.
                    file_reader.Read_From_XIPF(Lo_xipf_JALROTEC)
                    file_reader.read_xrdml(panaflag, Data_Files_fullpath)
                    ' Nothing is assigned back here, so the merged result reaches the form only
                    ' through the object passed in. Mode 1, by contrast, replaces the field.
                    file_reader.Add_Correct_to_TORVATRO(Lo_xipf_JALROTEC)
                    Rempli_gridview_1(Lo_xipf_JALROTEC)
                Catch
                    MsgBox("The 'DML' Background file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                End Try
            Case 3
                'Defuck
                Try
                    ' Same removal of COR, CNO and REC figures as in mode 2, done before the
                    ' defocusing files are merged.
                    With Lo_xipf_JALROTEC
                        For i = .Les_figure_pole.Count To 1 Step -1
                            If .Les_figure_pole(i - 1).PF_Type = "COR" Or .Les_figure_pole(i - 1).PF_Type = "CNO" Then .Les_figure_pole.RemoveAt(i - 1)
                        Next i
                        For i = .Les_figure_pole.Count To 1 Step -1
                            If .Les_figure_pole(i - 1).PF_Type = "REC" Then .Les_figure_pole.RemoveAt(i - 1)
                        Next i
                    End With
                    Dim Data_Files_fullpath(nb_file - 1) As String
                    For k1 = 0 To nb_file - 1
                        Data_Files_fullpath(k1) = Data_Files(k1).fullpath
                    Next
                    ' Same order as mode 2: the current set first, then the new files, then the
                    ' merge through Add_Defuck_to_TORVATRO into the object passed in.
                    file_reader.Read_From_XIPF(Lo_xipf_JALROTEC)
                    file_reader.read_xrdml(panaflag, Data_Files_fullpath)
                    file_reader.Add_Defuck_to_TORVATRO(Lo_xipf_JALROTEC)
                    Rempli_gridview_1(Lo_xipf_JALROTEC)
                Catch
                    MsgBox("The 'DML'defocussing file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                End Try
        End Select
    End Sub
#End Region

End Class

''' <summary>
''' A settings dialog that edits a group of correlation options held as members of HR_EBSD. On load
''' it places itself relative to HR_EBSD and copies the stored values into its controls through
''' Update_GUI. After that, each control's change handler writes its own value straight back to the
''' matching HR_EBSD member, so no confirm step is needed. Every handler reads the shared EventsOn
''' flag, which is False while code fills the controls, so those programmatic changes are not
''' written back. Combo boxes show readable text such as "Tukey" or "Rows only", while HR_EBSD
''' stores fixed codes such as "TUKEY___" or "WINDOW_ROW", and the form translates in both
''' directions.
''' </summary>
Public Class HR_EBSD_Advanced_IGCC

    ''' <summary>
    ''' Gate read by every change handler: while False, control changes made by the form's own code
    ''' are ignored instead of being copied into HR_EBSD.
    ''' </summary>
    Dim EventsOn As Boolean = False
    Private Sub HR_EBSD_Advanced_IGCC_Load(sender As Object, e As EventArgs) Handles Me.Load
        EventsOn = False
        Dim loc As Point = HR_EBSD.Location
        ' Offset moves the copied Point 560 px right and 170 px down from HR_EBSD's top-left
        ' corner. For example, HR_EBSD at (100, 50) puts this dialog at (660, 220). Point is a
        ' structure, so the change has effect only after it is assigned to Location.
        loc.Offset(560, 170)
        Location = loc
        Update_GUI()
        ' Handlers start writing to HR_EBSD only from here on, once every control holds its loaded
        ' value.
        EventsOn = True
    End Sub

    ''' <summary>
    ''' Pushes every stored HR_EBSD option into the controls and sets the enabled state of each
    ''' panel. It clears EventsOn first and always sets it True at the end, so calling it from a
    ''' place where handlers must stay silent would turn them back on.
    ''' </summary>
    Private Sub Update_GUI()

        EventsOn = False
        'SIze min
        Select Case HR_EBSD.TAB_DIC_IGCC_SizeMin
            ' Only these four sizes are mapped; any other stored value leaves the combo box's
            ' current selection as it was.
            Case 256
                CBox_TAB_DIC_IGCC_SizeMin.SelectedItem = "256"
            Case 512
                CBox_TAB_DIC_IGCC_SizeMin.SelectedItem = "512"
            Case 1024
                CBox_TAB_DIC_IGCC_SizeMin.SelectedItem = "1024"
            Case 2048
                CBox_TAB_DIC_IGCC_SizeMin.SelectedItem = "2048"
        End Select

        ' Bandpass filter
        If HR_EBSD.TAB_DIC_IGCC_BP_Apply Then
            CB_TAB_DIC_IGCC_BP_Apply.Checked = True
            ' The band-pass parameters can only be edited while the filter is applied; the
            ' checkbox handler keeps the same rule.
            Panel_BandpassFilt.Enabled = True
        Else
            CB_TAB_DIC_IGCC_BP_Apply.Checked = False
            Panel_BandpassFilt.Enabled = False
        End If

        'BP filter
        NUD_BP_Freq_High.Value = HR_EBSD.TAB_DIC_IGCC_BP_FHigh
        ' NumericUpDown.Value throws if the assigned number is outside the control's
        ' Minimum..Maximum range, so stored values must fit the ranges set on these controls.
        NUD_BP_Freq_Low.Value = HR_EBSD.TAB_DIC_IGCC_BP_F_Low
        NUD_BP_HWHM_High.Value = HR_EBSD.TAB_DIC_IGCC_BP_WHigh
        NUD_BP__HWHM_Low.Value = HR_EBSD.TAB_DIC_IGCC_BP_W_Low

        ' FMT options
        If HR_EBSD.TAB_DIC_IG_Method = "FFT_FMT_CC" Then
            ' FMT options are editable only for the "FFT_FMT_CC" method. This form never changes
            ' the method, so it sets this panel state only here.
            Panel_FMTCC_Options.Enabled = True
        Else
            Panel_FMTCC_Options.Enabled = False
        End If

        'Windowing
        Select Case HR_EBSD.TAB_DIC_IGCC_FMT_WindowType
            ' Codes must match exactly, including their trailing underscores; an unknown code
            ' leaves the previous selection. Read_GUI and the handlers use the same table in
            ' reverse.
            Case "NONE___"
                CBox_FMT_Window.SelectedItem = "None"
            Case "TUKEY___"
                CBox_FMT_Window.SelectedItem = "Tukey"
            Case "HANNING_"
                CBox_FMT_Window.SelectedItem = "Hanning"
        End Select
        Select Case HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim
            Case "WINDOW_ALL"
                CBox_FMT_WindowDim.SelectedItem = "All dimensions"
            Case "WINDOW_ROW"
                CBox_FMT_WindowDim.SelectedItem = "Rows only"
            Case "WINDOW_COL"
                CBox_FMT_WindowDim.SelectedItem = "Columns only"
        End Select
        ' Same range rule as the band-pass boxes: a stored angle outside the control's limits
        ' throws here.
        NUD_FMT_AngRange.Value = HR_EBSD.TAB_DIC_IGCC_FMT_AngRange

        If HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit Then
            CB_FMT_FitXCF.Checked = True
        Else
            CB_FMT_FitXCF.Checked = False
        End If
        If HR_EBSD.TAB_DIC_IGCC_FMT_XCFpo Then
            CB_FMT_PhaseOnly.Checked = True
        Else
            CB_FMT_PhaseOnly.Checked = False
        End If
        If HR_EBSD.TAB_DIC_IGCC_FMT_LogPol Then
            CB_FMT_Logpolar.Checked = True
        Else
            CB_FMT_Logpolar.Checked = False
        End If
        If HR_EBSD.TAB_DIC_IGCC_FMT_RowAvg Then
            CB_FMT_Row_Averaging.Checked = True
        Else
            CB_FMT_Row_Averaging.Checked = False
        End If
        If HR_EBSD.TAB_DIC_IGCC_FMT_Mask Then
            CB_FMT_Apply_Mask.Checked = True
        Else
            CB_FMT_Apply_Mask.Checked = False
        End If

        ' FFT_FMT_CC and FFTCC_ONLY
        If HR_EBSD.TAB_DIC_IG_Method = "FFT_FMT_CC" Or HR_EBSD.TAB_DIC_IG_Method = "FFTCC_ONLY" Then
            ' Both "FFT_FMT_CC" and "FFTCC_ONLY" enable the FT options, so the FMT method enables
            ' both option panels.
            Panel_FTCC_Options.Enabled = True
        Else
            Panel_FTCC_Options.Enabled = False
        End If

        'FT Windowing
        Select Case HR_EBSD.TAB_DIC_IGCC_FT_WindowType
            Case "NONE___"
                CBox_FT_Window.SelectedItem = "None"
            Case "TUKEY___"
                CBox_FT_Window.SelectedItem = "Tukey"
            Case "HANNING_"
                CBox_FT_Window.SelectedItem = "Hanning"
        End Select
        Select Case HR_EBSD.TAB_DIC_IGCC_FT_WindowDim
            Case "WINDOW_ALL"
                CBox_FT_WindowDim.SelectedItem = "All dimensions"
            Case "WINDOW_ROW"
                CBox_FT_WindowDim.SelectedItem = "Rows only"
            Case "WINDOW_COL"
                CBox_FT_WindowDim.SelectedItem = "Columns only"
        End Select

        'XCF options
        If HR_EBSD.TAB_DIC_IGCC_FT_XCFfit Then
            CB_FT_FitXCF.Checked = True
        Else
            CB_FT_FitXCF.Checked = False
        End If
        If HR_EBSD.TAB_DIC_IGCC_FT_XCFpo Then
            CB_FT_PhaseOnly.Checked = True
        Else
            CB_FT_PhaseOnly.Checked = False
        End If
        'If fitxcf then enable the panel
        If HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit Or HR_EBSD.TAB_DIC_IGCC_FT_XCFfit Then
            ' One fit-options panel serves both fit checkboxes. It is enabled when either fit flag
            ' is set, and the two fit handlers keep this rule.
            Panel_FitXCF_Options.Enabled = True
        Else
            Panel_FitXCF_Options.Enabled = False
        End If
        NUD_FitXCF_Threshold.Value = HR_EBSD.TAB_DIC_IGCC_FitXCF_Thr
        NUD_FitXCF_Increase.Value = HR_EBSD.TAB_DIC_IGCC_FitXCF_Inc
        ' Re-enables the handlers. Load also does this, so the flag ends True whichever way this
        ' method is reached.
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Copies every control back into HR_EBSD in one pass, using the reverse of Update_GUI's
    ''' mappings. Unlike Update_GUI it leaves EventsOn and the panels' enabled states alone.
    ''' </summary>
    Private Sub Read_GUI()

        ' IGCC
        HR_EBSD.TAB_DIC_IGCC_SizeMin = CBox_TAB_DIC_IGCC_SizeMin.SelectedItem
        If CB_TAB_DIC_IGCC_BP_Apply.Checked Then
            HR_EBSD.TAB_DIC_IGCC_BP_Apply = True
        Else
            HR_EBSD.TAB_DIC_IGCC_BP_Apply = False
        End If
        HR_EBSD.TAB_DIC_IGCC_BP_FHigh = NUD_BP_Freq_High.Value
        HR_EBSD.TAB_DIC_IGCC_BP_F_Low = NUD_BP_Freq_Low.Value
        HR_EBSD.TAB_DIC_IGCC_BP_WHigh = NUD_BP_HWHM_High.Value
        HR_EBSD.TAB_DIC_IGCC_BP_W_Low = NUD_BP__HWHM_Low.Value
        ' IGCC - FMT
        Select Case CBox_FMT_Window.SelectedItem
            ' A selection that matches none of these texts, or no selection, leaves the stored
            ' window code unchanged.
            Case "None"
                HR_EBSD.TAB_DIC_IGCC_FMT_WindowType = "NONE___"
            Case "Tukey"
                HR_EBSD.TAB_DIC_IGCC_FMT_WindowType = "TUKEY___"
            Case "Hanning"
                HR_EBSD.TAB_DIC_IGCC_FMT_WindowType = "HANNING_"
        End Select
        Select Case CBox_FMT_WindowDim.SelectedItem
            Case "All dimensions"
                HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_ALL"
            Case "Rows only"
                HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_ROW"
            Case "Columns only"
                HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_COL"
        End Select
        ' Decimal values from the NumericUpDown controls are assigned directly, with VB's implicit
        ' conversion to each member's type.
        HR_EBSD.TAB_DIC_IGCC_FMT_AngRange = NUD_FMT_AngRange.Value
        If CB_FMT_FitXCF.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit = False
        End If
        If CB_FMT_PhaseOnly.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FMT_XCFpo = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FMT_XCFpo = False
        End If
        If CB_FMT_Logpolar.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FMT_LogPol = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FMT_LogPol = False
        End If
        If CB_FMT_Row_Averaging.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FMT_RowAvg = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FMT_RowAvg = False
        End If
        If CB_FMT_Apply_Mask.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FMT_Mask = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FMT_Mask = False
        End If

        'FT
        Select Case CBox_FT_Window.SelectedItem
            Case "None"
                HR_EBSD.TAB_DIC_IGCC_FT_WindowType = "NONE___"
            Case "Tukey"
                HR_EBSD.TAB_DIC_IGCC_FT_WindowType = "TUKEY___"
            Case "Hanning"
                HR_EBSD.TAB_DIC_IGCC_FT_WindowType = "HANNING_"
        End Select
        Select Case CBox_FT_WindowDim.SelectedItem
            Case "All dimensions"
                HR_EBSD.TAB_DIC_IGCC_FT_WindowDim = "WINDOW_ALL"
            Case "Rows only"
                HR_EBSD.TAB_DIC_IGCC_FT_WindowDim = "WINDOW_ROW"
            Case "Columns only"
                HR_EBSD.TAB_DIC_IGCC_FT_WindowDim = "WINDOW_COL"
        End Select
        If CB_FT_FitXCF.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FT_XCFfit = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FT_XCFfit = False
        End If
        If CB_FT_PhaseOnly.Checked Then
            HR_EBSD.TAB_DIC_IGCC_FT_XCFpo = True
        Else
            HR_EBSD.TAB_DIC_IGCC_FT_XCFpo = False
        End If
        ' XCF fitting
        HR_EBSD.TAB_DIC_IGCC_FitXCF_Thr = NUD_FitXCF_Threshold.Value
        HR_EBSD.TAB_DIC_IGCC_FitXCF_Inc = NUD_FitXCF_Increase.Value
    End Sub

    ' SizeMin
    Private Sub CBox_TAB_DIC_IGCC_SizeMin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_IGCC_SizeMin.SelectedIndexChanged
        ' The selected item is the display string ("256", "512", …) and is stored through implicit
        ' conversion.
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_SizeMin = CBox_TAB_DIC_IGCC_SizeMin.SelectedItem
        End If
    End Sub
    Private Sub CB_TAB_DIC_IGCC_BP_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_IGCC_BP_Apply.CheckedChanged
        ' Besides storing the flag, keeps the band-pass panel's enabled state in step with the
        ' checkbox, the same rule Update_GUI applies on load.
        If EventsOn Then
            If CB_TAB_DIC_IGCC_BP_Apply.Checked Then
                HR_EBSD.TAB_DIC_IGCC_BP_Apply = True
                Panel_BandpassFilt.Enabled = True
            Else
                HR_EBSD.TAB_DIC_IGCC_BP_Apply = False
                Panel_BandpassFilt.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each numeric handler writes on every value change, so HR_EBSD always holds the latest number
    ''' while the dialog is open.
    ''' </summary>
    Private Sub NUD_BP_Freq_High_ValueChanged(sender As Object, e As EventArgs) Handles NUD_BP_Freq_High.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_BP_FHigh = NUD_BP_Freq_High.Value
        End If
    End Sub
    Private Sub NUD_BP_Freq_Low_ValueChanged(sender As Object, e As EventArgs) Handles NUD_BP_Freq_Low.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_BP_F_Low = NUD_BP_Freq_Low.Value
        End If
    End Sub
    Private Sub NUD_BP__HWHM_Low_ValueChanged(sender As Object, e As EventArgs) Handles NUD_BP__HWHM_Low.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_BP_W_Low = NUD_BP__HWHM_Low.Value
        End If
    End Sub
    Private Sub NUD_BP_HWHM_High_ValueChanged(sender As Object, e As EventArgs) Handles NUD_BP_HWHM_High.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_BP_WHigh = NUD_BP_HWHM_High.Value
        End If
    End Sub
    'FMT
    Private Sub CBox_FMT_Window_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_FMT_Window.SelectedIndexChanged
        ' Translates display text to the stored code. A text outside the three cases writes
        ' nothing.
        If EventsOn Then
            Select Case CBox_FMT_Window.SelectedItem
                Case "None"
                    HR_EBSD.TAB_DIC_IGCC_FMT_WindowType = "NONE___"
                Case "Tukey"
                    HR_EBSD.TAB_DIC_IGCC_FMT_WindowType = "TUKEY___"
                Case "Hanning"
                    HR_EBSD.TAB_DIC_IGCC_FMT_WindowType = "HANNING_"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same reverse mapping as Read_GUI uses for the FMT window dimension.
    ''' </summary>
    Private Sub CBox_FMT_WindowDim_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_FMT_WindowDim.SelectedIndexChanged
        If EventsOn Then
            Select Case CBox_FMT_WindowDim.SelectedItem
                Case "All dimensions"
                    HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_ALL"
                Case "Rows only"
                    HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_ROW"
                Case "Columns only"
                    HR_EBSD.TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_COL"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Stores the angular range right away; Update_GUI reads it back the next time the dialog
    ''' loads.
    ''' </summary>
    Private Sub NUD_FMT_AngRange_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FMT_AngRange.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_FMT_AngRange = NUD_FMT_AngRange.Value
        End If
    End Sub
    ''' <summary>
    ''' The checkbox maps one-to-one onto the stored flag.
    ''' </summary>
    Private Sub CB_FMT_Logpolar_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FMT_Logpolar.CheckedChanged
        If EventsOn Then
            If CB_FMT_Logpolar.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FMT_LogPol = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FMT_LogPol = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checking always enables the shared fit panel. Unchecking disables it only when the FT fit is
    ''' also off.
    ''' </summary>
    Private Sub CB_FMT_FitXCF_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FMT_FitXCF.CheckedChanged
        If EventsOn Then
            If CB_FMT_FitXCF.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit = True
                Panel_FitXCF_Options.Enabled = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit = False
                ' Reads the FT flag from HR_EBSD rather than from its checkbox. The two agree
                ' because the FT handler stores each change. Example: both fits on, then FMT
                ' unchecked, leaves the panel enabled because the FT flag is still True.
                If Not HR_EBSD.TAB_DIC_IGCC_FT_XCFfit Then
                    Panel_FitXCF_Options.Enabled = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the row-averaging choice with no effect on other controls.
    ''' </summary>
    Private Sub CB_FMT_Row_Averaging_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FMT_Row_Averaging.CheckedChanged
        If EventsOn Then
            If CB_FMT_Row_Averaging.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FMT_RowAvg = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FMT_RowAvg = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the mask choice alone; no panel depends on it.
    ''' </summary>
    Private Sub CB_FMT_Apply_Mask_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FMT_Apply_Mask.CheckedChanged
        If EventsOn Then
            If CB_FMT_Apply_Mask.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FMT_Mask = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FMT_Mask = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The FMT phase-only flag is kept apart from the FT phase-only flag below.
    ''' </summary>
    Private Sub CB_FMT_PhaseOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FMT_PhaseOnly.CheckedChanged
        If EventsOn Then
            If CB_FMT_PhaseOnly.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FMT_XCFpo = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FMT_XCFpo = False
            End If
        End If
    End Sub

    'FT
    Private Sub CBox_FT_Window_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_FT_Window.SelectedIndexChanged
        ' Same table as the FMT window handler, applied to the FT window code.
        If EventsOn Then
            Select Case CBox_FT_Window.SelectedItem
                Case "None"
                    HR_EBSD.TAB_DIC_IGCC_FT_WindowType = "NONE___"
                Case "Tukey"
                    HR_EBSD.TAB_DIC_IGCC_FT_WindowType = "TUKEY___"
                Case "Hanning"
                    HR_EBSD.TAB_DIC_IGCC_FT_WindowType = "HANNING_"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Reverse of Update_GUI's FT dimension mapping; unmatched text writes nothing.
    ''' </summary>
    Private Sub CBox_FT_WindowDim_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_FT_WindowDim.SelectedIndexChanged
        If EventsOn Then
            Select Case CBox_FT_WindowDim.SelectedItem
                Case "All dimensions"
                    HR_EBSD.TAB_DIC_IGCC_FT_WindowDim = "WINDOW_ALL"
                Case "Rows only"
                    HR_EBSD.TAB_DIC_IGCC_FT_WindowDim = "WINDOW_ROW"
                Case "Columns only"
                    HR_EBSD.TAB_DIC_IGCC_FT_WindowDim = "WINDOW_COL"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Symmetric to the FMT fit handler: the panel closes only when neither fit flag remains set.
    ''' </summary>
    Private Sub CB_FT_FitXCF_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FT_FitXCF.CheckedChanged
        If EventsOn Then
            If CB_FT_FitXCF.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FT_XCFfit = True
                Panel_FitXCF_Options.Enabled = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FT_XCFfit = False
                ' Example: with only FT fit on, unchecking it finds the FMT flag False and
                ' disables the panel.
                If Not HR_EBSD.TAB_DIC_IGCC_FMT_XCFfit Then
                    Panel_FitXCF_Options.Enabled = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the FT phase-only flag without changing any panel.
    ''' </summary>
    Private Sub CB_FT_PhaseOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FT_PhaseOnly.CheckedChanged
        If EventsOn Then
            If CB_FT_PhaseOnly.Checked Then
                HR_EBSD.TAB_DIC_IGCC_FT_XCFpo = True
            Else
                HR_EBSD.TAB_DIC_IGCC_FT_XCFpo = False
            End If
        End If
    End Sub

    'XCF fitting
    Private Sub NUD_FitXCF_Threshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FitXCF_Threshold.ValueChanged
        ' Threshold and increase are stored even while the fit panel is disabled; enabling only
        ' controls whether they can be edited.
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_FitXCF_Thr = NUD_FitXCF_Threshold.Value
        End If
    End Sub
    ''' <summary>
    ''' Same immediate write-back as the other numeric handlers.
    ''' </summary>
    Private Sub NUD_FitXCF_Increase_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FitXCF_Increase.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_DIC_IGCC_FitXCF_Inc = NUD_FitXCF_Increase.Value
        End If
    End Sub

    ' DRAG AND DROP WINDOW
    Dim NewPoint As Point = New Point
    ''' <summary>
    ''' Horizontal and vertical offset from the form's top-left corner to the cursor, taken at
    ''' mouse-down and used while dragging.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    ''' <summary>
    ''' Records where inside the form the header was grabbed, in screen coordinates. Example: form
    ''' at (200, 100) and cursor at (250, 110) gives leX = 50 and leY = 10.
    ''' </summary>
    Private Sub Panel_Form_Header_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub
    Private Sub Form_Header_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Moves only while the left button is held. The stored offset keeps the grab point under
        ' the cursor: with the example offsets, a cursor at (400, 300) puts the form at (350,
        ' 290).
        If e.Button = MouseButtons.Left Then
            NewPoint = MousePosition
            NewPoint.X -= leX
            NewPoint.Y -= leY
            MyBase.Location = NewPoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        ' Dispose after Close also releases the form when it was shown with ShowDialog, where
        ' Close only hides it.
        Me.Dispose()
    End Sub

End Class

' Lets the user edit the advanced pattern-mask thresholds held on HR_EBSD and see the result. On
' load, the stored values are copied into the numeric controls, and the panel for the current mask
' method is enabled. After that, each control's ValueChanged handler writes its value straight
' back to HR_EBSD as a Single. The EventsOn flag is shared by all handlers and is false while
' values are set from code, so those changes are not written back or handled again.
Imports TORVATRO.HR_EBSD

Public Class HR_EBSD_Advanced_Mask

    Dim EventsOn As Boolean = False
    Private NewPoint As New Point

#Region "Load / Exit / Moving"

    Private Sub HR_EBSD_Advanced_Mask_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Deactivate events
        EventsOn = False

        'Display at correct location
        Dim NewFormLocation As Point = HR_EBSD.Location
        ' Places this form 560 pixels right of and 410 pixels below the main HR_EBSD form's
        ' top-left corner.
        NewFormLocation.Offset(560, 410)
        Me.Location = NewFormLocation

        'Display type
        Select Case HR_EBSD.TAB_Pattern_Mask_IB_Method
            ' A method value other than these two leaves both panels as the designer set them.
            Case "MASK_TKDOA"
                Panel_Mode_TKDOA.Enabled = True
                Panel_Mode_THR.Enabled = False
            Case "MASK_THRES"
                Panel_Mode_TKDOA.Enabled = False
                Panel_Mode_THR.Enabled = True
        End Select

        'Display values
        NUD_TKD_Raw_Threshold.Value = HR_EBSD.TAB_Pattern_Mask_Adv_TKD_RawThr
        NUD_TKD_Filtered_Threshold.Value = HR_EBSD.TAB_Pattern_Mask_Adv_TKD_FiltThr
        NUD_TKD_PeakHeight_Threshold.Value = HR_EBSD.TAB_Pattern_Mask_Adv_TKD_PH_Thr
        NUD_Threshold_Min.Value = HR_EBSD.TAB_Pattern_Mask_Adv_Threshold_Min
        NUD_Threshold_Max.Value = HR_EBSD.TAB_Pattern_Mask_Adv_Threshold_Max

        'Alllow events
        EventsOn = True

    End Sub

#End Region

#Region "SI - Settings"

    Private Sub NUD_TKD_Raw_Threshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_Raw_Threshold.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_Pattern_Mask_Adv_TKD_RawThr = Convert.ToSingle(NUD_TKD_Raw_Threshold.Value)
        End If
    End Sub

    Private Sub NUD_TKD_Filtered_Threshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_Filtered_Threshold.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_Pattern_Mask_Adv_TKD_FiltThr = Convert.ToSingle(NUD_TKD_Filtered_Threshold.Value)
        End If
    End Sub

    Private Sub NUD_TKD_PeakHeight_Threshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_PeakHeight_Threshold.ValueChanged
        If EventsOn Then
            HR_EBSD.TAB_Pattern_Mask_Adv_TKD_PH_Thr = Convert.ToSingle(NUD_TKD_PeakHeight_Threshold.Value)
        End If
    End Sub

    Private Sub NUD_Threshold_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Threshold_Min.ValueChanged
        If EventsOn Then
            ' Setting Value below raises ValueChanged again, and clearing the flag first stops
            ' that nested call from clamping or storing a second time. The minimum is held at
            ' least 0.1 below the maximum: with a maximum of 5.0, typing 5.0 gives 4.9, while 3.0
            ' stays 3.0.
            EventsOn = False
            NUD_Threshold_Min.Value = Math.Min(Convert.ToDouble(NUD_Threshold_Min.Value), Convert.ToDouble(NUD_Threshold_Max.Value) - 0.1)
            EventsOn = True
            HR_EBSD.TAB_Pattern_Mask_Adv_Threshold_Min = Convert.ToSingle(NUD_Threshold_Min.Value)
        End If
    End Sub

    Private Sub NUD_Threshold_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Threshold_Max.ValueChanged
        If EventsOn Then
            EventsOn = False
            ' This mirrors the minimum handler and keeps the maximum at least 0.1 above the
            ' minimum: with a minimum of 2.0, typing 1.5 gives 2.1.
            NUD_Threshold_Max.Value = Math.Max(Convert.ToDouble(NUD_Threshold_Max.Value), Convert.ToDouble(NUD_Threshold_Min.Value) + 0.1)
            EventsOn = True
            HR_EBSD.TAB_Pattern_Mask_Adv_Threshold_Max = Convert.ToSingle(NUD_Threshold_Max.Value)
        End If
    End Sub

#End Region

#Region "GUI"

    Private Sub btn_Pattern_Refresh_Click(sender As Object, e As EventArgs) Handles btn_Pattern_Refresh.Click
        ' Redraws the pattern and projection centre view so the new thresholds can be checked.
        HR_EBSD.TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")
    End Sub

#End Region
    ''' <summary>
    ''' These hold the cursor's offset from the form's top-left corner, captured on mouse-down and
    ''' reused while dragging.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer

    Private Sub Panel_Form_Header_MouseDown(sender As Object, e As MouseEventArgs)
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Form_Header_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then ' if mouse button is pressed 
            ' Subtracting the stored offset keeps the same point of the header under the cursor as
            ' the form moves.
            NewPoint = Control.MousePosition
            NewPoint.X -= leX
            NewPoint.Y -= leY
            Me.Location = NewPoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        MyBase.Dispose()
    End Sub

End Class

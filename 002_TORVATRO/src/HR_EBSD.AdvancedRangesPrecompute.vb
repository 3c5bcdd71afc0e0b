' Keeps the advanced tab's range limits and absolute-value flags in step with their controls, and
' builds per-pixel difference maps from maps that are already loaded. Each NumericUpDown handler
' copies its control's value into a matching TAB_Adv_ field only while EventsOn is True, and only
' if the value keeps its min strictly below its max partner. A rejected value is overwritten by
' the field's stored value. The checkbox handlers copy Checked into Boolean fields under the same
' EventsOn guard. TAB_Adv___precmp_All_Maps runs Mappings___convert_angles over the source maps,
' then fills Single difference grids and matching "1"/"-1" sign grids sized Map_NbpixX by
' Map_NbpixY.
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' When EventsOn is False this handler changes nothing, so code can set the control without
    ''' touching TAB_Adv_FMT_SF__Min. The comparison is strict, so a min equal to the max is
    ''' rejected. Setting Value to the stored field raises ValueChanged again. Example: the field
    ''' holds 2, the max control shows 5, and the user enters 7. Since 7 &lt; 5 fails, the control
    ''' is reset to 2, and the re-entry stores 2 again because 2 &lt; 5.
    ''' </summary>
    Private Sub NUD_TAB_Adv_FMT_SF__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FMT_SF__Min.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FMT_SF__Min.Value < NUD_TAB_Adv_FMT_SF__Max.Value Then TAB_Adv_FMT_SF__Min = NUD_TAB_Adv_FMT_SF__Min.Value Else NUD_TAB_Adv_FMT_SF__Min.Value = TAB_Adv_FMT_SF__Min
        End If
    End Sub

    ''' <summary>
    ''' Same min rule as the SF pair, applied to the rZ controls: a value at or above the rZ max
    ''' control is replaced by the last accepted TAB_Adv_FMT_rZ__Min.
    ''' </summary>
    Private Sub NUD_TAB_Adv_FMT_rZ__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FMT_rZ__Min.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FMT_rZ__Min.Value < NUD_TAB_Adv_FMT_rZ__Max.Value Then TAB_Adv_FMT_rZ__Min = NUD_TAB_Adv_FMT_rZ__Min.Value Else NUD_TAB_Adv_FMT_rZ__Min.Value = TAB_Adv_FMT_rZ__Min
        End If
    End Sub

    ''' <summary>
    ''' Min guard for the FT PH pair. It compares against the max control's current Value, not the
    ''' stored max field.
    ''' </summary>
    Private Sub NUD_TAB_Adv_FT__PH__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FT__PH__Min.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FT__PH__Min.Value < NUD_TAB_Adv_FT__PH__Max.Value Then TAB_Adv_FT__PH__Min = NUD_TAB_Adv_FT__PH__Min.Value Else NUD_TAB_Adv_FT__PH__Min.Value = TAB_Adv_FT__PH__Min
        End If
    End Sub

    ''' <summary>
    ''' Min guard for the FT tX pair. A rejected entry restores the previous stored minimum, which
    ''' also re-triggers this handler.
    ''' </summary>
    Private Sub NUD_TAB_Adv_FT__tX__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FT__tX__Min.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FT__tX__Min.Value < NUD_TAB_Adv_FT__tX__Max.Value Then TAB_Adv_FT__tX__Min = NUD_TAB_Adv_FT__tX__Min.Value Else NUD_TAB_Adv_FT__tX__Min.Value = TAB_Adv_FT__tX__Min
        End If
    End Sub


    ''' <summary>
    ''' Max-side counterpart of the min handlers: the new max must be strictly greater than the min
    ''' control's value, or the control falls back to the stored TAB_Adv_Wij_IG__Max. Example: min
    ''' shows 1 and the stored max is 4; entering 1 fails 1 &gt; 1, so the control returns to 4.
    ''' </summary>
    Private Sub NUD_TAB_Adv_Wij_IG__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Wij_IG__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_Wij_IG__Max.Value > NUD_TAB_Adv_Wij_IG__Min.Value Then TAB_Adv_Wij_IG__Max = NUD_TAB_Adv_Wij_IG__Max.Value Else NUD_TAB_Adv_Wij_IG__Max.Value = TAB_Adv_Wij_IG__Max
        End If
    End Sub
    ''' <summary>
    ''' Max guard for the Dis IG pair, using the same strict comparison against the min control.
    ''' </summary>
    Private Sub NUD_TAB_Adv_Dis_IG__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Dis_IG__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_Dis_IG__Max.Value > NUD_TAB_Adv_Dis_IG__Min.Value Then TAB_Adv_Dis_IG__Max = NUD_TAB_Adv_Dis_IG__Max.Value Else NUD_TAB_Adv_Dis_IG__Max.Value = TAB_Adv_Dis_IG__Max
        End If
    End Sub
    ''' <summary>
    ''' Max guard for the hij IG pair.
    ''' </summary>
    Private Sub NUD_TAB_Adv_hij_IG__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_hij_IG__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_hij_IG__Max.Value > NUD_TAB_Adv_hij_IG__Min.Value Then TAB_Adv_hij_IG__Max = NUD_TAB_Adv_hij_IG__Max.Value Else NUD_TAB_Adv_hij_IG__Max.Value = TAB_Adv_hij_IG__Max
        End If
    End Sub

    ''' <summary>
    ''' Max guards for the SR group follow. Each compares only with its own min control, so pairs
    ''' are validated independently.
    ''' </summary>
    Private Sub NUD_TAB_Adv_Wij_SR__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Wij_SR__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_Wij_SR__Max.Value > NUD_TAB_Adv_Wij_SR__Min.Value Then TAB_Adv_Wij_SR__Max = NUD_TAB_Adv_Wij_SR__Max.Value Else NUD_TAB_Adv_Wij_SR__Max.Value = TAB_Adv_Wij_SR__Max
        End If
    End Sub
    Private Sub NUD_TAB_Adv_Eij_SR__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_Eij_SR__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_Eij_SR__Max.Value > NUD_TAB_Adv_Eij_SR__Min.Value Then TAB_Adv_Eij_SR__Max = NUD_TAB_Adv_Eij_SR__Max.Value Else NUD_TAB_Adv_Eij_SR__Max.Value = TAB_Adv_Eij_SR__Max
        End If
    End Sub
    Private Sub NUD_TAB_Adv_hij_SR__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_hij_SR__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_hij_SR__Max.Value > NUD_TAB_Adv_hij_SR__Min.Value Then TAB_Adv_hij_SR__Max = NUD_TAB_Adv_hij_SR__Max.Value Else NUD_TAB_Adv_hij_SR__Max.Value = TAB_Adv_hij_SR__Max
        End If
    End Sub

    ''' <summary>
    ''' Max guard for the IGvsSR Wij range. The stored field keeps the last value that passed the
    ''' strict check.
    ''' </summary>
    Private Sub NUD_TAB_Adv_IGvsSR__Wij_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_IGvsSR__Wij_Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_IGvsSR__Wij_Max.Value > NUD_TAB_Adv_IGvsSR__Wij_Min.Value Then TAB_Adv_IGvsSR__Wij_Max = NUD_TAB_Adv_IGvsSR__Wij_Max.Value Else NUD_TAB_Adv_IGvsSR__Wij_Max.Value = TAB_Adv_IGvsSR__Wij_Max
        End If
    End Sub
    ''' <summary>
    ''' Max guard for the IGvsSR Dis range.
    ''' </summary>
    Private Sub NUD_TAB_Adv_IGvsSR__Dis_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_IGvsSR__Dis_Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_IGvsSR__Dis_Max.Value > NUD_TAB_Adv_IGvsSR__Dis_Min.Value Then TAB_Adv_IGvsSR__Dis_Max = NUD_TAB_Adv_IGvsSR__Dis_Max.Value Else NUD_TAB_Adv_IGvsSR__Dis_Max.Value = TAB_Adv_IGvsSR__Dis_Max
        End If
    End Sub


    ''' <summary>
    ''' Max guards for the INDvsSR Wij and Dis ranges. They work like the IGvsSR ones.
    ''' </summary>
    Private Sub NUD_TAB_Adv_INDvsSR_Wij_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_INDvsSR_Wij_Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_INDvsSR_Wij_Max.Value > NUD_TAB_Adv_INDvsSR_Wij_Min.Value Then TAB_Adv_INDvsSR_Wij_Max = NUD_TAB_Adv_INDvsSR_Wij_Max.Value Else NUD_TAB_Adv_INDvsSR_Wij_Max.Value = TAB_Adv_INDvsSR_Wij_Max
        End If
    End Sub

    Private Sub NUD_TAB_Adv_INDvsSR_Dis_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_INDvsSR_Dis_Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_INDvsSR_Dis_Max.Value > NUD_TAB_Adv_INDvsSR_Dis_Min.Value Then TAB_Adv_INDvsSR_Dis_Max = NUD_TAB_Adv_INDvsSR_Dis_Max.Value Else NUD_TAB_Adv_INDvsSR_Dis_Max.Value = TAB_Adv_INDvsSR_Dis_Max
        End If
    End Sub




    ''' <summary>
    ''' Max guards for the FMT and FT pairs. These complete the min handlers above, so both ends of
    ''' each pair enforce min &lt; max.
    ''' </summary>
    Private Sub NUD_TAB_Adv_FMT_PH__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FMT_PH__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FMT_PH__Max.Value > NUD_TAB_Adv_FMT_PH__Min.Value Then TAB_Adv_FMT_PH__Max = NUD_TAB_Adv_FMT_PH__Max.Value Else NUD_TAB_Adv_FMT_PH__Max.Value = TAB_Adv_FMT_PH__Max
        End If
    End Sub
    Private Sub NUD_TAB_Adv_FMT_SF__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FMT_SF__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FMT_SF__Max.Value > NUD_TAB_Adv_FMT_SF__Min.Value Then TAB_Adv_FMT_SF__Max = NUD_TAB_Adv_FMT_SF__Max.Value Else NUD_TAB_Adv_FMT_SF__Max.Value = TAB_Adv_FMT_SF__Max
        End If
    End Sub
    Private Sub NUD_TAB_Adv_FMT_rZ__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FMT_rZ__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FMT_rZ__Max.Value > NUD_TAB_Adv_FMT_rZ__Min.Value Then TAB_Adv_FMT_rZ__Max = NUD_TAB_Adv_FMT_rZ__Max.Value Else NUD_TAB_Adv_FMT_rZ__Max.Value = TAB_Adv_FMT_rZ__Max
        End If
    End Sub


    Private Sub NUD_TAB_Adv_FT__PH__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FT__PH__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FT__PH__Max.Value > NUD_TAB_Adv_FT__PH__Min.Value Then TAB_Adv_FT__PH__Max = NUD_TAB_Adv_FT__PH__Max.Value Else NUD_TAB_Adv_FT__PH__Max.Value = TAB_Adv_FT__PH__Max
        End If
    End Sub
    Private Sub NUD_TAB_Adv_FT__tX__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Adv_FT__tX__Max.ValueChanged
        If EventsOn = True Then
            If NUD_TAB_Adv_FT__tX__Max.Value > NUD_TAB_Adv_FT__tX__Min.Value Then TAB_Adv_FT__tX__Max = NUD_TAB_Adv_FT__tX__Max.Value Else NUD_TAB_Adv_FT__tX__Max.Value = TAB_Adv_FT__tX__Max
        End If
    End Sub

    ''' <summary>
    ''' Copies the checkbox state into TAB_Adv_IGvsSR__Wij_CSd_Abs. While EventsOn is False, the
    ''' field keeps its old value even if the box changes.
    ''' </summary>
    Private Sub CB_TAB_Adv_IGvsSR__Wij_CSd_Abs_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Checked Then TAB_Adv_IGvsSR__Wij_CSd_Abs = True Else TAB_Adv_IGvsSR__Wij_CSd_Abs = False
        End If
    End Sub
    Private Sub CB_TAB_Adv_IGvsSR__Dis_____Abs_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_IGvsSR__Dis_____Abs.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Adv_IGvsSR__Dis_____Abs.Checked Then TAB_Adv_IGvsSR__Dis_____Abs = True Else TAB_Adv_IGvsSR__Dis_____Abs = False
        End If
    End Sub
    ''' <summary>
    ''' Same mirroring for the INDvsSR flags: the field is True exactly when the box is checked at
    ''' the moment the event is handled with EventsOn on.
    ''' </summary>
    Private Sub CB_TAB_Adv_INDvsSR_Wij_CS1_Abs_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Checked Then TAB_Adv_INDvsSR_Wij_CS1_Abs = True Else TAB_Adv_INDvsSR_Wij_CS1_Abs = False
        End If
    End Sub
    Private Sub CB_TAB_Adv_INDvsSR_Dis_____Abs_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Adv_INDvsSR_Dis_____Abs.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Adv_INDvsSR_Dis_____Abs.Checked Then TAB_Adv_INDvsSR_Dis_____Abs = True Else TAB_Adv_INDvsSR_Dis_____Abs = False
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds every derived map from scratch: each output grid is reallocated, so earlier results
    ''' are dropped and their unite is cleared to "". Every source map's lesdonneesdelamap must
    ''' already be at least Map_NbpixX by Map_NbpixY, since the loops index them with those bounds.
    ''' </summary>
    Private Sub TAB_Adv___precmp_All_Maps()

        ' These six calls process the IG CSd maps and the plain CSd maps before any of them is
        ' read below, always with an empty unit string.
        Mappings___convert_angles(Map___W32_IG____CSd, "")
        Mappings___convert_angles(Map___W13_IG____CSd, "")
        Mappings___convert_angles(Map___W21_IG____CSd, "")
        Mappings___convert_angles(Map___W32_______CSd, "")
        Mappings___convert_angles(Map___W13_______CSd, "")
        Mappings___convert_angles(Map___W21_______CSd, "")

        ' The CS1 set: plain maps and Index maps that are paired in the subtraction loop below.
        Mappings___convert_angles(Map___W32_______CS1, "")
        Mappings___convert_angles(Map___W13_______CS1, "")
        Mappings___convert_angles(Map___W21_______CS1, "")
        Mappings___convert_angles(Map___W32_Index_CS1, "")
        Mappings___convert_angles(Map___W13_Index_CS1, "")
        Mappings___convert_angles(Map___W21_Index_CS1, "")


        ' Deso_IG must be a fresh array, because Mappings___cmp_Disor_and_Axes_from_Wij_RAD
        ' receives the array object and fills it. It is computed from the three IG CSd W maps
        ' after they have gone through Mappings___convert_angles above.
        Mappings___convert_angles(Map___Deso_________, "")
        Mappings___convert_angles(Map___Deso_Indexing, "")
        Map___Deso_IG______.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map___Deso_IG______.unite = ""
        Mappings___cmp_Disor_and_Axes_from_Wij_RAD(Map___Deso_IG______.lesdonneesdelamap, Map___W32_IG____CSd.lesdonneesdelamap, Map___W13_IG____CSd.lesdonneesdelamap, Map___W21_IG____CSd.lesdonneesdelamap)


        ' Allocates the six Single difference grids. Each grid is overwritten at every pixel in
        ' the loop that follows.
        Map_IGvsSR__W32_CSd.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_IGvsSR__W32_CSd.unite = ""
        Map_IGvsSR__W13_CSd.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_IGvsSR__W13_CSd.unite = ""
        Map_IGvsSR__W21_CSd.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_IGvsSR__W21_CSd.unite = ""

        Map_INDvsSR_W32_CS1.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_W32_CS1.unite = ""
        Map_INDvsSR_W13_CS1.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_W13_CS1.unite = ""
        Map_INDvsSR_W21_CS1.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_W21_CS1.unite = ""


        ' The String grids hold only the sign of the matching difference, one entry per pixel.
        Map_IGvsSR__W32_CSd.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_IGvsSR__W13_CSd.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_IGvsSR__W21_CSd.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}

        Map_INDvsSR_W32_CS1.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_W13_CS1.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_W21_CS1.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}


        ' A single pass over the grid fills all six differences and their signs. If Map_NbpixX or
        ' Map_NbpixY is 0, the arrays are empty and the loop body never runs.
        For pixx As Integer = 0 To Map_NbpixX - 1
            For pixy As Integer = 0 To Map_NbpixY - 1

                ' IGvsSR differences are the IG CSd value minus the plain CSd value at the same
                ' pixel. Example: 0.3 minus 0.5 gives -0.2.
                Map_IGvsSR__W32_CSd.lesdonneesdelamap(pixx, pixy) = Map___W32_IG____CSd.lesdonneesdelamap(pixx, pixy) - Map___W32_______CSd.lesdonneesdelamap(pixx, pixy)
                Map_IGvsSR__W13_CSd.lesdonneesdelamap(pixx, pixy) = Map___W13_IG____CSd.lesdonneesdelamap(pixx, pixy) - Map___W13_______CSd.lesdonneesdelamap(pixx, pixy)
                Map_IGvsSR__W21_CSd.lesdonneesdelamap(pixx, pixy) = Map___W21_IG____CSd.lesdonneesdelamap(pixx, pixy) - Map___W21_______CSd.lesdonneesdelamap(pixx, pixy)

                ' INDvsSR differences are the Index CS1 value minus the plain CS1 value.
                Map_INDvsSR_W32_CS1.lesdonneesdelamap(pixx, pixy) = Map___W32_Index_CS1.lesdonneesdelamap(pixx, pixy) - Map___W32_______CS1.lesdonneesdelamap(pixx, pixy)
                Map_INDvsSR_W13_CS1.lesdonneesdelamap(pixx, pixy) = Map___W13_Index_CS1.lesdonneesdelamap(pixx, pixy) - Map___W13_______CS1.lesdonneesdelamap(pixx, pixy)
                Map_INDvsSR_W21_CS1.lesdonneesdelamap(pixx, pixy) = Map___W21_Index_CS1.lesdonneesdelamap(pixx, pixy) - Map___W21_______CS1.lesdonneesdelamap(pixx, pixy)

                ' Zero counts as positive and gives "1". A NaN difference fails >= 0 and gives
                ' "-1". The earlier example of -0.2 gives "-1".
                If Map_IGvsSR__W32_CSd.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_IGvsSR__W32_CSd.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_IGvsSR__W32_CSd.lesdonneesdelamap2(pixx, pixy) = "-1"
                If Map_IGvsSR__W13_CSd.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_IGvsSR__W13_CSd.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_IGvsSR__W13_CSd.lesdonneesdelamap2(pixx, pixy) = "-1"
                If Map_IGvsSR__W21_CSd.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_IGvsSR__W21_CSd.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_IGvsSR__W21_CSd.lesdonneesdelamap2(pixx, pixy) = "-1"

                If Map_INDvsSR_W32_CS1.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_INDvsSR_W32_CS1.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_INDvsSR_W32_CS1.lesdonneesdelamap2(pixx, pixy) = "-1"
                If Map_INDvsSR_W13_CS1.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_INDvsSR_W13_CS1.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_INDvsSR_W13_CS1.lesdonneesdelamap2(pixx, pixy) = "-1"
                If Map_INDvsSR_W21_CS1.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_INDvsSR_W21_CS1.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_INDvsSR_W21_CS1.lesdonneesdelamap2(pixx, pixy) = "-1"

            Next
        Next


        ' The disorientation differences need Map___Deso_IG______, so they are built only after it
        ' has been filled above.
        Map_IGvsSR__Dis____.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_IGvsSR__Dis____.unite = ""
        Map_INDvsSR_Dis____.lesdonneesdelamap = New Single(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_Dis____.unite = ""

        Map_IGvsSR__Dis____.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}
        Map_INDvsSR_Dis____.lesdonneesdelamap2 = New String(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1) {}

        ' Second pass, with the same bounds as the first loop.
        For pixx As Integer = 0 To Map_NbpixX - 1
            For pixy As Integer = 0 To Map_NbpixY - 1
                ' Both differences subtract the same Map___Deso_________ baseline, so the two
                ' results can be compared directly.
                Map_IGvsSR__Dis____.lesdonneesdelamap(pixx, pixy) = Map___Deso_IG______.lesdonneesdelamap(pixx, pixy) - Map___Deso_________.lesdonneesdelamap(pixx, pixy)
                Map_INDvsSR_Dis____.lesdonneesdelamap(pixx, pixy) = Map___Deso_Indexing.lesdonneesdelamap(pixx, pixy) - Map___Deso_________.lesdonneesdelamap(pixx, pixy)

                ' Same sign rule as the W maps: "1" for zero or above, "-1" otherwise.
                If Map_IGvsSR__Dis____.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_IGvsSR__Dis____.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_IGvsSR__Dis____.lesdonneesdelamap2(pixx, pixy) = "-1"
                If Map_INDvsSR_Dis____.lesdonneesdelamap(pixx, pixy) >= 0 Then Map_INDvsSR_Dis____.lesdonneesdelamap2(pixx, pixy) = "1" Else Map_INDvsSR_Dis____.lesdonneesdelamap2(pixx, pixy) = "-1"

            Next
        Next

    End Sub


End Class

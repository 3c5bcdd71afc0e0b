' Keeps the results tab's plot settings in step with its controls: each handler copies a control's
' new value into a matching class-level field, or rejects it and puts the control back. Min and
' max spinners must form a strictly increasing pair; several GND spinners show a mantissa that is
' scaled by a per-quantity power of ten before the comparison. Range handlers may then call
' TAB_Res___Update_GUI___Units_and_MinMax with a category ("GND", "ANGLE" or "STRESS"). Colorbar,
' colour, checkbox and radio handlers store display choices, and the exclusion handlers also raise
' TAB_Res_PlotOpt_Exclu_Update. Every handler does nothing while EventsOn is False.
Imports Accord.Video.FFMPEG
Imports LiveCharts.Wpf


Partial Public Class HR_EBSD
    Inherits Form


#Region "GUI_UPDATE : In 'TAB_Res' tab"

#Region "Units, colorbars & MinMax values"

    '#########################################################################################################
    '###########################  HR-EBSD CALCULATED SEGMENTS MECHANICS   ####################################
    '#########################################################################################################

#Region "GND_Curv : Conversion factor in GND_Density"

    ''' <summary>
    ''' The spinner holds only a mantissa, and the stored minimum is that value times
    ''' 10^TAB_Res_GNDcurv_Pwr. For example, with a power of 14, a min spinner of 2 and a max
    ''' spinner of 5 give 2E14 &lt; 5E14, so 2E14 is stored.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDcurv_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDcurv_Min.ValueChanged
        ' While EventsOn is False, a change to the control writes nothing back and triggers no
        ' refresh. Code that loads controls from the fields must turn it off first, or every
        ' assignment would run this check.
        If EventsOn = True Then 'If false, then we avoid call to this events
            ' NumericUpDown.Value is Decimal and 10 ^ gives a Double, so the product is a Double
            ' that is narrowed to Single here.
            Dim value_min As Single = NUD_TAB_Res_GNDcurv_Min.Value * 10 ^ (TAB_Res_GNDcurv_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GNDcurv_Max.Value * 10 ^ (TAB_Res_GNDcurv_Pwr)
            ' The comparison is strict, so a min equal to the max is rejected just like a min
            ' above it, and a zero-width range is never stored.
            If (value_min < value_max) Then
                TAB_Res_GNDcurv_Min = value_min
            Else
                ' The stored minimum is divided by the same power to get back to spinner units.
                ' Setting Value raises ValueChanged again, and that nested call compares the
                ' restored minimum against the max.
                NUD_TAB_Res_GNDcurv_Min.Value = TAB_Res_GNDcurv_Min / 10 ^ (TAB_Res_GNDcurv_Pwr)
            End If
            ' The refresh runs whether the new value was accepted or rolled back, so the displayed
            ' units and limits always follow the current state.
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Works like the GNDcurv minimum handler but uses TAB_Res_GNDcurl_Pwr, so each quantity keeps
    ''' its own scaling.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDcurl_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDcurl_Min.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDcurl_Min.Value * 10 ^ (TAB_Res_GNDcurl_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GNDcurl_Max.Value * 10 ^ (TAB_Res_GNDcurl_Pwr)
            If (value_min < value_max) Then
                TAB_Res_GNDcurl_Min = value_min
            Else
                NUD_TAB_Res_GNDcurl_Min.Value = TAB_Res_GNDcurl_Min / 10 ^ (TAB_Res_GNDcurl_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Same scaled strict check for the GNDnorm range, using its own power of ten.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDnorm_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDnorm_Min.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDnorm_Min.Value * 10 ^ (TAB_Res_GNDnorm_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GNDnorm_Max.Value * 10 ^ (TAB_Res_GNDnorm_Pwr)
            If (value_min < value_max) Then
                TAB_Res_GNDnorm_Min = value_min
            Else
                NUD_TAB_Res_GNDnorm_Min.Value = TAB_Res_GNDnorm_Min / 10 ^ (TAB_Res_GNDnorm_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

#End Region

#Region "GND_Iter : Conversion factor in GND_Density"

    ''' <summary>
    ''' Iteration and residual ranges are not scaled: the Decimal spinner values are compared
    ''' directly and stored as they are. These handlers make no units refresh call.
    ''' </summary>
    Private Sub NUD_TAB_Res_NbIter__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_NbIter__Min.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_NbIter__Min.Value < NUD_TAB_Res_NbIter__Max.Value) Then
                TAB_Res_NbIter__Min = NUD_TAB_Res_NbIter__Min.Value
            Else
                NUD_TAB_Res_NbIter__Min.Value = TAB_Res_NbIter__Min
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts the new minimum only if it is strictly below the current max spinner; otherwise the
    ''' last stored minimum is written back to the control.
    ''' </summary>
    Private Sub NUD_TAB_Res_RsdIni__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_RsdIni__Min.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_RsdIni__Min.Value < NUD_TAB_Res_RsdIni__Max.Value) Then
                TAB_Res_RsdIni__Min = NUD_TAB_Res_RsdIni__Min.Value
            Else
                NUD_TAB_Res_RsdIni__Min.Value = TAB_Res_RsdIni__Min
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same unscaled rule for the final residual range.
    ''' </summary>
    Private Sub NUD_TAB_Res_RsdFin__Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_RsdFin__Min.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_RsdFin__Min.Value < NUD_TAB_Res_RsdFin__Max.Value) Then
                TAB_Res_RsdFin__Min = NUD_TAB_Res_RsdFin__Min.Value
            Else
                NUD_TAB_Res_RsdFin__Min.Value = TAB_Res_RsdFin__Min
            End If
        End If
    End Sub

#End Region

#Region "GND_2D : Conversion factor in GND_Density"

    ''' <summary>
    ''' Angle ranges are unscaled, but an accepted or rejected change still refreshes the GUI under
    ''' the "ANGLE" category.
    ''' </summary>
    Private Sub NUD_TAB_Res_Wij_IND_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Wij_IND_Min.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Wij_IND_Min.Value < NUD_TAB_Res_Wij_IND_Max.Value) Then
                TAB_Res_Wij_IND_Min = NUD_TAB_Res_Wij_IND_Min.Value
            Else
                NUD_TAB_Res_Wij_IND_Min.Value = TAB_Res_Wij_IND_Min
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub
    ''' <summary>
    ''' Same unscaled strict check as the Wij_IND minimum, also refreshing under "ANGLE".
    ''' </summary>
    Private Sub NUD_TAB_Res_DesoIND_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_DesoIND_Min.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_DesoIND_Min.Value < NUD_TAB_Res_DesoIND_Max.Value) Then
                TAB_Res_DesoIND_Min = NUD_TAB_Res_DesoIND_Min.Value
            Else
                NUD_TAB_Res_DesoIND_Min.Value = TAB_Res_DesoIND_Min
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub

    ''' <summary>
    ''' Scaled by TAB_Res_GND_IND_Pwr before comparing, so the stored field is in full units while
    ''' the spinner shows only the mantissa.
    ''' </summary>
    Private Sub NUD_TAB_Res_GND_IND_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GND_IND_Min.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GND_IND_Min.Value * 10 ^ (TAB_Res_GND_IND_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GND_IND_Max.Value * 10 ^ (TAB_Res_GND_IND_Pwr)
            If (value_min < value_max) Then
                TAB_Res_GND_IND_Min = value_min
            Else
                NUD_TAB_Res_GND_IND_Min.Value = TAB_Res_GND_IND_Min / 10 ^ (TAB_Res_GND_IND_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Same scaled rule for the GNDnoIND range, with its own power field.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDnoINDMin_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDnoINDMin.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDnoINDMin.Value * 10 ^ (TAB_Res_GNDnoINDPwr)
            Dim value_max As Single = NUD_TAB_Res_GNDnoINDMax.Value * 10 ^ (TAB_Res_GNDnoINDPwr)
            If (value_min < value_max) Then
                TAB_Res_GNDnoINDMin = value_min
            Else
                NUD_TAB_Res_GNDnoINDMin.Value = TAB_Res_GNDnoINDMin / 10 ^ (TAB_Res_GNDnoINDPwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub


    ''' <summary>
    ''' Each max handler mirrors a min handler: the new max must be strictly greater than the
    ''' current min spinner, or the stored max is restored.
    ''' </summary>
    Private Sub NUD_TAB_Res_Wij_____Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Wij_____Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Wij_____Max.Value > NUD_TAB_Res_Wij_____Min.Value) Then
                TAB_Res_Wij_____Max = NUD_TAB_Res_Wij_____Max.Value
            Else
                NUD_TAB_Res_Wij_____Max.Value = TAB_Res_Wij_____Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub
    ''' <summary>
    ''' Unscaled strict check for the Deso range, followed by an "ANGLE" refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_Deso____Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Deso____Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Deso____Max.Value > NUD_TAB_Res_Deso____Min.Value) Then
                TAB_Res_Deso____Max = NUD_TAB_Res_Deso____Max.Value
            Else
                NUD_TAB_Res_Deso____Max.Value = TAB_Res_Deso____Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub

    ''' <summary>
    ''' Strain ranges are stored without any refresh call.
    ''' </summary>
    Private Sub NUD_TAB_Res_Eij_____Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Eij_____Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Eij_____Max.Value > NUD_TAB_Res_Eij_____Min.Value) Then
                TAB_Res_Eij_____Max = NUD_TAB_Res_Eij_____Max.Value
            Else
                NUD_TAB_Res_Eij_____Max.Value = TAB_Res_Eij_____Max
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same unscaled rule as the Eij maximum, with no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_EeqVM___Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_EeqVM___Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_EeqVM___Max.Value > NUD_TAB_Res_EeqVM___Min.Value) Then
                TAB_Res_EeqVM___Max = NUD_TAB_Res_EeqVM___Max.Value
            Else
                NUD_TAB_Res_EeqVM___Max.Value = TAB_Res_EeqVM___Max
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stress ranges refresh under the "STRESS" category after every accepted or rejected change.
    ''' </summary>
    Private Sub NUD_TAB_Res_Sij_____Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Sij_____Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Sij_____Max.Value > NUD_TAB_Res_Sij_____Min.Value) Then
                TAB_Res_Sij_____Max = NUD_TAB_Res_Sij_____Max.Value
            Else
                NUD_TAB_Res_Sij_____Max.Value = TAB_Res_Sij_____Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
        End If
    End Sub

    ''' <summary>
    ''' Unscaled strict check, then a "STRESS" refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_SeqVM___Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_SeqVM___Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_SeqVM___Max.Value > NUD_TAB_Res_SeqVM___Min.Value) Then
                TAB_Res_SeqVM___Max = NUD_TAB_Res_SeqVM___Max.Value
            Else
                NUD_TAB_Res_SeqVM___Max.Value = TAB_Res_SeqVM___Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
        End If
    End Sub

    ''' <summary>
    ''' Unscaled strict check, then a "STRESS" refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_Shydro__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Shydro__Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Shydro__Max.Value > NUD_TAB_Res_Shydro__Min.Value) Then
                TAB_Res_Shydro__Max = NUD_TAB_Res_Shydro__Max.Value
            Else
                NUD_TAB_Res_Shydro__Max.Value = TAB_Res_Shydro__Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
        End If
    End Sub

    ''' <summary>
    ''' Energy range: strict check only, no refresh call.
    ''' </summary>
    Private Sub NUD_TAB_Res_Energy__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Energy__Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Energy__Max.Value > NUD_TAB_Res_Energy__Min.Value) Then
                TAB_Res_Energy__Max = NUD_TAB_Res_Energy__Max.Value
            Else
                NUD_TAB_Res_Energy__Max.Value = TAB_Res_Energy__Max
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both spinners are scaled by the same power, so the order test holds in full units. For
    ''' example, with a power of 12 and a min of 3, entering a max of 1 gives 1E12, which is not
    ''' above 3E12, so the spinner is reset to TAB_Res_GND_____Max / 1E12.
    ''' </summary>
    Private Sub NUD_TAB_Res_GND_____Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GND_____Max.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GND_____Min.Value * 10 ^ (TAB_Res_GND_____Pwr)
            Dim value_max As Single = NUD_TAB_Res_GND_____Max.Value * 10 ^ (TAB_Res_GND_____Pwr)
            If (value_max > value_min) Then
                TAB_Res_GND_____Max = value_max
            Else
                NUD_TAB_Res_GND_____Max.Value = TAB_Res_GND_____Max / 10 ^ (TAB_Res_GND_____Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Scaled max check for GNDcurv, paired with the min handler above through TAB_Res_GNDcurv_Pwr.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDcurv_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDcurv_Max.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDcurv_Min.Value * 10 ^ (TAB_Res_GNDcurv_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GNDcurv_Max.Value * 10 ^ (TAB_Res_GNDcurv_Pwr)
            If (value_max > value_min) Then
                TAB_Res_GNDcurv_Max = value_max
            Else
                NUD_TAB_Res_GNDcurv_Max.Value = TAB_Res_GNDcurv_Max / 10 ^ (TAB_Res_GNDcurv_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Scaled max check for GNDcurl using TAB_Res_GNDcurl_Pwr.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDcurl_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDcurl_Max.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDcurl_Min.Value * 10 ^ (TAB_Res_GNDcurl_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GNDcurl_Max.Value * 10 ^ (TAB_Res_GNDcurl_Pwr)
            If (value_max > value_min) Then
                TAB_Res_GNDcurl_Max = value_max
            Else
                NUD_TAB_Res_GNDcurl_Max.Value = TAB_Res_GNDcurl_Max / 10 ^ (TAB_Res_GNDcurl_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Scaled max check for GNDnorm using TAB_Res_GNDnorm_Pwr.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDnorm_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDnorm_Max.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDnorm_Min.Value * 10 ^ (TAB_Res_GNDnorm_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GNDnorm_Max.Value * 10 ^ (TAB_Res_GNDnorm_Pwr)
            If (value_max > value_min) Then
                TAB_Res_GNDnorm_Max = value_max
            Else
                NUD_TAB_Res_GNDnorm_Max.Value = TAB_Res_GNDnorm_Max / 10 ^ (TAB_Res_GNDnorm_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

#End Region

#Region "GND_Iter : Conversion factor in GND_Density"

    ''' <summary>
    ''' Unscaled max for the iteration count, compared as Decimal; no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_NbIter__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_NbIter__Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_NbIter__Max.Value > NUD_TAB_Res_NbIter__Min.Value) Then
                TAB_Res_NbIter__Max = NUD_TAB_Res_NbIter__Max.Value
            Else
                NUD_TAB_Res_NbIter__Max.Value = TAB_Res_NbIter__Max
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unscaled max for the initial residual; no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_RsdIni__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_RsdIni__Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_RsdIni__Max.Value > NUD_TAB_Res_RsdIni__Min.Value) Then
                TAB_Res_RsdIni__Max = NUD_TAB_Res_RsdIni__Max.Value
            Else
                NUD_TAB_Res_RsdIni__Max.Value = TAB_Res_RsdIni__Max
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unscaled max for the final residual; no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_RsdFin__Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_RsdFin__Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_RsdFin__Max.Value > NUD_TAB_Res_RsdFin__Min.Value) Then
                TAB_Res_RsdFin__Max = NUD_TAB_Res_RsdFin__Max.Value
            Else
                NUD_TAB_Res_RsdFin__Max.Value = TAB_Res_RsdFin__Max
            End If
        End If
    End Sub

#End Region

#Region "GND_2D : Conversion factor in GND_Density"

    ''' <summary>
    ''' Unscaled angle maximum, then an "ANGLE" refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_Wij_IND_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_Wij_IND_Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_Wij_IND_Max.Value > NUD_TAB_Res_Wij_IND_Min.Value) Then
                TAB_Res_Wij_IND_Max = NUD_TAB_Res_Wij_IND_Max.Value
            Else
                NUD_TAB_Res_Wij_IND_Max.Value = TAB_Res_Wij_IND_Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub
    ''' <summary>
    ''' Same as the Wij_IND maximum, for DesoIND.
    ''' </summary>
    Private Sub NUD_TAB_Res_DesoIND_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_DesoIND_Max.ValueChanged
        If EventsOn = True Then
            If (NUD_TAB_Res_DesoIND_Max.Value > NUD_TAB_Res_DesoIND_Min.Value) Then
                TAB_Res_DesoIND_Max = NUD_TAB_Res_DesoIND_Max.Value
            Else
                NUD_TAB_Res_DesoIND_Max.Value = TAB_Res_DesoIND_Max
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub

    ''' <summary>
    ''' Scaled by TAB_Res_GND_IND_Pwr, then a "GND" refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_GND_IND_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GND_IND_Max.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GND_IND_Min.Value * 10 ^ (TAB_Res_GND_IND_Pwr)
            Dim value_max As Single = NUD_TAB_Res_GND_IND_Max.Value * 10 ^ (TAB_Res_GND_IND_Pwr)
            If (value_max > value_min) Then
                TAB_Res_GND_IND_Max = value_max
            Else
                NUD_TAB_Res_GND_IND_Max.Value = TAB_Res_GND_IND_Max / 10 ^ (TAB_Res_GND_IND_Pwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

    ''' <summary>
    ''' Scaled by TAB_Res_GNDnoINDPwr, then a "GND" refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_GNDnoINDMax_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_GNDnoINDMax.ValueChanged
        If EventsOn = True Then
            Dim value_min As Single = NUD_TAB_Res_GNDnoINDMin.Value * 10 ^ (TAB_Res_GNDnoINDPwr)
            Dim value_max As Single = NUD_TAB_Res_GNDnoINDMax.Value * 10 ^ (TAB_Res_GNDnoINDPwr)
            If (value_max > value_min) Then
                TAB_Res_GNDnoINDMax = value_max
            Else
                NUD_TAB_Res_GNDnoINDMax.Value = TAB_Res_GNDnoINDMax / 10 ^ (TAB_Res_GNDnoINDPwr)
            End If
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

#End Region


#End Region


#Region "Colorbar & TALLAZA options"

    ''' <summary>
    ''' Exchanges data with the Colorbars form through the shared variables lacolorbaractuelle (set
    ''' as input) and lacolorbar (read as output).
    ''' </summary>
    Private Sub Btn_TAB_Res_PlotOpt_Colorbar_Pos_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Res_PlotOpt_Colorbar_Pos.Click
        If EventsOn = True Then
            ' Must be set before ShowDialog so that the dialog starts from the colorbar already in
            ' use for positive-only data.
            lacolorbaractuelle = TAB_Res_PlotOpt_Colorbar_Pos
            ' ShowDialog is modal, so the next line runs only after the dialog has closed.
            Colorbars.ShowDialog()
            ' Takes whatever is in lacolorbar once the dialog closes, without checking how it was
            ' closed.
            TAB_Res_PlotOpt_Colorbar_Pos = lacolorbar
            ' The button shows the chosen colorbar's horizontal image as a preview.
            Btn_TAB_Res_PlotOpt_Colorbar_Pos.BackgroundImage = TAB_Res_PlotOpt_Colorbar_Pos.Image_Colorbar_H
        End If
    End Sub
    ''' <summary>
    ''' Same handshake as the positive colorbar, but for the colorbar used on data with both signs.
    ''' </summary>
    Private Sub Btn_TAB_Res_PlotOpt_Colorbar_PosNeg_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.Click
        If EventsOn = True Then
            lacolorbaractuelle = TAB_Res_PlotOpt_Colorbar_PosNeg
            Colorbars.ShowDialog()
            TAB_Res_PlotOpt_Colorbar_PosNeg = lacolorbar
            Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.BackgroundImage = TAB_Res_PlotOpt_Colorbar_PosNeg.Image_Colorbar_H
        End If
    End Sub
    ''' <summary>
    ''' Only records the flag; nothing is redrawn here.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_Logscale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_Logscale.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_Logscale.Checked = True Then
                TAB_Res_PlotOpt_Logscale = True
            Else
                TAB_Res_PlotOpt_Logscale = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only stores whether TALLAZA drawing is on; its colour and thickness are kept separately
    ''' below.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_TALLAZA_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_TALLAZA.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_TALLAZA.Checked = True Then
                TAB_Res_PlotOpt_TALLAZA = True
            Else
                TAB_Res_PlotOpt_TALLAZA = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The colour and the button preview change only when the dialog returns OK; on cancel the
    ''' previous colour stays.
    ''' </summary>
    Private Sub Btn_TAB_Res_PlotOpt_TALLAZA_Color_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Res_PlotOpt_TALLAZA_Color.Click
        If EventsOn = True Then
            Dim Output As DialogResult = ColorDialog_HR_EBSD.ShowDialog()
            If Output = System.Windows.Forms.DialogResult.OK Then
                TAB_Res_PlotOpt_TALLAZA_Color = ColorDialog_HR_EBSD.Color
                Btn_TAB_Res_PlotOpt_TALLAZA_Color.BackColor = TAB_Res_PlotOpt_TALLAZA_Color
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies the Decimal spinner value into the thickness field with no range check beyond the
    ''' control's own limits.
    ''' </summary>
    Private Sub NUD_TAB_Res_PlotOpt_TALLAZA_Thick_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_PlotOpt_TALLAZA_Thick.ValueChanged
        If EventsOn = True Then
            TAB_Res_PlotOpt_TALLAZA_Thick = NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides storing the flag, this enables or disables the whole panel of reference-marker
    ''' options, so those controls can't be edited while markers are hidden.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_ShowRef_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_ShowRef.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_ShowRef.Checked = True Then
                TAB_Res_PlotOpt_ShowRef = True
                Panel_TAB_Res_PlotOpt_ShowRefOpt.Enabled = True
            Else
                TAB_Res_PlotOpt_ShowRef = False
                Panel_TAB_Res_PlotOpt_ShowRefOpt.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores whether reference IDs are shown; no redraw is triggered.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_RefID_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_RefID.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_RefID.Checked = True Then
                TAB_Res_PlotOpt_RefID = True
            Else
                TAB_Res_PlotOpt_RefID = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handled on Click rather than CheckedChanged. The Checked test means that only a button that
    ''' ended up checked writes its method string.
    ''' </summary>
    Private Sub RB_TAB_Res_PlotOpt_RefColor_Auto_Click(sender As Object, e As EventArgs) Handles RB_TAB_Res_PlotOpt_RefColor_Auto.Click
        If EventsOn = True Then
            If RB_TAB_Res_PlotOpt_RefColor_Auto.Checked = True Then
                TAB_Res_PlotOpt_RefColor_Method = "AUTO"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes "CUST", so the colour picked through Btn_TAB_Res_PlotOpt_RefColor is used instead of
    ''' the automatic choice.
    ''' </summary>
    Private Sub RB_TAB_Res_PlotOpt_RefColor_Cust_Click(sender As Object, e As EventArgs) Handles RB_TAB_Res_PlotOpt_RefColor_Cust.Click
        If EventsOn = True Then
            If RB_TAB_Res_PlotOpt_RefColor_Cust.Checked = True Then
                TAB_Res_PlotOpt_RefColor_Method = "CUST"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same OK-only colour pick as the TALLAZA colour, stored as the custom reference colour.
    ''' </summary>
    Private Sub Btn_TAB_Res_PlotOpt_RefColor_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Res_PlotOpt_RefColor.Click
        If EventsOn = True Then
            Dim Output As DialogResult = ColorDialog_HR_EBSD.ShowDialog()
            If Output = System.Windows.Forms.DialogResult.OK Then
                TAB_Res_PlotOpt_RefColor = ColorDialog_HR_EBSD.Color
                Btn_TAB_Res_PlotOpt_RefColor.BackColor = TAB_Res_PlotOpt_RefColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the colour radios, the size radios also call TAB_Res___Update_GUI___PlotOpt so that
    ''' the controls that depend on the size method are brought up to date.
    ''' </summary>
    Private Sub RB_TAB_Res_PlotOpt_RefSize_Auto_Click(sender As Object, e As EventArgs) Handles RB_TAB_Res_PlotOpt_RefSize_Auto.Click
        If EventsOn = True Then
            If RB_TAB_Res_PlotOpt_RefSize_Auto.Checked = True Then
                TAB_Res_PlotOpt_RefSize_Method = "AUTO"
                TAB_Res___Update_GUI___PlotOpt()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes "CUST" and refreshes the plot options GUI in the same way as the automatic choice.
    ''' </summary>
    Private Sub RB_TAB_Res_PlotOpt_RefSize_Cust_Click(sender As Object, e As EventArgs) Handles RB_TAB_Res_PlotOpt_RefSize_Cust.Click
        If EventsOn = True Then
            If RB_TAB_Res_PlotOpt_RefSize_Cust.Checked = True Then
                TAB_Res_PlotOpt_RefSize_Method = "CUST"
                TAB_Res___Update_GUI___PlotOpt()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the custom reference size straight from the spinner.
    ''' </summary>
    Private Sub NUD_TAB_Res_PlotOpt_RefSize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_PlotOpt_RefSize.ValueChanged
        If EventsOn = True Then
            TAB_Res_PlotOpt_RefSize = NUD_TAB_Res_PlotOpt_RefSize.Value
        End If
    End Sub

#End Region

#Region "Exclusion options"

    ''' <summary>
    ''' OK-only colour pick for excluded points; the button background shows the chosen colour.
    ''' </summary>
    Private Sub Btn_TAB_Res_PlotOpt_Exclu_Color_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Res_PlotOpt_Exclu_Color.Click
        If EventsOn = True Then
            Dim Output As DialogResult = ColorDialog_HR_EBSD.ShowDialog()
            If Output = System.Windows.Forms.DialogResult.OK Then
                TAB_Res_PlotOpt_Exclu_Color = ColorDialog_HR_EBSD.Color
                Btn_TAB_Res_PlotOpt_Exclu_Color.BackColor = TAB_Res_PlotOpt_Exclu_Color
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turning an exclusion on or off also enables or disables its threshold spinner, so a
    ''' threshold can be edited only while its exclusion is active.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_Exclu_Iter_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_Exclu_Iter.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_Exclu_Iter.Checked = True Then
                TAB_Res_PlotOpt_Exclu_Iter_On = True
                NUD_TAB_Res_PlotOpt_Exclu_Iter.Enabled = True
            Else
                TAB_Res_PlotOpt_Exclu_Iter_On = False
                NUD_TAB_Res_PlotOpt_Exclu_Iter.Enabled = False
            End If
            ' Set in both branches, so any change to the exclusion criteria is marked for whatever
            ' code reads TAB_Res_PlotOpt_Exclu_Update.
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the Deso exclusion: flag, spinner enable, then the update mark.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_Exclu_Deso_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_Exclu_Deso.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_Exclu_Deso.Checked = True Then
                TAB_Res_PlotOpt_Exclu_Deso_On = True
                NUD_TAB_Res_PlotOpt_Exclu_Deso.Enabled = True
            Else
                TAB_Res_PlotOpt_Exclu_Deso_On = False
                NUD_TAB_Res_PlotOpt_Exclu_Deso.Enabled = False
            End If
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the Evm exclusion.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_Exclu_Evm_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_Exclu_Evm.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_Exclu_Evm.Checked = True Then
                TAB_Res_PlotOpt_Exclu_Evm__On = True
                NUD_TAB_Res_PlotOpt_Exclu_Evm.Enabled = True
            Else
                TAB_Res_PlotOpt_Exclu_Evm__On = False
                NUD_TAB_Res_PlotOpt_Exclu_Evm.Enabled = False
            End If
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the Svm exclusion.
    ''' </summary>
    Private Sub CB_TAB_Res_PlotOpt_Exclu_Svm_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Res_PlotOpt_Exclu_Svm.CheckedChanged
        If EventsOn = True Then
            If CB_TAB_Res_PlotOpt_Exclu_Svm.Checked = True Then
                TAB_Res_PlotOpt_Exclu_Svm__On = True
                NUD_TAB_Res_PlotOpt_Exclu_Svm.Enabled = True
            Else
                TAB_Res_PlotOpt_Exclu_Svm__On = False
                NUD_TAB_Res_PlotOpt_Exclu_Svm.Enabled = False
            End If
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' A new threshold is stored and marked for update even if this exclusion is switched off. A
    ''' spinner that is disabled by its checkbox can't change from user input.
    ''' </summary>
    Private Sub NUD_TAB_Res_PlotOpt_Exclu_Iter_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_PlotOpt_Exclu_Iter.ValueChanged
        If EventsOn = True Then
            TAB_Res_PlotOpt_Exclu_Iter_Thr = NUD_TAB_Res_PlotOpt_Exclu_Iter.Value
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' Stores the Deso threshold and raises the update mark.
    ''' </summary>
    Private Sub NUD_TAB_Res_PlotOpt_Exclu_Deso_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_PlotOpt_Exclu_Deso.ValueChanged
        If EventsOn = True Then
            TAB_Res_PlotOpt_Exclu_Deso_Thr = NUD_TAB_Res_PlotOpt_Exclu_Deso.Value
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' Stores the Evm threshold and raises the update mark.
    ''' </summary>
    Private Sub NUD_TAB_Res_PlotOpt_Exclu_Evm_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_PlotOpt_Exclu_Evm.ValueChanged
        If EventsOn = True Then
            TAB_Res_PlotOpt_Exclu_Evm__Thr = NUD_TAB_Res_PlotOpt_Exclu_Evm.Value
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub
    ''' <summary>
    ''' Stores the Svm threshold and raises the update mark.
    ''' </summary>
    Private Sub NUD_TAB_Res_PlotOpt_Exclu_svm_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Res_PlotOpt_Exclu_Svm.ValueChanged
        If EventsOn = True Then
            TAB_Res_PlotOpt_Exclu_Svm__Thr = NUD_TAB_Res_PlotOpt_Exclu_Svm.Value
            TAB_Res_PlotOpt_Exclu_Update = True
        End If
    End Sub

#End Region

#End Region


End Class

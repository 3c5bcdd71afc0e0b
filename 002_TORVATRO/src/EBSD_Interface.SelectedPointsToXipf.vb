' Copies a set of selected orientation points into the plotting object Lo_xipf_trace for one
' phase, and wires a button to grain detection. SELECTEDPOINTS_to_XIPF sets the current phase on
' both the form and the tracer's sample. It applies the hexagonal axis convention as a shift on
' phi2, then fills the tracer's parallel arrays with one unit-weight entry per point. Map values
' and colours are taken from the caller only when currentmap is set.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports Accord
Imports Accord.Math

Imports NationalInstruments

Imports Microsoft.VisualBasic

Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting


Imports Accord.Math.Distance

Imports Accord.MachineLearning

Imports Accord.Statistics.Kernels

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form


    Public Sub SELECTEDPOINTS_to_XIPF(ByVal Num_Phase As Integer, _
                                      ByVal les_phi1() As Single, _
                                      ByVal les_phi0() As Single, _
                                      ByVal les_phi2() As Single, _
                                      ByVal les_donnees_map() As Single, _
                                      ByVal les_couleurs_map() As Color)

        ' decale is the phi2 offset in radians; it stays 0 unless a hexagonal phase uses the
        ' Y_in_A convention.
        Dim decale As Single = 0.0
        Dim dim_i As Integer

        ' Num_Phase is 1-based while les_phases is indexed from 0.
        la_phase_courante = lo_EBSD.les_phases(Num_Phase - 1)
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_EBSD.les_phases(Num_Phase - 1)

        dim_i = les_phi1.Length
        ' ReDim sets upper bound dim_i, so each array has one slot more than there are points; the
        ' trim at the end removes it.
        ReDim Lo_xipf_trace.Euler_Phi1(dim_i)
        ReDim Lo_xipf_trace.Euler_Phi(dim_i)
        ReDim Lo_xipf_trace.Euler_Phi2(dim_i)
        ReDim Lo_xipf_trace.Poids(dim_i)
        ReDim Lo_xipf_trace.current_Map_Value(dim_i)
        ReDim Lo_xipf_trace.Color_Map(dim_i)


        If (Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal") Then
            If (Me.RB_x_in_a.Checked = True) Then
                decale = 0.0
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "X_in_A"
                la_phase_courante.hexa_conv = "X_in_A"
            ElseIf (Me.RB_y_in_a.Checked = True) Then
                ' 30 degrees in radians, about 0.5236.
                decale = 30 / 180 * System.Math.PI
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "Y_in_A"
                la_phase_courante.hexa_conv = "Y_in_A"
            End If
        End If

        Dim kk As Integer = -1

        If (currentmap Is Nothing) Then
            kk = -1
            For i = 0 To dim_i - 1 Step 1
                kk = kk + 1
                Lo_xipf_trace.Euler_Phi1(kk) = les_phi1(i)
                Lo_xipf_trace.Euler_Phi(kk) = les_phi0(i)
                Lo_xipf_trace.Euler_Phi2(kk) = les_phi2(i) + decale
                ' A single subtraction wraps phi2 back below 2π for inputs up to 2π, e.g. 6.0 +
                ' 0.5236 = 6.5236 becomes about 0.2404.
                If (Lo_xipf_trace.Euler_Phi2(kk) > 2 * System.Math.PI) Then
                    Lo_xipf_trace.Euler_Phi2(kk) = Lo_xipf_trace.Euler_Phi2(kk) - 2 * System.Math.PI
                End If
                Lo_xipf_trace.Poids(kk) = 1.0
                ' Without a current map every point gets value 0 and one fixed colour.
                Lo_xipf_trace.current_Map_Value(kk) = 0.0
                Lo_xipf_trace.Color_Map(kk) = Color.DodgerBlue
            Next
        Else

            kk = -1
            For i = 0 To dim_i - 1 Step 1
                kk = kk + 1
                Lo_xipf_trace.Euler_Phi1(kk) = les_phi1(i)
                Lo_xipf_trace.Euler_Phi(kk) = les_phi0(i)
                Lo_xipf_trace.Euler_Phi2(kk) = les_phi2(i) + decale
                If (Lo_xipf_trace.Euler_Phi2(kk) > 2 * System.Math.PI) Then
                    Lo_xipf_trace.Euler_Phi2(kk) = Lo_xipf_trace.Euler_Phi2(kk) - 2 * System.Math.PI
                End If
                Lo_xipf_trace.Poids(kk) = 1.0
                ' The map arrays are read at the same index i as the angles, so each needs at
                ' least dim_i entries.
                Lo_xipf_trace.current_Map_Value(kk) = les_donnees_map(i)
                Lo_xipf_trace.Color_Map(kk) = les_couleurs_map(i)
            Next

        End If

        ' kk ends at dim_i - 1, so this returns when fewer than two points were given, and the
        ' arrays keep their dim_i + 1 size.
        If (kk < 1) Then
            MsgBox("No data to plot, please check the phase number.")
            Exit Sub
        End If

        ' Shrinks every array to upper bound kk, i.e. exactly dim_i entries, keeping the copied
        ' values.
        ReDim Preserve Lo_xipf_trace.Euler_Phi1(kk)
        ReDim Preserve Lo_xipf_trace.Euler_Phi(kk)
        ReDim Preserve Lo_xipf_trace.Euler_Phi2(kk)
        ReDim Preserve Lo_xipf_trace.Poids(kk)
        ReDim Preserve Lo_xipf_trace.current_Map_Value(kk)
        ReDim Preserve Lo_xipf_trace.Color_Map(kk)

    End Sub


    ''' <summary>
    ''' Runs vazy_grain_detection with False, True, then acturesult, in that order.
    ''' </summary>
    Private Sub btn_gr_detect_Click(sender As Object, e As EventArgs) Handles btn_gr_detect.Click
        Call vazy_grain_detection(False, True)
        Call acturesult()    ' voir dans trace seul
    End Sub
End Class

' Copies the orientations held in lo_ORLI into the Lo_xipf_trace arrays, one entry per point. The
' phase is shared first. Next, an offset for the hexagonal axis convention is chosen from the
' ORIENTATION_LIST radio buttons. Then the colour-scale min and max are refreshed from lo_VPSC or
' from the lo_ORLI columns, depending on TORVATRO_TYPE. A final loop fills in the Euler angles,
' weights, selected channel value and a default colour for each point, and rewrites lo_ORLI.phi2
' in place when it wraps. lo_ORLI must already hold nbpoint_orli entries in every column the loop
' reads.
Option Explicit On 
Imports System
Imports TORVATRO.CrystalData
Imports Accord.Math
Imports System.Runtime.CompilerServices

Imports HDF5DotNet
Imports HDF.PInvoke


Partial Public Class ODF_CLMN


    Public Sub ORLI_to_XIPF()
        'conversion ORLI -> XIPF
        Dim angle_alpha As Single
        ' Stays zero for non-hexagonal phases, or when neither radio button is checked, so phi2 is
        ' then copied unshifted.
        angle_alpha = 0.0

        Dim i As Integer

        la_phase_courante = lo_ORLI.laphase
        ' The same phase is assigned to both holders, so the hexagonal convention below can be
        ' recorded on each of them.
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_ORLI.laphase


        Dim Lo_boucle As Integer

        ' Highest index, not a count: nbpoint_orli = 0 gives -1, so the arrays become empty and
        ' the loop never runs.
        Lo_boucle = lo_ORLI.nbpoint_orli - 1

        ' ReDim without Preserve resets every array, so any entry the loop does not write reads as
        ' zero.
        ReDim Lo_xipf_trace.Euler_Phi1(Lo_boucle)
        ReDim Lo_xipf_trace.Euler_Phi(Lo_boucle)
        ReDim Lo_xipf_trace.Euler_Phi2(Lo_boucle)
        ReDim Lo_xipf_trace.Poids(Lo_boucle)
        ReDim Lo_xipf_trace.current_Map_Value(Lo_boucle)
        ReDim Lo_xipf_trace.Color_Map(Lo_boucle)

        If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then ' Conventions possibles : X // A pour les "monoclines"ou Y // A

            If ORIENTATION_LIST.RB_x_in_a.Checked = True Then
                angle_alpha = 0.0
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "X_in_A"
                la_phase_courante.hexa_conv = "X_in_A"
            Else
                If ORIENTATION_LIST.RB_y_in_a.Checked = True Then
                    ' π/6 rad is 30°, and this is added to every phi2 in the loop.
                    angle_alpha = Math.PI / 6 'gamma=60° donc angle_alpha=30°
                    Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "Y_in_A"
                    la_phase_courante.hexa_conv = "Y_in_A"
                End If
            End If
        End If

        ' In VPSC mode the range comes from values already stored on lo_VPSC. The per-point values
        ' below still come from the lo_ORLI columns C1 to C5.
        If TORVATRO_TYPE = "VPSC" Then
            'defaut color chanel
            If Lo_xipf_trace.Color_Channel Is Nothing Or Lo_xipf_trace.Color_Channel = "" Then
                Lo_xipf_trace.Color_Channel = "Current Map"
            End If

            'mise a jour du min et du max si changement de map
            Select Case Lo_xipf_trace.Color_Channel
                Case "Phi1"
                    ' A channel name with no matching case leaves the previous min and max
                    ' untouched.
                    Lo_xipf_trace.Euler_Phi1_Max = lo_VPSC.Euler_Phi1_Max
                    Lo_xipf_trace.Euler_Phi1_Min = lo_VPSC.Euler_Phi1_Min
                Case "Phi"
                    Lo_xipf_trace.Euler_Phi_Max = lo_VPSC.Euler_Phi_Max
                    Lo_xipf_trace.Euler_Phi_Min = lo_VPSC.Euler_Phi_Min
                Case "Phi2"
                    Lo_xipf_trace.Euler_Phi2_Max = lo_VPSC.Euler_Phi2_Max
                    Lo_xipf_trace.Euler_Phi2_Min = lo_VPSC.Euler_Phi2_Min
                Case "Vol. Fraction"
                    Lo_xipf_trace.Poids_Max = lo_VPSC.Poids_Max
                    Lo_xipf_trace.Poids_Min = lo_VPSC.Poids_Min
                Case "Taylor_Factor"
                    Lo_xipf_trace.current_Map_Value_Max = lo_VPSC.Taylor_Factor_Max
                    Lo_xipf_trace.current_Map_Value_Min = lo_VPSC.Taylor_Factor_Min
                Case "Plastic_Power"
                    Lo_xipf_trace.current_Map_Value_Max = lo_VPSC.Plastic_Power_Max
                    Lo_xipf_trace.current_Map_Value_Min = lo_VPSC.Plastic_Power_Min
                Case "Omega_1"
                    ' The Omega ranges are multiplied by 1000, the same factor applied to the C3
                    ' to C5 values in the loop, so points and scale agree.
                    Lo_xipf_trace.current_Map_Value_Max = lo_VPSC.Omega_1_Max * 1000
                    Lo_xipf_trace.current_Map_Value_Min = lo_VPSC.Omega_1_Min * 1000
                Case "Omega_2"
                    Lo_xipf_trace.current_Map_Value_Max = lo_VPSC.Omega_2_Max * 1000
                    Lo_xipf_trace.current_Map_Value_Min = lo_VPSC.Omega_2_Min * 1000
                Case "Omega_3"
                    Lo_xipf_trace.current_Map_Value_Max = lo_VPSC.Omega_3_Max * 1000
                    Lo_xipf_trace.current_Map_Value_Min = lo_VPSC.Omega_3_Min * 1000
                Case "Current Map"
                    Lo_xipf_trace.current_Map_Value_Max = lo_VPSC.Taylor_Factor_Max
                    Lo_xipf_trace.current_Map_Value_Min = lo_VPSC.Taylor_Factor_Min
            End Select

        End If

        ' In ORLI mode the range is taken straight from the column being displayed.
        If TORVATRO_TYPE = "ORLI" Then
            'defaut color chanel
            If Lo_xipf_trace.Color_Channel Is Nothing Or Lo_xipf_trace.Color_Channel = "" Then
                Lo_xipf_trace.Color_Channel = "Current Map"
            End If

            'mise a jour du min et du max si changement de map
            Select Case Lo_xipf_trace.Color_Channel
                Case "Phi1"
                    Lo_xipf_trace.Euler_Phi1_Max = lo_ORLI.phi1.Max()
                    Lo_xipf_trace.Euler_Phi1_Min = lo_ORLI.phi1.Min()
                Case "Phi"
                    Lo_xipf_trace.Euler_Phi_Max = lo_ORLI.phi0.Max()
                    Lo_xipf_trace.Euler_Phi_Min = lo_ORLI.phi0.Min()
                Case "Phi2"
                    Lo_xipf_trace.Euler_Phi2_Max = lo_ORLI.phi2.Max()
                    Lo_xipf_trace.Euler_Phi2_Min = lo_ORLI.phi2.Min()
                Case "Vol. Fraction"
                    Lo_xipf_trace.Poids_Max = lo_ORLI.volfrac.Max()
                    Lo_xipf_trace.Poids_Min = lo_ORLI.volfrac.Min()
                Case "Channel 1"
                    Lo_xipf_trace.current_Map_Value_Max = lo_ORLI.C1.Max()
                    Lo_xipf_trace.current_Map_Value_Min = lo_ORLI.C1.Min()
                Case "Channel 2"
                    Lo_xipf_trace.current_Map_Value_Max = lo_ORLI.C2.Max()
                    Lo_xipf_trace.current_Map_Value_Min = lo_ORLI.C2.Min()
                Case "Channel 3"
                    Lo_xipf_trace.current_Map_Value_Max = lo_ORLI.C3.Max()
                    Lo_xipf_trace.current_Map_Value_Min = lo_ORLI.C3.Min()
                Case "Channel 4"
                    Lo_xipf_trace.current_Map_Value_Max = lo_ORLI.C4.Max()
                    Lo_xipf_trace.current_Map_Value_Min = lo_ORLI.C4.Min()
                Case "Channel 5"
                    Lo_xipf_trace.current_Map_Value_Max = lo_ORLI.C5.Max()
                    Lo_xipf_trace.current_Map_Value_Min = lo_ORLI.C5.Min()
                Case "Current Map"
                    ' "Current Map" is the default set just above, and it reads the same column as
                    ' "Channel 1".
                    Lo_xipf_trace.current_Map_Value_Max = lo_ORLI.C1.Max()
                    Lo_xipf_trace.current_Map_Value_Min = lo_ORLI.C1.Min()
            End Select

        End If

        For i = 0 To Lo_boucle
            Lo_xipf_trace.Euler_Phi1(i) = lo_ORLI.phi1(i)
            Lo_xipf_trace.Euler_Phi(i) = lo_ORLI.phi0(i)
            'conventions hexagonamerie 
            If lo_ORLI.phi2(i) + angle_alpha > 2 * Math.PI Then
                lo_ORLI.phi2(i) = lo_ORLI.phi2(i) - 2 * Math.PI
            End If

            Lo_xipf_trace.Euler_Phi2(i) = lo_ORLI.phi2(i) + angle_alpha
            Lo_xipf_trace.Poids(i) = lo_ORLI.volfrac(i)


            ' The VPSC names are mapped onto ORLI columns C1 to C5. "Phi1", "Phi", "Phi2" and
            ' "Vol. Fraction" have no case here, so current_Map_Value keeps its zero from the
            ' ReDim.
            Select Case Lo_xipf_trace.Color_Channel
                'Assuming that all maps have the same no. of points I guess
                Case "Taylor_Factor", "Channel 1"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C1(i)
                Case "Plastic_Power", "Channel 2"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C2(i)
                Case "Omega_1"
                    ' Scaled by 1000 to match the Omega range set in VPSC mode.
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C3(i) * 1000
                Case "Channel 3"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C3(i)
                Case "Omega_2"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C4(i) * 1000
                Case "Channel 4"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C4(i)
                Case "Omega_3"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C5(i) * 1000
                Case "Channel 5"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C5(i)
                Case "Current Map"
                    Lo_xipf_trace.current_Map_Value(i) = lo_ORLI.C1(i)
            End Select

            ' Every point starts with the same colour, whatever channel is selected.
            Lo_xipf_trace.Color_Map(i) = Color.GhostWhite


        Next i

    End Sub


End Class

' Drives the education form's side menu and converts an orientation matrix to Euler angles. One
' click handler resets every menu button's text color and border, outlines the clicked button in
' an opaque copy of its back color, and shows the matching tab. The conversion function takes a
' 3x3 matrix and returns angles in radians.
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    Private Sub Btn_menu_Euler_Click(sender As Object, e As EventArgs) Handles Btn_menu_Orientations.Click, Btn_menu_Phases.Click, Btn_menu_PF.Click, Btn_menu_IPF.Click, Btn_menu_Euler.Click, Btn_menu_3D.Click
        Try
            Color_bouton_menu(FlowLayoutPanel10, 0)
            For Each ctrl In FlowLayoutPanel10.Controls
                If TypeOf ctrl Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim btn As Button = sender
            ' Keeps the back color's RGB but forces full opacity, so the text and border match the
            ' button fill.
            Dim c As Color = Color.FromArgb(255, btn.BackColor)
            btn.ForeColor = c
            btn.FlatAppearance.BorderColor = c
            btn.FlatAppearance.BorderSize = 1
            Select Case btn.Name
                Case "Btn_menu_Orientations"
                    TabControl_Education.SelectedTab = Tab_General
                Case "Btn_menu_Phases"
                    TabControl_Education.SelectedTab = Tab_Phase
                Case "Btn_menu_PF"
                    TabControl_Education.SelectedTab = Tab_FDP
                Case "Btn_menu_IPF"
                    TabControl_Education.SelectedTab = Tab_IPF
                Case "Btn_menu_Euler"
                    TabControl_Education.SelectedTab = Tab_Euler
                Case "Btn_menu_3D"
                    TabControl_Education.SelectedTab = Tab_3Dview
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Function MatToEul_local(a As Single(,)) As TripletEuler
        ' Clamping keeps Acos from returning NaN when rounding pushes a(2,2) past ±1; this also
        ' changes the caller's array.
        If a(2, 2) > 1 Then a(2, 2) = 1
        If a(2, 2) < -1 Then a(2, 2) = -1
        Dim p, fi1, fi2 As Single
        p = Math.Acos(a(2, 2))
        Dim s As Single = Math.Sin(p)

        ' Near ±1, sin(p) is about zero, so only the combined rotation is recoverable; for the
        ' identity matrix, p = 0 and fi2 = Atan2(0, 1) = 0.
        If (Math.Abs(a(2, 2))) >= 0.9999999 Then
            fi2 = Math.Atan2(a(0, 1), a(0, 0))
            fi1 = 0
        Else
            fi1 = Math.Atan2(a(0, 2) / s, a(1, 2) / s)
            fi2 = Math.Atan2(a(2, 0) / s, -a(2, 1) / s)
        End If
        ' Atan2 returns values in (-π, π], so negative results are shifted into [0, 2π).
        If fi2 < 0 Then fi2 += 2 * Math.PI
        If fi1 < 0 Then fi1 += 2 * Math.PI
        Dim result As TripletEuler
        ' The local angles are stored crosswise: local fi2 goes into result.fi1 and local fi1 into
        ' result.fi2.
        result.fi1 = fi2
        result.fi = p
        result.fi2 = fi1
        Return result
    End Function


End Class

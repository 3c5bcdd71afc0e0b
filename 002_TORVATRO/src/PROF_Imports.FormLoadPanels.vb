' Sets up the import window when it loads. The three import panels are stacked at one position,
' and the four phases are reset to the default cubic setup. Only the panel chosen by
' MAIN.flagXRAYimport is then shown, and the window is shrunk for a profile import. MetlebonPanel
' hides all three panels before showing one.
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Defaults

Partial Public Class PROF_Imports


    Private Sub XRAY_Imports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel_xrayPF.Location = New Point(8, 7)
        ' Every panel shares one location, so showing one means hiding the other two.
        Panel_xray_2D.Location = Panel_xrayPF.Location
        Panel_profile_import.Location = Panel_xrayPF.Location
        Panel_xrayPF.Size = New Size(654, 50)
        Panel_xray_2D.Size = Panel_xrayPF.Size
        Panel_profile_import.Size = New Size(521, 44)

        ' Fills all four phase slots, indexes 0 to 3, with cubic defaults.
        For i = 0 To 3
            Four_phases(i) = New Structure_Phase()
            Four_phases(i).Set_Phase_to_default_Cubic()
        Next

        Select Case MAIN.flagXRAYimport

            Case "XRAY"
                MetlebonPanel(Panel_xrayPF, True)

            Case "XR2D"
                MetlebonPanel(Panel_xray_2D, True)

            Case "PROF"
                Me.Width = 802
                Me.Height = 167
                Label3.Visible = True

                MetlebonPanel(Panel_profile_import, True)

        End Select

        ' Runs after the phases are reset.
        Rempli_Label_Phase()

    End Sub
    Private Sub MetlebonPanel(lepan As Panel, AfficheUnPan As Boolean)

        Panel_xrayPF.Visible = False
        Panel_xray_2D.Visible = False
        Panel_profile_import.Visible = False

        ' Passing False leaves all three panels hidden.
        If AfficheUnPan Then lepan.Visible = True

    End Sub
End Class

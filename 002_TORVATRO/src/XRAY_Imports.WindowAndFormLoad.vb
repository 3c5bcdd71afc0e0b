' Lets the user move the window by dragging a label, close it or minimize it. On load it stacks
' three import panels at one spot and shows only the one selected by the MAIN.flagXRAYimport
' string. Dragging relies on MouseDown storing the cursor's offset in leX and leY before MouseMove
' uses it.
Imports System
Imports System.Drawing
Imports Accord
Imports Accord.Math
Imports Accord.Math.Optimization
Imports Accord.Range
Imports system.math
Imports system.array

Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

#Region "Déplacement et fermeture fenetre"

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_c.MouseDown
        ' Offset of the cursor inside the form: a cursor at (500,300) over a form at (450,280)
        ' gives (50,20).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_c.MouseMove
        ' Only a left-button drag moves the form. A cursor later at (600,350) puts the form at
        ' (550,330), so the grabbed point stays under the cursor.
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region

#Region "chargement fenetre et panels"
    Private Sub XRAY_Imports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All three panels get the same location and size, so whichever one is shown fills the
        ' same area.
        Panel_xrayPF.Location = New System.Drawing.Point(8, 7)
        Panel_xray_2D.Location = Panel_xrayPF.Location
        Panel_profile_import.Location = Panel_xrayPF.Location

        Panel_xrayPF.Size = New System.Drawing.Size(880, 50)
        Panel_xray_2D.Size = Panel_xrayPF.Size
        Panel_profile_import.Size = Panel_xrayPF.Size

        Me.Size = New System.Drawing.Size(945, 699)
        Dim quellepan As String = MAIN.flagXRAYimport
        ' Any other flag value calls nothing, so the panels' visibility is left unchanged.
        Select Case quellepan
            Case "XRAY"
                metlebonpanel(Panel_xrayPF, True)
            Case "XR2D"
                metlebonpanel(Panel_xray_2D, True)
            Case "PROF"
                metlebonpanel(Panel_profile_import, True)
        End Select
        ' Sets the pole-figure count back to zero, so a relaunched import starts counting from
        ' zero.
        If Lo_XIPF_imported IsNot Nothing Then Lo_XIPF_imported.NBpolefigure = 0 'reinitialise le nb de PF si on relance l'import xray

    End Sub

    Private Sub metlebonpanel(ByVal lepan As Panel, ByVal AfficheUnPan As Boolean)
        ' All three panels are hidden first, so at most one stays visible. When AfficheUnPan is
        ' False, all of them end up hidden.
        Panel_xrayPF.Visible = False
        Panel_xray_2D.Visible = False
        Panel_profile_import.Visible = False
        If AfficheUnPan Then lepan.Visible = True
    End Sub
#End Region

End Class

Imports System.Xml.Serialization

Public Class HPTT
    '--------------------
    Dim Panel_canaux_Taille As Taille
    Dim Panel_segments_Taille As Taille
    Dim Panel_Calculator_Taille As Taille
    '--------------------
    Private Sub HPTT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Expanded height is a 25 px header, the body, and 25 px below it, so 25 + 258 + 25 = 308.
        Panel_canaux_Taille.normale = 25 + 258 + 25
        Panel_segments_Taille.normale = 25 + 198 + 25
        Panel_Calculator_Taille.normale = 25 + 127 + 25
        '--------------------
        Panel_canaux_Taille.reduite = 25
        Panel_segments_Taille.reduite = 25
        Panel_Calculator_Taille.reduite = 25
        ' Every section starts collapsed to its 25 px header.
        Panel_canaux.Height = Panel_canaux_Taille.reduite
        Panel_segments.Height = Panel_segments_Taille.reduite
        Panel_Calculator.Height = Panel_Calculator_Taille.reduite
        ' 18 is the flow panel's room for the three sections' default 3 px top and bottom margins
        ' (3 × 6), so 25 × 3 + 18 = 93 when all are collapsed.
        FlowLayoutPanel1.Height = Panel_canaux.Height + Panel_Calculator.Height + Panel_segments.Height + 18
    End Sub

    Private Sub Label_Calculator_Click(sender As Object, e As EventArgs) Handles Label_Calculator.Click
        ' The other two are set to header height before this one goes to repli_Petit_Panel, so
        ' only this section can stay open.
        Panel_canaux.Height = Panel_canaux_Taille.reduite
        Panel_segments.Height = Panel_segments_Taille.reduite
        Public_Functions.repli_Petit_Panel(Panel_Calculator, Panel_Calculator_Taille)

        ' Recomputed after every toggle so the flow panel fits whichever section is open.
        FlowLayoutPanel1.Height = Panel_canaux.Height + Panel_Calculator.Height + Panel_segments.Height + 18
        ' The window height is reset to 715 on each toggle, whatever size the user gave it.
        Me.Height = 715
    End Sub

    Private Sub Label_segments_Click(sender As Object, e As EventArgs) Handles Label_segments.Click
        Panel_canaux.Height = Panel_canaux_Taille.reduite
        Panel_Calculator.Height = Panel_Calculator_Taille.reduite
        Public_Functions.repli_Petit_Panel(Panel_segments, Panel_segments_Taille)

        FlowLayoutPanel1.Height = Panel_canaux.Height + Panel_Calculator.Height + Panel_segments.Height + 18
        Me.Height = 715
    End Sub

    Private Sub Label_canaux_Click(sender As Object, e As EventArgs) Handles Label_canaux.Click
        Panel_Calculator.Height = Panel_Calculator_Taille.reduite
        Panel_segments.Height = Panel_segments_Taille.reduite
        Public_Functions.repli_Petit_Panel(Panel_canaux, Panel_canaux_Taille)

        FlowLayoutPanel1.Height = Panel_canaux.Height + Panel_Calculator.Height + Panel_segments.Height + 18
        Me.Height = 715
    End Sub

    '********************* Deplacement *******************
    Private newpoint As New Point
    Private leX As Integer
    Private leY As Integer
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Keeps the cursor's offset from the window corner, so dragging moves the window without
        ' jumping to the cursor.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)

        lo_ODF_Sections = Nothing

        Me.Close()
        Me.Dispose()
    End Sub
    '********************* Reduire, Agrandir, Fermer Dialogue *******************
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer
    Private leresize As Boolean = False '---- variable utilisé pour basculer entre maximiser et petit curan

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized  '---- changer l'état de la fenêtre pour minimisé
    End Sub

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        If leresize = False Then  '---- quand on click sur la fenêtre
            Dim leX As Integer = Screen.PrimaryScreen.WorkingArea.Width 'obtenir la largeur de l'écran en pixel d'apres screen.workingarea en soustrayant la barre des tache
            Dim leY As Integer = Screen.PrimaryScreen.WorkingArea.Height 'obtenir la hauteur de l'écran en pixel d'apres screen.workingarea
            Me.Location = New Point(0, 0)  '----placer le point de départ de la fenetre a 0.0 
            Me.Height = leY '---- mettre la hauteur de la fenêtre a la hauteur toute de l'écran
            Me.Width = leX '---- mettre la largeur de la fenêtre a la largeur toute de l'écran
            leresize = True
        Else '---- sinon quand on click on petite fnetre on remet à la petite taille.
            Dim leY As Integer = Screen.FromControl(Me).Bounds.Size.Height  '---- connaitre taille hauteur de la fenetre qui occupe la taille de l'ecran
            Dim leX As Integer = Screen.FromControl(Me).Bounds.Size.Width  '---- connaitre taille largeur de la fenetre qui occupe la taille de l'ecran
            ' Maximising used WorkingArea, but Bounds includes the taskbar; the 80 px tolerance
            ' still counts that height as maximised (for example 1080 against 1040).
            If Math.Abs(Me.Height - leY) < 80 Then  '---- ramener la fenetre vers la taille de base
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            ' Cleared even when no shrink was applied, so the next click maximises again.
            leresize = False
        End If
    End Sub

    Private Sub btn_resize_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' The new size runs from the window corner to the cursor, so the grip stays under the
            ' cursor.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
    Private Sub btn_resize_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
End Class

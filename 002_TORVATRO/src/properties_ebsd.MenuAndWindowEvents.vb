' Handles this form's toolbar and window events: opening the phases folder through the shell,
' reloading the material list, choosing a colorbar in a shared dialog, switching tabs from a
' horizontal button menu, and dragging the form by a label. The colorbar exchange goes through
' shared variables: the current colorbar is handed over before the dialog opens and read back
' after it closes. Dragging needs the MouseDown handler to record the cursor offset before
' MouseMove reapplies it.
Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form


    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click

        Try
            ' Starting a process on a folder path lets the shell open that folder, and any failure
            ' ends in the message box below.
            System.Diagnostics.Process.Start(mypath & "\phases")
        Catch ex As Exception
            MsgBox("I can not find your txt file editor, go in the directory where ATOM is installed and open the file INI_FILE_TORVATRO_properties.ini manualy", vbOKOnly, "A T E X - Info")
        End Try
    End Sub

    Private Sub btn_refresh_Click(sender As Object, e As EventArgs) Handles btn_refresh.Click

        ' List of materials having properties:
        Call init_CBox_list_materials_properties(CB_Material)
        ' Initialisation of the CB_material list
        CB_Material.SelectedItem = CB_Material.Items.Item(0)

    End Sub

    Private Sub btn_colorbar_proertiesEBSD_Click(sender As Object, e As EventArgs) Handles btn_colorbar_proertiesEBSD.Click
        lacolorbaractuelle = colorbar_prop_ebsd
        ' ShowDialog blocks, so lacolorbar is read only after the user closes the dialog.
        Colorbars.ShowDialog()
        colorbar_prop_ebsd = lacolorbar
        btn_colorbar_proertiesEBSD.BackgroundImage = colorbar_prop_ebsd.Image_Colorbar_H
    End Sub

    Private Sub properties_ebsd_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Call resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)
    End Sub

    Private Sub Btn_menu_Elastic_Click(sender As Object, e As EventArgs) Handles Btn_menu_Elastic.Click, Btn_menu_Thermal.Click, Btn_menu_Electrical.Click, Btn_menu_Mechanical.Click
        Try
            ' Every menu button is reset first, so only the clicked one keeps the highlight.
            Call color_bouton_menu(FlowLayoutPanel10, 0)

            For Each ctrl In FlowLayoutPanel10.Controls
                If TypeOf (ctrl) Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next

            Dim bouton_appeler = CType(sender, Button)
            Dim couleur_bouton As System.Drawing.Color
            ' This copies the button's back color with alpha forced to 255, so the text and border
            ' are drawn opaque in that color.
            couleur_bouton = Color.FromArgb(255, bouton_appeler.BackColor)
            bouton_appeler.ForeColor = couleur_bouton
            bouton_appeler.FlatAppearance.BorderColor = couleur_bouton
            bouton_appeler.FlatAppearance.BorderSize = 1

            ' Tabs are chosen by control name, and a name not listed leaves the current tab
            ' unchanged.
            Select Case bouton_appeler.Name
                Case "Btn_menu_Elastic"
                    Tab_Control_EBSD_PROP.SelectedTab = TP_Elastic

                Case "Btn_menu_Thermal"
                    Tab_Control_EBSD_PROP.SelectedTab = TP_Thermal

                Case "Btn_menu_Electrical"
                    Tab_Control_EBSD_PROP.SelectedTab = TP_Electrical

                Case "Btn_menu_Mechanical"
                    Tab_Control_EBSD_PROP.SelectedTab = TP_Mechanical


            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        ' With the cursor at (500,300) and the form at (450,280), the offset is (50,20), and
        ' moving the cursor to (600,400) then places the form at (550,380).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class

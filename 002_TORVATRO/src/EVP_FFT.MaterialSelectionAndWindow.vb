' Holds a material record and the form's handlers for material display, menu navigation and window
' sizing. Picking a phase number reads the shared material array at that number minus one and
' fills the crystal-structure, hardening and name selectors, a 6x6 grid of stiffness boxes and
' nine Kocks parameter boxes. A menu click restyles every button in the panel, highlights the
' clicked one and selects the tab that matches its name. The maximize handler keeps its toggle
' state in leresize between clicks, so each click undoes the previous one.
Imports NationalInstruments
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles
Imports System.Security.Policy
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

#Region "1/ Variables"
#Region "Mat_Struct"
    ''' <summary>
    ''' One material per phase, read by index in the phase handler below, which expects CC to cover
    ''' indices 0 to 2 in all four dimensions and KOCKS_param to hold at least nine entries.
    ''' </summary>
    Public Structure mater_struct
        Public ID As Integer
        Public cryststruc As String
        Public hardenning As String
        Public name As String
        ''' <summary>
        ''' Four-index stiffness tensor; the form shows each component divided by 1000, so a stored
        ''' 168000 appears as 168.
        ''' </summary>
        Public CC(,,,) As Single
        '   Parameters for Kocks law, treating  slip systems families.
        Public KOCKS_param() As Single

    End Structure
#End Region

#End Region

#Region "Material properties"
#Region "Choice Material"

    ''' <summary>
    ''' The phase spinner is 1-based, so phase 2 reads material(1). Any exception is swallowed: an
    ''' index outside the array, an empty slot or a short parameter array stops the copy partway.
    ''' The boxes filled before the failure show the new phase, and the rest keep the old values.
    ''' </summary>
    Private Sub NUD_phase_material_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_phase_material.ValueChanged
        Try
            Combo_crystal_structure.SelectedItem = (material(NUD_phase_material.Value - 1).cryststruc.ToString)
            Combo_Hardenning.SelectedItem = (material(NUD_phase_material.Value - 1).hardenning.ToString)
            CB_Material.SelectedItem = (material(NUD_phase_material.Value - 1).name.ToString)

            TB_vel00.Text = (material(NUD_phase_material.Value - 1).CC(0, 0, 0, 0) / 1000).ToString
            TB_vel10.Text = (material(NUD_phase_material.Value - 1).CC(1, 1, 0, 0) / 1000).ToString
            TB_vel20.Text = (material(NUD_phase_material.Value - 1).CC(2, 2, 0, 0) / 1000).ToString

            TB_vel01.Text = (material(NUD_phase_material.Value - 1).CC(0, 0, 1, 1) / 1000).ToString
            TB_vel11.Text = (material(NUD_phase_material.Value - 1).CC(1, 1, 1, 1) / 1000).ToString
            TB_vel21.Text = (material(NUD_phase_material.Value - 1).CC(2, 2, 1, 1) / 1000).ToString

            TB_vel02.Text = (material(NUD_phase_material.Value - 1).CC(0, 0, 2, 2) / 1000).ToString
            TB_vel12.Text = (material(NUD_phase_material.Value - 1).CC(1, 1, 2, 2) / 1000).ToString
            TB_vel22.Text = (material(NUD_phase_material.Value - 1).CC(2, 2, 2, 2) / 1000).ToString

            TB_vel03.Text = (material(NUD_phase_material.Value - 1).CC(0, 0, 1, 2) / 1000).ToString
            TB_vel04.Text = (material(NUD_phase_material.Value - 1).CC(0, 0, 0, 2) / 1000).ToString
            TB_vel05.Text = (material(NUD_phase_material.Value - 1).CC(0, 0, 0, 1) / 1000).ToString

            TB_vel13.Text = (material(NUD_phase_material.Value - 1).CC(1, 1, 1, 2) / 1000).ToString
            TB_vel14.Text = (material(NUD_phase_material.Value - 1).CC(1, 1, 0, 2) / 1000).ToString
            TB_vel15.Text = (material(NUD_phase_material.Value - 1).CC(1, 1, 0, 1) / 1000).ToString

            TB_vel23.Text = (material(NUD_phase_material.Value - 1).CC(2, 2, 1, 2) / 1000).ToString
            TB_vel24.Text = (material(NUD_phase_material.Value - 1).CC(2, 2, 0, 2) / 1000).ToString
            TB_vel25.Text = (material(NUD_phase_material.Value - 1).CC(2, 2, 0, 1) / 1000).ToString

            'mat3
            TB_vel30.Text = (material(NUD_phase_material.Value - 1).CC(1, 2, 0, 0) / 1000).ToString
            ' The lower rows use the shear pairs as the first index pair, so both sides of the
            ' diagonal are read separately from the tensor and symmetry is never assumed. For
            ' example, TB_vel30 shows CC(1,2,0,0) while TB_vel03 shows CC(0,0,1,2).
            TB_vel40.Text = (material(NUD_phase_material.Value - 1).CC(0, 2, 0, 0) / 1000).ToString
            TB_vel50.Text = (material(NUD_phase_material.Value - 1).CC(0, 1, 0, 0) / 1000).ToString

            TB_vel31.Text = (material(NUD_phase_material.Value - 1).CC(1, 2, 1, 1) / 1000).ToString
            TB_vel41.Text = (material(NUD_phase_material.Value - 1).CC(0, 2, 1, 1) / 1000).ToString
            TB_vel51.Text = (material(NUD_phase_material.Value - 1).CC(0, 1, 1, 1) / 1000).ToString

            TB_vel32.Text = (material(NUD_phase_material.Value - 1).CC(1, 2, 2, 2) / 1000).ToString
            TB_vel42.Text = (material(NUD_phase_material.Value - 1).CC(0, 2, 2, 2) / 1000).ToString
            TB_vel52.Text = (material(NUD_phase_material.Value - 1).CC(0, 1, 2, 2) / 1000).ToString

            TB_vel33.Text = (material(NUD_phase_material.Value - 1).CC(1, 2, 1, 2) / 1000).ToString
            TB_vel43.Text = (material(NUD_phase_material.Value - 1).CC(0, 2, 1, 2) / 1000).ToString
            TB_vel53.Text = (material(NUD_phase_material.Value - 1).CC(0, 1, 1, 2) / 1000).ToString

            TB_vel34.Text = (material(NUD_phase_material.Value - 1).CC(1, 2, 0, 2) / 1000).ToString
            TB_vel44.Text = (material(NUD_phase_material.Value - 1).CC(0, 2, 0, 2) / 1000).ToString
            TB_vel54.Text = (material(NUD_phase_material.Value - 1).CC(0, 1, 0, 2) / 1000).ToString

            TB_vel35.Text = (material(NUD_phase_material.Value - 1).CC(1, 2, 0, 1) / 1000).ToString
            TB_vel45.Text = (material(NUD_phase_material.Value - 1).CC(0, 2, 0, 1) / 1000).ToString
            TB_vel55.Text = (material(NUD_phase_material.Value - 1).CC(0, 1, 0, 1) / 1000).ToString

            ' Positions 0 to 8 go to the nine Kocks boxes in this order, shown without scaling.
            TB_Kocks_alpha.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(0)).ToString
            TB_Kocks_mu.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(1)).ToString
            TB_Kocks_b.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(2)).ToString
            TB_Kocks_gammadot.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(3)).ToString
            TB_Kocks_tau0.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(4)).ToString
            TB_Kocks_n.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(5)).ToString
            TB_Kocks_C1.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(6)).ToString
            TB_Kocks_C2.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(7)).ToString
            TB_Kocks_rho.Text = (material(NUD_phase_material.Value - 1).KOCKS_param(8)).ToString

        Catch ex As Exception

        End Try
    End Sub


#End Region

#End Region


#Region "Menu_irregulier"

#Region "Button_click"
    ''' <summary>
    ''' Shared by the five menu buttons. It first resets every button in the panel to GhostWhite
    ''' text with no border, so only the clicked button stays highlighted.
    ''' </summary>
    Private Sub Btn_menu_Simulation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_menu_Simulation.Click, Btn_menu_Materials.Click, Btn_menu_Results.Click, Btn_menu_Run.Click, Btn_menu_help.Click
        Try
            color_bouton_menu(FlowLayoutPanel10, 0)
            For Each ctl As Object In FlowLayoutPanel10.Controls
                If TypeOf ctl Is Button Then
                    ctl.ForeColor = Color.GhostWhite
                    ' ctl is typed Object, so ForeColor and FlatAppearance are resolved late, at
                    ' run time.
                    ctl.FlatAppearance.BorderSize = 0
                End If
            Next
            ' A sender that is not a Button throws here and is silently caught, leaving the panel
            ' reset but no button highlighted.
            Dim btn As Button = DirectCast(sender, Button)
            ' Forces full opacity on the button's own back colour and uses it for both the text
            ' and the one-pixel border.
            Dim c As Color = Color.FromArgb(255, btn.BackColor)
            btn.ForeColor = c
            btn.FlatAppearance.BorderColor = c
            btn.FlatAppearance.BorderSize = 1
            ' Tabs are chosen by the control's Name string, so renaming a button leaves its click
            ' doing only the restyling.
            Select Case btn.Name
                Case "Btn_menu_Simulation"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Simulations
                Case "Btn_menu_Materials"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Materials
                Case "Btn_menu_Run"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Run
                Case "Btn_menu_Results"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Result
                Case "Btn_menu_help"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Help
            End Select
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

    Private Sub EVP_FFT_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Called on every size change, including each step of a mouse-drag resize.
        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
    End Sub

#Region "Divers_Bureautique"

    ''' <summary>
    ''' While the left button is held, the form's bottom-right corner follows the cursor. With the
    ''' form at (100,50) and the cursor at (900,650), the new size is 800x600.
    ''' </summary>
    Private Sub btn_resize_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Close runs first so the closing events fire before the form's resources are released.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between filling the primary screen's working area, placed at (0,0), and a smaller
    ''' window.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim taille_x As Integer
        Dim taille_y As Integer
        If leresize = False Then
            taille_x = Screen.PrimaryScreen.WorkingArea.Width
            taille_y = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = taille_y
            Me.Width = taille_x
            leresize = True
        Else
            ' When restoring, the height is compared with the full bounds of the screen that holds
            ' the form, not the working area used to enlarge it.
            taille_y = Screen.FromControl(Me).Bounds.Size.Height
            taille_x = Screen.FromControl(Me).Bounds.Size.Width
            ' Only a form within 80 pixels of the screen height is shrunk, by 100 each way and
            ' moved 40 right and down. For example, a height of 1040 on a 1080 screen becomes 940.
            ' Otherwise only the flag is reset.
            If Abs((Me.Height - taille_y)) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

#End Region


End Class

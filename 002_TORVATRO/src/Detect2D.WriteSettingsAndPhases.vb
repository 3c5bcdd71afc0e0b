' Copies the stored detection settings in Lo_X_2D into the form's controls and handles the five
' phase-edit buttons. Each edit handler loads one slot of Five_Phases into the shared
' la_phase_courante and shows phases_test modally. It then rebuilds that phase from its space
' group, equalises lattice lengths with Controle_Phase, writes the phase back, and refreshes the
' labels and 2θ positions. Fait_La_Somme builds the list view and draws the 2θ positions before it
' raises flagsomme. The class also declares record layouts for neutron data blocks, detector
' calibration and CARESS entries.
Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads arrays indexed 0 to 9 from Les_Parametres, so each must have at least ten entries.
    ''' Each stored value must lie within its NumericUpDown's Minimum and Maximum, or setting Value
    ''' throws ArgumentOutOfRangeException. Button1 to Button9 take their colours from indices 0 to
    ''' 8.
    ''' </summary>
    Private Sub Ecriture_NUD()
        With Lo_X_2D.Les_Parametres
            NUD_nbfigure.Value = .FDP_Nb
            NUD_Ph_0.Value = .FDP_index_phase(0)
            NUD_Ph_1.Value = .FDP_index_phase(1)
            NUD_Ph_2.Value = .FDP_index_phase(2)
            NUD_Ph_3.Value = .FDP_index_phase(3)
            NUD_Ph_4.Value = .FDP_index_phase(4)
            NUD_Ph_5.Value = .FDP_index_phase(5)
            NUD_Ph_6.Value = .FDP_index_phase(6)
            NUD_Ph_7.Value = .FDP_index_phase(7)
            NUD_Ph_8.Value = .FDP_index_phase(8)
            NUD_Ph_9.Value = .FDP_index_phase(9)

            NUD_h_0.Value = .FDP_Xh(0)
            NUD_h_1.Value = .FDP_Xh(1)
            NUD_h_2.Value = .FDP_Xh(2)
            NUD_h_3.Value = .FDP_Xh(3)
            NUD_h_4.Value = .FDP_Xh(4)
            NUD_h_5.Value = .FDP_Xh(5)
            NUD_h_6.Value = .FDP_Xh(6)
            NUD_h_7.Value = .FDP_Xh(7)
            NUD_h_8.Value = .FDP_Xh(8)
            NUD_h_9.Value = .FDP_Xh(9)

            NUD_k_0.Value = .FDP_Xk(0)
            NUD_k_1.Value = .FDP_Xk(1)
            NUD_k_2.Value = .FDP_Xk(2)
            NUD_k_3.Value = .FDP_Xk(3)
            NUD_k_4.Value = .FDP_Xk(4)
            NUD_k_5.Value = .FDP_Xk(5)
            NUD_k_6.Value = .FDP_Xk(6)
            NUD_k_7.Value = .FDP_Xk(7)
            NUD_k_8.Value = .FDP_Xk(8)
            NUD_k_9.Value = .FDP_Xk(9)

            NUD_l_0.Value = .FDP_Xl(0)
            NUD_l_1.Value = .FDP_Xl(1)
            NUD_l_2.Value = .FDP_Xl(2)
            NUD_l_3.Value = .FDP_Xl(3)
            NUD_l_4.Value = .FDP_Xl(4)
            NUD_l_5.Value = .FDP_Xl(5)
            NUD_l_6.Value = .FDP_Xl(6)
            NUD_l_7.Value = .FDP_Xl(7)
            NUD_l_8.Value = .FDP_Xl(8)
            NUD_l_9.Value = .FDP_Xl(9)

            NUD_pic_sta_0.Value = .FDP_thetai(0)
            NUD_pic_sta_1.Value = .FDP_thetai(1)
            NUD_pic_sta_2.Value = .FDP_thetai(2)
            NUD_pic_sta_3.Value = .FDP_thetai(3)
            NUD_pic_sta_4.Value = .FDP_thetai(4)
            NUD_pic_sta_5.Value = .FDP_thetai(5)
            NUD_pic_sta_6.Value = .FDP_thetai(6)
            NUD_pic_sta_7.Value = .FDP_thetai(7)
            NUD_pic_sta_8.Value = .FDP_thetai(8)
            NUD_pic_sta_9.Value = .FDP_thetai(9)

            NUD_pic_end_0.Value = .FDP_thetaf(0)
            NUD_pic_end_1.Value = .FDP_thetaf(1)
            NUD_pic_end_2.Value = .FDP_thetaf(2)
            NUD_pic_end_3.Value = .FDP_thetaf(3)
            NUD_pic_end_4.Value = .FDP_thetaf(4)
            NUD_pic_end_5.Value = .FDP_thetaf(5)
            NUD_pic_end_6.Value = .FDP_thetaf(6)
            NUD_pic_end_7.Value = .FDP_thetaf(7)
            NUD_pic_end_8.Value = .FDP_thetaf(8)
            NUD_pic_end_9.Value = .FDP_thetaf(9)

            NUD_gamInf_0.Value = .FDP_Gamma_inf(0)
            NUD_gamInf_1.Value = .FDP_Gamma_inf(1)
            NUD_gamInf_2.Value = .FDP_Gamma_inf(2)
            NUD_gamInf_3.Value = .FDP_Gamma_inf(3)
            NUD_gamInf_4.Value = .FDP_Gamma_inf(4)
            NUD_gamInf_5.Value = .FDP_Gamma_inf(5)
            NUD_gamInf_6.Value = .FDP_Gamma_inf(6)
            NUD_gamInf_7.Value = .FDP_Gamma_inf(7)
            NUD_gamInf_8.Value = .FDP_Gamma_inf(8)
            NUD_gamInf_9.Value = .FDP_Gamma_inf(9)

            NUD_gamSup_0.Value = .FDP_Gamma_sup(0)
            NUD_gamSup_1.Value = .FDP_Gamma_sup(1)
            NUD_gamSup_2.Value = .FDP_Gamma_sup(2)
            NUD_gamSup_3.Value = .FDP_Gamma_sup(3)
            NUD_gamSup_4.Value = .FDP_Gamma_sup(4)
            NUD_gamSup_5.Value = .FDP_Gamma_sup(5)
            NUD_gamSup_6.Value = .FDP_Gamma_sup(6)
            NUD_gamSup_7.Value = .FDP_Gamma_sup(7)
            NUD_gamSup_8.Value = .FDP_Gamma_sup(8)
            NUD_gamSup_9.Value = .FDP_Gamma_sup(9)

            Button1.BackColor = .FDP_couleurdroites(0)
            Button2.BackColor = .FDP_couleurdroites(1)
            Button3.BackColor = .FDP_couleurdroites(2)
            Button4.BackColor = .FDP_couleurdroites(3)
            Button5.BackColor = .FDP_couleurdroites(4)
            Button6.BackColor = .FDP_couleurdroites(5)
            Button7.BackColor = .FDP_couleurdroites(6)
            Button8.BackColor = .FDP_couleurdroites(7)
            Button9.BackColor = .FDP_couleurdroites(8)
        End With
        ' With a count of zero or less, NUD_nbphase and Five_Phases are left as they were.
        ' Otherwise Five_Phases must hold at least Nb_Phases slots. Rempli_Label_Phase runs once
        ' per copied phase, so the labels are refreshed after each copy.
        If Lo_X_2D.Nb_Phases > 0 Then
            NUD_nbphase.Value = Lo_X_2D.Nb_Phases
            For i As Integer = 0 To Lo_X_2D.Nb_Phases - 1
                Five_Phases(i) = Lo_X_2D.Les_Phases(i)
                Rempli_Label_Phase()
            Next
        End If
        ' Only the value 1 checks the mask box; any other value, including 0, clears it.
        If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then
            CB_Mask.Checked = True
        Else
            CB_Mask.Checked = False
        End If
        ' A format of 1 selects CRM and 2 selects DT2. Any other value leaves both radio buttons
        ' as they were.
        Select Case Lo_X_2D.Les_Parametres.Output_Format
            Case 1
                RdB_Format_CRM.Checked = True
            Case 2
                RdB_format_DT2.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Sets ErrVal to 1 as soon as any of TablVal(0) to TablVal(7) equals 1, and otherwise leaves
    ''' it at 0. For example, if TablVal(3) = 1, the loop stops at i = 3 and the Sub returns early.
    ''' </summary>
    Private Sub CtrlVal()
        Dim i As Integer

        ErrVal = 0
        For i = 0 To 7
            If TablVal(i) = 1 Then
                ErrVal = 1
                Exit For
            End If
        Next
        If ErrVal = 1 Then
            Exit Sub
        End If

        If ErrPhase = 0 And ErrCol = 0 Then

        End If
    End Sub
    Private Sub CtrlPhase()

    End Sub
    ''' <summary>
    ''' The list view is created before Draw2theta runs. flagsomme is set only after both calls
    ''' return, so an exception in either leaves it unchanged.
    ''' </summary>
    Public Sub Fait_La_Somme()
        CreateMyListView()
        Draw2theta()
        flagsomme = True
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until phases_test closes, so the rebuild from Spatial_Grp sees whatever
    ''' la_phase_courante holds at that point. The result is stored back in slot 0 before
    ''' Rempli_Plan_Phase is called on the stored slot, and then the labels, 2θ positions and the
    ''' Lbl_Sym_1 tooltip are updated from it.
    ''' </summary>
    Private Sub Btn_Edit_Phase_1_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Phase_1.Click
        la_phase_courante = Five_Phases(0)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Controle_Phase()
        Five_Phases(0) = la_phase_courante
        Five_Phases(0).Rempli_Plan_Phase()
        Rempli_Label_Phase()
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Sym_1, Five_Phases(0).Nom)
    End Sub
    ''' <summary>
    ''' Same sequence as the first button, applied to slot 1 and Lbl_Sym_2.
    ''' </summary>
    Private Sub Btn_Edit_Phase_2_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Phase_2.Click
        la_phase_courante = Five_Phases(1)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Controle_Phase()
        Five_Phases(1) = la_phase_courante
        Five_Phases(1).Rempli_Plan_Phase()
        Rempli_Label_Phase()
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Sym_2, Five_Phases(1).Nom)
    End Sub
    ''' <summary>
    ''' Same sequence applied to slot 2 and Lbl_Sym_3.
    ''' </summary>
    Private Sub Btn_Edit_Phase_3_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Phase_3.Click
        la_phase_courante = Five_Phases(2)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Controle_Phase()
        Five_Phases(2) = la_phase_courante
        Five_Phases(2).Rempli_Plan_Phase()
        Rempli_Label_Phase()
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Sym_3, Five_Phases(2).Nom)
    End Sub
    ''' <summary>
    ''' Same sequence applied to slot 3 and Lbl_Sym_4.
    ''' </summary>
    Private Sub Btn_Edit_Phase_4_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Phase_4.Click
        la_phase_courante = Five_Phases(3)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Controle_Phase()
        Five_Phases(3) = la_phase_courante
        Five_Phases(3).Rempli_Plan_Phase()
        Rempli_Label_Phase()
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Sym_4, Five_Phases(3).Nom)
    End Sub
    ''' <summary>
    ''' Same sequence applied to slot 4 and Lbl_Sym_5.
    ''' </summary>
    Private Sub Btn_Edit_Phase_5_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Phase_5.Click
        la_phase_courante = Five_Phases(4)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Controle_Phase()
        Five_Phases(4) = la_phase_courante
        Five_Phases(4).Rempli_Plan_Phase()
        Rempli_Label_Phase()
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Sym_5, Five_Phases(4).Nom)
    End Sub
    ''' <summary>
    ''' Forces the lattice lengths that the crystal system ties together, using latt_a as the
    ''' reference. Cubic copies a into both b and c, so a = 4.05 gives b = c = 4.05. Hexagonal,
    ''' trigonal and tetragonal copy a into b only. Orthorhombic, monoclinic, triclinic and any
    ''' unmatched system name leave the lengths untouched.
    ''' </summary>
    Sub Controle_Phase()
        With la_phase_courante
            Select Case .SystemCrist
                Case "Cubic"
                    .Latt_b = .latt_a
                    .latt_c = .latt_a
                Case "Hexagonal"
                    .Latt_b = .latt_a
                Case "Trigonal"
                    .Latt_b = .latt_a
                Case "Tetragonal"
                    .Latt_b = .latt_a
                Case "Orthorhombic"
                Case "Monoclinic"
                Case "Triclinic"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Holds a named data block whose values may sit in integer, real or text arrays, alongside a
    ''' type code and a count.
    ''' </summary>
    Structure Neutron_Bloc
        Dim Nom As String
        Dim type As Boolean
        Dim data_type As Integer
        Dim data_Nb As Integer
        Dim data_I() As Integer
        Dim data_R() As Single
        Dim data_txt() As String
    End Structure
    ''' <summary>
    ''' Groups detector geometry: two header strings, pixel sizes in X and Y, sample distance, beam
    ''' centre, three rotation values and wavelength.
    ''' </summary>
    Structure Calibration_detecteur
        Dim header_1 As String
        Dim header_2 As String
        Dim pixel_size_X As Single
        Dim pixel_size_Y As Single
        Dim Sample_Distance As Single
        Dim center_X As Single
        Dim center_Y As Single
        Dim rot1 As Single
        Dim rot2 As Single
        Dim rot3 As Single
        Dim wavelength As Single
    End Structure
    ''' <summary>
    ''' Pairs a code and sub-code with numeric and text value arrays.
    ''' </summary>
    Structure Neutron_CARESS
        Dim code As String
        Dim sous_code As String
        Dim val_num() As Single
        Dim Val_txt() As String
    End Structure
    ''' <summary>
    ''' Holds a byte type code with an item count.
    ''' </summary>
    Structure Neutron_Complexe_Data
        Dim data_type As Byte
        Dim Nb_Data As Integer
    End Structure
End Class

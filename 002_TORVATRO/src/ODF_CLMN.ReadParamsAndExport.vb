' Fills a new CLMN with texture settings read from whichever form started the calculation, stores
' it with the sample symmetry on lo_xipf_trace, and then calls the orientation conversion chosen
' by TORVATRO_TYPE. Prepare_data_CLM runs only that conversion, then enables or disables the
' source form's texture panel according to the crystal system now on lo_xipf_trace. The remaining
' handlers act on this form itself. Dragging Label4 moves the form using the offset shared in leX
' and leY, and the maximize toggle keeps its state in leresize. Export writes lo_CLMN in the
' format picked by the radio buttons and check boxes, and editing the rotation angle or any axis
' component redraws PictureBox_Rotation.
Partial Public Class ODF_CLMN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies texture settings from the form named by quel_calcul into a new CLMN, then loads
    ''' orientations for the current TORVATRO_TYPE. An unmatched quel_calcul or TORVATRO_TYPE changes
    ''' nothing.
    ''' </summary>
    Public Sub Read_Param_CLMN(quel_calcul As String)
        ' A new CLMN is made on each call, so any field the chosen branch does not set keeps the
        ' value a fresh instance has, not a value from an earlier run.
        Dim clmn_temp As New CLMN

        ' quel_calcul picks the source form: "properties" reads Properties_textures, "compare"
        ' reads COMPARE, and "C_maps" reads EBSD_Interface. For "texture", TORVATRO_TYPE picks the
        ' form again.
        Select Case quel_calcul
            Case "properties"
                With clmn_temp
                    ' Convert.ToInt32 rounds a fractional value to the nearest integer with halves
                    ' going to even, so 4.5 gives 4 and 5.5 gives 6.
                    .lmaxpp = Convert.ToInt32(Properties_textures.NUD_rang_pair_properties.Value)
                    .lmaxi = Convert.ToInt32(Properties_textures.NUD_rang_impair_properties.Value)
                    .Isotropic_Part = Convert.ToSingle(Properties_textures.NUD_Isotropic_Part_properties.Value)
                    .Gauss_Phi_0 = Convert.ToSingle(Properties_textures.NUD_Gauss_properties.Value)
                    .Box_Size = Convert.ToSingle(Properties_textures.NUD_Box_properties.Value)
                    .Sample_Symetry = Properties_textures.CB_Sample_Sym_properties.SelectedItem
                    ' InStr returns the 1-based position of "Boxing" in the selected item's text,
                    ' or 0 when it is absent, so any item containing that word turns boxing on.
                    ' With no item selected, InStr gets Nothing and returns 0, so Boxing stays
                    ' False.
                    If InStr(Properties_textures.CB_method_properties.SelectedItem, "Boxing") > 0 Then
                        .Boxing = True
                    Else
                        .Boxing = False
                    End If
                End With

                ' The settings are stored on lo_xipf_trace before the conversion call below, so
                ' the conversion runs after l_ODF and Lo_Sample's symmetry have been replaced.
                lo_xipf_trace.l_ODF = clmn_temp
                lo_xipf_trace.Lo_Sample.Sample_Symmetry = Properties_textures.CB_Sample_Sym_properties.SelectedItem
                ' Any other TORVATRO_TYPE still leaves the new l_ODF and sample symmetry stored on
                ' lo_xipf_trace, but no orientations are loaded.
                Select Case TORVATRO_TYPE
                    Case "EBSD"
                        ' The phase number comes from the same form as the settings. The EBSD and
                        ' E_3D conversions take a phase, while ORLI_to_XIPF takes none.
                        EBSD_to_XIPF(Convert.ToInt32(Properties_textures.NUD_phase_properties.Value))
                    Case "E_3D"
                        E_3D_to_XIPF(Convert.ToInt32(Properties_textures.NUD_phase_properties.Value))
                    Case "ORLI", "VPSC"
                        ORLI_to_XIPF()
                End Select

            ' This branch follows the same steps as "properties" but reads COMPARE. Like
            ' "properties", it leaves Lmaxp and la_phase.hexa_conv as a new CLMN has them.
            Case "compare"
                With clmn_temp
                    .lmaxpp = Convert.ToInt32(COMPARE.NUD_rang_pair_Compare.Value)
                    .lmaxi = Convert.ToInt32(COMPARE.NUD_rang_impair_Compare.Value)
                    .Isotropic_Part = Convert.ToSingle(COMPARE.NUD_Isotropic_Part_Compare.Value)
                    .Gauss_Phi_0 = Convert.ToSingle(COMPARE.NUD_Gauss_Compare.Value)
                    .Box_Size = Convert.ToSingle(COMPARE.NUD_Box_Compare.Value)
                    .Sample_Symetry = COMPARE.CB_Sample_Sym_Compare.SelectedItem
                    If InStr(COMPARE.CB_method_compare.SelectedItem, "Boxing") > 0 Then
                        .Boxing = True
                    Else
                        .Boxing = False
                    End If
                End With

                lo_xipf_trace.l_ODF = clmn_temp
                lo_xipf_trace.Lo_Sample.Sample_Symmetry = COMPARE.CB_Sample_Sym_Compare.SelectedItem
                Select Case TORVATRO_TYPE
                    Case "EBSD"
                        EBSD_to_XIPF(Convert.ToInt32(COMPARE.NUD_Phase_Compare.Value))
                    Case "E_3D"
                        E_3D_to_XIPF(Convert.ToInt32(COMPARE.NUD_Phase_Compare.Value))
                    Case "ORLI", "VPSC"
                        ORLI_to_XIPF()
                End Select

            ' This branch always reads EBSD_Interface, whatever TORVATRO_TYPE is, and loads through
            ' the C-map conversion.
            Case "C_maps"
                With clmn_temp
                    ' A checked RB_x_in_a gives "X_in_A" and anything else gives "Y_in_A", so
                    ' la_phase.hexa_conv always receives one of the two strings in this branch.
                    If EBSD_Interface.RB_x_in_a.Checked = True Then
                        .la_phase.hexa_conv = "X_in_A"
                    Else
                        .la_phase.hexa_conv = "Y_in_A"
                    End If
                    .lmaxpp = Convert.ToInt32(EBSD_Interface.NUD_rang_pair_texture.Value)
                    ' Lmaxp and lmaxpp are both filled from the one control,
                    ' NUD_rang_pair_texture, so they hold the same value.
                    .Lmaxp = Convert.ToInt32(EBSD_Interface.NUD_rang_pair_texture.Value)
                    .lmaxi = Convert.ToInt32(EBSD_Interface.NUD_rang_impair_texture.Value)
                    .Isotropic_Part = Convert.ToSingle(EBSD_Interface.NUD_Isotropic_part_texture.Value)
                    .Gauss_Phi_0 = Convert.ToSingle(EBSD_Interface.NUD_gauss_texture.Value)
                    .Box_Size = Convert.ToSingle(EBSD_Interface.NUD_box_texture.Value)
                    .Sample_Symetry = EBSD_Interface.CB_Sample_Sym_Texture.SelectedItem
                    If InStr(EBSD_Interface.CB_Method_texture.SelectedItem, "Boxing") > 0 Then
                        .Boxing = True
                    Else
                        .Boxing = False
                    End If
                End With

                lo_xipf_trace.l_ODF = clmn_temp
                lo_xipf_trace.Lo_Sample.Sample_Symmetry = EBSD_Interface.CB_Sample_Sym_Texture.SelectedItem
                ' When Data_Selected_EBSD is True, the conversion is skipped and the points
                ' already loaded are kept. The settings assigned above still replace l_ODF either
                ' way.
                If lo_xipf_trace.Data_Selected_EBSD = False Then
                    Call EBSD_Cmaps_to_XIPF(Convert.ToInt32(EBSD_Interface.NUD_phase_tex_ebsd.Value))
                End If

            Case "texture"
                ' Here TORVATRO_TYPE chooses the source form, and every assignment sits inside a
                ' case, so an unmatched type leaves lo_xipf_trace untouched.
                Select Case TORVATRO_TYPE
                    Case "EBSD"
                        With clmn_temp
                            If EBSD_Interface.RB_x_in_a.Checked = True Then
                                .la_phase.hexa_conv = "X_in_A"
                            Else
                                .la_phase.hexa_conv = "Y_in_A"
                            End If
                            .lmaxpp = Convert.ToInt32(EBSD_Interface.NUD_rang_pair_texture.Value)
                            .Lmaxp = Convert.ToInt32(EBSD_Interface.NUD_rang_pair_texture.Value)
                            .lmaxi = Convert.ToInt32(EBSD_Interface.NUD_rang_impair_texture.Value)
                            .Isotropic_Part = Convert.ToSingle(EBSD_Interface.NUD_Isotropic_part_texture.Value)
                            .Gauss_Phi_0 = Convert.ToSingle(EBSD_Interface.NUD_gauss_texture.Value)
                            .Box_Size = Convert.ToSingle(EBSD_Interface.NUD_box_texture.Value)
                            .Sample_Symetry = EBSD_Interface.CB_Sample_Sym_Texture.SelectedItem
                            If InStr(EBSD_Interface.CB_Method_texture.SelectedItem, "Boxing") > 0 Then
                                .Boxing = True
                            Else
                                .Boxing = False
                            End If
                        End With

                        lo_xipf_trace.l_ODF = clmn_temp
                        lo_xipf_trace.Lo_Sample.Sample_Symmetry = EBSD_Interface.CB_Sample_Sym_Texture.SelectedItem
                        ' This is the same guard as in the C_maps branch, but it ends in
                        ' EBSD_to_XIPF instead of EBSD_Cmaps_to_XIPF.
                        If lo_xipf_trace.Data_Selected_EBSD = False Then
                            Call EBSD_to_XIPF(Convert.ToInt32(EBSD_Interface.NUD_phase_tex_ebsd.Value))
                        End If

                    Case "E_3D"
                        ' Late bound: Mono cannot load the WPF-hosting EBSD3D class, which would stop the whole method from compiling.
                        Dim EBSD3D As Object = My.Forms.EBSD3D
                        With clmn_temp
                            ' Every member of EBSD3D is looked up at run time, so a renamed or
                            ' missing control only fails when this branch runs, raising
                            ' MissingMemberException.
                            If EBSD3D.RB_x_in_a.Checked = True Then
                                .la_phase.hexa_conv = "X_in_A"
                            Else
                                .la_phase.hexa_conv = "Y_in_A"
                            End If
                            .lmaxpp = Convert.ToInt32(EBSD3D.NUD_rang_pair_texture.Value)
                            .Lmaxp = Convert.ToInt32(EBSD3D.NUD_rang_pair_texture.Value)
                            .lmaxi = Convert.ToInt32(EBSD3D.NUD_rang_impair_texture.Value)
                            .Isotropic_Part = Convert.ToSingle(EBSD3D.NUD_Isotropic_part_texture.Value)
                            .Gauss_Phi_0 = Convert.ToSingle(EBSD3D.NUD_gauss_texture.Value)
                            .Box_Size = Convert.ToSingle(EBSD3D.NUD_box_texture.Value)
                            .Sample_Symetry = EBSD3D.CB_Sample_Sym_Texture.SelectedItem
                            If InStr(EBSD3D.CB_Method_texture.SelectedItem, "Boxing") > 0 Then
                                .Boxing = True
                            Else
                                .Boxing = False
                            End If
                        End With


                        lo_xipf_trace.l_ODF = clmn_temp
                        lo_xipf_trace.Lo_Sample.Sample_Symmetry = EBSD3D.CB_Sample_Sym_Texture.SelectedItem
                        ' Unlike the EBSD branch, there is no Data_Selected_EBSD check here, so
                        ' E_3D data is reconverted on every call.
                        E_3D_to_XIPF(Convert.ToInt32(EBSD3D.NUD_phase_tex_ebsd.Value))

                    Case "ORLI", "VPSC"
                        With clmn_temp
                            If ORIENTATION_LIST.RB_x_in_a.Checked = True Then
                                .la_phase.hexa_conv = "X_in_A"
                            Else
                                .la_phase.hexa_conv = "Y_in_A"
                            End If
                            .lmaxpp = Convert.ToInt32(ORIENTATION_LIST.NUD_rang_pair_texture.Value)
                            .Lmaxp = Convert.ToInt32(ORIENTATION_LIST.NUD_rang_pair_texture.Value)
                            .lmaxi = Convert.ToInt32(ORIENTATION_LIST.NUD_rang_impair_texture.Value)
                            .Isotropic_Part = Convert.ToSingle(ORIENTATION_LIST.NUD_Isotropic_part_texture.Value)
                            .Gauss_Phi_0 = Convert.ToSingle(ORIENTATION_LIST.NUD_gauss_texture.Value)
                            .Box_Size = Convert.ToSingle(ORIENTATION_LIST.NUD_box_texture.Value)
                            .Sample_Symetry = ORIENTATION_LIST.CB_Sample_Sym_Texture.SelectedItem
                            If InStr(ORIENTATION_LIST.CB_Method_texture.SelectedItem, "Boxing") > 0 Then
                                .Boxing = True
                            Else
                                .Boxing = False
                            End If
                        End With


                        lo_xipf_trace.l_ODF = clmn_temp
                        lo_xipf_trace.Lo_Sample.Sample_Symmetry = ORIENTATION_LIST.CB_Sample_Sym_Texture.SelectedItem
                        ' ORLI_to_XIPF takes no phase argument, so ORIENTATION_LIST supplies only
                        ' the settings.
                        ORLI_to_XIPF()
                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Reloads orientations for the current TORVATRO_TYPE without replacing l_ODF, then gates the
    ''' texture panel of the matching form. The Triclinic test reads la_Phase after the conversion,
    ''' so it sees whatever phase is now on lo_xipf_trace, and other types do nothing.
    ''' </summary>
    Public Sub Prepare_data_CLM()
        Select Case TORVATRO_TYPE
            Case "EBSD" ' on différencie le type de données chargées
                ' As in Read_Param_CLMN, a selection of points (instant plot) is kept.
                If lo_xipf_trace.Data_Selected_EBSD = False Then EBSD_to_XIPF(Convert.ToInt32(EBSD_Interface.NUD_phase_tex_ebsd.Value))
                ' This is an exact, case-sensitive string match, so only the value "Triclinic"
                ' disables the panel; every other value enables it.
                If lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Triclinic" Then
                    MsgBox("This crystal symmetry is not yet supported.")
                    EBSD_Interface.Panel_Textures.Enabled = False
                Else
                    EBSD_Interface.Panel_Textures.Enabled = True
                End If

            Case "E_3D"
                Dim EBSD3D As Object = My.Forms.EBSD3D ' late bound, as in Read_Param_CLMN
                E_3D_to_XIPF(Convert.ToInt32(EBSD3D.NUD_phase_tex_ebsd.Value))
                If lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Triclinic" Then
                    MsgBox("This crystal symmetry is not yet supported.")
                    ' Panel_Textures is also resolved late here, on the EBSD3D form object.
                    EBSD3D.Panel_Textures.Enabled = False
                Else
                    EBSD3D.Panel_Textures.Enabled = True
                End If

            Case "ORLI", "VPSC"
                ORLI_to_XIPF()
                If lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Triclinic" Then
                    MsgBox("This crystal symmetry is not yet supported.")
                    ORIENTATION_LIST.Panel_Textures.Enabled = False
                Else
                    ORIENTATION_LIST.Panel_Textures.Enabled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner in screen coordinates.
    ''' Panel1_MouseMove subtracts this offset so the form keeps the same grip point while Label4 is
    ''' dragged.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' For example, a form at (100, 50) pressed at (130, 60) gives leX = 30 and leY = 10.
            ' Moving the cursor to (200, 90) then places the form at (170, 80).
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
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim hauteur As Integer
        Dim largeur As Integer
        ' When leresize is False, the form fills the primary screen's working area and the flag is
        ' set. When it is True, the form shrinks only if it is near full height, and the flag is
        ' cleared either way.
        If leresize = False Then '  'resized window

            ' WorkingArea leaves out the space taken by taskbars, so the enlarged form stops short
            ' of them.
            largeur = (Screen.PrimaryScreen.WorkingArea.Width)
            hauteur = (Screen.PrimaryScreen.WorkingArea.Height)
            Me.Location = New Point(0, 0)
            Me.Height = hauteur
            Me.Width = largeur
            leresize = True
        Else

            hauteur = Screen.FromControl(Me).Bounds.Size.Height
            largeur = Screen.FromControl(Me).Bounds.Size.Width
            ' This compares against the full bounds of the screen showing the form. For example,
            ' with a bounds height of 1080 and a form height of 1040, the difference is 40, which
            ' is under 80, so the form becomes 940 high and moves 40 pixels right and down.
            If System.Math.Abs(Me.Height - hauteur) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False

        End If
    End Sub

    ''' <summary>
    ''' Both radio handlers test Rb_Export_KU_Velvitec. Each change raises CheckedChanged on both
    ''' buttons, and whichever fires first, the result is the same.
    ''' </summary>
    Private Sub Rb_Export_Other_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_Export_Other.CheckedChanged
        ' The ASCII and binary check boxes only matter for the KU_Velvitec format, so they are
        ' enabled exactly while that radio button is checked.
        If Rb_Export_KU_Velvitec.Checked Then
            CB_Export_KU_ASCII.Enabled = True
            CB_Export_KU_Binary.Enabled = True
        Else
            CB_Export_KU_ASCII.Enabled = False
            CB_Export_KU_Binary.Enabled = False
        End If
    End Sub

    Private Sub Rb_Export_KU_Velvitec_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_Export_KU_Velvitec.CheckedChanged
        If Rb_Export_KU_Velvitec.Checked Then
            CB_Export_KU_ASCII.Enabled = True
            CB_Export_KU_Binary.Enabled = True
        Else
            CB_Export_KU_ASCII.Enabled = False
            CB_Export_KU_Binary.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each checked box writes its own file and shows its own confirmation, so with ASCII and
    ''' binary both checked, two files are written and two dialogs appear in turn. The Other branch
    ''' is a separate If and is tested on its own.
    ''' </summary>
    Private Sub BTN_CLMN_Export_Click(sender As Object, e As EventArgs) Handles BTN_CLMN_Export.Click
        Dim filename As String
        If Rb_Export_KU_Velvitec.Checked Then
            If CB_Export_KU_ASCII.Checked Then
                lo_CLMN.write_pvh_txt(filename)
                Dim msg As String = "The file: " + filename + " has been saved in your working directory."
                ' MessageBox is created with New and four arguments, so it is a class of its own,
                ' not the static System.Windows.Forms.MessageBox. ShowDialog waits until the
                ' dialog closes before the next write.
                Dim a As New MessageBox(msg, False, False, "succes")
                a.ShowDialog()
            End If
            If CB_Export_KU_Binary.Checked Then
                lo_CLMN.write_pvh_bin(filename)
                Dim msg As String = "The file: " + filename + " has been saved in your working directory."
                Dim a As New MessageBox(msg, False, False, "succes")
                a.ShowDialog()
            End If
        End If
        If Rb_Export_Other.Checked Then
            lo_CLMN.write_txt(filename)
            Dim msg As String = "The file: " + filename + " has been saved in your working directory."
            Dim a As New MessageBox(msg, False, False, "succes")
            a.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The size is set so the bottom-right corner follows the cursor. For example, a form at (100,
    ''' 50) with the cursor at (900, 650) becomes 800 by 600.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub NUD_CLMN_Rot_Angle_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Angle.ValueChanged
        ' Redrawing only when this control has focus means that values set from code while focus
        ' is elsewhere do not trigger a redraw.
        If Me.ActiveControl Is NUD_CLMN_Rot_Angle Then
            ' Each redraw passes the current angle, all three axis components and
            ' Rb_Axis_Angle.Checked, so the preview matches every control, not just the one
            ' edited.
            Rotation_drawPF(PictureBox_Rotation, Rb_Axis_Angle.Checked, NUD_CLMN_Rot_Angle.Value, NUD_CLMN_Rot_Axe_X.Value, NUD_CLMN_Rot_Axe_Y.Value, NUD_CLMN_Rot_Axe_Z.Value, 10, 1, 3, 5)
        End If
    End Sub


    Private Sub NUD_CLMN_Rot_Axe_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Axe_X.ValueChanged
        ' Uses the same focus guard and drawing call as the angle handler, triggered by the X
        ' component.
        If Me.ActiveControl Is NUD_CLMN_Rot_Axe_X Then
            Rotation_drawPF(PictureBox_Rotation, Rb_Axis_Angle.Checked, NUD_CLMN_Rot_Angle.Value, NUD_CLMN_Rot_Axe_X.Value, NUD_CLMN_Rot_Axe_Y.Value, NUD_CLMN_Rot_Axe_Z.Value, 10, 1, 3, 5)
        End If
    End Sub

    Private Sub NUD_CLMN_Rot_Axe_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Axe_Y.ValueChanged
        ' Uses the same focus guard and drawing call, triggered by the Y component.
        If Me.ActiveControl Is NUD_CLMN_Rot_Axe_Y Then
            Rotation_drawPF(PictureBox_Rotation, Rb_Axis_Angle.Checked, NUD_CLMN_Rot_Angle.Value, NUD_CLMN_Rot_Axe_X.Value, NUD_CLMN_Rot_Axe_Y.Value, NUD_CLMN_Rot_Axe_Z.Value, 10, 1, 3, 5)
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Saves the same lo_CLMN object that BTN_CLMN_Export writes, passing True as the second
        ' argument.
        Call Save_un_dataset_h5(lo_CLMN, True)
    End Sub

    Private Sub NUD_CLMN_Rot_Axe_Z_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Axe_Z.ValueChanged
        ' Uses the same focus guard and drawing call, triggered by the Z component.
        If Me.ActiveControl Is NUD_CLMN_Rot_Axe_Z Then
            Rotation_drawPF(PictureBox_Rotation, Rb_Axis_Angle.Checked, NUD_CLMN_Rot_Angle.Value, NUD_CLMN_Rot_Axe_X.Value, NUD_CLMN_Rot_Axe_Y.Value, NUD_CLMN_Rot_Axe_Z.Value, 10, 1, 3, 5)
        End If
    End Sub

End Class

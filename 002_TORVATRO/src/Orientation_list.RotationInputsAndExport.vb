' Drives the rotation inputs and the export buttons of the orientation-list form. Four spin boxes
' (rotation axis X, Y, Z and angle) redraw a rotation pole figure in PictureBox_Rotation, but only
' while the user is editing that box. Two rank spin boxes keep the odd-named value below the
' even-named one. Text export writes the current orientation list, or each VPSC orientation list
' in turn, to files in DirName_TORVATRO. ODF export computes pole figures and Euler sections,
' reduces the coefficient arrays to per-index spectra, and saves the ODF to HDF5.
Option Explicit On

Imports Microsoft.VisualBasic
Imports Accord.Math
Imports Accord.Statistics
Imports System.IO
Imports System.IO.File


Partial Public Class ORIENTATION_LIST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All four rotation handlers pass the same arguments, so editing any one of X, Y, Z or angle
    ''' redraws with the full current set of values and the same fixed drawing arguments.
    ''' </summary>
    Private Sub NUD_CLMN_Rot_Axe_X_ebsd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_CLMN_Rot_Axe_X_ebsd.ValueChanged
        ' When another control has focus, for example when code sets the value, this check is
        ' false and no redraw happens.
        If Me.ActiveControl Is NUD_CLMN_Rot_Axe_X_ebsd Then
            Call ODF_CLMN.Rotation_drawPF(PictureBox_Rotation, _
                                          Rb_Axis_Angle_ebsd.Checked, _
                                          NUD_CLMN_Rot_Angle_ebsd.Value, _
                                          NUD_CLMN_Rot_Axe_X_ebsd.Value, _
                                          NUD_CLMN_Rot_Axe_Y_ebsd.Value, _
                                          NUD_CLMN_Rot_Axe_Z_ebsd.Value, _
                                          10, 1.0F, 3.0F, 5)
        End If
    End Sub

    Private Sub NUD_CLMN_Rot_Axe_Y_ebsd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_CLMN_Rot_Axe_Y_ebsd.ValueChanged
        If Me.ActiveControl Is NUD_CLMN_Rot_Axe_Y_ebsd Then
            Call ODF_CLMN.Rotation_drawPF(PictureBox_Rotation, _
                                              Rb_Axis_Angle_ebsd.Checked, _
                                              NUD_CLMN_Rot_Angle_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_X_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_Y_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_Z_ebsd.Value, _
                                              10, 1.0F, 3.0F, 5)
        End If
    End Sub

    Private Sub NUD_CLMN_Rot_Axe_Z_ebsd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_CLMN_Rot_Axe_Z_ebsd.ValueChanged
        If Me.ActiveControl Is NUD_CLMN_Rot_Axe_Z_ebsd Then
            Call ODF_CLMN.Rotation_drawPF(PictureBox_Rotation, _
                                              Rb_Axis_Angle_ebsd.Checked, _
                                              NUD_CLMN_Rot_Angle_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_X_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_Y_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_Z_ebsd.Value, _
                                              10, 1.0F, 3.0F, 5)
        End If
    End Sub

    Private Sub NUD_CLMN_Rot_Angle_ebsd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_CLMN_Rot_Angle_ebsd.ValueChanged
        If Me.ActiveControl Is NUD_CLMN_Rot_Angle_ebsd Then
            Call ODF_CLMN.Rotation_drawPF(PictureBox_Rotation, _
                                              Rb_Axis_Angle_ebsd.Checked, _
                                              NUD_CLMN_Rot_Angle_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_X_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_Y_ebsd.Value, _
                                              NUD_CLMN_Rot_Axe_Z_ebsd.Value, _
                                              10, 1.0F, 3.0F, 5)
        End If
    End Sub

    Private Sub NUD_rang_pair_texture_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_rang_pair_texture.ValueChanged
        ' Keeps NUD_rang_impair_texture at least one below NUD_rang_pair_texture. For example,
        ' setting pair to 6 while impair is 8 gives impair 5. That change fires the impair
        ' handler, which computes Max(5+1, 6) = 6, so pair is unchanged and the two handlers
        ' settle. NumericUpDown throws if the computed value falls outside the target's
        ' Minimum..Maximum.
        NUD_rang_impair_texture.Value = Math.Min(NUD_rang_pair_texture.Value - 1, NUD_rang_impair_texture.Value)
    End Sub

    Private Sub NUD_rang_impair_texture_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_rang_impair_texture.ValueChanged
        ' Mirror of the rule above. For example, raising impair to 7 while pair is 6 lifts pair to
        ' 8, and the pair handler then leaves impair at Min(7, 7) = 7.
        NUD_rang_pair_texture.Value = Math.Max(NUD_rang_impair_texture.Value + 1, NUD_rang_pair_texture.Value)
    End Sub

    Private Sub CB_Display_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Writes the loaded lo_ORLI (its three Euler angle arrays, volume fractions, point count and
    ''' the lattice parameters of its phase) to FileSansExt.torvatro.txt in DirName_TORVATRO.
    ''' </summary>
    Private Sub Btn_Export_Txt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Export_Txt.Click

        Call write_text_orilist(lo_ORLI.phi1, _
                                lo_ORLI.phi0, _
                                lo_ORLI.phi2, _
                                lo_ORLI.volfrac, _
                                lo_ORLI.nbpoint_orli, _
                                lo_ORLI.laphase.latt_a, _
                                lo_ORLI.laphase.Latt_b, _
                                lo_ORLI.laphase.latt_c, _
                                lo_ORLI.laphase.latt_al, _
                                lo_ORLI.laphase.latt_be, _
                                lo_ORLI.laphase.latt_ga, _
                                DirName_TORVATRO & "\" & FileSansExt & ".torvatro.txt")

        Dim texte As String = "The file: " & FileSansExt & ".torvatro.txt" & " has been saved in your working directory"
        Dim resultDialog As New DialogResult
        Dim MsgBox As New MessageBox(texte, False, False, "succes")
        ' Both result branches are empty, so the dialog only informs the user and its answer
        ' changes nothing.
        resultDialog = MsgBox.ShowDialog
        If resultDialog = Windows.Forms.DialogResult.Yes Then
        ElseIf resultDialog = Windows.Forms.DialogResult.No Then
        End If
    End Sub

    ''' <summary>
    ''' Exports each VPSC orientation list to its own file. Each list is converted with a 1-based
    ''' index and replaces lo_ORLI, so after the loop lo_ORLI holds the last converted list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vpsc_export_txt.Click

        Dim Taille_deg As String
        For im = 0 To lo_VPSC.Nb_Orli - 1

            lo_ORLI = New ORLI()
            lo_ORLI = lo_VPSC.Convert_to_ORLI(im + 1)
            ' "D" followed by the digit count of Nb_Orli zero-pads the file index to a fixed
            ' width. For example, Nb_Orli = 12 gives "D2", so the files are named
            ' Origine_01_torvatro.txt through Origine_12_torvatro.txt.
            Taille_deg = "D" & lo_VPSC.Nb_Orli.ToString.Length()
            Call write_text_orilist(lo_ORLI.phi1, _
                                    lo_ORLI.phi0, _
                                    lo_ORLI.phi2, _
                                    lo_ORLI.volfrac, _
                                    lo_ORLI.nbpoint_orli, _
                                    lo_ORLI.laphase.latt_a, _
                                    lo_ORLI.laphase.Latt_b, _
                                    lo_ORLI.laphase.latt_c, _
                                    lo_ORLI.laphase.latt_al, _
                                    lo_ORLI.laphase.latt_be, _
                                    lo_ORLI.laphase.latt_ga, _
                                    DirName_TORVATRO & "\" & _
                                    lo_VPSC.Origine & "_" & _
                                    (im + 1).ToString(Taille_deg) & "_torvatro.txt")
        Next
        Dim texte As String = "The file: " & FileSansExt & ".torvatro.txt" & " has been saved in your working directory"
        Dim resultDialog As New DialogResult
        Dim MsgBox As New MessageBox(texte, False, False, "succes")
        ' Shown once, after all files have been written.
        resultDialog = MsgBox.ShowDialog
        If resultDialog = Windows.Forms.DialogResult.Yes Then
        ElseIf resultDialog = Windows.Forms.DialogResult.No Then
        End If
    End Sub

    Private Sub Btn_Export_ODF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Export_ODF.Click

        ' Parameters are read and the data prepared before any pole figure or section is computed
        ' from Lo_xipf_trace below.
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()

        Dim la_fig_pole As Pole_Figure
        la_fig_pole = New Pole_Figure()

        ' Sets up a rectangular pole figure on a regular 5° khi/phi grid. It copies lmaxpp, lmaxi
        ' and the phase from the trace, so the figure uses the same limits as l_ODF.
        With la_fig_pole
            .Affiche_Composantes_Points = False
            .PF_Type = "REC"
            .Regular_Grid = True
            .hkl(0) = 1
            .hkl(1) = 0
            .hkl(3) = 0
            .PasKhi = 5.0F
            .PasPhi = 5.0F
            .La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
            .La_ODF.lmaxi = Lo_xipf_trace.l_ODF.lmaxi
            .la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
        End With
        ' The figure joins Les_figure_pole on Lo_xipf_trace before Calcul_CLMN_PF_VB runs on that
        ' trace.
        Lo_xipf_trace.Les_figure_pole.Add(la_fig_pole)

        ' Only the EBSD, ORLI and E_3D types compute and save anything. For any other
        ' TORVATRO_TYPE, the method ends with the pole figure merely added to the list. The inner
        ' Select repeats the same cases, so it always matches here.
        Select Case TORVATRO_TYPE
            Case "EBSD", "ORLI", "E_3D"
                Call Lo_xipf_trace.Calcul_CLMN_PF_VB(mypath, DirName_TORVATRO)

                Lo_xipf_trace.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                '----------------
                Dim la_coupe As Euler_Section
                ' A type-1 Euler section on a 3° grid over phi1 0–360, phi0 0–180 and phi2 0–360.
                ' Its calculation supplies ODF_Max, ODF_Min and Texture_Index, which are copied
                ' into l_ODF below.
                la_coupe = New Euler_Section
                la_coupe.l_ODF = Lo_xipf_trace.l_ODF
                la_coupe.Type = 1
                la_coupe.Pas_Phi1 = 3.0
                la_coupe.Pas_Phi0 = 3.0
                la_coupe.Pas_Phi2 = 3.0
                la_coupe.Phi1MaxVal = 360.0F
                la_coupe.Phi0MaxVal = 180.0F
                la_coupe.Phi2MaxVal = 360.0F
                Select Case TORVATRO_TYPE
                    Case "EBSD", "ORLI", "E_3D"
                        Call la_coupe.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)
                        '-------------------------------------------------------------------------------------
                        With Lo_xipf_trace.l_ODF

                            .Spectre_Reel = New Single(45) {}
                            .Spectre_Imag = New Single(45) {}

                            ' The Object arrays start as Nothing, which VB treats as zero in the
                            ' first addition.
                            Dim temp_Reel(45) As Object
                            Dim temp_imag(45) As Object
                            Dim im As Integer = 0
                            Dim inz_Reel As Integer
                            Dim inz_Imag As Integer
                            ' For each s, the loop averages the magnitudes of the next 46×46 =
                            ' 2116 entries of CLMN_R and of CLMN_I. Because im keeps counting
                            ' across s, block s covers indices s*2116 to s*2116+2115, and the pass
                            ' reads 97336 entries. Entries of magnitude 1e-4 or less are left out
                            ' of both the sum and the count. For example, block values 0.5, -0.3
                            ' and 0.00005 give (0.5+0.3)/2 = 0.4. A block with no counted entries
                            ' leaves its spectrum value at 0.
                            For s = 0 To 45
                                inz_Reel = 0
                                inz_Imag = 0
                                For l = 0 To 45
                                    For m = 0 To 45
                                        If Math.Abs(.CLMN_R(im)) > 0.0001 Then
                                            temp_Reel(s) += Math.Abs(.CLMN_R(im))
                                            inz_Reel += 1
                                        End If
                                        If Math.Abs(.CLMN_I(im)) > 0.0001 Then
                                            temp_imag(s) += Math.Abs(.CLMN_I(im))
                                            inz_Imag += 1
                                        End If
                                        im += 1
                                    Next
                                Next
                                If inz_Reel > 0 Then .Spectre_Reel(s) = temp_Reel(s) / inz_Reel
                                If inz_Imag > 0 Then .Spectre_Imag(s) = temp_imag(s) / inz_Imag
                            Next
                            ' Keeps only indices 0 to lmaxpp-2 of the 46 computed values. For
                            ' example, lmaxpp = 22 keeps 21 entries.
                            ReDim Preserve .Spectre_Reel(.lmaxpp - 2)
                            ReDim Preserve .Spectre_Imag(.lmaxpp - 2)
                            ' Records a single iteration with one zero negative-value sum, then
                            ' takes the extremes and the texture index from the section just
                            ' computed.
                            .Nb_Iteration = 1
                            ReDim .Sum_Neg_Values(0)
                            .Sum_Neg_Values(0) = 0.0
                            .Fdeg_Max = la_coupe.ODF_Max
                            .Fdeg_Min = la_coupe.ODF_Min
                            .Texture_Index = la_coupe.l_ODF.Texture_Index
                        End With

                        ' The save happens only when CLMN_R exists. Otherwise an info dialog tells
                        ' the user to calculate the ODF first, and its answer changes nothing.
                        If Lo_xipf_trace.l_ODF.CLMN_R Is Nothing Then
                            Dim texte As String = "Calculate the ODF prior to save it."
                            Dim resultDialog As New DialogResult
                            Dim MsgBox As New MessageBox(texte, False, False, "info")
                            resultDialog = MsgBox.ShowDialog
                            If resultDialog = Windows.Forms.DialogResult.Yes Then
                            ElseIf resultDialog = Windows.Forms.DialogResult.No Then

                            End If
                        Else
                            Call TORVATRO_HDF5.Save_un_dataset_h5(Lo_xipf_trace.l_ODF, True)
                        End If
                End Select
        End Select

    End Sub

End Class

' Copies the advanced tab's stored settings into its controls; it does not read the controls back.
' One routine enables or disables the inconsistency panels according to TAB_Adv_IGMethod_from_DICM
' and mirrors every plot flag into its checkbox. The other sets unit radio buttons, unit labels
' and NumericUpDown precision, and can rescale the stored min/max fields between degrees and the
' dimensionless unit, or between strain and µstrain. It then writes those fields into the
' NumericUpDown controls. Both routines set EventsOn to False while they write and back to True on
' every exit. The TAB_Adv_Convert_* flags are one-shot requests that the second routine acts on
' and then clears.
Imports System.Xml.XPath
Imports System.Runtime
Imports System.Windows
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.Math.Optimization

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

#Region "Form Update"

    '######################################################################
    '########################  FORM UPDATE  ###############################
    '######################################################################
    Private Sub TAB_Adv___Update_GUI___CB_Maps_to_Plot()
        ' EventsOn stays False while checkboxes are written and is set back to True at the end, so
        ' Checked changes made here happen with the flag off.
        EventsOn = False

        '---------- Inconsistency: FMT (added to above)
        Select Case TAB_Adv_IGMethod_from_DICM
            ' Only these two method strings enable the five FMT/FT panels. Any other value,
            ' including an empty string, takes Case Else. Enabling leaves the plot flags as they
            ' were. Disabling also forces the flags to False, so the checkbox copies below come
            ' out unchecked.
            Case "FFT_FMT_CC", "FFTCC_ONLY"
                Panel_TAB_Adv_FMTCC_PH.Enabled = True
                Panel_TAB_Adv_FMTCC_rZ.Enabled = True
                Panel_TAB_Adv_FMTCC_SF.Enabled = True

                Panel_TAB_Adv_FTCC_PH.Enabled = True
                Panel_TAB_Adv_FTCC_tX.Enabled = True
            Case Else
                ' All five inconsistency plot flags are cleared in this branch, whichever panel
                ' each one sits next to. A disabled panel therefore never shows a ticked box after
                ' this routine runs.
                Panel_TAB_Adv_FMTCC_PH.Enabled = False
                TAB_Adv_Plot_FMT_PH_____ = False
                Panel_TAB_Adv_FMTCC_rZ.Enabled = False
                TAB_Adv_Plot_FMT_Scale__ = False
                Panel_TAB_Adv_FMTCC_SF.Enabled = False
                TAB_Adv_Plot_FMT_RotZ___ = False

                Panel_TAB_Adv_FTCC_PH.Enabled = False
                TAB_Adv_Plot_FT__PH_____ = False
                Panel_TAB_Adv_FTCC_tX.Enabled = False
                TAB_Adv_Plot_FT__ShiftXY = False
        End Select

        ' Each If/Else copies one Boolean field into the matching checkbox. The fields are the
        ' source of truth, so they must be set before this routine is called.
        If TAB_Adv_Plot_Wij_IG__CSd = True Then
            CB_TAB_Adv_Plot_Wij_IG__CSd.Checked = True
        Else
            CB_TAB_Adv_Plot_Wij_IG__CSd.Checked = False
        End If
        If TAB_Adv_Plot_Wij_IG__CS1 = True Then
            CB_TAB_Adv_Plot_Wij_IG__CS1.Checked = True
        Else
            CB_TAB_Adv_Plot_Wij_IG__CS1.Checked = False
        End If
        If TAB_Adv_Plot_Dis_IG_____ = True Then
            CB_TAB_Adv_Plot_Dis_IG_____.Checked = True
        Else
            CB_TAB_Adv_Plot_Dis_IG_____.Checked = False
        End If
        If TAB_Adv_Plot_Wij_SR__CSd = True Then
            CB_TAB_Adv_Plot_Wij_SR__CSd.Checked = True
        Else
            CB_TAB_Adv_Plot_Wij_SR__CSd.Checked = False
        End If
        If TAB_Adv_Plot_Eij_SR__CSd = True Then
            CB_TAB_Adv_Plot_Eij_SR__CSd.Checked = True
        Else
            CB_TAB_Adv_Plot_Eij_SR__CSd.Checked = False
        End If
        If TAB_Adv_Plot_IGvsSR__Wij_CSd = True Then
            CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Checked = True
        Else
            CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Checked = False
        End If
        If TAB_Adv_Plot_IGvsSR__Dis____ = True Then
            CB_TAB_Adv_Plot_IGvsSR__Dis____.Checked = True
        Else
            CB_TAB_Adv_Plot_IGvsSR__Dis____.Checked = False
        End If
        If TAB_Adv_Plot_INDvsSR_Wij_CS1 = True Then
            CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Checked = True
        Else
            CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Checked = False
        End If
        If TAB_Adv_Plot_INDvsSR_Dis____ = True Then
            CB_TAB_Adv_Plot_INDvsSR_Dis____.Checked = True
        Else
            CB_TAB_Adv_Plot_INDvsSR_Dis____.Checked = False
        End If
        '---------- Inconsistency
        If TAB_Adv_Plot_FMT_PH_____ = True Then
            ' These five checkboxes reflect the flags after the Select above, so they are
            ' unchecked whenever the method string was not one of the two FFT values.
            CB_TAB_Adv_Plot_FMT_PH_____.Checked = True
        Else
            CB_TAB_Adv_Plot_FMT_PH_____.Checked = False
        End If
        If TAB_Adv_Plot_FMT_Scale__ = True Then
            CB_TAB_Adv_Plot_FMT_Scale__.Checked = True
        Else
            CB_TAB_Adv_Plot_FMT_Scale__.Checked = False
        End If
        If TAB_Adv_Plot_FMT_RotZ___ = True Then
            CB_TAB_Adv_Plot_FMT_RotZ___.Checked = True
        Else
            CB_TAB_Adv_Plot_FMT_RotZ___.Checked = False
        End If
        If TAB_Adv_Plot_FT__PH_____ = True Then
            CB_TAB_Adv_Plot_FT__PH_____.Checked = True
        Else
            CB_TAB_Adv_Plot_FT__PH_____.Checked = False
        End If
        If TAB_Adv_Plot_FT__ShiftXY = True Then
            ' The ShiftXY flag drives the checkbox named tX. The field and control names differ
            ' here, so keep them paired if either is renamed.
            CB_TAB_Adv_Plot_FT__tX_____.Checked = True
        Else
            CB_TAB_Adv_Plot_FT__tX_____.Checked = False
        End If
        '---------- Dislocation
        If TAB_Adv_Plot_hij_IG__CSd = True Then
            ' Dislocation-density plot flags do not depend on the method string and are copied
            ' unchanged.
            CB_TAB_Adv_Plot_hij_IG__CSd.Checked = True
        Else
            CB_TAB_Adv_Plot_hij_IG__CSd.Checked = False
        End If
        If TAB_Adv_Plot_hij_SR__CSd = True Then
            CB_TAB_Adv_Plot_hij_SR__CSd.Checked = True
        Else
            CB_TAB_Adv_Plot_hij_SR__CSd.Checked = False
        End If

        ' Restored only after every checkbox has been written.
        EventsOn = True
    End Sub

    ''' <summary>
    ''' do_only selects a section. "ANGLE" runs only the angle block. "STRAIN" runs only the strain
    ''' block. Any other string, including the default empty one, runs the angle, strain and
    ''' remaining-range blocks in that order.
    ''' </summary>
    Private Sub TAB_Adv___Update_GUI___Units_and_MinMax(Optional do_only As String = "")
        EventsOn = False


        ' The test is True for every value except "STRAIN", so the first operand adds nothing.
        ' "ANGLE" and "" both enter, and "STRAIN" skips straight to the strain block.
        If do_only = "ANGLE" OrElse do_only <> "STRAIN" Then
            ' "°" selects degrees, and "" selects the dimensionless setting, which shows "[-]".
            ' Any other string matches neither case. Units and precision are then left unchanged,
            ' but the conversion flag is still cleared and the NUD values are still written below.
            Select Case TAB_Adv_Unit_Wij
                Case "°"
                    RB_TAB_Adv_Unit_Wij_DEG.Checked = True
                    RB_TAB_Adv_Unit_Wij_RAD.Checked = False
                    Lbl_TAB_Adv_Unit_Wij_IG.Text = "[" & TAB_Adv_Unit_Wij & "]"
                    Lbl_TAB_Adv_Unit_Dis_IG.Text = "[" & TAB_Adv_Unit_Wij & "]"
                    Lbl_TAB_Adv_Unit_Wij_SR.Text = "[" & TAB_Adv_Unit_Wij & "]"

                    Lbl_TAB_Adv_Unit_IGvsSR_Wij.Text = "[" & TAB_Adv_Unit_Wij & "]"
                    Lbl_TAB_Adv_Unit_IGvsSR_Dis.Text = "[" & TAB_Adv_Unit_Wij & "]"
                    Lbl_TAB_Adv_Unit_INDvsSR_Wij.Text = "[" & TAB_Adv_Unit_Wij & "]"
                    Lbl_TAB_Adv_Unit_INDvsSR_Dis.Text = "[" & TAB_Adv_Unit_Wij & "]"

                    Lbl_TAB_Adv_Unit_FMT_rZ.Text = "[" & TAB_Adv_Unit_Wij & "]"
                    ' The rescale happens only when a conversion was requested, and the flag is
                    ' cleared after the Select. A second call therefore shows the values without
                    ' scaling them again. Example: 0.0174533 × 180 / π gives about 1.0°.
                    If TAB_Adv_Convert_Wij = True Then
                        TAB_Adv_Wij_IG__Min = TAB_Adv_Wij_IG__Min * 180 / Math.PI
                        TAB_Adv_Wij_IG__Max = TAB_Adv_Wij_IG__Max * 180 / Math.PI
                        TAB_Adv_Dis_IG__Min = TAB_Adv_Dis_IG__Min * 180 / Math.PI
                        TAB_Adv_Dis_IG__Max = TAB_Adv_Dis_IG__Max * 180 / Math.PI

                        TAB_Adv_Wij_SR__Min = TAB_Adv_Wij_SR__Min * 180 / Math.PI
                        TAB_Adv_Wij_SR__Max = TAB_Adv_Wij_SR__Max * 180 / Math.PI

                        TAB_Adv_IGvsSR__Wij_Min = TAB_Adv_IGvsSR__Wij_Min * 180 / Math.PI
                        TAB_Adv_IGvsSR__Wij_Max = TAB_Adv_IGvsSR__Wij_Max * 180 / Math.PI
                        TAB_Adv_IGvsSR__Dis_Min = TAB_Adv_IGvsSR__Dis_Min * 180 / Math.PI
                        TAB_Adv_IGvsSR__Dis_Max = TAB_Adv_IGvsSR__Dis_Max * 180 / Math.PI

                        TAB_Adv_INDvsSR_Wij_Min = TAB_Adv_INDvsSR_Wij_Min * 180 / Math.PI
                        TAB_Adv_INDvsSR_Wij_Max = TAB_Adv_INDvsSR_Wij_Max * 180 / Math.PI
                        TAB_Adv_INDvsSR_Dis_Min = TAB_Adv_INDvsSR_Dis_Min * 180 / Math.PI
                        TAB_Adv_INDvsSR_Dis_Max = TAB_Adv_INDvsSR_Dis_Max * 180 / Math.PI

                        TAB_Adv_FMT_rZ__Min = TAB_Adv_FMT_rZ__Min * 180 / Math.PI
                        TAB_Adv_FMT_rZ__Max = TAB_Adv_FMT_rZ__Max * 180 / Math.PI
                    End If


                    ' In degree mode each angle NUD shows two decimals and steps by 0.5.
                    NUD_TAB_Adv_Wij_IG__Min.DecimalPlaces = 2
                    NUD_TAB_Adv_Wij_IG__Min.Increment = 0.5
                    NUD_TAB_Adv_Dis_IG__Min.DecimalPlaces = 2
                    NUD_TAB_Adv_Dis_IG__Min.Increment = 0.5
                    NUD_TAB_Adv_Wij_SR__Min.DecimalPlaces = 2
                    NUD_TAB_Adv_Wij_SR__Min.Increment = 0.5

                    NUD_TAB_Adv_IGvsSR__Wij_Min.DecimalPlaces = 2
                    NUD_TAB_Adv_IGvsSR__Wij_Min.Increment = 0.5
                    NUD_TAB_Adv_IGvsSR__Dis_Min.DecimalPlaces = 2
                    NUD_TAB_Adv_IGvsSR__Dis_Min.Increment = 0.5

                    NUD_TAB_Adv_INDvsSR_Wij_Min.DecimalPlaces = 2
                    NUD_TAB_Adv_INDvsSR_Wij_Min.Increment = 0.5
                    NUD_TAB_Adv_INDvsSR_Dis_Min.DecimalPlaces = 2
                    NUD_TAB_Adv_INDvsSR_Dis_Min.Increment = 0.5

                    NUD_TAB_Adv_FMT_rZ__Min.DecimalPlaces = 2
                    NUD_TAB_Adv_FMT_rZ__Min.Increment = 0.5

                    NUD_TAB_Adv_Wij_IG__Max.DecimalPlaces = 2
                    NUD_TAB_Adv_Wij_IG__Max.Increment = 0.5
                    NUD_TAB_Adv_Dis_IG__Max.DecimalPlaces = 2
                    NUD_TAB_Adv_Dis_IG__Max.Increment = 0.5
                    NUD_TAB_Adv_Wij_SR__Max.DecimalPlaces = 2
                    NUD_TAB_Adv_Wij_SR__Max.Increment = 0.5

                    NUD_TAB_Adv_IGvsSR__Wij_Max.DecimalPlaces = 2
                    NUD_TAB_Adv_IGvsSR__Wij_Max.Increment = 0.5
                    NUD_TAB_Adv_IGvsSR__Dis_Max.DecimalPlaces = 2
                    NUD_TAB_Adv_IGvsSR__Dis_Max.Increment = 0.5

                    NUD_TAB_Adv_INDvsSR_Wij_Max.DecimalPlaces = 2
                    NUD_TAB_Adv_INDvsSR_Wij_Max.Increment = 0.5
                    NUD_TAB_Adv_INDvsSR_Dis_Max.DecimalPlaces = 2
                    NUD_TAB_Adv_INDvsSR_Dis_Max.Increment = 0.5

                    NUD_TAB_Adv_FMT_rZ__Max.DecimalPlaces = 2
                    NUD_TAB_Adv_FMT_rZ__Max.Increment = 0.5
                Case ""
                    RB_TAB_Adv_Unit_Wij_DEG.Checked = False
                    RB_TAB_Adv_Unit_Wij_RAD.Checked = True
                    Lbl_TAB_Adv_Unit_Wij_IG.Text = "[-]"
                    Lbl_TAB_Adv_Unit_Dis_IG.Text = "[-]"
                    Lbl_TAB_Adv_Unit_Wij_SR.Text = "[-]"

                    Lbl_TAB_Adv_Unit_IGvsSR_Wij.Text = "[-]"
                    Lbl_TAB_Adv_Unit_IGvsSR_Dis.Text = "[-]"
                    Lbl_TAB_Adv_Unit_INDvsSR_Wij.Text = "[-]"
                    Lbl_TAB_Adv_Unit_INDvsSR_Dis.Text = "[-]"

                    Lbl_TAB_Adv_Unit_FMT_rZ.Text = "[-]"
                    ' This is the reverse conversion, multiplying by π / 180. Example: 1° gives
                    ' about 0.0174533, which is why the NUDs switch to six decimals below.
                    If TAB_Adv_Convert_Wij = True Then
                        TAB_Adv_Wij_IG__Min = TAB_Adv_Wij_IG__Min * Math.PI / 180
                        TAB_Adv_Wij_IG__Max = TAB_Adv_Wij_IG__Max * Math.PI / 180
                        TAB_Adv_Dis_IG__Min = TAB_Adv_Dis_IG__Min * Math.PI / 180
                        TAB_Adv_Dis_IG__Max = TAB_Adv_Dis_IG__Max * Math.PI / 180
                        TAB_Adv_Wij_SR__Min = TAB_Adv_Wij_SR__Min * Math.PI / 180
                        TAB_Adv_Wij_SR__Max = TAB_Adv_Wij_SR__Max * Math.PI / 180

                        TAB_Adv_IGvsSR__Wij_Min = TAB_Adv_IGvsSR__Wij_Min * Math.PI / 180
                        TAB_Adv_IGvsSR__Wij_Max = TAB_Adv_IGvsSR__Wij_Max * Math.PI / 180
                        TAB_Adv_IGvsSR__Dis_Min = TAB_Adv_IGvsSR__Dis_Min * Math.PI / 180
                        TAB_Adv_IGvsSR__Dis_Max = TAB_Adv_IGvsSR__Dis_Max * Math.PI / 180

                        TAB_Adv_INDvsSR_Wij_Min = TAB_Adv_INDvsSR_Wij_Min * Math.PI / 180
                        TAB_Adv_INDvsSR_Wij_Max = TAB_Adv_INDvsSR_Wij_Max * Math.PI / 180
                        TAB_Adv_INDvsSR_Dis_Min = TAB_Adv_INDvsSR_Dis_Min * Math.PI / 180
                        TAB_Adv_INDvsSR_Dis_Max = TAB_Adv_INDvsSR_Dis_Max * Math.PI / 180

                        TAB_Adv_FMT_rZ__Min = TAB_Adv_FMT_rZ__Min * Math.PI / 180
                        TAB_Adv_FMT_rZ__Max = TAB_Adv_FMT_rZ__Max * Math.PI / 180
                    End If

                    ' Six decimal places keep small dimensionless angle values readable. The step
                    ' is the fixed constant shown, applied identically to every Min and Max
                    ' control.
                    NUD_TAB_Adv_Wij_IG__Min.DecimalPlaces = 6
                    NUD_TAB_Adv_Wij_IG__Min.Increment = 0.00872664625997165
                    NUD_TAB_Adv_Dis_IG__Min.DecimalPlaces = 6
                    NUD_TAB_Adv_Dis_IG__Min.Increment = 0.00872664625997165
                    NUD_TAB_Adv_Wij_SR__Min.DecimalPlaces = 6
                    NUD_TAB_Adv_Wij_SR__Min.Increment = 0.00872664625997165

                    NUD_TAB_Adv_IGvsSR__Wij_Min.DecimalPlaces = 6
                    NUD_TAB_Adv_IGvsSR__Wij_Min.Increment = 0.00872664625997165
                    NUD_TAB_Adv_IGvsSR__Dis_Min.DecimalPlaces = 6
                    NUD_TAB_Adv_IGvsSR__Dis_Min.Increment = 0.00872664625997165

                    NUD_TAB_Adv_INDvsSR_Wij_Min.DecimalPlaces = 6
                    NUD_TAB_Adv_INDvsSR_Wij_Min.Increment = 0.00872664625997165
                    NUD_TAB_Adv_INDvsSR_Dis_Min.DecimalPlaces = 6
                    NUD_TAB_Adv_INDvsSR_Dis_Min.Increment = 0.00872664625997165

                    NUD_TAB_Adv_FMT_rZ__Min.DecimalPlaces = 6
                    NUD_TAB_Adv_FMT_rZ__Min.Increment = 0.00872664625997165


                    NUD_TAB_Adv_Wij_IG__Max.DecimalPlaces = 6
                    NUD_TAB_Adv_Wij_IG__Max.Increment = 0.00872664625997165
                    NUD_TAB_Adv_Dis_IG__Max.DecimalPlaces = 6
                    NUD_TAB_Adv_Dis_IG__Max.Increment = 0.00872664625997165
                    NUD_TAB_Adv_Wij_SR__Max.DecimalPlaces = 6
                    NUD_TAB_Adv_Wij_SR__Max.Increment = 0.00872664625997165

                    NUD_TAB_Adv_IGvsSR__Wij_Max.DecimalPlaces = 6
                    NUD_TAB_Adv_IGvsSR__Wij_Max.Increment = 0.00872664625997165
                    NUD_TAB_Adv_IGvsSR__Dis_Max.DecimalPlaces = 6
                    NUD_TAB_Adv_IGvsSR__Dis_Max.Increment = 0.00872664625997165

                    NUD_TAB_Adv_INDvsSR_Wij_Max.DecimalPlaces = 6
                    NUD_TAB_Adv_INDvsSR_Wij_Max.Increment = 0.00872664625997165
                    NUD_TAB_Adv_INDvsSR_Dis_Max.DecimalPlaces = 6
                    NUD_TAB_Adv_INDvsSR_Dis_Max.Increment = 0.00872664625997165

                    NUD_TAB_Adv_FMT_rZ__Max.DecimalPlaces = 6
                    NUD_TAB_Adv_FMT_rZ__Max.Increment = 0.00872664625997165
            End Select
            ' The angle conversion request is consumed here, even when the unit string matched
            ' neither case.
            TAB_Adv_Convert_Wij = False

            ' CDec converts each Double for NumericUpDown.Value, which throws
            ' ArgumentOutOfRangeException if the value lies outside the control's
            ' Minimum..Maximum. Rescaled values must therefore fit the ranges set on these
            ' controls.
            NUD_TAB_Adv_Wij_IG__Min.Value = CDec(TAB_Adv_Wij_IG__Min)
            NUD_TAB_Adv_Wij_IG__Max.Value = CDec(TAB_Adv_Wij_IG__Max)

            NUD_TAB_Adv_Dis_IG__Min.Value = CDec(TAB_Adv_Dis_IG__Min)
            NUD_TAB_Adv_Dis_IG__Max.Value = CDec(TAB_Adv_Dis_IG__Max)

            NUD_TAB_Adv_Wij_SR__Min.Value = CDec(TAB_Adv_Wij_SR__Min)
            NUD_TAB_Adv_Wij_SR__Max.Value = CDec(TAB_Adv_Wij_SR__Max)

            NUD_TAB_Adv_IGvsSR__Wij_Min.Value = CDec(TAB_Adv_IGvsSR__Wij_Min)
            NUD_TAB_Adv_IGvsSR__Wij_Max.Value = CDec(TAB_Adv_IGvsSR__Wij_Max)

            NUD_TAB_Adv_IGvsSR__Dis_Min.Value = CDec(TAB_Adv_IGvsSR__Dis_Min)
            NUD_TAB_Adv_IGvsSR__Dis_Max.Value = CDec(TAB_Adv_IGvsSR__Dis_Max)

            NUD_TAB_Adv_INDvsSR_Wij_Min.Value = CDec(TAB_Adv_INDvsSR_Wij_Min)
            NUD_TAB_Adv_INDvsSR_Wij_Max.Value = CDec(TAB_Adv_INDvsSR_Wij_Max)

            NUD_TAB_Adv_INDvsSR_Dis_Min.Value = CDec(TAB_Adv_INDvsSR_Dis_Min)
            NUD_TAB_Adv_INDvsSR_Dis_Max.Value = CDec(TAB_Adv_INDvsSR_Dis_Max)

            NUD_TAB_Adv_FMT_rZ__Min.Value = CDec(TAB_Adv_FMT_rZ__Min)
            NUD_TAB_Adv_FMT_rZ__Max.Value = CDec(TAB_Adv_FMT_rZ__Max)

            ' The early exit for "ANGLE" restores EventsOn first, so the flag is never left False.
            If do_only = "ANGLE" Then
                EventsOn = True : Exit Sub
            End If
        End If


        ' "µstrain" multiplies the stored strain range by 1e6 (0.0025 becomes 2500) and "" divides
        ' by 1e6. Any other string leaves units and precision as they were.
        Select Case TAB_Adv_Unit_Eij
            Case "µstrain"
                RB_TAB_Adv_Unit_Eij_Std.Checked = False
                RB_TAB_Adv_Unit_Eij_µst.Checked = True
                Lbl_TAB_Adv_Unit_Eij_SR.Text = "[" & TAB_Adv_Unit_Eij & "]"
                If TAB_Adv_Convert_Eij = True Then
                    TAB_Adv_Eij_SR__Min = TAB_Adv_Eij_SR__Min * 1000000.0
                    TAB_Adv_Eij_SR__Max = TAB_Adv_Eij_SR__Max * 1000000.0

                End If
                ' µstrain values are shown as whole numbers stepping by 1000, while the
                ' dimensionless setting below uses six decimals stepping by 0.001.
                NUD_TAB_Adv_Eij_SR__Min.DecimalPlaces = 0
                NUD_TAB_Adv_Eij_SR__Min.Increment = 1000
                NUD_TAB_Adv_Eij_SR__Max.DecimalPlaces = 0
                NUD_TAB_Adv_Eij_SR__Max.Increment = 1000
            Case ""
                RB_TAB_Adv_Unit_Eij_Std.Checked = True
                RB_TAB_Adv_Unit_Eij_µst.Checked = False
                Lbl_TAB_Adv_Unit_Eij_SR.Text = "[-]"
                If TAB_Adv_Convert_Eij = True Then
                    TAB_Adv_Eij_SR__Min = TAB_Adv_Eij_SR__Min / 1000000.0
                    TAB_Adv_Eij_SR__Max = TAB_Adv_Eij_SR__Max / 1000000.0


                End If
                NUD_TAB_Adv_Eij_SR__Min.DecimalPlaces = 6
                NUD_TAB_Adv_Eij_SR__Min.Increment = 0.001
                NUD_TAB_Adv_Eij_SR__Max.DecimalPlaces = 6
                NUD_TAB_Adv_Eij_SR__Max.Increment = 0.001
        End Select
        ' The strain conversion request is consumed so that repeated calls do not rescale the
        ' range again.
        TAB_Adv_Convert_Eij = False

        ' Written after any conversion, so the controls show the range in the unit just selected.
        ' The same Minimum..Maximum limit applies here.
        NUD_TAB_Adv_Eij_SR__Min.Value = CDec(TAB_Adv_Eij_SR__Min)
        NUD_TAB_Adv_Eij_SR__Max.Value = CDec(TAB_Adv_Eij_SR__Max)

        ' With "STRAIN" the routine stops after the strain range and leaves every other control
        ' untouched.
        If do_only = "STRAIN" Then
            EventsOn = True : Exit Sub
        End If

        ' The phase, scale, shift and dislocation ranges are copied as stored, with no unit
        ' conversion, and are reached only when do_only is neither "ANGLE" nor "STRAIN".
        NUD_TAB_Adv_FMT_PH__Min.Value = CDec(TAB_Adv_FMT_PH__Min)
        NUD_TAB_Adv_FMT_PH__Max.Value = CDec(TAB_Adv_FMT_PH__Max)

        NUD_TAB_Adv_FMT_SF__Min.Value = CDec(TAB_Adv_FMT_SF__Min)
        NUD_TAB_Adv_FMT_SF__Max.Value = CDec(TAB_Adv_FMT_SF__Max)

        ' FMT_rZ was already written in the angle block during this call and has not changed
        ' since, so this write repeats the same values.
        NUD_TAB_Adv_FMT_rZ__Min.Value = CDec(TAB_Adv_FMT_rZ__Min)
        NUD_TAB_Adv_FMT_rZ__Max.Value = CDec(TAB_Adv_FMT_rZ__Max)

        NUD_TAB_Adv_FT__PH__Min.Value = CDec(TAB_Adv_FT__PH__Min)
        NUD_TAB_Adv_FT__PH__Max.Value = CDec(TAB_Adv_FT__PH__Max)

        NUD_TAB_Adv_FT__tX__Min.Value = CDec(TAB_Adv_FT__tX__Min)
        NUD_TAB_Adv_FT__tX__Max.Value = CDec(TAB_Adv_FT__tX__Max)

        NUD_TAB_Adv_hij_IG__Min.Value = CDec(TAB_Adv_hij_IG__Min)
        NUD_TAB_Adv_hij_IG__Max.Value = CDec(TAB_Adv_hij_IG__Max)

        NUD_TAB_Adv_hij_SR__Min.Value = CDec(TAB_Adv_hij_SR__Min)
        NUD_TAB_Adv_hij_SR__Max.Value = CDec(TAB_Adv_hij_SR__Max)

        ' Final restore for the full-update path. The two early exits above restore EventsOn
        ' themselves.
        EventsOn = True
    End Sub

#End Region

End Class

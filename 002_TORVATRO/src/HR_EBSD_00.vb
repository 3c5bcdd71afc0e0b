' Copies the results tab's stored display ranges and unit choices into its controls for four
' groups of quantities: angles (Wij and Deso), strains, stresses and GND values, and then energy
' and iteration ranges. One method does all the work as a chain of labelled sections reached by
' fall-through, so a caller can refresh one group by naming it or refresh every group by passing
' nothing. Each group follows the same order: apply same-range linking, convert the stored bounds
' once if a unit change is pending, set unit labels, radio buttons and step sizes, and finally
' write the control values. Change events are muted through EventsOn for the whole run and
' switched back on at every exit.
Imports System.Net.Security
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' do_only names one group: "ANGLE", "STRAIN", "STRESS" or "GND". A named group jumps to its
    ''' label and returns at the check at the end of its own section, so "STRAIN" touches only
    ''' strain controls and never reaches the stress or GND ones.
    ''' </summary>
    Private Sub TAB_Res___Update_GUI___Units_and_MinMax(Optional do_only As String = "")

        ' Handlers elsewhere can read EventsOn, so keeping it False stops the programmatic Value,
        ' Checked and Enabled changes below from being taken as user edits. Each Exit Sub and the
        ' last line set it back to True, so any new early return must do the same.
        EventsOn = False

        ' Text that matches no case, including the default empty string, falls past this Select
        ' into the angle section and runs every section down to the iteration ranges.
        Select Case do_only

            Case "ANGLE"
                GoTo do_Angle

            Case "STRAIN"
                GoTo do_Strain

            Case "STRESS"
                GoTo do_Stress

            Case "GND"
                GoTo do_GND

        End Select

        '==================================================================

        '   PROCESS ON CHILDS FOR WIJ AND DESO

        '==================================================================

do_Angle:

        ' The checkbox mirrors the stored flag. The same flag governs the GND indexing bounds
        ' further down, so one setting links both groups.
        CB_TAB_Res_Unit_IND_SameRange.Checked = TAB_Res_Unit_IND_SameRange

        ' With linking on, the indexing (IND) bounds take the parent Wij and Deso bounds and their
        ' controls are locked, so only the parent can be edited. With linking off, the IND values
        ' keep what they last had and become editable again. The copy runs before unit conversion,
        ' so parent and IND bounds are converted alike and stay equal afterwards.
        If (TAB_Res_Unit_IND_SameRange = True) Then

            'COPY FROM PARENT

            TAB_Res_Wij_IND_Min = TAB_Res_Wij_____Min
            NUD_TAB_Res_Wij_IND_Min.Enabled = False

            TAB_Res_Wij_IND_Max = TAB_Res_Wij_____Max
            NUD_TAB_Res_Wij_IND_Max.Enabled = False

            TAB_Res_DesoIND_Min = TAB_Res_Deso____Min
            NUD_TAB_Res_DesoIND_Min.Enabled = False

            TAB_Res_DesoIND_Max = TAB_Res_Deso____Max
            NUD_TAB_Res_DesoIND_Max.Enabled = False

        Else

            NUD_TAB_Res_Wij_IND_Min.Enabled = True
            NUD_TAB_Res_Wij_IND_Max.Enabled = True

            NUD_TAB_Res_DesoIND_Min.Enabled = True
            NUD_TAB_Res_DesoIND_Max.Enabled = True

        End If

        '==================================================================

        '   CHECK IF UNIT MUST BE CONVERTED

        '==================================================================

        If (TAB_Res_Convert_Wij = True) Then

            ' Every angle bound, the IND ones included, and the Deso exclusion threshold go
            ' through the angle conversion with the newly chosen unit, so ranges and threshold end
            ' up in the unit the labels show.
            TAB_Res___Convert_Angle(TAB_Res_Wij_____Min, TAB_Res_Unit_Wij)
            TAB_Res___Convert_Angle(TAB_Res_Deso____Min, TAB_Res_Unit_Wij)

            TAB_Res___Convert_Angle(TAB_Res_Wij_IND_Min, TAB_Res_Unit_Wij)
            TAB_Res___Convert_Angle(TAB_Res_DesoIND_Min, TAB_Res_Unit_Wij)

            TAB_Res___Convert_Angle(TAB_Res_Wij_____Max, TAB_Res_Unit_Wij)
            TAB_Res___Convert_Angle(TAB_Res_Deso____Max, TAB_Res_Unit_Wij)

            TAB_Res___Convert_Angle(TAB_Res_Wij_IND_Max, TAB_Res_Unit_Wij)
            TAB_Res___Convert_Angle(TAB_Res_DesoIND_Max, TAB_Res_Unit_Wij)

            TAB_Res___Convert_Angle(TAB_Res_PlotOpt_Exclu_Deso_Thr, TAB_Res_Unit_Wij)

            ' Clearing the flag makes the conversion one-shot. Later refreshes with the same unit
            ' do not call it again, so values are not scaled twice.
            TAB_Res_Convert_Wij = False

        End If

        '==================================================================

        '   UPDATE LABELS

        '==================================================================

        Dim LblTxt As String = TAB_Res_Unit_Wij

        ' The empty unit is the RAD case in the radio-button block below. It is shown as "[-]"
        ' rather than empty brackets.
        If LblTxt = "" Then LblTxt = "-"

        Lbl_TAB_Res_Unit_Wij.Text = "[" & LblTxt & "]"
        Lbl_TAB_Res_Unit_Deso.Text = "[" & LblTxt & "]"

        Lbl_TAB_Res_Unit_Wij_Indexing.Text = "[" & LblTxt & "]"
        Lbl_TAB_Res_Unit_Deso_Indexing.Text = "[" & LblTxt & "]"
        Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Text = "[" & LblTxt & "]"

        '==================================================================

        '   UPDATE UNIT RADIO BUTTON

        '==================================================================

        Select Case TAB_Res_Unit_Wij

            ' Only "°" and "" are handled. Any other unit string leaves both radio buttons and all
            ' step settings as they were.
            Case "°"

                RB_TAB_Res_Unit_Wij_DEG.Checked = True
                RB_TAB_Res_Unit_Wij_RAD.Checked = False

                ' In degrees, every angle control shows two decimals and steps by one shared fixed
                ' Decimal built from its four-integer form (low, mid and high words, then a flags
                ' word that carries the scale).
                NUD_TAB_Res_Wij_____Min.DecimalPlaces = 2
                NUD_TAB_Res_Wij_____Min.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_Deso____Min.DecimalPlaces = 2
                NUD_TAB_Res_Deso____Min.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_Wij_IND_Min.DecimalPlaces = 2
                NUD_TAB_Res_Wij_IND_Min.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_DesoIND_Min.DecimalPlaces = 2
                NUD_TAB_Res_DesoIND_Min.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})


                NUD_TAB_Res_Wij_____Max.DecimalPlaces = 2
                NUD_TAB_Res_Wij_____Max.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_Deso____Max.DecimalPlaces = 2
                NUD_TAB_Res_Deso____Max.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_Wij_IND_Max.DecimalPlaces = 2
                NUD_TAB_Res_Wij_IND_Max.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_DesoIND_Max.DecimalPlaces = 2
                NUD_TAB_Res_DesoIND_Max.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

                NUD_TAB_Res_PlotOpt_Exclu_Deso.DecimalPlaces = 2
                NUD_TAB_Res_PlotOpt_Exclu_Deso.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})

            ' The empty unit selects the RAD button and six decimals. A different fixed Decimal
            ' step, also built from four integers, is repeated on every angle control.
            Case ""

                RB_TAB_Res_Unit_Wij_DEG.Checked = False
                RB_TAB_Res_Unit_Wij_RAD.Checked = True

                NUD_TAB_Res_Wij_____Min.DecimalPlaces = 6
                NUD_TAB_Res_Wij_____Min.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_Deso____Min.DecimalPlaces = 6
                NUD_TAB_Res_Deso____Min.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_Wij_IND_Min.DecimalPlaces = 6
                NUD_TAB_Res_Wij_IND_Min.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_DesoIND_Min.DecimalPlaces = 6
                NUD_TAB_Res_DesoIND_Min.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_Wij_____Max.DecimalPlaces = 6
                NUD_TAB_Res_Wij_____Max.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_Deso____Max.DecimalPlaces = 6
                NUD_TAB_Res_Deso____Max.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_Wij_IND_Max.DecimalPlaces = 6
                NUD_TAB_Res_Wij_IND_Max.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_DesoIND_Max.DecimalPlaces = 6
                NUD_TAB_Res_DesoIND_Max.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

                NUD_TAB_Res_PlotOpt_Exclu_Deso.DecimalPlaces = 6
                NUD_TAB_Res_PlotOpt_Exclu_Deso.Increment = New System.Decimal(New Integer() {285893997, 203183, 0, 1114112})

        End Select

        '==================================================================

        '   UPDATE MIN AND MAX VALUES

        '==================================================================

        NUD_TAB_Res_Wij_____Min.Value = CDec(TAB_Res_Wij_____Min)
        NUD_TAB_Res_Wij_____Max.Value = CDec(TAB_Res_Wij_____Max)

        NUD_TAB_Res_Deso____Min.Value = CDec(TAB_Res_Deso____Min)
        NUD_TAB_Res_Deso____Max.Value = CDec(TAB_Res_Deso____Max)

        NUD_TAB_Res_Wij_IND_Min.Value = CDec(TAB_Res_Wij_IND_Min)
        NUD_TAB_Res_Wij_IND_Max.Value = CDec(TAB_Res_Wij_IND_Max)

        NUD_TAB_Res_DesoIND_Min.Value = CDec(TAB_Res_DesoIND_Min)
        NUD_TAB_Res_DesoIND_Max.Value = CDec(TAB_Res_DesoIND_Max)

        NUD_TAB_Res_PlotOpt_Exclu_Deso.Value = CDec(TAB_Res_PlotOpt_Exclu_Deso_Thr)

        ' Values are written only after DecimalPlaces and Increment are set, so they appear at the
        ' new precision. Each stored bound must lie within its control's Minimum and Maximum,
        ' because NumericUpDown rejects an out-of-range Value. An angle-only refresh ends here.
        If do_only = "ANGLE" Then EventsOn = True : Exit Sub

do_Strain:

        '==================================================================

        '   CHECK IF UNIT MUST BE CONVERTED

        '==================================================================

        If (TAB_Res_Convert_Eij = True) Then

            ' The strain bounds, the von Mises equivalent strain bounds and the von Mises
            ' exclusion threshold are converted together, so ranges and threshold share the unit
            ' shown in the labels.
            TAB_Res___Convert_Strain(TAB_Res_Eij_____Min, TAB_Res_Unit_Eij)
            TAB_Res___Convert_Strain(TAB_Res_Eij_____Max, TAB_Res_Unit_Eij)

            TAB_Res___Convert_Strain(TAB_Res_EeqVM___Min, TAB_Res_Unit_Eij)
            TAB_Res___Convert_Strain(TAB_Res_EeqVM___Max, TAB_Res_Unit_Eij)

            TAB_Res___Convert_Strain(TAB_Res_PlotOpt_Exclu_Evm__Thr, TAB_Res_Unit_Eij)

            ' As with angles, clearing the flag keeps the next refresh from converting the same
            ' values again.
            TAB_Res_Convert_Eij = False

        End If

        '==================================================================

        '   UPDATE LABELS

        '==================================================================

        LblTxt = TAB_Res_Unit_Eij


        ' As with angles, the empty unit shows as "[-]".
        If (LblTxt = "") Then LblTxt = "-"

        Lbl_TAB_Res_Unit_eij.Text = "[" & LblTxt & "]"
        Lbl_TAB_Res_Unit_evm.Text = "[" & LblTxt & "]"
        Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Text = "[" & LblTxt & "]"

        '==================================================================

        '   UPDATE UNIT RADIO BUTTON

        '==================================================================

        Select Case TAB_Res_Unit_Eij

            ' "µstrain" gives whole-number display with a step of 1000 on all five strain
            ' controls. The empty unit gives six decimals and a small fixed Decimal step. Any
            ' other string leaves buttons and steps unchanged.
            Case "µstrain"  'Micro strain

                RB_TAB_Res_Unit_Eij_Std.Checked = False
                RB_TAB_Res_Unit_Eij_µst.Checked = True

                NUD_TAB_Res_Eij_____Min.DecimalPlaces = 0
                NUD_TAB_Res_Eij_____Min.Increment = New System.Decimal(1000)

                NUD_TAB_Res_EeqVM___Min.DecimalPlaces = 0
                NUD_TAB_Res_EeqVM___Min.Increment = New System.Decimal(1000)

                NUD_TAB_Res_Eij_____Max.DecimalPlaces = 0
                NUD_TAB_Res_Eij_____Max.Increment = New System.Decimal(1000)

                NUD_TAB_Res_EeqVM___Max.DecimalPlaces = 0
                NUD_TAB_Res_EeqVM___Max.Increment = New System.Decimal(1000)

                NUD_TAB_Res_PlotOpt_Exclu_Evm.DecimalPlaces = 0
                NUD_TAB_Res_PlotOpt_Exclu_Evm.Increment = New System.Decimal(1000)

            Case ""

                RB_TAB_Res_Unit_Eij_Std.Checked = True
                RB_TAB_Res_Unit_Eij_µst.Checked = False

                NUD_TAB_Res_Eij_____Min.DecimalPlaces = 6
                NUD_TAB_Res_Eij_____Min.Increment = New System.Decimal(New Integer() {1, 0, 0, 196608})

                NUD_TAB_Res_EeqVM___Min.DecimalPlaces = 6
                NUD_TAB_Res_EeqVM___Min.Increment = New System.Decimal(New Integer() {1, 0, 0, 196608})

                NUD_TAB_Res_Eij_____Max.DecimalPlaces = 6
                NUD_TAB_Res_Eij_____Max.Increment = New System.Decimal(New Integer() {1, 0, 0, 196608})

                NUD_TAB_Res_EeqVM___Max.DecimalPlaces = 6
                NUD_TAB_Res_EeqVM___Max.Increment = New System.Decimal(New Integer() {1, 0, 0, 196608})

                NUD_TAB_Res_PlotOpt_Exclu_Evm.DecimalPlaces = 6
                NUD_TAB_Res_PlotOpt_Exclu_Evm.Increment = New System.Decimal(New Integer() {1, 0, 0, 196608})

        End Select

        '==================================================================

        '   UPDATE MIN AND MAX VALUES

        '==================================================================

        NUD_TAB_Res_Eij_____Min.Value = CDec(TAB_Res_Eij_____Min)
        NUD_TAB_Res_Eij_____Max.Value = CDec(TAB_Res_Eij_____Max)

        NUD_TAB_Res_EeqVM___Min.Value = CDec(TAB_Res_EeqVM___Min)
        NUD_TAB_Res_EeqVM___Max.Value = CDec(TAB_Res_EeqVM___Max)

        NUD_TAB_Res_PlotOpt_Exclu_Evm.Value = CDec(TAB_Res_PlotOpt_Exclu_Evm__Thr)

        ' A strain-only refresh returns here without touching stress linking or GND state.
        If do_only = "STRAIN" Then EventsOn = True : Exit Sub

do_Stress:

        '==================================================================

        '   PROCESS ON CHILDS
        '   THE INDEX LIST IS INCLUDED IN SIJ LIST

        '==================================================================
        '==================================================================

        '   > CHANGE MIN AND MAX IF ARE EQUAL.
        '   IT IS NEEDED TO CHANGE ALWAYS THE MIN
        '   > DISABLE THE MAX

        '==================================================================

        CB_TAB_Res_Unit_Sij_SameRange.Checked = TAB_Res_Unit_Sij_SameRange

        ' Stress linking covers the von Mises and hydrostatic ranges. Their max controls are
        ' disabled, all three maxima take the Sij maximum, and the hydrostatic minimum takes the
        ' von Mises minimum. The Sij minimum and the min controls stay independent. For example,
        ' with an Sij max of 800 and a von Mises max of 500, both the von Mises and hydrostatic
        ' maxima read 800 after this step.
        If (TAB_Res_Unit_Sij_SameRange = True) Then

            NUD_TAB_Res_SeqVM___Max.Enabled = False
            NUD_TAB_Res_Shydro__Max.Enabled = False

            ' The common values are read into locals before any assignment, so the copies below
            ' give the same result in whatever order they are written.
            Dim MinCommon = TAB_Res_SeqVM___Min     'DEFINE A COMMON USED TO SAVE ONE OF THE MIN VALUES
            Dim MaxCommon = TAB_Res_Sij_____Max     'DEFINE A COMMON USED TO SAVE ONE OF THE MAX VALUES

            TAB_Res_SeqVM___Min = MinCommon         'COPY THE MIN COMMON BACK TO ALL UNIMPORTANT MIN VALUES
            TAB_Res_Shydro__Min = MinCommon

            TAB_Res_Sij_____Max = MaxCommon         'COPY THE MAX COMMON BACK TO ALL UNIMPORTANT MAX VALUES
            TAB_Res_SeqVM___Max = MaxCommon
            TAB_Res_Shydro__Max = MaxCommon

        Else

            ' Unlinked, the max controls reopen, but the stored values keep whatever the last
            ' linked refresh copied into them.
            NUD_TAB_Res_SeqVM___Max.Enabled = True
            NUD_TAB_Res_Shydro__Max.Enabled = True

        End If

        '==================================================================

        '   CHECK IF UNIT MUST BE CONVERTED

        '==================================================================

        If (TAB_Res_Convert_Sij = True) Then

            ' Every stress minimum and maximum and the von Mises exclusion threshold go through
            ' the stress conversion here.
            TAB_Res___Convert_Stress(TAB_Res_Sij_____Min, TAB_Res_Unit_Sij)
            TAB_Res___Convert_Stress(TAB_Res_SeqVM___Min, TAB_Res_Unit_Sij)
            TAB_Res___Convert_Stress(TAB_Res_Shydro__Min, TAB_Res_Unit_Sij)

            TAB_Res___Convert_Stress(TAB_Res_Sij_____Max, TAB_Res_Unit_Sij)
            TAB_Res___Convert_Stress(TAB_Res_SeqVM___Max, TAB_Res_Unit_Sij)
            TAB_Res___Convert_Stress(TAB_Res_Shydro__Max, TAB_Res_Unit_Sij)

            TAB_Res___Convert_Stress(TAB_Res_PlotOpt_Exclu_Svm__Thr, TAB_Res_Unit_Sij)

            ' As for angles and strains, clearing the flag stops the same bounds from being scaled
            ' again on the next refresh.
            TAB_Res_Convert_Sij = False

        End If

        '==================================================================

        '   UPDATE LABELS

        '==================================================================

        Lbl_TAB_Res_Unit_Sij.Text = "[" & TAB_Res_Unit_Sij & "]"
        ' Stress labels use the unit text as it is, so an empty unit shows as "[]", unlike the
        ' angle and strain labels.
        Lbl_TAB_Res_Unit_Svm.Text = "[" & TAB_Res_Unit_Sij & "]"
        Lbl_TAB_Res_Unit_Shy.Text = "[" & TAB_Res_Unit_Sij & "]"

        Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Text = "[" & TAB_Res_Unit_Sij & "]"

        '==================================================================

        '   UPDATE UNIT RADIO BUTTON

        '==================================================================

        Select Case TAB_Res_Unit_Sij

            ' The Select with GoTo labels works as a three-way branch. "MPa" and "GPa" set buttons
            ' and steps, and anything else jumps straight to the value update, leaving both as
            ' they were.
            Case "MPa"
                GoTo Set_MPa
            Case "GPa"
                GoTo Set_GPa
            Case Else
                GoTo End_Sij_Radio

        End Select

' For MPa, all seven stress controls get one decimal and a step of 50.
Set_MPa:

        RB_TAB_Res_Unit_Sij_MPa.Checked = True
        RB_TAB_Res_Unit_Sij_GPa.Checked = False

        NUD_TAB_Res_Sij_____Min.DecimalPlaces = 1
        NUD_TAB_Res_Sij_____Min.Increment = New System.Decimal(50)

        NUD_TAB_Res_Shydro__Min.DecimalPlaces = 1
        NUD_TAB_Res_Shydro__Min.Increment = New System.Decimal(50)

        NUD_TAB_Res_SeqVM___Max.DecimalPlaces = 1
        NUD_TAB_Res_SeqVM___Max.Increment = New System.Decimal(50)

        NUD_TAB_Res_SeqVM___Min.DecimalPlaces = 1
        NUD_TAB_Res_SeqVM___Min.Increment = New System.Decimal(50)

        NUD_TAB_Res_Sij_____Max.DecimalPlaces = 1
        NUD_TAB_Res_Sij_____Max.Increment = New System.Decimal(50)

        NUD_TAB_Res_Shydro__Max.DecimalPlaces = 1
        NUD_TAB_Res_Shydro__Max.Increment = New System.Decimal(50)

        NUD_TAB_Res_PlotOpt_Exclu_Svm.DecimalPlaces = 1
        NUD_TAB_Res_PlotOpt_Exclu_Svm.Increment = New System.Decimal(50)

        ' Without this jump, the MPa settings would fall through into the GPa block and be
        ' overwritten.
        GoTo End_Sij_Radio

Set_GPa:

        RB_TAB_Res_Unit_Sij_MPa.Checked = False
        RB_TAB_Res_Unit_Sij_GPa.Checked = True

        NUD_TAB_Res_Sij_____Min.DecimalPlaces = 4
        ' For GPa, four decimals and a step of 0.05 (built from a Double) are used, so one step
        ' equals the 50 MPa step of the MPa mode: 0.05 GPa = 50 MPa.
        NUD_TAB_Res_Sij_____Min.Increment = New System.Decimal(0.05)

        NUD_TAB_Res_Shydro__Min.DecimalPlaces = 4
        NUD_TAB_Res_Shydro__Min.Increment = New System.Decimal(0.05)

        NUD_TAB_Res_SeqVM___Max.DecimalPlaces = 4
        NUD_TAB_Res_SeqVM___Max.Increment = New System.Decimal(0.05)

        NUD_TAB_Res_SeqVM___Min.DecimalPlaces = 4
        NUD_TAB_Res_SeqVM___Min.Increment = New System.Decimal(0.05)

        NUD_TAB_Res_Sij_____Max.DecimalPlaces = 4
        NUD_TAB_Res_Sij_____Max.Increment = New System.Decimal(0.05)

        NUD_TAB_Res_Shydro__Max.DecimalPlaces = 4
        NUD_TAB_Res_Shydro__Max.Increment = New System.Decimal(0.05)

        NUD_TAB_Res_PlotOpt_Exclu_Svm.DecimalPlaces = 4
        NUD_TAB_Res_PlotOpt_Exclu_Svm.Increment = New System.Decimal(0.05)

End_Sij_Radio:

        '==================================================================

        '   UPDATE MIN AND MAX VALUES

        '==================================================================

        NUD_TAB_Res_Sij_____Min.Value = CDec(TAB_Res_Sij_____Min)
        NUD_TAB_Res_SeqVM___Min.Value = CDec(TAB_Res_SeqVM___Min)
        NUD_TAB_Res_Shydro__Min.Value = CDec(TAB_Res_Shydro__Min)

        NUD_TAB_Res_Sij_____Max.Value = CDec(TAB_Res_Sij_____Max)
        NUD_TAB_Res_SeqVM___Max.Value = CDec(TAB_Res_SeqVM___Max)
        NUD_TAB_Res_Shydro__Max.Value = CDec(TAB_Res_Shydro__Max)

        NUD_TAB_Res_PlotOpt_Exclu_Svm.Value = CDec(TAB_Res_PlotOpt_Exclu_Svm__Thr)

        ' A stress-only refresh ends here. The energy range below is written only in a full
        ' refresh, because "GND" jumps to the label after it.
        If do_only = "STRESS" Then EventsOn = True : Exit Sub

        NUD_TAB_Res_Energy__Min.Value = CDec(TAB_Res_Energy__Min)
        NUD_TAB_Res_Energy__Max.Value = CDec(TAB_Res_Energy__Max)

do_GND:

        ' bnorm is displayed first and is also passed to every GND conversion below.
        NUD_TAB_Res_Unit_GND_bnorm.Value = CDec(TAB_Res_Unit_GND_bnorm)

        'UPDATE ENABLE STATUS

        CB_TAB_Res_Unit_GND_SameRange.Checked = TAB_Res_Unit_GND_SameRange

        ' GND linking disables the curvature, curl and norm-max controls. Curvature and curl take
        ' the GND min and max, norm max takes the GND max, and all four exponents take the GND
        ' exponent. The norm minimum is not linked. For example, a GND range of 1e12 to 1e15 gives
        ' curvature and curl that same range and a norm max of 1e15.
        If TAB_Res_Unit_GND_SameRange = True Then

            NUD_TAB_Res_GNDcurv_Min.Enabled = False
            NUD_TAB_Res_GNDcurv_Max.Enabled = False

            NUD_TAB_Res_GNDcurl_Min.Enabled = False
            NUD_TAB_Res_GNDcurl_Max.Enabled = False

            NUD_TAB_Res_GNDnorm_Max.Enabled = False

            ' As in the stress block, the values are read into locals first. The GND Min, Max and
            ' Pwr fields receive their own values back.
            Dim MinCommon As Single = TAB_Res_GND_____Min
            Dim MaxCommon As Single = TAB_Res_GND_____Max
            Dim CommonPwr As Integer = TAB_Res_GND_____Pwr

            TAB_Res_GND_____Min = MinCommon

            TAB_Res_GND_____Max = MaxCommon
            TAB_Res_GNDcurl_Min = MinCommon
            TAB_Res_GNDcurl_Max = MaxCommon
            TAB_Res_GNDcurv_Min = MinCommon
            TAB_Res_GNDcurv_Max = MaxCommon
            TAB_Res_GNDnorm_Max = MaxCommon

            ' The exponents copied here are recomputed by the unit block below for both handled
            ' units, so the copy decides them only when the unit is neither.
            TAB_Res_GND_____Pwr = CommonPwr
            TAB_Res_GNDcurv_Pwr = CommonPwr
            TAB_Res_GNDcurl_Pwr = CommonPwr
            TAB_Res_GNDnorm_Pwr = CommonPwr

        Else

            NUD_TAB_Res_GNDcurv_Min.Enabled = True
            NUD_TAB_Res_GNDcurv_Max.Enabled = True

            NUD_TAB_Res_GNDcurl_Min.Enabled = True
            NUD_TAB_Res_GNDcurl_Max.Enabled = True

            NUD_TAB_Res_GNDnorm_Max.Enabled = True

        End If
        ' This is the same IND flag used for angles. The IND bounds follow the GND bounds and the
        ' norm IND bounds follow the norm bounds, with their controls locked. It runs after GND
        ' linking, so when both links are on the IND values inherit the already shared range.
        CB_TAB_Res_Unit_IND_SameRange.Checked = TAB_Res_Unit_IND_SameRange

        If TAB_Res_Unit_IND_SameRange = True Then

            '------------------------------------------------------------------------
            'copy from parent
            '------------------------------------------------------------------------

            TAB_Res_GND_IND_Min = TAB_Res_GND_____Min
            NUD_TAB_Res_GND_IND_Min.Enabled = False

            TAB_Res_GND_IND_Max = TAB_Res_GND_____Max
            NUD_TAB_Res_GND_IND_Max.Enabled = False

            TAB_Res_GNDnoINDMin = TAB_Res_GNDnorm_Min
            NUD_TAB_Res_GNDnoINDMin.Enabled = False

            TAB_Res_GNDnoINDMax = TAB_Res_GNDnorm_Max
            NUD_TAB_Res_GNDnoINDMax.Enabled = False

            '-----------------------------------
            'copy pwr from parent
            '-----------------------------------

            TAB_Res_GND_IND_Pwr = TAB_Res_GND_____Pwr
            ' These copied exponents are likewise recomputed by the unit block below.
            TAB_Res_GNDnoINDPwr = TAB_Res_GNDnorm_Pwr

        Else

            NUD_TAB_Res_GND_IND_Min.Enabled = True
            NUD_TAB_Res_GND_IND_Max.Enabled = True

            NUD_TAB_Res_GNDnoINDMin.Enabled = True
            NUD_TAB_Res_GNDnoINDMax.Enabled = True

        End If

        '===============================================================
        '   CONVERT VALUES IF THE UNIT IS CHANGED
        '===============================================================

        If (TAB_Res_Convert_GND = True) Then

            ' All twelve stored GND bounds are converted using bnorm, the target unit and a fixed
            ' Single factor. Linking ran first, so linked bounds are converted from equal values
            ' and stay equal.
            TAB_Res___Convert_GND(TAB_Res_GND_____Min, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)
            TAB_Res___Convert_GND(TAB_Res_GND_____Max, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)

            TAB_Res___Convert_GND(TAB_Res_GNDcurv_Min, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)
            TAB_Res___Convert_GND(TAB_Res_GNDcurv_Max, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)

            TAB_Res___Convert_GND(TAB_Res_GNDcurl_Min, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)
            TAB_Res___Convert_GND(TAB_Res_GNDcurl_Max, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)

            TAB_Res___Convert_GND(TAB_Res_GNDnorm_Min, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)
            TAB_Res___Convert_GND(TAB_Res_GNDnorm_Max, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)

            TAB_Res___Convert_GND(TAB_Res_GND_IND_Min, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)
            TAB_Res___Convert_GND(TAB_Res_GND_IND_Max, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)

            TAB_Res___Convert_GND(TAB_Res_GNDnoINDMin, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)
            TAB_Res___Convert_GND(TAB_Res_GNDnoINDMax, TAB_Res_Unit_GND_bnorm, TAB_Res_Unit_GND, 0.000001F)

            ' Clearing the flag keeps the next refresh from converting the bounds again.
            TAB_Res_Convert_GND = False

        End If

        '==================================================================

        '   UPDATE UNIT RADIO BUTTON AND NUD DECIMALES

        '==================================================================

        Select Case TAB_Res_Unit_GND

            ' In the µm unit every exponent is 0, so the values below are shown unscaled and the
            ' labels carry only the unit text.
            Case TAB_Res_Unit_GND_Str_um

                RB_TAB_Res_Unit_GND_m2.Checked = False
                RB_TAB_Res_Unit_GND_µm.Checked = True

                TAB_Res_GND_____Pwr = 0
                Lbl_TAB_Res_Unit_GND_1.Text = "[" & TAB_Res_Unit_GND_Str_um & "]"

                TAB_Res_GNDcurv_Pwr = 0
                Lbl_TAB_Res_Unit_GND_2.Text = "[" & TAB_Res_Unit_GND_Str_um & "]"

                TAB_Res_GNDcurl_Pwr = 0
                Lbl_TAB_Res_Unit_GND_3.Text = "[" & TAB_Res_Unit_GND_Str_um & "]"

                TAB_Res_GNDnorm_Pwr = 0
                Lbl_TAB_Res_Unit_GND_4.Text = "[" & TAB_Res_Unit_GND_Str_um & "]"

                TAB_Res_GND_IND_Pwr = 0
                Lbl_TAB_Res_Unit_GND_5.Text = "[" & TAB_Res_Unit_GND_Str_um & "]"

                TAB_Res_GNDnoINDPwr = 0
                Lbl_TAB_Res_Unit_GND_6.Text = "[" & TAB_Res_Unit_GND_Str_um & "]"

            ' In the m2 unit, each bound pair gets its own power-of-ten exponent. The exponent is
            ' shown in that pair's label and divided out of its control values.
            Case TAB_Res_Unit_GND_Str_m2

                RB_TAB_Res_Unit_GND_m2.Checked = True
                RB_TAB_Res_Unit_GND_µm.Checked = False

                '   CHECK PWR

                'CHECK IF THE PREVIOUS DATA RANGES ARE VALID, IF NOT CORRECT IT

                Dim MaxPow As Integer = 37

                ' The exponent is the smaller of the Pow10___Sng results for min and max, capped
                ' at MaxPow = 37, which sits under the Single limit of about 3.4e38. For example,
                ' if Pow10___Sng gives 12 for the min and 14 for the max, Pwr is 12, the label
                ' reads "[x10^12 ...]" and a max of 5e14 shows as 500.
                TAB_Res_GND_____Pwr = System.Math.Min(System.Math.Min(Pow10___Sng(TAB_Res_GND_____Min), Pow10___Sng(TAB_Res_GND_____Max)), MaxPow)

                TAB_Res_GNDcurv_Pwr = System.Math.Min(System.Math.Min(Pow10___Sng(TAB_Res_GNDcurv_Min), Pow10___Sng(TAB_Res_GNDcurv_Max)), MaxPow)

                TAB_Res_GNDcurl_Pwr = System.Math.Min(System.Math.Min(Pow10___Sng(TAB_Res_GNDcurl_Min), Pow10___Sng(TAB_Res_GNDcurl_Max)), MaxPow)

                ' A zero norm minimum is left out, so only the maximum sets that exponent. The IND
                ' norm pair uses the same rule, while the other pairs in this block always take
                ' both bounds.
                If TAB_Res_GNDnorm_Min = 0 Then

                    TAB_Res_GNDnorm_Pwr = System.Math.Min(Pow10___Sng(TAB_Res_GNDnorm_Max), MaxPow)

                Else

                    TAB_Res_GNDnorm_Pwr = System.Math.Min(System.Math.Min(Pow10___Sng(TAB_Res_GNDnorm_Min), Pow10___Sng(TAB_Res_GNDnorm_Max)), MaxPow)

                End If

                TAB_Res_GND_IND_Pwr = System.Math.Min(System.Math.Min(Pow10___Sng(TAB_Res_GND_IND_Min), Pow10___Sng(TAB_Res_GND_IND_Max)), MaxPow)

                If TAB_Res_GNDnoINDMin = 0 Then

                    TAB_Res_GNDnoINDPwr = System.Math.Min(Pow10___Sng(TAB_Res_GNDnoINDMax), MaxPow)

                Else

                    TAB_Res_GNDnoINDPwr = System.Math.Min(System.Math.Min(Pow10___Sng(TAB_Res_GNDnoINDMin), Pow10___Sng(TAB_Res_GNDnoINDMax)), MaxPow)

                End If

                ' Each label shows its exponent as a whole number through "F0", then three spaces
                ' and the unit text.
                Lbl_TAB_Res_Unit_GND_1.Text = "[x10^" & TAB_Res_GND_____Pwr.ToString("F0") & "   " & TAB_Res_Unit_GND_Str_m2 & "]"
                Lbl_TAB_Res_Unit_GND_2.Text = "[x10^" & TAB_Res_GNDcurv_Pwr.ToString("F0") & "   " & TAB_Res_Unit_GND_Str_m2 & "]"
                Lbl_TAB_Res_Unit_GND_3.Text = "[x10^" & TAB_Res_GNDcurl_Pwr.ToString("F0") & "   " & TAB_Res_Unit_GND_Str_m2 & "]"
                Lbl_TAB_Res_Unit_GND_4.Text = "[x10^" & TAB_Res_GNDnorm_Pwr.ToString("F0") & "   " & TAB_Res_Unit_GND_Str_m2 & "]"
                Lbl_TAB_Res_Unit_GND_5.Text = "[x10^" & TAB_Res_GND_IND_Pwr.ToString("F0") & "   " & TAB_Res_Unit_GND_Str_m2 & "]"
                Lbl_TAB_Res_Unit_GND_6.Text = "[x10^" & TAB_Res_GNDnoINDPwr.ToString("F0") & "   " & TAB_Res_Unit_GND_Str_m2 & "]"

        End Select

        ' A step of 0.5 with three decimals applies in both units. In m2 mode one step therefore
        ' moves the stored value by half of 10^Pwr; with Pwr 12, that is 5e11.
        Dim Step_1dec As Single = 0.5

        'UPDATE NUD INCREMENTS

        NUD_TAB_Res_GND_____Min.DecimalPlaces = 3
        NUD_TAB_Res_GND_____Min.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDcurl_Min.DecimalPlaces = 3
        NUD_TAB_Res_GNDcurl_Min.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GND_____Max.DecimalPlaces = 3
        NUD_TAB_Res_GND_____Max.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDcurl_Max.DecimalPlaces = 3
        NUD_TAB_Res_GNDcurl_Max.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GND_IND_Min.DecimalPlaces = 3
        NUD_TAB_Res_GND_IND_Min.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDnoINDMin.DecimalPlaces = 3
        NUD_TAB_Res_GNDnoINDMin.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDcurv_Min.DecimalPlaces = 3
        NUD_TAB_Res_GNDcurv_Min.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDnorm_Min.DecimalPlaces = 3
        NUD_TAB_Res_GNDnorm_Min.Increment = New System.Decimal(Step_1dec)


        NUD_TAB_Res_GNDcurv_Max.DecimalPlaces = 3
        NUD_TAB_Res_GNDcurv_Max.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDnorm_Max.DecimalPlaces = 3
        NUD_TAB_Res_GNDnorm_Max.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GND_IND_Max.DecimalPlaces = 3
        NUD_TAB_Res_GND_IND_Max.Increment = New System.Decimal(Step_1dec)

        NUD_TAB_Res_GNDnoINDMax.DecimalPlaces = 3
        NUD_TAB_Res_GNDnoINDMax.Increment = New System.Decimal(Step_1dec)

        '==================================================================

        '   UPDATE MIN AND MAX VALUES

        '==================================================================
        'Note: calculate the value to be displayed using TAB_Res_GND_____Pwr otherwise the change of GUI would be triggered!
        NUD_TAB_Res_GND_____Min.Value = System.Math.Max(TAB_Res_GND_____Min / (10 ^ TAB_Res_GND_____Pwr), CDbl(NUD_TAB_Res_GND_____Max.Minimum))
        ' Minima are divided by the same exponent their labels show and then raised to at least a
        ' control lower bound, so a very small stored value does not break the assignment.
        NUD_TAB_Res_GNDcurv_Min.Value = System.Math.Max(TAB_Res_GNDcurv_Min / (10 ^ TAB_Res_GNDcurv_Pwr), CDbl(NUD_TAB_Res_GNDcurv_Max.Minimum))
        NUD_TAB_Res_GNDcurl_Min.Value = System.Math.Max(TAB_Res_GNDcurl_Min / (10 ^ TAB_Res_GNDcurl_Pwr), CDbl(NUD_TAB_Res_GNDcurl_Max.Minimum))
        NUD_TAB_Res_GNDnorm_Min.Value = System.Math.Max(TAB_Res_GNDnorm_Min / (10 ^ TAB_Res_GNDnorm_Pwr), CDbl(NUD_TAB_Res_GNDnorm_Max.Minimum))
        NUD_TAB_Res_GND_IND_Min.Value = System.Math.Max(TAB_Res_GND_IND_Min / (10 ^ TAB_Res_GND_IND_Pwr), CDbl(NUD_TAB_Res_GND_IND_Max.Minimum))
        NUD_TAB_Res_GNDnoINDMin.Value = System.Math.Max(TAB_Res_GNDnoINDMin / (10 ^ TAB_Res_GNDnoINDPwr), CDbl(NUD_TAB_Res_GNDnoINDMax.Minimum))
        ' Maxima are divided the same way and limited to the control's own Maximum. A result above
        ' it is shown as that Maximum, while the stored value keeps its full size.
        NUD_TAB_Res_GND_____Max.Value = System.Math.Min(TAB_Res_GND_____Max / (10 ^ TAB_Res_GND_____Pwr), CDbl(NUD_TAB_Res_GND_____Max.Maximum))
        NUD_TAB_Res_GNDcurv_Max.Value = System.Math.Min(TAB_Res_GNDcurv_Max / (10 ^ TAB_Res_GNDcurv_Pwr), CDbl(NUD_TAB_Res_GNDcurv_Max.Maximum))
        NUD_TAB_Res_GNDcurl_Max.Value = System.Math.Min(TAB_Res_GNDcurl_Max / (10 ^ TAB_Res_GNDcurl_Pwr), CDbl(NUD_TAB_Res_GNDcurl_Max.Maximum))
        NUD_TAB_Res_GNDnorm_Max.Value = System.Math.Min(TAB_Res_GNDnorm_Max / (10 ^ TAB_Res_GNDnorm_Pwr), CDbl(NUD_TAB_Res_GNDnorm_Max.Maximum))
        NUD_TAB_Res_GND_IND_Max.Value = System.Math.Min(TAB_Res_GND_IND_Max / (10 ^ TAB_Res_GND_IND_Pwr), CDbl(NUD_TAB_Res_GND_IND_Max.Maximum))
        NUD_TAB_Res_GNDnoINDMax.Value = System.Math.Min(TAB_Res_GNDnoINDMax / (10 ^ TAB_Res_GNDnoINDPwr), CDbl(NUD_TAB_Res_GNDnoINDMax.Maximum))

        ' A GND-only refresh returns here. The iteration ranges below are written only in a full
        ' refresh.
        If do_only = "GND" Then EventsOn = True : Exit Sub

        '==================================================================
        '==================================================================

        '   PROCESS ON CHILDS

        '==================================================================
        '==================================================================


        'UPDATE ITER
        NUD_TAB_Res_NbIter__Min.Value = CDec(TAB_Res_NbIter__Min)
        ' The iteration count and the initial and final residual ranges are written with no unit
        ' handling or clamping, so their stored values must already fit each control's range.
        NUD_TAB_Res_RsdIni__Min.Value = CDec(TAB_Res_RsdIni__Min)
        NUD_TAB_Res_RsdFin__Min.Value = CDec(TAB_Res_RsdFin__Min)

        NUD_TAB_Res_NbIter__Max.Value = CDec(TAB_Res_NbIter__Max)
        NUD_TAB_Res_RsdIni__Max.Value = CDec(TAB_Res_RsdIni__Max)
        NUD_TAB_Res_RsdFin__Max.Value = CDec(TAB_Res_RsdFin__Max)

        ' Only a full refresh reaches this line. Restoring events here matches what every early
        ' return does.
        EventsOn = True

    End Sub

End Class

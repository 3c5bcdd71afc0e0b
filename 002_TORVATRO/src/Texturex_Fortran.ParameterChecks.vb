' Checks and corrects the shared texture-calculation settings of the partial class
' Texturex_Fortran before a run, then writes the final values to a log. Controle_Parametres
' branches first on From_CLM, then on Code_FDP_ODF and, for discretisation, on Code_Discret. Some
' out-of-range fields are reset to fixed values after a dialog; others stop the run by clearing
' texturex_succes and exiting at once. Alongside the checks it derives the radian steps and the
' sampling origin (IW_Case, IW_Cour, Decli_ini, Azimuth_ini), which are class fields read by code
' elsewhere. It returns nothing, so the flag and the corrected fields are its whole output.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.MemoryStream
Imports TORVATRO.clr_texture

Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' The routine sets texturex_succes to True, checks the space group, then runs the checks of
    ''' the branch chosen by From_CLM. Any failing check shows a message, sets the flag to False and
    ''' leaves at once, so the later checks and the log block are skipped. Corrections are made in
    ''' place on the class fields, and the log is written only after every check has passed, so it
    ''' always shows the corrected values. From_CLM values 1, 2, 21, 3 and 4 get checks; 5 and any
    ''' other value get only the space-group test and the log.
    ''' </summary>
    Private Sub Controle_Parametres()
        '
        ' From calling program 'Master_Numerique.vb', Submodule 'Texturex_Fortran'
        ' Remark : the indicies are not corrected
        '
        ' Check the input paramaters
        '
        '   TSymE CHARACTER        sample symetry:'None' ; 'Cyan'; Ortho'; 'Trion'; Cubic'
        '   Isotropic_part   real          isotropic part of the ODF
        '   lmaxi            Integr        number ot 'l' for the developpment isotropic part
        '   lmaxp            Integr        number ot 'l' for the peaked part
        '   Type_Coupe       Integr        case of the 'S1' and 'S2' section (positive 'phi' or full)
        '   Pas_Decli_deg    real          declination step in degre
        '   Pas_Azimuth_deg  real          azimuth step in degre
        '   Code_FDP_ODF     Integr        code for odf IF_Valeur_Inverse = 0  then 'IF_Valeur27 = 51
        '                                 code for pole figures    IF_Valeur_Inverse = 1  then 'IF_Valeur27 = 52
        '                                 code for inverse pole figures  IF_Valeur_Inverse = 2  then 'IF_Valeur27 = 53
        '                                 code for component IF_Valeur27 = 54
        '                                 code for discretisation
        '                                 code for C(lmn) file construction  .CLM (From_CLM = 3)
        '   Phi0             real          Gauss 'phi'
        '   Code_Misorientation  Integr    code for unocrrelated distributin
        '   Nb_Phases        Integr        number of phases for indexing
        '
        texturex_succes = True

        ' Check the crystal space group
        '
        Dim I, NN As Integer
        '
        '  Check the spacec group of the Old_phase
        '
        If la_phase.spatial_grp < 1 Or la_phase.spatial_grp > 230 Then

            ' Space groups are numbered 1 to 230, so a value outside that range cannot be repaired
            ' and is a hard failure for every From_CLM value.
            Dim il As New MessageBox("An error occured during Texture evaluation: the space group num.: " & la_phase.spatial_grp.ToString() & vbCrLf & " is out of range.", False, False, "echec")
            Dim ijk As DialogResult = il.ShowDialog()
            ' The dialog answer is read but neither branch acts on it, so the run fails whichever
            ' button is chosen. The same empty Yes/No pattern follows most dialogs below, and the
            ' correction or failure after it does not depend on the answer.
            If ijk = DialogResult.Yes Then
            ElseIf ijk = DialogResult.No Then
            End If
            ' Clearing the flag before Exit Sub is the only failure signal this routine gives; no
            ' exception is raised and the log block is not reached.
            texturex_succes = False
            Exit Sub

        End If
        '
        ' End Check here for space groups
        '
        Select Case From_CLM
            ' From_CLM 1 is the only path that sets Nb_Phase_i and checks boxing, Gauss width,
            ' isotropic fraction and expansion ranks before the per-output checks. Nb_Phase_i is
            ' Phi1_Phase.Length − 1, the array's upper bound, which fits storage that starts at
            ' index 1: a 5-element array gives 4 phases.
            Case 1
                '
                Nb_Phase_i = Phi1_Phase.Length - 1
                '

                ' Check the boxing
                '
                If Boxing < 2 Then
                    '
                    '
                    If Boxing_Step < 1 Then
                        '
                        Dim il As New MessageBox("An error occured during Texture evaluation: the Boxing step is too small: " & Boxing_Step.ToString() & "qThe Boxing step will be set to minimum value (1 deg).", False, False, "info")
                        '
                        Dim ili As DialogResult = il.ShowDialog()
                        ' Boxing steps are checked only when Boxing is below 2; the log text names
                        ' 0 as no clustering and 1 as clustering. The step is raised to 1 whatever
                        ' the answer.
                        If ili = DialogResult.Yes Then
                        ElseIf ili = DialogResult.No Then
                        End If
                        ' Example: a step of 0.5 becomes 1, while exactly 1 passes because the
                        ' test is strictly below 1.
                        Boxing_Step = 1
                        '
                    End If
                    '
                    '
                    If Boxing_Step > 90 Then
                        '
                        Dim il As New MessageBox("An error occured during Texture evaluation: the Boxing step is too large: " & Boxing_Step.ToString() & "qThe Boxing step will be set to medium value (5 deg).", False, False, "info")
                        '
                        Dim ili As DialogResult = il.ShowDialog()
                        ' Above 90 the step is not clamped to 90 but reset to 5, so 91 becomes 5
                        ' while 90 itself is kept.
                        If ili = DialogResult.Yes Then
                        ElseIf ili = DialogResult.No Then
                        End If
                        Boxing_Step = 5
                        '
                    End If
                    '
                End If
                '
                ' Check the sample symetry
                '
                Select Case TSymE
                    ' Only "None" is listed, its branch is empty and there is no Case Else, so
                    ' TSymE is neither changed nor rejected here; it is only echoed to the log.
                    Case "None"
                End Select
                '
                ' Check the Gauss Phi0
                '
                If Gauss_Phi0 < 0 Or Gauss_Phi0 > 45 Then
                    '
                    Dim il As New MessageBox("An error occured during Texture evaluation: the Gauss Phi0 is out of range: " & Gauss_Phi0.ToString() & "qThe Gauss Phi0 will be set to medium value (8 deg).", False, True, "info")
                    '
                    Dim ili As DialogResult = il.ShowDialog()
                    ' Valid Gauss_Phi0 lies in 0 to 45 inclusive. Unlike the other corrections,
                    ' the reset to 8 happens only on a Yes answer; on any other answer the
                    ' out-of-range value stays and is then copied into phi0.
                    If ili = DialogResult.Yes Then
                        '
                        Gauss_Phi0 = 8.0
                        '
                    ElseIf ili = DialogResult.No Then
                    End If
                    '
                End If
                '
                ' Check the isotropic part
                '
                If Isotropic_part < 0 Or Isotropic_part > 1 Then
                    '
                    Dim il As New MessageBox("An error occured during Texture evaluation: Isotropic part is out of range: " & Isotropic_part.ToString() & "qThe Isotropic part will be set to 0.", False, False, "info")
                    '
                    Dim ili As DialogResult = il.ShowDialog()
                    ' Isotropic_part must lie in 0 to 1 inclusive; outside that range it is forced
                    ' to 0 whatever the answer, so both 1.2 and −0.1 end as 0.
                    If ili = DialogResult.Yes Then
                    ElseIf ili = DialogResult.No Then
                    End If
                    Isotropic_part = 0
                    '
                End If
                '
                ' Check the rang of developpement
                '
                phi0 = Gauss_Phi0
                ' Like phi0 on the line above, XIso is copied only after the corrections above, so
                ' it receives the corrected value; moving these copies before the checks would
                ' pass the raw inputs on.
                XIso = Isotropic_part
                ' Lmaxp may equal lmaxm, but lmaxi must stay at least one below it, so lmaxi equal
                ' to lmaxm already triggers the reset. The test uses whatever lmaxm currently
                ' holds.
                If Lmaxp > lmaxm Or lmaxi > lmaxm - 1 Then
                    '
                    Dim il As New MessageBox("An error occured during Texture evaluation: the rang of developpement is too large: " & Lmaxp.ToString() & "/" & lmaxi.ToString() & "qThe rang will be set to 22/21", False, False, "info")
                    '
                    Dim ili As DialogResult = il.ShowDialog()
                    If ili = DialogResult.Yes Then
                    ElseIf ili = DialogResult.No Then
                    End If
                    ' Both ranks are reset together even when only one exceeded its limit: a
                    ' too-large Lmaxp with a valid lmaxi still leaves lmaxi at 21. The reset
                    ' ignores the dialog answer.
                    Lmaxp = 22
                    lmaxi = 21
                    '
                End If
                '
                ' Check the angular Angular_Step
                '
                If Angular_Step < 0.5 Or Angular_Step > 45 Then
                    '
                    Dim il As New MessageBox("An error occured during Texture evaluation: the angular step parameter is out of range: " & Angular_Step.ToString() & "qThe angular step will be set to 3deg.", False, False, "info")
                    Dim ili As DialogResult = il.ShowDialog()
                    If ili = DialogResult.Yes Then
                    ElseIf ili = DialogResult.No Then
                    End If
                    ' Accepted angular steps are 0.5 to 45 degrees inclusive; anything else
                    ' becomes 3 whatever the answer, so 0.25 and 60 both end as 3 while 0.5 and 45
                    ' are kept.
                    Angular_Step = 3
                    '
                End If
                ' The radian step is always recomputed from the possibly corrected degree value
                ' through the shared factor rad, so on this path Angular_Step_rad always matches
                ' Angular_Step.
                Angular_Step_rad = Angular_Step * rad
                '
                ' Check the code
                '
                Select Case Code_FDP_ODF
                    '
                    Case 5
                        '
                    Case 6
                        '
                    Case 7
                        '
                    Case 0
                        '
                        ' ODF calculation
                        '
                        IW_Case = 0
                        ' ODF branch: the sampling counters start at zero and the declination
                        ' origin is half a declination step, so a 5-degree step puts the first row
                        ' at 2.5 degrees, held in radians. Pas_Decli_rad is used as it currently
                        ' stands; this branch does not recompute it from Pas_Decli_deg. Codes 5, 6
                        ' and 7 above have empty branches and get no checks.
                        IW_Cour = 0
                        Decli_ini = Pas_Decli_rad / 2.0#
                        ' The azimuth origin is exactly zero, so only the declination grid is
                        ' offset by half a step.
                        Azimuth_ini = 0.0#
                        '
                        ' Check the type section
                        '
                        If Type_Coupe > 2 Or Type_Coupe < 0 Then
                            '
                            MsgBox("The type of section parameter is out of range", MsgBoxStyle.OkOnly)
                            '
                            texturex_succes = False
                            ' Type_Coupe must be 0, 1 or 2; it is not corrected, so any other
                            ' value stops the run. This check uses the plain MsgBox instead of the
                            ' dialog class used elsewhere.
                            Exit Sub
                            '
                        End If
                        '
                    Case 1
                        '
                        ' Pole figure calculation
                        '

                        ' Check the pole figure
                        '
                        If NbFigure > ifig_max Then
                            '
                            Dim il As New MessageBox("An error occured during Pole Figure evaluation: the number of pole figures is too large: " & NbFigure.ToString() & "qThe number of pole figures will be reduced to " & ifig_max.ToString(), False, False, "info")
                            ' Too many pole figures is not fatal here: after the dialog NbFigure
                            ' is cut to ifig_max, so with a limit of 10 a request for 12 keeps the
                            ' first 10.
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                            ElseIf ili = DialogResult.No Then
                            End If
                            NbFigure = ifig_max
                            '
                        End If
                        ' NN takes the possibly reduced count, so only the kept figures have their
                        ' indices checked.
                        NN = NbFigure
                        '
                        ' Check the non-zero Miller indices
                        '
                        For I = 1 To NN
                            '
                            If IHKL(1, I) = 0 And IHKL(2, I) = 0 And IHKL(3, I) = 0 Then
                                '
                                Dim il As New MessageBox("For pole figure #" & I.ToString() & " the Miller indices are all zero.", False, False, "echec")
                                '
                                Dim ili As DialogResult = il.ShowDialog()
                                ' Miller indices are read from IHKL rows 1 to 3 and columns 1 to
                                ' NN. A (0,0,0) triple is no direction, so one such figure fails
                                ' the whole run rather than being skipped.
                                If ili = DialogResult.Yes Then
                                ElseIf ili = DialogResult.No Then
                                End If
                                texturex_succes = False
                                Exit Sub
                                '
                            End If
                        Next
                        '
                        ' Check the box size
                        '
                        If Pas_Azimuth_deg < 1 Or Pas_Decli_deg < 1 Then
                            '
                            Dim il As New MessageBox("An error occured during Pole Figure evaluation:" & vbCr & "the steps in azimuth and/or in inclination of pole figures are/is too small " & Pas_Azimuth_deg.ToString() & " / " & Pas_Decli_deg.ToString() & vbCr & "The steps will be reduced to 1 deg.", False, False, "info")
                            ' A step below 1 degree is raised to 1 after the dialog instead of
                            ' failing the run as it does for inverse pole figures below.
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                            ElseIf ili = DialogResult.No Then
                            End If
                            ' Math.Max changes only a step below 1, so azimuth 0.5 and declination
                            ' 5 become 1 and 5; 1.0! is a Single literal.
                            Pas_Azimuth_deg = Math.Max(Pas_Azimuth_deg, 1.0!)
                            Pas_Decli_deg = Math.Max(Pas_Decli_deg, 1.0!)
                            '
                        End If
                        ' The radian steps are derived after the correction, so they never carry a
                        ' sub-1-degree input on this path.
                        Pas_Decli_rad = Pas_Decli_deg * rad
                        Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                        '
                        ' Calculation of the sampling of the pole figure
                        '
                        IW_Case = 0
                        ' Same origin rule as the ODF branch, but from the freshly converted
                        ' declination step: a 2-degree step puts the first row at 1 degree.
                        IW_Cour = 0
                        Decli_ini = Pas_Decli_rad / 2.0#
                        Azimuth_ini = 0.0#
                        '
                    Case 2
                        '
                        ' Inverse pole figure calculation
                        '
                        NbFigure = Nbfdpinv
                        '
                        ' Check the pole figure number
                        '
                        If Nbfdpinv > ifig_max Then
                            '
                            MsgBox("The number of inverse pole figures is too large.", vbOKOnly)
                            ' NbFigure has already been set to Nbfdpinv before this test, so later
                            ' code and the log see the inverse count. Unlike pole figures, too
                            ' many inverse figures is fatal here rather than trimmed.
                            texturex_succes = False
                            Exit Sub
                            '
                        End If
                        NN = Nbfdpinv
                        '
                        ' Check the non-zero Miller indices
                        '
                        For I = 1 To NN
                            '
                            If Xn_inv(1, I) = 0 And Xn_inv(2, I) = 0 And Xn_inv(3, I) = 0 Then
                                '
                                Dim il As New MessageBox("An error occured during Texture evaluation, for the inverse pole figure #" & I.ToString() & " the sample direction coordinates are all zero.", False, False, "echec")
                                '
                                Dim ili As DialogResult = il.ShowDialog()
                                ' Each sample direction is read from Xn_inv rows 1 to 3; an
                                ' all-zero direction has no orientation, so the run stops at the
                                ' first one found.
                                If ili = DialogResult.Yes Then
                                ElseIf ili = DialogResult.No Then
                                End If
                                texturex_succes = False
                                Exit Sub
                                '
                            End If
                        Next
                        '
                        ' Check the box size
                        '
                        If Pas_Azimuth_deg < 1 Or Pas_Decli_deg < 1 Then
                            '
                            MsgBox("The steps in azimuth and/or in inclination of pole figures are/is too small.", vbOKOnly)
                            ' Here steps below 1 degree stop the run instead of being raised to 1
                            ' as in the pole-figure branch; keep both policies in mind when
                            ' changing either.
                            texturex_succes = False
                            Exit Sub
                            '
                        End If
                        ' Radians and origin are set as for pole figures, so inverse figures share
                        ' the half-step declination start.
                        Pas_Decli_rad = Pas_Decli_deg * rad
                        Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                        '
                        ' Calculation of the sampling of the inverse pole figure
                        '
                        IW_Case = 0
                        IW_Cour = 0
                        Decli_ini = Pas_Decli_rad / 2.0#
                        Azimuth_ini = 0.0#
                        '
                    Case 3
                        '
                        ' Calculate the volume fractions of texture components
                        '
                        Nb_Fract_Vol = Nb_Fract_Vol_Composante + Nb_Fract_Vol_fibre
                        '
                        ' Check the number of orientations
                        '
                        If Nb_Fract_Vol > Nb_Fract_Vol_max Then
                            '
                            Dim il As New MessageBox("An error occured during texture evaluation, the number of volume fractions is too large: " & Nb_Fract_Vol.ToString() & vbCr & "Only the first " & Nb_Fract_Vol_max.ToString() & " will be calculated.", False, False, "info")
                            ' The component and fibre counts are added into Nb_Fract_Vol first. If
                            ' the sum exceeds Nb_Fract_Vol_max, the count is cut after the dialog;
                            ' with a limit of 10, six components and five fibres keep only entries
                            ' 1 to 10.
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                                '
                            ElseIf ili = DialogResult.No Then
                            End If
                            Nb_Fract_Vol = Nb_Fract_Vol_max
                            '
                        End If
                        ' Only entries 1 to the possibly cut Nb_Fract_Vol have their type letter
                        ' checked; letters beyond the cut are never read.
                        For I = 1 To Nb_Fract_Vol
                            '
                            ' Check the type of component
                            '
                            Select Case Type_composante(I)
                                ' C, F and E are accepted in either case through empty branches;
                                ' the log block uses the same letters to choose which columns of
                                ' Composante_Fract_Vol to print.
                                Case "C", "c"
                                Case "F", "f"
                                Case "E", "e"
                                ' Any other letter, including an empty string, stops the whole run
                                ' at the first bad entry rather than dropping that single entry.
                                Case Else
                                    '
                                    Dim il As New MessageBox("There is an error in the input list of texture component/fibre.", False, False, "echec")
                                    Dim ili As DialogResult = il.ShowDialog()
                                    If ili = DialogResult.Yes Then
                                    ElseIf ili = DialogResult.No Then
                                    End If
                                    texturex_succes = False
                                    Exit Sub
                                    '
                            End Select
                        Next I
                        '
                    Case 4
                        '
                        'Check the discretisation option
                        '
                        Select Case Code_Discret
                            '
                            'Code_Discret
                            'Option 1.	ODF is discretised assuming a large number of grid points which are the solutions of the optimization program.
                            'option 2.	ODF is discretised(with help of itw orientation mapping) assuming a limited number of grid points determined from a given dispersion angle.
                            'In this case the number of grid points is automatically determined from the consideration that each volume element of space ODF is differentiable has a volume equal to 2 times a safty coefficient times the variance.
                            'option 3.	ODF is discretised(with help of itw orientation mapping) assuming a limited number of grid points determined from a given dispersion angle.In this case the number of grid points is automatically determined from the consideration that each volume element of space ODF is differentiable has a volume equal to 2 times a safty coefficient times the dispersion angle(Omega).
                            '
                            Case 1
                                '
                                'optimization program is included in option 2.
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    Dim il As New MessageBox("An error occured during texture discretisation, the number of ideal orientations is too large: " & Nb_OI_Discret.ToString() & vbCr & "Only the first " & Nb_Fract_Vol_max.ToString() & " will be proceed.", False, False, "info")
                                    ' For Code_Discret 1 an excessive Nb_OI_Discret is capped
                                    ' after the dialog instead of failing, whereas codes 4 to 6
                                    ' reject the same excess outright.
                                    Dim ili As DialogResult = il.ShowDialog()
                                    If ili = DialogResult.Yes Then
                                    ElseIf ili = DialogResult.No Then
                                    End If
                                    ' Example: with a cap of 100, a request for 150 orientations
                                    ' continues with 100.
                                    Nb_OI_Discret = Nb_Fract_Vol_max
                                    '
                                End If
                                '
                            Case 2, 3
                                '
                                ' Check the suggested angular dispersion
                                '
                                If Omega_Discret < 0 Then
                                    '
                                    MsgBox("The resolution have to be positive.", vbOKOnly)
                                    ' For codes 2 and 3 only a negative Omega_Discret is refused;
                                    ' zero passes this test.
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                            ' Codes 4 and 5 test only Nb_OI_Discret against Nb_Fract_Vol_max, with
                            ' no correction; nothing else is checked for them.
                            Case 4
                                '
                                ' Check the suggested Nb_OI_Discret
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    MsgBox("The number of ideal orientations is too large.", vbOKOnly)
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                            Case 5
                                '
                                ' Check the suggested Nb_OI_Discret
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    MsgBox("The number of ideal orientations is too large.", vbOKOnly)
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                                '
                            Case 6
                                '
                                ' Check the suggested Nb_OI_Discret
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    MsgBox("The number of ideal orientations is too large.", vbOKOnly)
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                                '
                                ' Check the suggested angular dispersion
                                '
                                If Omega_Discret < 0.5 Then
                                    '
                                    MsgBox("The Omega dispersion angle is too small.", vbOKOnly)
                                    ' Code 6 needs both a count within the cap and an
                                    ' Omega_Discret of at least 0.5. The count is tested first, so
                                    ' a run failing both reports only the count.
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                            ' Any Code_Discret outside 1 to 6 ends the run, so a new option needs
                            ' a Case here as well as a line in the log block.
                            Case Else
                                '
                                MsgBox("The discretisation option is out of range.", vbOKOnly)
                                texturex_succes = False
                                Exit Sub
                                '
                        End Select
                        '
                End Select
                '
            Case 2, 21
                '
                Select Case Code_FDP_ODF
                    '
                    Case 5
                        '
                    Case 6
                        '
                    Case 7
                        '
                    Case 0
                        '
                        ' ODF calculation
                        '
                        IW_Case = 0
                        ' For From_CLM 2 or 21 the boxing, Gauss, isotropic and rank checks of
                        ' path 1 are skipped and Nb_Phase_i is not set. The per-code checks repeat
                        ' path 1, except that the angular-step check sits inside the ODF branch.
                        ' As in path 1, the ODF origin uses Pas_Decli_rad as it stands.
                        IW_Cour = 0
                        Decli_ini = Pas_Decli_rad / 2.0#
                        Azimuth_ini = 0.0#
                        '
                        ' Check the type section
                        '
                        If Type_Coupe > 2 Or Type_Coupe < 0 Then
                            '
                            MsgBox("The type of section parameter is out of range", MsgBoxStyle.OkOnly)
                            '
                            texturex_succes = False
                            ' Type_Coupe outside 0 to 2 is fatal here as well.
                            Exit Sub
                            '
                        End If
                        '
                        ' Check the angular Angular_Step
                        '
                        If Angular_Step < 0.5 Or Angular_Step > 45 Then
                            '
                            Dim il As New MessageBox("An error occured during Texture evaluation: the angular step parameter is out of range: " & Angular_Step.ToString() & "qThe angular step will be set to 3deg.", False, False, "info")
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                            ElseIf ili = DialogResult.No Then
                            End If
                            ' On this path the angular step is checked and converted only when an
                            ' ODF is requested; for other codes Angular_Step and Angular_Step_rad
                            ' keep whatever values they already held.
                            Angular_Step = 3
                            '
                        End If
                        Angular_Step_rad = Angular_Step * rad
                        '
                    Case 1
                        '
                        ' Pole figure calculation
                        '
                        ' Check the pole figure
                        '
                        If NbFigure > ifig_max Then
                            '
                            Dim il As New MessageBox("An error occured during Pole Figure evaluation: the number of pole figures is too large: " & NbFigure.ToString() & "qThe number of pole figures will be reduced to " & ifig_max.ToString(), False, False, "info")
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                            ElseIf ili = DialogResult.No Then
                            End If
                            ' Same trimming rule as path 1: NbFigure falls to ifig_max and the
                            ' loop below checks only the kept figures.
                            NbFigure = ifig_max
                            '
                        End If
                        NN = NbFigure
                        '
                        ' Check the non-zero Miller indices
                        '
                        For I = 1 To NN
                            '
                            If IHKL(1, I) = 0 And IHKL(2, I) = 0 And IHKL(3, I) = 0 Then
                                '
                                Dim il As New MessageBox("For pole figure #" & I.ToString() & " the Miller indices are all zero.", False, False, "echec")
                                '
                                Dim ili As DialogResult = il.ShowDialog()
                                If ili = DialogResult.Yes Then
                                ElseIf ili = DialogResult.No Then
                                End If
                                ' A zero (hkl) triple in IHKL columns 1 to NN fails this path too.
                                texturex_succes = False
                                Exit Sub
                                '
                            End If
                        Next
                        '
                        ' Check the box size
                        '
                        If Pas_Azimuth_deg < 1 Or Pas_Decli_deg < 1 Then
                            '
                            Dim il As New MessageBox("An error occured during Pole Figure evaluation:" & vbCr & "the steps in azimuth and/or in inclination of pole figures are/is too small " & Pas_Azimuth_deg.ToString() & " / " & Pas_Decli_deg.ToString() & vbCr & "The steps will be reduced to 1 deg.", False, False, "info")
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                            ElseIf ili = DialogResult.No Then
                            End If
                            ' Each step is raised on its own, so azimuth 0.8 and declination 0.8
                            ' both become 1 degree.
                            Pas_Azimuth_deg = Math.Max(Pas_Azimuth_deg, 1.0!)
                            Pas_Decli_deg = Math.Max(Pas_Decli_deg, 1.0!)
                            '
                        End If
                        Pas_Decli_rad = Pas_Decli_deg * rad
                        Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                        '
                        ' Calculation of the sampling of the pole figure
                        '
                        IW_Case = 0
                        IW_Cour = 0
                        ' The sampling origin is recomputed from the corrected step: declination
                        ' starts at half of Pas_Decli_rad.
                        Decli_ini = Pas_Decli_rad / 2.0#
                        Azimuth_ini = 0.0#
                        '
                    Case 2
                        '
                        ' Inverse pole figure calculation
                        '
                        NbFigure = Nbfdpinv
                        '
                        ' Check the pole figure number
                        '
                        If Nbfdpinv > ifig_max Then
                            '
                            MsgBox("The number of inverse pole figures is too large.", vbOKOnly)
                            ' Too many inverse figures is fatal on this path too, and NbFigure
                            ' already holds Nbfdpinv when this exit is taken.
                            texturex_succes = False
                            Exit Sub
                            '
                        End If
                        NN = Nbfdpinv
                        '
                        ' Check the non-zero Miller indices
                        '
                        For I = 1 To NN
                            '
                            If Xn_inv(1, I) = 0 And Xn_inv(2, I) = 0 And Xn_inv(3, I) = 0 Then
                                '
                                Dim il As New MessageBox("An error occured during Texture evaluation, for the inverse pole figure #" & I.ToString() & " the sample direction coordinates are all zero.", False, False, "echec")
                                '
                                Dim ili As DialogResult = il.ShowDialog()
                                If ili = DialogResult.Yes Then
                                ElseIf ili = DialogResult.No Then
                                End If
                                ' Sample directions use the same 1-based Xn_inv layout as path 1;
                                ' the first all-zero one stops the run.
                                texturex_succes = False
                                Exit Sub
                                '
                            End If
                        Next
                        '
                        ' Check the box size
                        '
                        If Pas_Azimuth_deg < 1 Or Pas_Decli_deg < 1 Then
                            '
                            MsgBox("The steps in azimuth and/or in inclination of pole figures are/is too small.", vbOKOnly)
                            ' A hard stop, not a clamp, for steps below 1 degree, matching path
                            ' 1's inverse-figure rule.
                            texturex_succes = False
                            Exit Sub
                            '
                        End If
                        Pas_Decli_rad = Pas_Decli_deg * rad
                        Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                        '
                        ' Calculation of the sampling of the inverse pole figure
                        '
                        IW_Case = 0
                        IW_Cour = 0
                        ' With a 1-degree declination step the first row sits at 0.5 degree,
                        ' converted to radians.
                        Decli_ini = Pas_Decli_rad / 2.0#
                        Azimuth_ini = 0.0#
                        '
                    Case 3
                        '
                        ' Calculate the volume fractions of texture components
                        '
                        Nb_Fract_Vol = Nb_Fract_Vol_Composante + Nb_Fract_Vol_fibre
                        '
                        ' Check the number of orientations
                        '
                        If Nb_Fract_Vol > Nb_Fract_Vol_max Then
                            '
                            Dim il As New MessageBox("An error occured during texture evaluation, the number of volume fractions is too large: " & Nb_Fract_Vol.ToString() & vbCr & "Only the first " & Nb_Fract_Vol_max.ToString() & " will be calculated.", False, False, "info")
                            Dim ili As DialogResult = il.ShowDialog()
                            If ili = DialogResult.Yes Then
                                '
                            ElseIf ili = DialogResult.No Then
                            End If
                            ' The count is trimmed exactly as in path 1, and both the check loop
                            ' below and the log loop use the trimmed value.
                            Nb_Fract_Vol = Nb_Fract_Vol_max
                            '
                        End If
                        For I = 1 To Nb_Fract_Vol
                            '
                            ' Check the type of component
                            '
                            Select Case Type_composante(I)
                                Case "C", "c"
                                Case "F", "f"
                                Case "E", "e"
                                Case Else
                                    '
                                    Dim il As New MessageBox("There is an error in the input list of texture component/fibre.", False, False, "echec")
                                    Dim ili As DialogResult = il.ShowDialog()
                                    If ili = DialogResult.Yes Then
                                    ElseIf ili = DialogResult.No Then
                                    End If
                                    ' An unknown type letter aborts the run; listing both letter
                                    ' cases makes the test accept either.
                                    texturex_succes = False
                                    Exit Sub
                                    '
                            End Select
                        Next I
                        '
                    Case 4
                        '
                        'Check the discretisation option
                        '
                        Select Case Code_Discret
                            '
                            'Code_Discret
                            'Option 1.	ODF is discretised assuming a large number of grid points which are the solutions of the optimization program.
                            'option 2.	ODF is discretised(with help of itw orientation mapping) assuming a limited number of grid points determined from a given dispersion angle.
                            'In this case the number of grid points is automatically determined from the consideration that each volume element of space ODF is differentiable has a volume equal to 2 times a safty coefficient times the variance.
                            'option 3.	ODF is discretised(with help of itw orientation mapping) assuming a limited number of grid points determined from a given dispersion angle.In this case the number of grid points is automatically determined from the consideration that each volume element of space ODF is differentiable has a volume equal to 2 times a safty coefficient times the dispersion angle(Omega).
                            '
                            Case 1
                                '
                                'optimization program is included in option 2.
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    Dim il As New MessageBox("An error occured during texture discretisation, the number of ideal orientations is too large: " & Nb_OI_Discret.ToString() & vbCr & "Only the first " & Nb_Fract_Vol_max.ToString() & " will be proceed.", False, False, "info")
                                    Dim ili As DialogResult = il.ShowDialog()
                                    If ili = DialogResult.Yes Then
                                    ElseIf ili = DialogResult.No Then
                                    End If
                                    ' Code 1 caps Nb_OI_Discret at Nb_Fract_Vol_max instead of
                                    ' failing.
                                    Nb_OI_Discret = Nb_Fract_Vol_max
                                    '
                                End If
                                '
                            Case 2, 3
                                '
                                ' Check the suggested angular dispersion
                                '
                                If Omega_Discret < 0 Then
                                    '
                                    MsgBox("The resolution have to be positive.", vbOKOnly)
                                    texturex_succes = False
                                    ' A negative Omega_Discret stops codes 2 and 3; zero is
                                    ' accepted.
                                    Exit Sub
                                    '
                                End If
                            Case 4
                                '
                                ' Check the suggested Nb_OI_Discret
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    MsgBox("The number of ideal orientations is too large.", vbOKOnly)
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                            Case 5
                                '
                                ' Check the suggested Nb_OI_Discret
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    MsgBox("The number of ideal orientations is too large.", vbOKOnly)
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                                '
                            Case 6
                                '
                                ' Check the suggested Nb_OI_Discret
                                '
                                If Nb_OI_Discret > Nb_Fract_Vol_max Then
                                    '
                                    MsgBox("The number of ideal orientations is too large.", vbOKOnly)
                                    texturex_succes = False
                                    Exit Sub
                                    '
                                End If
                                '
                                ' Check the suggested angular dispersion
                                '
                                If Omega_Discret < 0.5 Then
                                    '
                                    MsgBox("The Omega dispersion angle is too small.", vbOKOnly)
                                    texturex_succes = False
                                    ' Code 6 also requires Omega_Discret of at least 0.5, tested
                                    ' only after the count check passed.
                                    Exit Sub
                                    '
                                End If
                            Case Else
                                '
                                MsgBox("The discretisation option is out of range.", vbOKOnly)
                                texturex_succes = False
                                ' Codes outside 1 to 6 are fatal, as in path 1.
                                Exit Sub
                                '
                        End Select
                        '
                End Select
                '
            Case 3
                '
                ' Check the Pole figure parameters
                '
                If Lmaxp_Sup < Lmaxp_Ini Then Lmaxp_Sup = Lmaxp_Ini
                ' For From_CLM 3, Lmaxp_Sup has just been raised to at least Lmaxp_Ini, so 20 and
                ' 16 give an upper rank of 20. XIso then takes Isotropic_part without the 0 to 1
                ' range check of path 1.
                XIso = Isotropic_part
                '
                If nb_figure_lue > ifig_max Then
                    '
                    MsgBox("The Number of pole figures Is too large.", vbOKOnly)
                    ' Here too many figures in nb_figure_lue is fatal, unlike NbFigure in paths 1
                    ' and 2, which is trimmed.
                    texturex_succes = False
                    Exit Sub
                    '
                End If
                ' NN is the full count read, and the loop checks hkl_Lu rows 1 to 3 and columns 1
                ' to NN; zero figures means no check runs.
                NN = nb_figure_lue
                '
                ' Check the Miller indices (sum != 000)
                '
                For I = 1 To NN
                    '
                    If hkl_Lu(1, I) = 0 And hkl_Lu(2, I) = 0 And hkl_Lu(3, I) = 0 Then
                        '
                        MsgBox("The Miller indices are all zero.", vbOKOnly)
                        ' The first all-zero triple aborts the run; the message does not say which
                        ' figure it was.
                        texturex_succes = False
                        Exit Sub
                        '
                    End If
                Next
                '
                ' There are not all zero
                '
                If FDP_Weigth.Sum() = 0 And FDP_Weigth(1) = 0 Then
                    '
                    MsgBox("All the pole figure weigths are zero.", vbOKOnly)
                    ' The exit needs both the total of FDP_Weigth and element 1 to be zero: {0, 0,
                    ' 0} fails, while {1, −1} has a zero sum but element 1 equal to −1 and passes.
                    ' Sum() adds every element, index 0 included.
                    texturex_succes = False
                    Exit Sub
                    '
                End If
                ' The fixed grid is imposed only when Grille_Standard is zero or negative;
                ' otherwise the Pas_* fields and the sampling origin are used as they already
                ' stand.
                If Grille_Standard <= 0 Then
                    '
                    ' Calculation of the sampling of the pole figure
                    '
                    Pas_Decli_deg = 2.5
                    ' Fixed grid: 2.5 degrees in declination and 5 in azimuth, so Decli_ini
                    ' becomes 1.25 degrees in radians and IW_Case and IW_Cour start at zero.
                    Pas_Azimuth_deg = 5.0#
                    Pas_Decli_rad = Pas_Decli_deg * rad
                    Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                    IW_Case = 0
                    IW_Cour = 0
                    Decli_ini = Pas_Decli_rad / 2.0#
                    Azimuth_ini = 0.0#
                    '
                End If
                ' Angular_Step is forced to 5 degrees on every From_CLM 3 run, overriding any
                ' entered value, and its radian form follows.
                Angular_Step = 5.0#
                Angular_Step_rad = Angular_Step * rad
                '
            Case 4
                '
                ' Check parameter with reference to the method
                '
                Nb_Phases = 1
                ' From_CLM 4 fixes a single phase; the rank rule and the XIso copy that follow
                ' match From_CLM 3.
                NN = Nb_Phases
                If Lmaxp_Sup < Lmaxp_Ini Then Lmaxp_Sup = Lmaxp_Ini
                XIso = Isotropic_part
                '
                If nb_figure_lue > ifig_max Then
                    '
                    MsgBox("The number of pole figures is too large.", vbOKOnly)
                    ' Too many figures stops the run, as in From_CLM 3.
                    texturex_succes = False
                    Exit Sub
                    '
                End If

                ' Here hkl_Lu is read zero-based: rows 0 to 2 and columns 0 to nb_figure_lue − 1,
                ' so three figures are checked at columns 0, 1 and 2. No FDP_Weigth test is made
                ' on this path.
                For I = 0 To nb_figure_lue - 1
                    '
                    If hkl_Lu(0, I) = 0 And hkl_Lu(1, I) = 0 And hkl_Lu(2, I) = 0 Then
                        '
                        MsgBox("The Miller indices are all zero.", vbOKOnly)
                        texturex_succes = False
                        Exit Sub
                        '
                    End If
                Next
                ' Same 2.5/5-degree grid rule as From_CLM 3 when Grille_Standard is not positive.
                If Grille_Standard <= 0 Then

                    '
                    ' Calculation of the sampling of the pole figure
                    '
                    '
                    Pas_Decli_deg = 2.5
                    Pas_Azimuth_deg = 5.0#
                    Pas_Decli_rad = Pas_Decli_deg * rad
                    Pas_Azimuth_rad = Pas_Azimuth_deg * rad
                    IW_Case = 0
                    IW_Cour = 0
                    Decli_ini = Pas_Decli_rad / 2.0#
                    Azimuth_ini = 0.0#
                    '
                End If
                ' The angular step is forced to 5 degrees on this path too, whatever was entered.
                Angular_Step = 5.0#
                Angular_Step_rad = Angular_Step * rad
                '
            Case 5
                '
        End Select
        '
        ' End of init tests
        '
        '
        ' Write into the log file
        '
        If Ecriture_Log > 0 Then
            '
            Dim IW As Integer
            '
            IMP.WriteLine(" ")
            ' The log is written only when Ecriture_Log is positive. IMP is used as an already
            ' open writer; this routine never opens, flushes or closes it.
            IMP.WriteLine("From ""Controle_Parametres"" routine :")
            '
            IMP.WriteLine(" ")
            IMP.WriteLine("  Output file names continuated :")
            ' File and folder names are concatenated as they stand; with String operands a Nothing
            ' value prints as empty.
            IMP.WriteLine("    - C(l,m,n) text: " + NomFich_CLM)
            '
            IMP.WriteLine(" ")
            IMP.WriteLine("  Input file names :")
            IMP.WriteLine("    - path to data : " + Nom_Repertoire_data)
            '
            IMP.WriteLine(" ")
            IMP.WriteLine("  Calculation parameters :")
            '
            IMP.WriteLine("    - data type    : " + From_CLM.ToString() + "   (1 ==> EBSD, 2 ==> C(lmn), 3 ==> Xray)")
            '
            IMP.WriteLine("    - clustering   : " + Boxing.ToString + "   (0 ==> no clustering, 1 ==> clustering)")
            ' The legends beside From_CLM and Boxing are fixed text that does not change with the
            ' values, so From_CLM 21 is printed with the same legend.
            IMP.WriteLine("    - sample sym.  : " + TSymE)
            '
            IMP.WriteLine("    - Gauss phi0   : " + Gauss_Phi0.ToString())
            ' Gauss_Phi0 and Isotropic_part are printed after any correction in path 1 and
            ' unchanged on the other paths.
            IMP.WriteLine("    - uniform part : " + Isotropic_part.ToString())
            '
            IMP.WriteLine("    - devel. rang  : " + Lmaxp.ToString() + " " + Lmaxp_Ini.ToString() + " " + Lmaxp_Sup.ToString() + " " + lmaxi.ToString())
            '
            IMP.WriteLine("    - angular step : " + Angular_Step.ToString())
            '
            IMP.WriteLine("    - code         : " + Code_FDP_ODF.ToString())
            ' The legend names codes 0 to 6; code 7 has its own section below.
            IMP.WriteLine("      (0 ==> odf, 1 ==> PF, 2 ==> IPF, 3 ==> vol. fract., 4 ==> discretisation, 5 ==> rotation, 6 ==> convolution)")
            IMP.WriteLine(" ")
            ' The detail section is chosen by Code_FDP_ODF alone, whatever From_CLM is, so a
            ' From_CLM 3 or 4 run still prints the section its code selects.
            Select Case Code_FDP_ODF
                Case 0
                    '
                    IMP.WriteLine("       * odf calulation          : " + Type_Coupe.ToString())
                    '
                Case 1
                    '
                    IMP.WriteLine("       * pole figure calculation : " + NbFigure.ToString() + "  number of pole figures")
                    ' Loops over the possibly trimmed NbFigure and reads IHKL 1-based, like the
                    ' check.
                    For I = 1 To NbFigure
                        IMP.WriteLine("           (hkl) =  : (" + IHKL(1, I).ToString() + " " + IHKL(2, I).ToString() + " " + IHKL(3, I).ToString() + ")")
                    Next I
                    IMP.WriteLine("           steps azimuth, inclination =  : " + Pas_Azimuth_deg.ToString() + ", " + Pas_Decli_deg.ToString())
                    '
                Case 2
                    '
                    IMP.WriteLine("       * inverse pole figure cal.: " + Nbfdpinv.ToString() + " number of inverse pole figures")
                    ' Each of the Nbfdpinv directions is printed from Xn_inv rows 1 to 3.
                    For I = 1 To Nbfdpinv
                        IMP.WriteLine("           (x,y,z) : (" + Xn_inv(1, I).ToString() + " " + Xn_inv(2, I).ToString() + " " + Xn_inv(3, I).ToString() + ")")
                    Next I
                    IMP.WriteLine("           steps azimuth, inclination =  : " + Pas_Azimuth_deg.ToString() + ", " + Pas_Decli_deg.ToString())
                    '
                Case 3
                    '
                    IMP.WriteLine("       * volume fraction cal.    : " + Nb_Fract_Vol.ToString() + " number of orientations")
                    '
                    For I = 1 To Nb_Fract_Vol
                        ' Columns per type: C prints 1, 2, 3 and 7; F prints 4, 5, 6, then 1, 2, 3
                        ' and 7; E prints 1 to 7 in order. An entry with any other letter prints
                        ' nothing, though the checks above exclude that.
                        Select Case Type_composante(I)
                            Case "C", "c"
                                '
                                IMP.WriteLine("          orientation : " + Composante_Fract_Vol(I, 1).ToString() + ", " + Composante_Fract_Vol(I, 2).ToString() + ", " + Composante_Fract_Vol(I, 3).ToString() + ", " + Composante_Fract_Vol(I, 7).ToString())
                                '
                            Case "F", "f"
                                '
                                IMP.WriteLine("          fibre Miller: " + Composante_Fract_Vol(I, 4).ToString() + ", " + Composante_Fract_Vol(I, 5).ToString() + ", " + Composante_Fract_Vol(I, 6).ToString() + ", " + Composante_Fract_Vol(I, 1).ToString() + ", " + Composante_Fract_Vol(I, 2).ToString() + ", " + Composante_Fract_Vol(I, 3).ToString() + ", " + Composante_Fract_Vol(I, 7).ToString())
                                '
                            Case "E", "e"
                                '
                                IMP.WriteLine("          fibre Euler : " + Composante_Fract_Vol(I, 1).ToString() + ", " + Composante_Fract_Vol(I, 2).ToString() + ", " + Composante_Fract_Vol(I, 3).ToString() + ", " + Composante_Fract_Vol(I, 4).ToString() + ", " + Composante_Fract_Vol(I, 5).ToString() + ", " + Composante_Fract_Vol(I, 6).ToString() + ", " + Composante_Fract_Vol(I, 7).ToString())
                                '
                        End Select
                    Next I
                    '
                Case 4
                    '
                    IMP.WriteLine("       * odf discretisation code : " + Code_Discret.ToString() + "    (code =1,2,3,4)")
                    '
                    Select Case Code_Discret
                        ' Each Code_Discret prints its own fields: the orientation count for codes
                        ' 1 and 5, Omega_Discret for codes 2, 3 and 4, and for code 6 the centre
                        ' fields, count and spread.
                        Case 1
                            IMP.WriteLine("          - imposed number of orientations : " + Nb_OI_Discret.ToString())
                        Case 2, 3
                            IMP.WriteLine("          - imposed angular resolution     : " + Omega_Discret.ToString())
                        Case 4
                            IMP.WriteLine("          - imposed angular resolution And constant weight    : " + Omega_Discret.ToString())
                        Case 5
                            IMP.WriteLine("          - imposed number of orientations And random distribution : " + Nb_OI_Discret.ToString())
                        Case 6
                            IMP.WriteLine("          - imposed number Of orientations around an orientation  ")
                            IMP.WriteLine("             Phi1 = " + FFi1_Discret.ToString())
                            IMP.WriteLine("             Phi = " + FFi1_Discret.ToString())
                            IMP.WriteLine("             Phi2 = " + FFi2_Discret.ToString())
                            IMP.WriteLine("             number of orientations = " + Nb_OI_Discret.ToString())
                            IMP.WriteLine("             spread around = " + Omega_Discret.ToString())
                    End Select
                    '
                Case 5
                    '
                    IMP.WriteLine("       * C(l,m,n) rotation        ")
                    ' The rotation angles Phi1_Rot_C, Phi_Rot_C and Phi2_Rot_C are only logged; no
                    ' check above reads them.
                    IMP.WriteLine("                  Phi1 = " + Phi1_Rot_C.ToString())
                    IMP.WriteLine("                  Phi = " + Phi_Rot_C.ToString())
                    IMP.WriteLine("                  Phi2 = " + Phi2_Rot_C.ToString())
                    '
                Case 6
                    '
                    IMP.WriteLine("       * Looking for best rotation  ")
                    ' For code 6 the convolution code and the start, end and step of each angle
                    ' range are logged without any check.
                    IMP.WriteLine("                  Code convolution  " + Code_Convolution.ToString())
                    IMP.WriteLine("                  Phi1 range  " + Phi1_Conv_ini.ToString() + ", " + Phi1_Conv_fin.ToString() + ", " + Phi1_Conv_pas.ToString())
                    IMP.WriteLine("                  Phi range  " + Phi0_Conv_ini.ToString() + ", " + Phi0_Conv_fin.ToString() + ", " + Phi0_Conv_pas.ToString())
                    IMP.WriteLine("                  Phi2 range  " + Phi2_Conv_ini.ToString() + ", " + Phi2_Conv_fin.ToString() + ", " + Phi2_Conv_pas.ToString())
                    '
                Case 7
                    '
                    IMP.WriteLine("       * Uncorrelated Misorientation        ")
                    ' Code 7 logs only Code_Misorientation, which this routine does not check.
                    IMP.WriteLine("                  Code = " + Code_Misorientation.ToString())
                    '
            End Select
            '
        End If
        '
        ' End
        '
    End Sub
End Class

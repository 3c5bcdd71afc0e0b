' Copies the starting values for up to sixteen peaks from rows of form controls into lo_RAMA, and
' keeps the start/end controls of each row consistent while the user edits them. ReadDroites fills
' sixteen slots per parameter, then trims every array to the peak count, so it needs lo_RAMA to
' exist with Pas_Shift set. The colour buttons, intensity, FWHM, start and end controls all end in
' Draw_Curves(Chart1). The numeric ones redraw only while Enable_NUD is True. Start/end edits
' first go through Check_Nud, which relies on lo_RAMA.x_profile holding at least Nb_schift points.
' text_Nub_NOK tests the sign of all sixteen range widths at once.
Imports System.Security
Imports Accord.Math
Imports System.Math
Imports System.Net.Mime.MediaTypeNames
Imports System.Net.Mime

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the fit arrays in two passes: it first sizes every array to sixteen slots and fills
    ''' them from the controls, then shrinks them to Fit_Nb_Peak. Only the first Fit_Nb_Peak rows of
    ''' controls reach the fit.
    ''' </summary>
    Private Sub ReadDroites()
        ' Convert.ToInt32 on the Decimal rounds half to even (2.5 gives 2). This count sets the
        ' final length of every array at the end of the method.
        lo_RAMA.Fit_Nb_Peak = Convert.ToInt32(NUD_nb_peak_to_find.Value) 'Nombre de Pics

        'Maping du Fit
        With lo_RAMA
            ' ReDim without Preserve discards earlier contents. Fit_Rwp, Fit_Rp and the four
            ' Fit_Delta arrays are not filled anywhere below, so each call leaves them at their
            ' type's default value.
            ReDim .Fit_Color(0 To 15), .Fit_Rwp(0 To 15), .Fit_Rp(0 To 15)
            ReDim .Fit_Intens(0 To 15), .Fit_Wave_Num(0 To 15), .Fit_Wave_Num_Largeur(0 To 15), .Fit_FWHM(0 To 15), .Fit_Fact_Form(0 To 15)
            ReDim .Fit_Delta_Intens(0 To 15), .Fit_Delta_Wave_Num(0 To 15), .Fit_Delta_FWHM(0 To 15), .Fit_Delta_Fact_Form(0 To 15)

            'Chargement du Fit
            With lo_RAMA
                ' The suffix of each control matches its array index (NUD_intens_k goes into slot
                ' k). The values are converted from Decimal to Single.
                .Fit_Intens(0) = Convert.ToSingle(NUD_intens_0.Value)
                .Fit_Intens(1) = Convert.ToSingle(NUD_intens_1.Value)
                .Fit_Intens(2) = Convert.ToSingle(NUD_intens_2.Value)
                .Fit_Intens(3) = Convert.ToSingle(NUD_intens_3.Value)
                .Fit_Intens(4) = Convert.ToSingle(NUD_intens_4.Value)
                .Fit_Intens(5) = Convert.ToSingle(NUD_intens_5.Value)
                .Fit_Intens(6) = Convert.ToSingle(NUD_intens_6.Value)
                .Fit_Intens(7) = Convert.ToSingle(NUD_intens_7.Value)
                .Fit_Intens(8) = Convert.ToSingle(NUD_intens_8.Value)
                .Fit_Intens(9) = Convert.ToSingle(NUD_intens_9.Value)
                .Fit_Intens(10) = Convert.ToSingle(NUD_intens_10.Value)
                .Fit_Intens(11) = Convert.ToSingle(NUD_intens_11.Value)
                .Fit_Intens(12) = Convert.ToSingle(NUD_intens_12.Value)
                .Fit_Intens(13) = Convert.ToSingle(NUD_intens_13.Value)
                .Fit_Intens(14) = Convert.ToSingle(NUD_intens_14.Value)
                .Fit_Intens(15) = Convert.ToSingle(NUD_intens_15.Value)

                ' The peak position is the middle of the start/end range. For example, a start of
                ' 1000 and an end of 1010 give 1005.
                .Fit_Wave_Num(0) = Convert.ToSingle((NUD_pic_sta_0.Value + NUD_pic_end_0.Value) / 2)
                .Fit_Wave_Num(1) = Convert.ToSingle((NUD_pic_sta_1.Value + NUD_pic_end_1.Value) / 2)
                .Fit_Wave_Num(2) = Convert.ToSingle((NUD_pic_sta_2.Value + NUD_pic_end_2.Value) / 2)
                .Fit_Wave_Num(3) = Convert.ToSingle((NUD_pic_sta_3.Value + NUD_pic_end_3.Value) / 2)
                .Fit_Wave_Num(4) = Convert.ToSingle((NUD_pic_sta_4.Value + NUD_pic_end_4.Value) / 2)
                .Fit_Wave_Num(5) = Convert.ToSingle((NUD_pic_sta_5.Value + NUD_pic_end_5.Value) / 2)
                .Fit_Wave_Num(6) = Convert.ToSingle((NUD_pic_sta_6.Value + NUD_pic_end_6.Value) / 2)
                .Fit_Wave_Num(7) = Convert.ToSingle((NUD_pic_sta_7.Value + NUD_pic_end_7.Value) / 2)
                .Fit_Wave_Num(8) = Convert.ToSingle((NUD_pic_sta_8.Value + NUD_pic_end_8.Value) / 2)
                .Fit_Wave_Num(9) = Convert.ToSingle((NUD_pic_sta_9.Value + NUD_pic_end_9.Value) / 2)
                .Fit_Wave_Num(10) = Convert.ToSingle((NUD_pic_sta_10.Value + NUD_pic_end_10.Value) / 2)
                .Fit_Wave_Num(11) = Convert.ToSingle((NUD_pic_sta_11.Value + NUD_pic_end_11.Value) / 2)
                .Fit_Wave_Num(12) = Convert.ToSingle((NUD_pic_sta_12.Value + NUD_pic_end_12.Value) / 2)
                .Fit_Wave_Num(13) = Convert.ToSingle((NUD_pic_sta_13.Value + NUD_pic_end_13.Value) / 2)
                .Fit_Wave_Num(14) = Convert.ToSingle((NUD_pic_sta_14.Value + NUD_pic_end_14.Value) / 2)
                .Fit_Wave_Num(15) = Convert.ToSingle((NUD_pic_sta_15.Value + NUD_pic_end_15.Value) / 2)

                ' The range width has a floor of Pas_Shift. With a start of 1000, an end of 1010
                ' and Pas_Shift 2, the width is 10. With start equal to end the width is 0, so
                ' Pas_Shift is used instead.
                .Fit_Wave_Num_Largeur(0) = Max(Convert.ToSingle(NUD_pic_end_0.Value - NUD_pic_sta_0.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(1) = Max(Convert.ToSingle(NUD_pic_end_1.Value - NUD_pic_sta_1.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(2) = Max(Convert.ToSingle(NUD_pic_end_2.Value - NUD_pic_sta_2.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(3) = Max(Convert.ToSingle(NUD_pic_end_3.Value - NUD_pic_sta_3.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(4) = Max(Convert.ToSingle(NUD_pic_end_4.Value - NUD_pic_sta_4.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(5) = Max(Convert.ToSingle(NUD_pic_end_5.Value - NUD_pic_sta_5.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(6) = Max(Convert.ToSingle(NUD_pic_end_6.Value - NUD_pic_sta_6.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(7) = Max(Convert.ToSingle(NUD_pic_end_7.Value - NUD_pic_sta_7.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(8) = Max(Convert.ToSingle(NUD_pic_end_8.Value - NUD_pic_sta_8.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(9) = Max(Convert.ToSingle(NUD_pic_end_9.Value - NUD_pic_sta_9.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(10) = Max(Convert.ToSingle(NUD_pic_end_10.Value - NUD_pic_sta_10.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(11) = Max(Convert.ToSingle(NUD_pic_end_11.Value - NUD_pic_sta_11.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(12) = Max(Convert.ToSingle(NUD_pic_end_12.Value - NUD_pic_sta_12.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(13) = Max(Convert.ToSingle(NUD_pic_end_13.Value - NUD_pic_sta_13.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(14) = Max(Convert.ToSingle(NUD_pic_end_14.Value - NUD_pic_sta_14.Value), .Pas_Shift)
                .Fit_Wave_Num_Largeur(15) = Max(Convert.ToSingle(NUD_pic_end_15.Value - NUD_pic_sta_15.Value), .Pas_Shift)

                .Fit_FWHM(0) = Convert.ToSingle(NUD_FWHM_0.Value)
                .Fit_FWHM(1) = Convert.ToSingle(NUD_FWHM_1.Value)
                .Fit_FWHM(2) = Convert.ToSingle(NUD_FWHM_2.Value)
                .Fit_FWHM(3) = Convert.ToSingle(NUD_FWHM_3.Value)
                .Fit_FWHM(4) = Convert.ToSingle(NUD_FWHM_4.Value)
                .Fit_FWHM(5) = Convert.ToSingle(NUD_FWHM_5.Value)
                .Fit_FWHM(6) = Convert.ToSingle(NUD_FWHM_6.Value)
                .Fit_FWHM(7) = Convert.ToSingle(NUD_FWHM_7.Value)
                .Fit_FWHM(8) = Convert.ToSingle(NUD_FWHM_8.Value)
                .Fit_FWHM(9) = Convert.ToSingle(NUD_FWHM_9.Value)
                .Fit_FWHM(10) = Convert.ToSingle(NUD_FWHM_10.Value)
                .Fit_FWHM(11) = Convert.ToSingle(NUD_FWHM_11.Value)
                .Fit_FWHM(12) = Convert.ToSingle(NUD_FWHM_12.Value)
                .Fit_FWHM(13) = Convert.ToSingle(NUD_FWHM_13.Value)
                .Fit_FWHM(14) = Convert.ToSingle(NUD_FWHM_14.Value)
                .Fit_FWHM(15) = Convert.ToSingle(NUD_FWHM_15.Value)

                ' The colour buttons are numbered from 1, so btn_prof_(k+1) feeds slot k.
                .Fit_Color(0) = btn_prof_1.BackColor
                .Fit_Color(1) = btn_prof_2.BackColor
                .Fit_Color(2) = btn_prof_3.BackColor
                .Fit_Color(3) = btn_prof_4.BackColor
                .Fit_Color(4) = btn_prof_5.BackColor
                .Fit_Color(5) = btn_prof_6.BackColor
                .Fit_Color(6) = btn_prof_7.BackColor
                .Fit_Color(7) = btn_prof_8.BackColor
                .Fit_Color(8) = btn_prof_9.BackColor
                .Fit_Color(9) = btn_prof_10.BackColor
                .Fit_Color(10) = btn_prof_11.BackColor
                .Fit_Color(11) = btn_prof_12.BackColor
                .Fit_Color(12) = btn_prof_13.BackColor
                .Fit_Color(13) = btn_prof_14.BackColor
                .Fit_Color(14) = btn_prof_15.BackColor
                .Fit_Color(15) = btn_prof_16.BackColor

                ' Every peak gets the same shape factor, read from the single NumericUpDown3
                ' control.
                .Fit_Fact_Form(0) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(1) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(2) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(3) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(4) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(5) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(6) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(7) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(8) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(9) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(10) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(11) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(12) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(13) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(14) = Convert.ToSingle(NumericUpDown3.Value)
                .Fit_Fact_Form(15) = Convert.ToSingle(NumericUpDown3.Value)
            End With
            ' ReDim Preserve keeps the leading elements. A count of 5 keeps slots 0 to 4. A count
            ' of 0 gives empty arrays (0 To -1). A count above 16 keeps all sixteen filled slots
            ' and appends default elements.
            ReDim Preserve .Fit_Color(0 To .Fit_Nb_Peak - 1)
            ReDim Preserve .Fit_Rwp(0 To .Fit_Nb_Peak - 1), .Fit_Rp(0 To .Fit_Nb_Peak - 1)
            ReDim Preserve .Fit_Intens(0 To .Fit_Nb_Peak - 1), .Fit_Wave_Num(0 To .Fit_Nb_Peak - 1), .Fit_Wave_Num_Largeur(0 To .Fit_Nb_Peak - 1), .Fit_FWHM(0 To .Fit_Nb_Peak - 1), .Fit_Fact_Form(0 To .Fit_Nb_Peak - 1)
            ReDim Preserve .Fit_Delta_Intens(0 To .Fit_Nb_Peak - 1), .Fit_Delta_Wave_Num(0 To .Fit_Nb_Peak - 1), .Fit_Delta_FWHM(0 To .Fit_Nb_Peak - 1), .Fit_Delta_Fact_Form(0 To .Fit_Nb_Peak - 1)
        End With


    End Sub
    ''' <summary>
    ''' Keeps the two detection options mutually exclusive in both directions. Checking option 1
    ''' unchecks option 2, and that raises option 2's handler, which sets option 1 to True. Option 1
    ''' is already True, so no further event fires. Unchecking option 1 checks option 2 the same
    ''' way.
    ''' </summary>
    Private Sub ChB_Find_Peak_Deriv_1_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_Find_Peak_Deriv_1.CheckedChanged
        If ChB_Find_Peak_Deriv_1.Checked = True Then ChB_Find_Peak_Deriv_2.Checked = False Else ChB_Find_Peak_Deriv_2.Checked = True
    End Sub

    ''' <summary>
    ''' This is the mirror of the option 1 handler. Together the two keep exactly one box checked
    ''' after any change.
    ''' </summary>
    Private Sub ChB_Find_Peak_Deriv_2_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_Find_Peak_Deriv_2.CheckedChanged
        If ChB_Find_Peak_Deriv_2.Checked = True Then ChB_Find_Peak_Deriv_1.Checked = False Else ChB_Find_Peak_Deriv_1.Checked = True
    End Sub

    ''' <summary>
    ''' The chart is redrawn whether or not the user cancels the dialog. Only the OK result changes
    ''' the button colour, which ReadDroites later reads as slot 0.
    ''' </summary>
    Private Sub btn_prof_1_Click(sender As Object, e As EventArgs) Handles btn_prof_1.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_1.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_2_Click(sender As Object, e As EventArgs) Handles btn_prof_2.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_2.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_3_Click(sender As Object, e As EventArgs) Handles btn_prof_3.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_3.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_4_Click(sender As Object, e As EventArgs) Handles btn_prof_4.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_4.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_5_Click(sender As Object, e As EventArgs) Handles btn_prof_5.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_5.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_6_Click(sender As Object, e As EventArgs) Handles btn_prof_6.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_6.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_7_Click(sender As Object, e As EventArgs) Handles btn_prof_7.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_7.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_8_Click(sender As Object, e As EventArgs) Handles btn_prof_8.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_8.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_9_Click(sender As Object, e As EventArgs) Handles btn_prof_9.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_9.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_10_Click(sender As Object, e As EventArgs) Handles btn_prof_10.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_10.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_11_Click(sender As Object, e As EventArgs) Handles btn_prof_11.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_11.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_12_Click(sender As Object, e As EventArgs) Handles btn_prof_12.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_12.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_13_Click(sender As Object, e As EventArgs) Handles btn_prof_13.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_13.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this handler to btn_prof_14. It sets the
    ''' colour that ReadDroites stores in slot 13.
    ''' </summary>
    Private Sub btn_prof_14Click(sender As Object, e As EventArgs) Handles btn_prof_14.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_14.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    Private Sub btn_prof_15_Click(sender As Object, e As EventArgs) Handles btn_prof_15.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_15.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub

    ''' <summary>
    ''' The last button feeds slot 15, the highest index that ReadDroites fills.
    ''' </summary>
    Private Sub btn_prof_16_Click(sender As Object, e As EventArgs) Handles btn_prof_16.Click

        If ColorDialog_Raman.ShowDialog() = DialogResult.OK Then btn_prof_16.BackColor = ColorDialog_Raman.Color
        Draw_Curves(Chart1)

    End Sub
    ''' <summary>
    ''' One handler serves all sixteen intensity controls. No range check applies here, unlike the
    ''' start/end handlers. Changes made while Enable_NUD is False are not redrawn.
    ''' </summary>
    Private Sub NUD_intens_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_7.ValueChanged, NUD_intens_6.ValueChanged, NUD_intens_5.ValueChanged, NUD_intens_0.ValueChanged, NUD_intens_4.ValueChanged, NUD_intens_3.ValueChanged, NUD_intens_2.ValueChanged, NUD_intens_1.ValueChanged, NUD_intens_15.ValueChanged, NUD_intens_14.ValueChanged, NUD_intens_12.ValueChanged, NUD_intens_13.ValueChanged, NUD_intens_11.ValueChanged, NUD_intens_10.ValueChanged, NUD_intens_9.ValueChanged, NUD_intens_8.ValueChanged
        If Enable_NUD = True Then
            Draw_Curves(Chart1)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the intensity handler, for the sixteen FWHM controls.
    ''' </summary>
    Private Sub NUD_FWHM_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_7.ValueChanged, NUD_FWHM_6.ValueChanged, NUD_FWHM_5.ValueChanged, NUD_FWHM_0.ValueChanged, NUD_FWHM_4.ValueChanged, NUD_FWHM_3.ValueChanged, NUD_FWHM_2.ValueChanged, NUD_FWHM_1.ValueChanged, NUD_FWHM_15.ValueChanged, NUD_FWHM_14.ValueChanged, NUD_FWHM_12.ValueChanged, NUD_FWHM_13.ValueChanged, NUD_FWHM_11.ValueChanged, NUD_FWHM_10.ValueChanged, NUD_FWHM_9.ValueChanged, NUD_FWHM_8.ValueChanged
        If Enable_NUD = True Then
            Draw_Curves(Chart1)
        End If
    End Sub

    ''' <summary>
    ''' The sender is converted implicitly to NumericUpDown, so every control in the Handles list
    ''' must be one. Check_Nud may set the partner control's Value. That raises this handler or the
    ''' end handler again, so one user edit can trigger a nested check and two redraws.
    ''' </summary>
    Private Sub NUD_pic_sta_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_7.ValueChanged, NUD_pic_sta_6.ValueChanged, NUD_pic_sta_5.ValueChanged, NUD_pic_sta_0.ValueChanged, NUD_pic_sta_4.ValueChanged, NUD_pic_sta_3.ValueChanged, NUD_pic_sta_2.ValueChanged, NUD_pic_sta_1.ValueChanged, NUD_pic_sta_15.ValueChanged, NUD_pic_sta_14.ValueChanged, NUD_pic_sta_12.ValueChanged, NUD_pic_sta_13.ValueChanged, NUD_pic_sta_11.ValueChanged, NUD_pic_sta_10.ValueChanged, NUD_pic_sta_9.ValueChanged, NUD_pic_sta_8.ValueChanged
        If Enable_NUD = True Then
            Dim Le_Nud As NumericUpDown
            Le_Nud = sender
            Check_Nud(Le_Nud)
            Draw_Curves(Chart1)
        End If


    End Sub

    ''' <summary>
    ''' Mirror of the start handler. Check_Nud learns from the control's name or reference whether
    ''' the start or the end was edited.
    ''' </summary>
    Private Sub NUD_pic_end_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_7.ValueChanged, NUD_pic_end_6.ValueChanged, NUD_pic_end_5.ValueChanged, NUD_pic_end_0.ValueChanged, NUD_pic_end_4.ValueChanged, NUD_pic_end_3.ValueChanged, NUD_pic_end_2.ValueChanged, NUD_pic_end_1.ValueChanged, NUD_pic_end_15.ValueChanged, NUD_pic_end_14.ValueChanged, NUD_pic_end_12.ValueChanged, NUD_pic_end_13.ValueChanged, NUD_pic_end_11.ValueChanged, NUD_pic_end_10.ValueChanged, NUD_pic_end_9.ValueChanged, NUD_pic_end_8.ValueChanged
        If Enable_NUD = True Then
            Dim Le_Nud As NumericUpDown
            Le_Nud = sender
            Check_Nud(Le_Nud)
            Draw_Curves(Chart1)
        End If
    End Sub

    ''' <summary>
    ''' Finds which of the sixteen rows the edited control belongs to. If the range has collapsed,
    ''' it moves the other end of that row.
    ''' </summary>
    Private Sub Check_Nud(Le_Nud As NumericUpDown)

        ' The check is skipped entirely while lo_RAMA is Nothing, and the value is then left as
        ' typed.
        If lo_RAMA Is Nothing = False Then
            ' Twice this step is the gap that gets restored when a range collapses.
            Dim pas As Single = lo_RAMA.Pas_Shift

            ' Rows 0 to 3 repeat the Check_Pair rule inline and tell start from end by the text
            ' "sta_k" in the control name. Row 0 matches "_0" anywhere in the name, while rows 1
            ' to 3 match on the name ending.
            If InStr(Le_Nud.Name, "_0") > 0 Then
                ' A range counts as collapsed when the end is at most one unit above the start.
                ' With a start of 1000, any end up to 1001 triggers the correction.
                If NUD_pic_end_0.Value <= NUD_pic_sta_0.Value + 1 Then
                    If InStr(Le_Nud.Name, "sta_0") > 0 Then
                        ' With pas 2, a start of 1000 and an end of 1000.5, the end becomes
                        ' Min(1004, last x_profile point), which is 1004. The setter raises the
                        ' end's ValueChanged, but 1004 > 1001, so the nested check changes
                        ' nothing. If the result falls outside the control's Minimum/Maximum,
                        ' setting Value throws.
                        NUD_pic_end_0.Value = Min(NUD_pic_sta_0.Value + pas * 2, lo_RAMA.x_profile(lo_RAMA.Nb_schift - 1))
                    Else
                        ' When the end was edited, the start is pulled down to end - 2*pas but
                        ' never below 1. For example, an end of 3 with pas 2 gives Max(-1, 1),
                        ' which is 1.
                        NUD_pic_sta_0.Value = Max(NUD_pic_end_0.Value - pas * 2, 1)
                    End If
                End If
            End If
            ' EndsWith("_1") does not match names ending in "_11" to "_15", because those end in
            ' two digits, so each row is handled once.
            If Le_Nud.Name.EndsWith("_1") Then
                If NUD_pic_end_1.Value <= NUD_pic_sta_1.Value + 1 Then
                    If InStr(Le_Nud.Name, "sta_1") > 0 Then
                        NUD_pic_end_1.Value = Min(NUD_pic_sta_1.Value + pas * 2, lo_RAMA.x_profile(lo_RAMA.Nb_schift - 1))
                    Else
                        NUD_pic_sta_1.Value = Max(NUD_pic_end_1.Value - pas * 2, 1)
                    End If
                End If
            End If
            If Le_Nud.Name.EndsWith("_2") Then
                If NUD_pic_end_2.Value <= NUD_pic_sta_2.Value + 1 Then
                    If InStr(Le_Nud.Name, "sta_2") > 0 Then
                        NUD_pic_end_2.Value = Min(NUD_pic_sta_2.Value + pas * 2, lo_RAMA.x_profile(lo_RAMA.Nb_schift - 1))
                    Else
                        NUD_pic_sta_2.Value = Max(NUD_pic_end_2.Value - pas * 2, 1)
                    End If
                End If
            End If
            If Le_Nud.Name.EndsWith("_3") Then
                If NUD_pic_end_3.Value <= NUD_pic_sta_3.Value + 1 Then
                    If InStr(Le_Nud.Name, "sta_3") > 0 Then
                        NUD_pic_end_3.Value = Min(NUD_pic_sta_3.Value + pas * 2, lo_RAMA.x_profile(lo_RAMA.Nb_schift - 1))
                    Else
                        NUD_pic_sta_3.Value = Max(NUD_pic_end_3.Value - pas * 2, 1)
                    End If
                End If
            End If
            ' Rows 4 to 15 use the same collapse rule through Check_Pair. The row is chosen by the
            ' two-digit-safe name ending, as for rows 1 to 3.
            If Le_Nud.Name.EndsWith("_4") Then Check_Pair(Le_Nud, NUD_pic_sta_4, NUD_pic_end_4, pas)
            If Le_Nud.Name.EndsWith("_5") Then Check_Pair(Le_Nud, NUD_pic_sta_5, NUD_pic_end_5, pas)
            If Le_Nud.Name.EndsWith("_6") Then Check_Pair(Le_Nud, NUD_pic_sta_6, NUD_pic_end_6, pas)
            If Le_Nud.Name.EndsWith("_7") Then Check_Pair(Le_Nud, NUD_pic_sta_7, NUD_pic_end_7, pas)
            If Le_Nud.Name.EndsWith("_8") Then Check_Pair(Le_Nud, NUD_pic_sta_8, NUD_pic_end_8, pas)
            If Le_Nud.Name.EndsWith("_9") Then Check_Pair(Le_Nud, NUD_pic_sta_9, NUD_pic_end_9, pas)
            If Le_Nud.Name.EndsWith("_10") Then Check_Pair(Le_Nud, NUD_pic_sta_10, NUD_pic_end_10, pas)
            If Le_Nud.Name.EndsWith("_11") Then Check_Pair(Le_Nud, NUD_pic_sta_11, NUD_pic_end_11, pas)
            If Le_Nud.Name.EndsWith("_12") Then Check_Pair(Le_Nud, NUD_pic_sta_12, NUD_pic_end_12, pas)
            If Le_Nud.Name.EndsWith("_13") Then Check_Pair(Le_Nud, NUD_pic_sta_13, NUD_pic_end_13, pas)
            If Le_Nud.Name.EndsWith("_14") Then Check_Pair(Le_Nud, NUD_pic_sta_14, NUD_pic_end_14, pas)
            If Le_Nud.Name.EndsWith("_15") Then Check_Pair(Le_Nud, NUD_pic_sta_15, NUD_pic_end_15, pas)

        End If

    End Sub

    ''' <summary>
    ''' Applies the collapse rule to one start/end pair. Le_Nud must be one of the two controls
    ''' passed in, since the reference test decides which side moves.
    ''' </summary>
    Private Sub Check_Pair(Le_Nud As NumericUpDown, Nud_sta As NumericUpDown, Nud_end As NumericUpDown, pas As Single)
        If Nud_end.Value <= Nud_sta.Value + 1 Then
            ' Compares object references, so the result does not depend on the control's name.
            If Le_Nud Is Nud_sta Then
                Nud_end.Value = Min(Nud_sta.Value + pas * 2, lo_RAMA.x_profile(lo_RAMA.Nb_schift - 1))
            Else
                Nud_sta.Value = Max(Nud_end.Value - pas * 2, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the product of the sixteen widths (end minus start) is negative. That
    ''' happens when an odd number of rows have an end below their start and no row has a zero
    ''' width.
    ''' </summary>
    Private Function text_Nub_NOK() As Boolean


        ' Widths of 10 and -5 with all others 1 give a product of -50, so the result is True. Two
        ' negative widths give a positive product, and a single zero width makes it 0, both
        ' returning False. A product that overflows Single becomes an infinity that keeps its
        ' sign, so the test still follows the sign.
        Return (CSng(NUD_pic_end_0.Value - NUD_pic_sta_0.Value) * CSng(NUD_pic_end_1.Value - NUD_pic_sta_1.Value) * CSng(NUD_pic_end_2.Value - NUD_pic_sta_2.Value) * CSng(NUD_pic_end_3.Value - NUD_pic_sta_3.Value) * CSng(NUD_pic_end_4.Value - NUD_pic_sta_4.Value) * CSng(NUD_pic_end_5.Value - NUD_pic_sta_5.Value) * CSng(NUD_pic_end_6.Value - NUD_pic_sta_6.Value) * CSng(NUD_pic_end_7.Value - NUD_pic_sta_7.Value) * CSng(NUD_pic_end_8.Value - NUD_pic_sta_8.Value) * CSng(NUD_pic_end_9.Value - NUD_pic_sta_9.Value) * CSng(NUD_pic_end_10.Value - NUD_pic_sta_10.Value) * CSng(NUD_pic_end_11.Value - NUD_pic_sta_11.Value) * CSng(NUD_pic_end_12.Value - NUD_pic_sta_12.Value) * CSng(NUD_pic_end_13.Value - NUD_pic_sta_13.Value) * CSng(NUD_pic_end_14.Value - NUD_pic_sta_14.Value) * CSng(NUD_pic_end_15.Value - NUD_pic_sta_15.Value) < 0)

    End Function


End Class

' Event handlers for the subpixel-registration, optical-distortion and optional-plot controls of
' the DIC tab copy each control's value into a matching TAB_DIC_ form field, often as a
' fixed-width code string. They then refresh the affected panels and the drawing through
' TAB_DIC___Update_GUI___Panel_SR, TAB_DIC___Update_GUI___Panel_OptDist,
' TAB_DIC___Update_GUI___PB_Header and TAB_DIC___Update_GUI___PB_Kiku. The shared EventsOn flag
' gates every handler except the IG and SR colour buttons. Handlers clear that flag while writing
' a corrected value back into a control, so the write does not re-enter the same handler.
' Subset-size handlers store the candidate size, ask TAB_DIC___Subsets___Detect_If_Goes_Out
' whether the subset now leaves the image, and restore the previous size if it does.
Imports TORVATRO.MOD_DIC
Imports TORVATRO.MOD_PlotControls
Imports TORVATRO.MOD_ReadImages
Imports TORVATRO.MOD_Vector
Imports TORVATRO.MOD_Registration
Imports TORVATRO.MOD_Interface


Imports System
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles


Imports TORVATRO.MOD_FEMYS




Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form



#Region "Init"



#End Region


#Region "Initial Guess"




#End Region


#Region "subpixel registration"





    ''' <summary>
    ''' Maps the displayed interpolation name to an eight-character code. An item not listed leaves
    ''' the stored code unchanged, but the SR panel is still refreshed.
    ''' </summary>
    Private Sub CBox_TAB_DIC_SR_Interp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_SR_Interp.SelectedIndexChanged

        If EventsOn = True Then


            Select Case CBox_TAB_DIC_SR_Interp.SelectedItem

                Case "Biquintic B-Spline"
                    ' Each setting keeps its codes padded with underscores to one length (eight
                    ' here), so any comparison elsewhere must use the exact padded form, as the
                    ' check against "NONE______" in the algorithm handler does.
                    TAB_DIC_SR_Interp = "BQBS_STD"


                Case "Bicubic"
                    TAB_DIC_SR_Interp = "BICUBIC_"

                Case "Bilinear 3 points"
                    TAB_DIC_SR_Interp = "BILIN_3P"

                Case "Bilinear 4 points"
                    TAB_DIC_SR_Interp = "BILIN_4P"


            End Select

            TAB_DIC___Update_GUI___Panel_SR(True)

        End If


    End Sub



    ''' <summary>
    ''' Prevents the initial guess and the subpixel registration from both being off.
    ''' </summary>
    Private Sub CBox_TAB_DIC_SR_Algo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_SR_Algo.SelectedIndexChanged

        If EventsOn Then

            '' Automatic change and error message

            Select Case CBox_TAB_DIC_SR_Algo.SelectedItem

                Case "None"
                    If TAB_DIC_IG_Method = "NONE______" Then

                        ' The combo is put back on IC-GN with events suppressed, so this handler
                        ' is not run again and TAB_DIC_SR_Algo keeps its previous code.
                        EventsOn = False
                        CBox_TAB_DIC_SR_Algo.SelectedItem = "IC-GN"
                        EventsOn = True

                        MsgBox___OK("You cannot select ""None"" for both the initial guess and the subpixel registration.")

                    Else

                        ' Turning registration off also clears its overlay flag TAB_DIC_PlotSR;
                        ' choosing IC-GN sets it again.
                        TAB_DIC_SR_Algo = "NONE_"
                        TAB_DIC_PlotSR = False

                    End If

                Case "IC-GN"
                    TAB_DIC_SR_Algo = "IC-GN"
                    TAB_DIC_PlotSR = True
                    ' EstReplie is cleared before the panel refresh below so that the refresh sees
                    ' the new state.
                    Taille_Panel_TAB_DIC_SR.EstReplie = False

            End Select

            ' Runs for every outcome, including a rejected "None".
            TAB_DIC___Update_GUI___Panel_SR(True)

        End If

    End Sub

    Private Sub NUD_TAB_DIC_SR_NbItMaxi_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_NbItMaxi.ValueChanged
        If EventsOn Then
            ' NumericUpDown.Value is a Decimal and is converted on assignment; the value is only
            ' stored, with no redraw.
            TAB_DIC_SR_NbItMaxi = NUD_TAB_DIC_SR_NbItMaxi.Value
        End If
    End Sub

    Private Sub NUD_TAB_DIC_SR_ConvCrit_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_ConvCrit.ValueChanged
        If EventsOn Then
            TAB_DIC_SR_ConvCrit = NUD_TAB_DIC_SR_ConvCrit.Value
        End If
    End Sub

    Private Sub CBox_TAB_DIC_SR_GradMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_SR_GradMethod.SelectedIndexChanged
        If EventsOn = True Then

            ' Maps five gradient methods to six-character codes. Unlike the interpolation choice,
            ' this triggers no panel or drawing refresh.
            Select Case CBox_TAB_DIC_SR_GradMethod.SelectedItem

                Case "B-Splines Coefficients"
                    TAB_DIC_SR_GradMeth = "BQBS__"

                Case "Mask by Pan et al. 2009"
                    TAB_DIC_SR_GradMeth = "PAN___"

                Case "Scharr"
                    TAB_DIC_SR_GradMeth = "SCHARR"

                Case "Sobel"
                    TAB_DIC_SR_GradMeth = "SOBEL_"

                Case "Central difference"
                    TAB_DIC_SR_GradMeth = "CENTRE"

            End Select

        End If
    End Sub

    Private Sub CBox_TAB_DIC_SR_ErrorFct_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_SR_ErrorFct.SelectedIndexChanged
        If EventsOn Then


            ' These codes are padded to twelve characters; an unmatched item keeps the previous
            ' code.
            Select Case CBox_TAB_DIC_SR_ErrorFct.SelectedItem

                Case "None"
                    TAB_DIC_SR_ErrorFct = "NONE________"

                Case "Lorentzian"
                    TAB_DIC_SR_ErrorFct = "LORENTZIAN__"

                Case "Charbonnier"
                    TAB_DIC_SR_ErrorFct = "CHARBONNIER_"

            End Select

        End If

    End Sub



    Private Sub CB_TAB_DIC_SR_ExcludeMask_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_SR_ExcludeMask.CheckedChanged
        If EventsOn Then
            ' Mirrors the check box into TAB_DIC_SR_ExcludeMask without any redraw.
            If CB_TAB_DIC_SR_ExcludeMask.Checked Then
                TAB_DIC_SR_ExcludeMask = True
            Else
                TAB_DIC_SR_ExcludeMask = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fires on Click, so the shape code is written only when the button ends up checked; the SR
    ''' panel and the drawing are refreshed either way.
    ''' </summary>
    Private Sub RB_TAB_DIC_SR_Rectangle_Click(sender As Object, e As EventArgs) Handles RB_TAB_DIC_SR_Rectangle.Click
        If EventsOn Then

            If RB_TAB_DIC_SR_Rectangle.Checked Then TAB_DIC_SR_Shape = "RECTANGLE"

            TAB_DIC___Update_GUI___Panel_SR(True)
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If
    End Sub

    Private Sub NUD_TAB_DIC_SR_Rectangle_W_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_Rect_W.ValueChanged

        If EventsOn Then

            ' Store, test, revert: the new width goes into the field first because
            ' TAB_DIC___Subsets___Detect_If_Goes_Out takes no arguments and works on the current
            ' settings. For example, if the width was 40 and a typed 60 would push the subset past
            ' the image border, both the field and the control return to 40.
            Dim Previous_Value As Single = TAB_DIC_SR_Rect_W
            TAB_DIC_SR_Rect_W = NUD_TAB_DIC_SR_Rect_W.Value


            'Si sous-ensemble tombe en partie hors image, alors bloquage sur la valeur précédente :
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                TAB_DIC_SR_Rect_W = Previous_Value
            End If


            ' The accepted value is written back with EventsOn off, so the control shows the kept
            ' size without re-entering this handler.
            EventsOn = False
            NUD_TAB_DIC_SR_Rect_W.Value = TAB_DIC_SR_Rect_W
            EventsOn = True


            ' Only the drawing is refreshed; the SR panel layout does not depend on the size.
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If

    End Sub

    Private Sub NUD_TAB_DIC_SR_Rectangle_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_Rect_H.ValueChanged
        If EventsOn Then


            ' Same store, test and revert sequence as the rectangle width, applied to the height.
            Dim Previous_Value As Single = TAB_DIC_SR_Rect_H
            TAB_DIC_SR_Rect_H = NUD_TAB_DIC_SR_Rect_H.Value


            'Si sous-ensemble tombe en partie hors image, alors bloquage sur la valeur précédente :
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                TAB_DIC_SR_Rect_H = Previous_Value
            End If


            EventsOn = False
            NUD_TAB_DIC_SR_Rect_H.Value = TAB_DIC_SR_Rect_H
            EventsOn = True


            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")


        End If
    End Sub

    Private Sub RB_TAB_DIC_SR_Ellipse_Click(sender As Object, e As EventArgs) Handles RB_TAB_DIC_SR_Ellipse.Click
        If EventsOn Then
            ' The inner check repeats the outer one, so the body runs under the same single
            ' condition as the other shape buttons.
            If EventsOn Then

                If RB_TAB_DIC_SR_Ellipse.Checked Then TAB_DIC_SR_Shape = "ELLIPSE__"

                TAB_DIC___Update_GUI___Panel_SR(True)
                TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

            End If
        End If
    End Sub

    Private Sub NUD_TAB_DIC_SR_Ellipse_W_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_Ellipse_W.ValueChanged
        If EventsOn Then


            ' Same store, test and revert sequence, applied to the ellipse width.
            Dim Previous_Value As Single = TAB_DIC_SR_Ellipse_W
            TAB_DIC_SR_Ellipse_W = NUD_TAB_DIC_SR_Ellipse_W.Value


            'Si sous-ensemble tombe en partie hors image, alors bloquage sur la valeur précédente :
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                TAB_DIC_SR_Ellipse_W = Previous_Value
            End If


            EventsOn = False
            NUD_TAB_DIC_SR_Ellipse_W.Value = TAB_DIC_SR_Ellipse_W
            EventsOn = True


            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")


        End If
    End Sub

    Private Sub NUD_TAB_DIC_SR_Ellipse_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_Ellipse_H.ValueChanged
        If EventsOn Then

            ' Same store, test and revert sequence, applied to the ellipse height.
            Dim Previous_Value As Single = TAB_DIC_SR_Ellipse_H
            TAB_DIC_SR_Ellipse_H = NUD_TAB_DIC_SR_Ellipse_H.Value


            'Si sous-ensemble tombe en partie hors image, alors bloquage sur la valeur précédente :
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                TAB_DIC_SR_Ellipse_H = Previous_Value
            End If


            EventsOn = False
            NUD_TAB_DIC_SR_Ellipse_H.Value = TAB_DIC_SR_Ellipse_H
            EventsOn = True

            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")


        End If
    End Sub


    Private Sub RB_TAB_DIC_SR_Donut_Click(sender As Object, e As EventArgs) Handles RB_TAB_DIC_SR_Donut.Click
        If EventsOn Then

            ' Setting the donut shape makes the Rext/Rint pair below the active subset size.
            If RB_TAB_DIC_SR_Donut.Checked Then TAB_DIC_SR_Shape = "DONUT____"

            TAB_DIC___Update_GUI___Panel_SR(True)
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If
    End Sub

    Private Sub NUD_TAB_DIC_SR_Donut_Rext_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_Donut_Rext.ValueChanged
        If EventsOn Then


            ' The outer radius is first pushed above the inner one and then tested against the
            ' image. With Rint 10, an entered Rext of 8 becomes Min(12, Maximum), which is 12 if
            ' the control allows it. If that ring then leaves the image, the previous outer radius
            ' is restored instead.
            Dim Previous_Value As Single = TAB_DIC_SR_Donut_Rext
            TAB_DIC_SR_Donut_Rext = NUD_TAB_DIC_SR_Donut_Rext.Value

            If TAB_DIC_SR_Donut_Rext <= TAB_DIC_SR_Donut_Rint Then
                TAB_DIC_SR_Donut_Rext = Min(TAB_DIC_SR_Donut_Rint + 2, NUD_TAB_DIC_SR_Donut_Rext.Maximum)
            End If

            'Si sous-ensemble tombe en partie hors image, alors bloquage sur la valeur précédente :
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                TAB_DIC_SR_Donut_Rext = Previous_Value
            End If


            ' The write-back shows the raised or restored radius, not what was typed.
            EventsOn = False
            NUD_TAB_DIC_SR_Donut_Rext.Value = TAB_DIC_SR_Donut_Rext
            EventsOn = True

            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If
    End Sub


    Private Sub NUD_TAB_DIC_SR_Donut_Rint_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_Donut_Rint.ValueChanged
        If EventsOn Then


            '#### Rmq pour ne pas avoir de superposition :  on applique ici Rint < Rext - 2 pour minimiser le risque de bug visuel
            TAB_DIC_SR_Donut_Rint = NUD_TAB_DIC_SR_Donut_Rint.Value

            If TAB_DIC_SR_Donut_Rint >= TAB_DIC_SR_Donut_Rext Then
                TAB_DIC_SR_Donut_Rint = Max(0, TAB_DIC_SR_Donut_Rext - 2)
            End If


            ' Events are off so that the corrected radius written to the control does not trigger
            ' this handler again.
            EventsOn = False
            NUD_TAB_DIC_SR_Donut_Rint.Value = TAB_DIC_SR_Donut_Rint
            EventsOn = True

            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If
    End Sub



#End Region

#Region "OptDist"



    Private Sub Lbl_Panel_TAB_DIC_OptDist_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_TAB_DIC_OptDist.Click
        ' Passes the OptDist panel's size record to Panel_Repli_ou_Depli when the panel title
        ' label is clicked.
        If EventsOn Then Panel_Repli_ou_Depli(Taille_Panel_TAB_DIC_OptDist)
    End Sub



    Private Sub CBox_TAB_DIC_OptDist_Model_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_OptDist_Model.SelectedIndexChanged
        If EventsOn Then
            Select Case CBox_TAB_DIC_OptDist_Model.SelectedItem


                ' Codes for the distortion model are padded to fourteen characters.
                Case "No Correction"
                    TAB_DIC_OptDist_Model = "NO_CORRECTION_"

                Case "Brown-Conrady"
                    TAB_DIC_OptDist_Model = "BROWN_CONRADY_"
                    ' Only Brown-Conrady clears EstReplie before the panel refresh; "No
                    ' Correction" leaves that state as it is.
                    Taille_Panel_TAB_DIC_OptDist.EstReplie = False

            End Select

            TAB_DIC___Update_GUI___Panel_OptDist()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If
    End Sub

    Private Sub NUD_TAB_DIC_OptDist_Xopt_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_OptDist_Xopt_X.ValueChanged
        If EventsOn Then
            ' Each optical-centre coordinate is stored and redrawn at once, with no range check
            ' here.
            TAB_DIC_OptDist_Xopt_X = NUD_TAB_DIC_OptDist_Xopt_X.Value
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub NUD_TAB_DIC_OptDist_Xopt_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_OptDist_Xopt_Y.ValueChanged
        If EventsOn Then
            TAB_DIC_OptDist_Xopt_Y = NUD_TAB_DIC_OptDist_Xopt_Y.Value
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub


    Private Sub NUD_TAB_DIC_OptDist_PlotFact_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_OptDist_PlotFact.ValueChanged
        If EventsOn Then
            ' The plot factor only affects the drawing, so no panel refresh is needed.
            TAB_DIC_OptDist_PlotFact = NUD_TAB_DIC_OptDist_PlotFact.Value
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub


    Private Sub NUD_TAB_DIC_OptDist_BC_OrderRd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_OptDist_BC_OrderRd.ValueChanged
        If EventsOn Then

            ' Changing the radial order refreshes the OptDist panel before the redraw. The grid
            ' handler reads TAB_DIC_OptDist_BC_OrderRd to know how many leading cells of row 0 to
            ' copy.
            TAB_DIC_OptDist_BC_OrderRd = NUD_TAB_DIC_OptDist_BC_OrderRd.Value

            TAB_DIC___Update_GUI___Panel_OptDist()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub DataGrid_TAB_DIC_OptDist_BC_Rd_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_TAB_DIC_OptDist_BC_Rd.CellValueChanged

        If EventsOn Then


            'On check ici que c'est bien un nombre
            If Not IsNumeric(DataGrid_TAB_DIC_OptDist_BC_Rd.CurrentCell.Value) Then
                EventsOn = False
                DataGrid_TAB_DIC_OptDist_BC_Rd.CurrentCell.Value = Nothing
                EventsOn = True

            Else

                ' The warning threshold shrinks with the coefficient's degree, which is the column
                ' index plus one. Column 0 allows up to 0.001, column 1 up to 1e-6 and column 2 up
                ' to 1e-9. A value of 0.0005 in column 1 passes the hard limit of 1 but triggers
                ' the warning; 1.5 in any column is rejected and blanked.
                Dim degre As Int32 = DataGrid_TAB_DIC_OptDist_BC_Rd.CurrentCell.ColumnIndex + 1
                Dim ordre_de_grandeur As Single = 0.001
                Dim valeur As Single = DataGrid_TAB_DIC_OptDist_BC_Rd.CurrentCell.Value

                If Abs(valeur) > 1 Then
                    MsgBox___OK("Unvalid value: too large.")
                    EventsOn = False
                    DataGrid_TAB_DIC_OptDist_BC_Rd.CurrentCell.Value = Nothing
                    EventsOn = True
                ElseIf Abs(valeur) > ordre_de_grandeur ^ degre Then
                    MsgBox___OK("Warning, input value seems particularly high.")
                End If


            End If


            'On update l'array :
            If TAB_DIC_OptDist_BC_OrderRd > 0 Then
                ' After any edit, including one just blanked, the first TAB_DIC_OptDist_BC_OrderRd
                ' cells of row 0 are copied into TAB_DIC_OptDist_BC_Ki. The array is rebuilt from
                ' the grid rather than patched at the edited index.
                For i As Int32 = 0 To TAB_DIC_OptDist_BC_OrderRd - 1
                    TAB_DIC_OptDist_BC_Ki(i) = DataGrid_TAB_DIC_OptDist_BC_Rd.Rows(0).Cells(i).Value
                Next
            End If

            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")


        End If
    End Sub

    Private Sub NUD_TAB_DIC_OptDist_BC_OrderTg_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_OptDist_BC_OrderTg.ValueChanged

        If EventsOn Then

            ' The tangential order drives the panel refresh and the count of cells copied in the
            ' tangential grid handler.
            TAB_DIC_OptDist_BC_OrderTg = NUD_TAB_DIC_OptDist_BC_OrderTg.Value

            TAB_DIC___Update_GUI___Panel_OptDist()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")

        End If

    End Sub

    Private Sub DataGrid_TAB_DIC_OptDist_BC_Tg_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_TAB_DIC_OptDist_BC_Tg.CellValueChanged

        If EventsOn Then


            'On check ici que c'est bien un nombre
            If Not IsNumeric(DataGrid_TAB_DIC_OptDist_BC_Tg.CurrentCell.Value) Then
                EventsOn = False
                DataGrid_TAB_DIC_OptDist_BC_Tg.CurrentCell.Value = Nothing
                EventsOn = True

            Else

                Dim degre As Int32 = DataGrid_TAB_DIC_OptDist_BC_Tg.CurrentCell.ColumnIndex + 1
                Dim ordre_de_grandeur As Single = 0.001
                Dim valeur As Single = DataGrid_TAB_DIC_OptDist_BC_Tg.CurrentCell.Value

                If Abs(valeur) > 1 Then
                    MsgBox___OK("Unvalid value: too large.")
                    EventsOn = False
                    DataGrid_TAB_DIC_OptDist_BC_Tg.CurrentCell.Value = Nothing
                    EventsOn = True
                ElseIf Abs(valeur) > ordre_de_grandeur ^ degre Then
                    MsgBox___OK("Warning, input value seems particularly high.")
                End If


            End If

            'On update l'array :
            If TAB_DIC_OptDist_BC_OrderTg > 0 Then
                ' Tangential coefficients go to TAB_DIC_OptDist_BC_Pi, and
                ' TAB_DIC_OptDist_BC_OrderTg gives the count of cells to copy.
                For i = 0 To TAB_DIC_OptDist_BC_OrderTg - 1
                    TAB_DIC_OptDist_BC_Pi(i) = DataGrid_TAB_DIC_OptDist_BC_Tg.Rows(0).Cells(i).Value
                Next
            End If

            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")


        End If

    End Sub


#End Region


#Region "Optionnal elements"



    Private Sub CB_TAB_DIC_PlotPC_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotPC.CheckedChanged
        If EventsOn Then

            If CB_TAB_DIC_PlotPC.Checked Then
                TAB_DIC_PlotPC = True
            Else
                TAB_DIC_PlotPC = False
            End If

            ' Each plot toggle refreshes the header before the drawing.
            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub Btn_TAB_DIC_ColorPC_Click(sender As Object, e As EventArgs) Handles Btn_TAB_DIC_ColorPC.Click
        If EventsOn Then
            ' Cancelling the dialog changes nothing. On OK, the button's BackColor serves as the
            ' visible swatch of the stored colour.
            If ColorDialog_HR_EBSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                Btn_TAB_DIC_ColorPC.BackColor = ColorDialog_HR_EBSD.Color
                TAB_DIC_PlotPC_Color = ColorDialog_HR_EBSD.Color
                TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
            End If
        End If
    End Sub

    Private Sub CB_TAB_DIC_PlotX0_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotX0.CheckedChanged
        If EventsOn Then

            If CB_TAB_DIC_PlotX0.Checked Then
                TAB_DIC_PlotX0 = True
            Else
                TAB_DIC_PlotX0 = False
            End If

            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub Btn_TAB_DIC_ColorX0_Click(sender As Object, e As EventArgs) Handles Btn_TAB_DIC_ColorX0.Click
        If EventsOn Then
            If ColorDialog_HR_EBSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Same dialog pattern as the PC colour, applied to the X0 overlay.
                Btn_TAB_DIC_ColorX0.BackColor = ColorDialog_HR_EBSD.Color
                TAB_DIC_PlotX0_Color = ColorDialog_HR_EBSD.Color
                TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
            End If
        End If
    End Sub

    Private Sub CB_TAB_DIC_PlotXopt_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotXopt.CheckedChanged
        If EventsOn Then

            If CB_TAB_DIC_PlotXopt.Checked Then
                TAB_DIC_PlotXopt = True
            Else
                TAB_DIC_PlotXopt = False
            End If

            ' The Xopt overlay toggle follows the same header-then-drawing refresh.
            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub Btn_TAB_DIC_ColorXopt_Click(sender As Object, e As EventArgs) Handles Btn_TAB_DIC_ColorXopt.Click
        If EventsOn Then
            If ColorDialog_HR_EBSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                Btn_TAB_DIC_ColorXopt.BackColor = ColorDialog_HR_EBSD.Color
                TAB_DIC_PlotXopt_Color = ColorDialog_HR_EBSD.Color
                TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
            End If
        End If
    End Sub

    Private Sub CB_TAB_DIC_PlotIG_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotIG.CheckedChanged
        If EventsOn Then

            If CB_TAB_DIC_PlotIG.Checked Then
                TAB_DIC_PlotIG = True
            Else
                TAB_DIC_PlotIG = False
            End If

            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub Btn_TAB_DIC_ColorIG_Click(sender As Object, e As EventArgs) Handles Btn_TAB_DIC_ColorIG.Click
        ' This handler and the SR colour handler run whatever EventsOn holds.
        If ColorDialog_HR_EBSD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Btn_TAB_DIC_ColorIG.BackColor = ColorDialog_HR_EBSD.Color
            TAB_DIC_PlotIG_Color = ColorDialog_HR_EBSD.Color
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub CB_TAB_DIC_PlotIG_Fill_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotIG_Fill.CheckedChanged
        If EventsOn Then

            ' Fill flag for the initial-guess overlay; the header and drawing are refreshed as for
            ' the other toggles.
            If CB_TAB_DIC_PlotIG_Fill.Checked Then
                TAB_DIC_PlotIG_Fill = True
            Else
                TAB_DIC_PlotIG_Fill = False
            End If

            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub CB_TAB_DIC_PlotSR_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotSR.CheckedChanged
        If EventsOn Then

            ' TAB_DIC_PlotSR is also written by the SR algorithm handler ("None" clears it, IC-GN
            ' sets it) without that handler setting this check box directly.
            If CB_TAB_DIC_PlotSR.Checked Then
                TAB_DIC_PlotSR = True
            Else
                TAB_DIC_PlotSR = False
            End If

            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub Btn_TAB_DIC_ColorSR_Click(sender As Object, e As EventArgs) Handles Btn_TAB_DIC_ColorSR.Click
        If ColorDialog_HR_EBSD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Btn_TAB_DIC_ColorSR.BackColor = ColorDialog_HR_EBSD.Color
            ' The chosen colour is stored for the SR overlay and the drawing is refreshed.
            TAB_DIC_PlotSR_Color = ColorDialog_HR_EBSD.Color
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub CB_TAB_DIC_PlotSR_Fill_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_DIC_PlotSR_Fill.CheckedChanged
        If EventsOn Then

            ' Fill flag for the SR overlay, refreshed the same way as the IG fill flag.
            If CB_TAB_DIC_PlotSR_Fill.Checked Then
                TAB_DIC_PlotSR_Fill = True
            Else
                TAB_DIC_PlotSR_Fill = False
            End If

            TAB_DIC___Update_GUI___PB_Header()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub


#End Region


End Class

' Implements the results tab of the HR_EBSD form: unit conversion helpers for angle, strain,
' stress and GND values, a routine that pushes the stored plot options into their controls, and
' handlers that copy the user's choices back into form-level fields. Every handler acts only while
' the shared EventsOn flag is True, and code that sets controls itself turns that flag off first,
' so those writes are not echoed back into the fields. Unit radio buttons and the colorbar minimum
' boxes record the new unit or bound and then call TAB_Res___Update_GUI___Units_and_MinMax with a
' category key ("ANGLE", "STRAIN", "STRESS", "GND" or ""). The Draw button is the only handler
' here that starts plotting.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Video.DirectShow

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

#Region "Private Functions to UPDATE DISPLAY"

    ''' <summary>Convert GND unit wrt b norm and unit</summary>
    ''' <param name="valeur_a_convertir"></param>
    ''' <param name="b_angstroem"></param>
    ''' <param name="unite_voulue"></param>
    ''' <param name="step_unit_wrt_meter"></param>
    Private Sub TAB_Res___Convert_GND(ByRef valeur_a_convertir As Single,
                                      ByVal b_angstroem As Single,
                                      ByVal unite_voulue As String,
                                      Optional ByVal step_unit_wrt_meter As Single = 1.0E-6)

        ' A non-positive b leaves the value unchanged, so the division by bm below never sees zero
        ' or a negative length.
        If b_angstroem > 0 Then
            ' bm multiplies b in ångström by 1e-10 and then by the step-unit factor, so with the
            ' default 1e-6 and b = 2.5 it is 2.5 * 1e-10 * 1e-6 = 2.5e-16.
            Dim bm As Single = b_angstroem * 1.0E-10 * step_unit_wrt_meter

            ' Any unit string that matches neither GND constant leaves the value as it was.
            Select Case unite_voulue
                'Case "tour/µm" => WRT meter
                Case TAB_Res_Unit_GND_Str_m2
                    ' The value is divided by bm, so 1e-3 with bm = 2.5e-16 gives 4e12. If the
                    ' Single quotient overflows to positive infinity, Math.Min caps it at
                    ' Single.MaxValue.
                    valeur_a_convertir = Math.Min(valeur_a_convertir / bm, Single.MaxValue)
                Case TAB_Res_Unit_GND_Str_um
                    ' This is the inverse of the branch above: converting to m2 and then back here
                    ' with the same b and step factor restores the original value, apart from
                    ' rounding and any cap applied on the way out.
                    valeur_a_convertir = Math.Min(valeur_a_convertir * bm, Single.MaxValue)
            End Select
        End If
    End Sub
    ''' <summary>Convert angle value depending on target unit</summary>
    ''' <param name="valeur_a_convertir">Value to convert</param>
    ''' <param name="unite_voulue">"" (radians) or "°"</param>
    Private Sub TAB_Res___Convert_Angle(ByRef valeur_a_convertir As Single, unite_voulue As String)
        ' The value is taken to be in the other unit, and the case names the target unit. Radians
        ' are keyed by the empty string, the same key the Wij radio handlers store.
        Select Case unite_voulue
            'Case "°" => radians
            Case ""
                ' Degrees to radians, so 90 becomes about 1.5708. Math.PI is a Double, so the
                ' product is worked out in Double and narrowed back to Single.
                valeur_a_convertir = valeur_a_convertir * Math.PI / 180.0
                'Case "rad" => degrees
            Case "°"
                ' Radians to degrees, so 1.5708 becomes about 90.0.
                valeur_a_convertir = valeur_a_convertir * 180.0F / Math.PI
            ' Any other unit string leaves the value untouched.
            Case Else
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Converts a strain value in place between plain strain (target "") and µstrain. It assumes
    ''' the value is currently in the other unit, and any other target string leaves it unchanged.
    ''' </summary>
    Private Sub TAB_Res___Convert_Strain(ByRef valeur_a_convertir As Single, unite_voulue As String)
        Select Case unite_voulue
            'Case "" => µstrain
            Case "µstrain"
                ' Plain strain to µstrain, so 0.0015 becomes 1500.
                valeur_a_convertir = valeur_a_convertir * 1000000.0
                'Case "µstrain" => "" 
            Case ""
                ' µstrain back to plain strain, so 1500 becomes 0.0015.
                valeur_a_convertir = valeur_a_convertir * 0.000001
            Case Else
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Converts a stress value in place between GPa and MPa, taking the value to be in the unit not
    ''' named. Any other target leaves it unchanged.
    ''' </summary>
    Private Sub TAB_Res___Convert_Stress(ByRef valeur_a_convertir As Single, unite_voulue As String)
        Select Case unite_voulue
            Case "MPa"
                ' GPa to MPa, so 1.2 becomes 1200.
                valeur_a_convertir = valeur_a_convertir * 1000.0F
            Case "GPa"
                ' MPa to GPa, so 1200 becomes 1.2.
                valeur_a_convertir = valeur_a_convertir / 1000.0F
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Copies every stored plot-option field into its checkbox, radio button, colour button or
    ''' numeric box so the options panel matches the fields, and enables each dependent control only
    ''' when its owning option is on.
    ''' </summary>
    Private Sub TAB_Res___Update_GUI___PlotOpt()
        ' Setting Checked or Value below raises the controls' change events, and with EventsOn
        ' False those handlers do nothing, so the fields are not rewritten while they are being
        ' displayed.
        EventsOn = False

        ' The two colorbar buttons show the horizontal image of the positive-only and the
        ' positive/negative colorbar objects.
        Btn_TAB_Res_PlotOpt_Colorbar_Pos.BackgroundImage = TAB_Res_PlotOpt_Colorbar_Pos.Image_Colorbar_H
        Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.BackgroundImage = TAB_Res_PlotOpt_Colorbar_PosNeg.Image_Colorbar_H

        If TAB_Res_PlotOpt_Logscale Then : CB_TAB_Res_PlotOpt_Logscale.Checked = True
        Else : CB_TAB_Res_PlotOpt_Logscale.Checked = False : End If

        If TAB_Res_PlotOpt_TALLAZA Then : CB_TAB_Res_PlotOpt_TALLAZA.Checked = True
        Else : CB_TAB_Res_PlotOpt_TALLAZA.Checked = False : End If
        Btn_TAB_Res_PlotOpt_TALLAZA_Color.BackColor = TAB_Res_PlotOpt_TALLAZA_Color
        NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Value = TAB_Res_PlotOpt_TALLAZA_Thick

        ' The reference-display sub-options panel can be used only while reference display is on.
        If TAB_Res_PlotOpt_ShowRef Then
            CB_TAB_Res_PlotOpt_ShowRef.Checked = True
            Panel_TAB_Res_PlotOpt_ShowRefOpt.Enabled = True
        Else
            CB_TAB_Res_PlotOpt_ShowRef.Checked = False
            Panel_TAB_Res_PlotOpt_ShowRefOpt.Enabled = False
        End If

        If TAB_Res_PlotOpt_RefID Then
            CB_TAB_Res_PlotOpt_RefID.Checked = True
        Else : CB_TAB_Res_PlotOpt_RefID.Checked = False : End If

        ' A method string other than "AUTO" or "CUST" leaves both radio buttons and the size box's
        ' enabled state as they were.
        Select Case TAB_Res_PlotOpt_RefSize_Method
            Case "AUTO"
                RB_TAB_Res_PlotOpt_RefSize_Auto.Checked = True
                RB_TAB_Res_PlotOpt_RefSize_Cust.Checked = False
                NUD_TAB_Res_PlotOpt_RefSize.Enabled = False
            Case "CUST"
                RB_TAB_Res_PlotOpt_RefSize_Auto.Checked = False
                RB_TAB_Res_PlotOpt_RefSize_Cust.Checked = True
                NUD_TAB_Res_PlotOpt_RefSize.Enabled = True
        End Select
        ' The size is written whatever the method. NumericUpDown.Value raises
        ' ArgumentOutOfRangeException outside the control's Minimum..Maximum, so the stored size
        ' must lie in that range.
        NUD_TAB_Res_PlotOpt_RefSize.Value = TAB_Res_PlotOpt_RefSize

        ' Same AUTO/CUST pattern as the size choice. The custom colour button is filled below in
        ' either case.
        Select Case TAB_Res_PlotOpt_RefColor_Method
            Case "AUTO"
                RB_TAB_Res_PlotOpt_RefColor_Auto.Checked = True
                RB_TAB_Res_PlotOpt_RefColor_Cust.Checked = False
            Case "CUST"
                RB_TAB_Res_PlotOpt_RefColor_Auto.Checked = False
                RB_TAB_Res_PlotOpt_RefColor_Cust.Checked = True
        End Select
        Btn_TAB_Res_PlotOpt_RefColor.BackColor = TAB_Res_PlotOpt_RefColor

        Btn_TAB_Res_PlotOpt_Exclu_Color.BackColor = TAB_Res_PlotOpt_Exclu_Color

        ' Each of the four exclusion criteria (iterations, disorientation, Evm, Svm) follows the
        ' same rule: its threshold box is editable only while its checkbox is on.
        If TAB_Res_PlotOpt_Exclu_Iter_On Then
            CB_TAB_Res_PlotOpt_Exclu_Iter.Checked = True
            NUD_TAB_Res_PlotOpt_Exclu_Iter.Enabled = True
        Else
            CB_TAB_Res_PlotOpt_Exclu_Iter.Checked = False
            NUD_TAB_Res_PlotOpt_Exclu_Iter.Enabled = False
        End If
        If TAB_Res_PlotOpt_Exclu_Deso_On Then
            CB_TAB_Res_PlotOpt_Exclu_Deso.Checked = True
            NUD_TAB_Res_PlotOpt_Exclu_Deso.Enabled = True
        Else
            CB_TAB_Res_PlotOpt_Exclu_Deso.Checked = False
            NUD_TAB_Res_PlotOpt_Exclu_Deso.Enabled = False
        End If
        If TAB_Res_PlotOpt_Exclu_Evm__On Then
            CB_TAB_Res_PlotOpt_Exclu_Evm.Checked = True
            NUD_TAB_Res_PlotOpt_Exclu_Evm.Enabled = True
        Else
            CB_TAB_Res_PlotOpt_Exclu_Evm.Checked = False
            NUD_TAB_Res_PlotOpt_Exclu_Evm.Enabled = False
        End If
        If TAB_Res_PlotOpt_Exclu_Svm__On Then
            CB_TAB_Res_PlotOpt_Exclu_Svm.Checked = True
            NUD_TAB_Res_PlotOpt_Exclu_Svm.Enabled = True
        Else
            CB_TAB_Res_PlotOpt_Exclu_Svm.Checked = False
            NUD_TAB_Res_PlotOpt_Exclu_Svm.Enabled = False
        End If

        ' The thresholds are written even when a criterion is off, so switching it on later shows
        ' the stored value. Each must fit its box's range.
        NUD_TAB_Res_PlotOpt_Exclu_Iter.Value = TAB_Res_PlotOpt_Exclu_Iter_Thr
        NUD_TAB_Res_PlotOpt_Exclu_Deso.Value = TAB_Res_PlotOpt_Exclu_Deso_Thr
        NUD_TAB_Res_PlotOpt_Exclu_Evm.Value = TAB_Res_PlotOpt_Exclu_Evm__Thr
        NUD_TAB_Res_PlotOpt_Exclu_Svm.Value = TAB_Res_PlotOpt_Exclu_Svm__Thr
        ' The exclusion threshold labels reuse the unit text of the results unit labels, so each
        ' threshold reads in the same unit as its map.
        Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Text = Lbl_TAB_Res_Unit_Deso.Text
        Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Text = Lbl_TAB_Res_Unit_evm.Text
        Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Text = Lbl_TAB_Res_Unit_Svm.Text

        ' Handlers act again from here. Any later control change is a user edit.
        EventsOn = True
    End Sub

#End Region


#Region "TAB_RES - PLOT ACTION"

    Private Sub Btn_TAB_Res_DrawMaps_Click(sender As Object, e As EventArgs) _
        Handles Btn_TAB_Res_DrawMaps.Click
        ' Plotting starts only from this button. None of the checkbox handlers below draws
        ' anything.
        If EventsOn Then TAB_Res___Plot_Maps()
    End Sub
    ''' <summary>
    ''' Each map checkbox handler copies the Checked state into its matching Boolean field and does
    ''' nothing else. Nothing is redrawn, and while EventsOn is False (during programmatic updates)
    ''' the field is left alone.
    ''' </summary>
    Private Sub CB_TAB_Res_Plot_Wij_____CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Wij_____CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Wij_____CS1.Checked Then
                TAB_Res_Plot_Wij_____CS1 = True
            Else : TAB_Res_Plot_Wij_____CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Eij_____CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Eij_____CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Eij_____CS1.Checked Then
                TAB_Res_Plot_Eij_____CS1 = True
            Else : TAB_Res_Plot_Eij_____CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Sij_____CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Sij_____CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Sij_____CS1.Checked Then
                TAB_Res_Plot_Sij_____CS1 = True
            Else : TAB_Res_Plot_Sij_____CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GND_____CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GND_____CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GND_____CS1.Checked Then
                TAB_Res_Plot_GND_____CS1 = True
            Else : TAB_Res_Plot_GND_____CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GNDcurv_CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GNDcurv_CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GNDcurv_CS1.Checked Then
                TAB_Res_Plot_GNDcurv_CS1 = True
            Else : TAB_Res_Plot_GNDcurv_CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GNDcurl_CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GNDcurl_CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GNDcurl_CS1.Checked Then
                TAB_Res_Plot_GNDcurl_CS1 = True
            Else : TAB_Res_Plot_GNDcurl_CS1 = False : End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the CSc set of map choices: the checkbox state goes straight into the
    ''' like-named field.
    ''' </summary>
    Private Sub CB_TAB_Res_Plot_Wij_____CSc_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Wij_____CSc.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Wij_____CSc.Checked Then
                TAB_Res_Plot_Wij_____CSc = True
            Else : TAB_Res_Plot_Wij_____CSc = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Eij_____CSc_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Eij_____CSc.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Eij_____CSc.Checked Then
                TAB_Res_Plot_Eij_____CSc = True
            Else : TAB_Res_Plot_Eij_____CSc = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Sij_____CSc_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Sij_____CSc.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Sij_____CSc.Checked Then
                TAB_Res_Plot_Sij_____CSc = True
            Else : TAB_Res_Plot_Sij_____CSc = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GND_____CSc_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GND_____CSc.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GND_____CSc.Checked Then
                TAB_Res_Plot_GND_____CSc = True
            Else : TAB_Res_Plot_GND_____CSc = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GNDcurv_CSc_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GNDcurv_CSc.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GNDcurv_CSc.Checked Then
                TAB_Res_Plot_GNDcurv_CSc = True
            Else : TAB_Res_Plot_GNDcurv_CSc = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GNDcurl_CSc_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GNDcurl_CSc.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GNDcurl_CSc.Checked Then
                TAB_Res_Plot_GNDcurl_CSc = True
            Else : TAB_Res_Plot_GNDcurl_CSc = False : End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the CS2 set, which has Wij, Eij and Sij choices only.
    ''' </summary>
    Private Sub CB_TAB_Res_Plot_Wij_____CS2_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Wij_____CS2.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Wij_____CS2.Checked Then
                TAB_Res_Plot_Wij_____CS2 = True
            Else : TAB_Res_Plot_Wij_____CS2 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Eij_____CS2_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Eij_____CS2.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Eij_____CS2.Checked Then
                TAB_Res_Plot_Eij_____CS2 = True
            Else : TAB_Res_Plot_Eij_____CS2 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Sij_____CS2_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Sij_____CS2.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Sij_____CS2.Checked Then
                TAB_Res_Plot_Sij_____CS2 = True
            Else : TAB_Res_Plot_Sij_____CS2 = False : End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the scalar maps: disorientation, the two von Mises equivalents, hydrostatic
    ''' stress, energy density and GND norm.
    ''' </summary>
    Private Sub CB_TAB_Res_Plot_Deso________CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Deso_______.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Deso_______.Checked Then
                TAB_Res_Plot_Deso_______ = True
            Else : TAB_Res_Plot_Deso_______ = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_EeqVM_______CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_EeqVM______.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_EeqVM______.Checked Then
                TAB_Res_Plot_EeqVM______ = True
            Else : TAB_Res_Plot_EeqVM______ = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_SeqVM_______CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_SeqVM______.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_SeqVM______.Checked Then
                TAB_Res_Plot_SeqVM______ = True
            Else : TAB_Res_Plot_SeqVM______ = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Shydrostat__CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Shydrostat_.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Shydrostat_.Checked Then
                TAB_Res_Plot_Shydrostat_ = True
            Else : TAB_Res_Plot_Shydrostat_ = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_EnergyDensi_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_EnergyDensi.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_EnergyDensi.Checked Then
                TAB_Res_Plot_EnergyDensi = True
            Else : TAB_Res_Plot_EnergyDensi = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GNDnorm_____CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GNDnorm____.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GNDnorm____.Checked Then
                TAB_Res_Plot_GNDnorm____ = True
            Else : TAB_Res_Plot_GNDnorm____ = False : End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the ICGN maps: iteration count, initial residual and final residual.
    ''' </summary>
    Private Sub CB_TAB_Res_Plot_ICGN_NbIter_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_ICGN_NbIter.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_ICGN_NbIter.Checked Then
                TAB_Res_Plot_ICGN_NbIter = True
            Else : TAB_Res_Plot_ICGN_NbIter = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_ICGN_RsdIni_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_ICGN_RsdIni.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_ICGN_RsdIni.Checked Then
                TAB_Res_Plot_ICGN_RsdIni = True
            Else : TAB_Res_Plot_ICGN_RsdIni = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_ICGN_RsdFin_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_ICGN_RsdFin.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_ICGN_RsdFin.Checked Then
                TAB_Res_Plot_ICGN_RsdFin = True
            Else : TAB_Res_Plot_ICGN_RsdFin = False : End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the IND set of map choices.
    ''' </summary>
    Private Sub CB_TAB_Res_Plot_Wij_IND_CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Wij_IND_CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Wij_IND_CS1.Checked Then
                TAB_Res_Plot_Wij_IND_CS1 = True
            Else : TAB_Res_Plot_Wij_IND_CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_Deso_IND____CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_Deso_IND___.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_Deso_IND___.Checked Then
                TAB_Res_Plot_Deso_IND___ = True
            Else : TAB_Res_Plot_Deso_IND___ = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GND_IND_CS1_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GND_IND_CS1.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GND_IND_CS1.Checked Then
                TAB_Res_Plot_GND_IND_CS1 = True
            Else : TAB_Res_Plot_GND_IND_CS1 = False : End If
        End If
    End Sub
    Private Sub CB_TAB_Res_Plot_GNDnorm_IND_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Plot_GNDnorm_IND.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Plot_GNDnorm_IND.Checked Then
                TAB_Res_Plot_GNDnorm_IND = True
            Else : TAB_Res_Plot_GNDnorm_IND = False : End If
        End If
    End Sub
#End Region

#Region "TAB_RES - PLOT UNITS"
    ''' <summary>
    ''' Each unit radio handler works only when its button is now checked and the stored unit
    ''' differs from its own. Clicking the already-selected unit changes nothing, so no second
    ''' conversion flag is raised.
    ''' </summary>
    Private Sub RB_TAB_Res_Unit_Wij_DEG_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_Wij_DEG.Click
        If EventsOn Then
            If RB_TAB_Res_Unit_Wij_DEG.Checked And TAB_Res_Unit_Wij <> "°" Then
                TAB_Res_Unit_Wij = "°"
                ' The conversion flag is set before the refresh call, so the flag is already True
                ' when TAB_Res___Update_GUI___Units_and_MinMax("ANGLE") runs.
                TAB_Res_Convert_Wij = True
                TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
            End If
        End If
    End Sub
    Private Sub RB_TAB_Res_Unit_Wij_RAD_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_Wij_RAD.Click
        If EventsOn Then
            ' Radians are stored as the empty string, the same target key that
            ' TAB_Res___Convert_Angle uses for degrees-to-radians.
            If RB_TAB_Res_Unit_Wij_RAD.Checked And TAB_Res_Unit_Wij <> "" Then
                TAB_Res_Unit_Wij = ""
                TAB_Res_Convert_Wij = True
                TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
            End If
        End If
    End Sub

    Private Sub RB_TAB_Res_Unit_Eij_Std_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_Eij_Std.Click
        If EventsOn Then
            ' Plain strain is stored as "", matching the target key of TAB_Res___Convert_Strain.
            ' The "STRAIN" key is passed to the refresh.
            If RB_TAB_Res_Unit_Eij_Std.Checked And TAB_Res_Unit_Eij <> "" Then
                TAB_Res_Unit_Eij = ""
                TAB_Res_Convert_Eij = True
                TAB_Res___Update_GUI___Units_and_MinMax("STRAIN")
            End If
        End If
    End Sub
    Private Sub RB_TAB_Res_Unit_Eij_µst_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_Eij_µst.Click
        If EventsOn Then
            If RB_TAB_Res_Unit_Eij_µst.Checked And TAB_Res_Unit_Eij <> "µstrain" Then
                TAB_Res_Unit_Eij = "µstrain"
                TAB_Res_Convert_Eij = True
                TAB_Res___Update_GUI___Units_and_MinMax("STRAIN")
            End If
        End If
    End Sub

    Private Sub RB_TAB_Res_Unit_Sij_MPa_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_Sij_MPa.Click
        If EventsOn Then
            ' Stress units use the same "MPa"/"GPa" strings that TAB_Res___Convert_Stress tests
            ' for.
            If RB_TAB_Res_Unit_Sij_MPa.Checked And TAB_Res_Unit_Sij <> "MPa" Then
                TAB_Res_Unit_Sij = "MPa"
                TAB_Res_Convert_Sij = True
                TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
            End If
        End If
    End Sub
    Private Sub RB_TAB_Res_Unit_Sij_GPa_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_Sij_GPa.Click
        If EventsOn Then
            If RB_TAB_Res_Unit_Sij_GPa.Checked And TAB_Res_Unit_Sij <> "GPa" Then
                TAB_Res_Unit_Sij = "GPa"
                TAB_Res_Convert_Sij = True
                TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
            End If
        End If
    End Sub

    Private Sub RB_TAB_Res_Unit_GND_m2_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_GND_m2.Click
        If EventsOn Then
            ' The GND units are compared against the two named constants, the same ones
            ' TAB_Res___Convert_GND selects on.
            If RB_TAB_Res_Unit_GND_m2.Checked And TAB_Res_Unit_GND <> TAB_Res_Unit_GND_Str_m2 Then
                TAB_Res_Unit_GND = TAB_Res_Unit_GND_Str_m2
                TAB_Res_Convert_GND = True
                TAB_Res___Update_GUI___Units_and_MinMax("GND")
            End If
        End If
    End Sub
    Private Sub RB_TAB_Res_Unit_GND_µm_Click(sender As Object, e As EventArgs) _
        Handles RB_TAB_Res_Unit_GND_µm.Click
        If EventsOn Then
            If RB_TAB_Res_Unit_GND_µm.Checked And TAB_Res_Unit_GND <> TAB_Res_Unit_GND_Str_um Then
                TAB_Res_Unit_GND = TAB_Res_Unit_GND_Str_um
                TAB_Res_Convert_GND = True
                TAB_Res___Update_GUI___Units_and_MinMax("GND")
            End If
        End If
    End Sub
    Private Sub NUD_TAB_Res_Unit_GND_bnorm_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Unit_GND_bnorm.ValueChanged
        ' Only the stored norm changes. No conversion flag is set and no refresh runs, so
        ' displayed values are not recomputed here.
        If EventsOn Then TAB_Res_Unit_GND_bnorm = NUD_TAB_Res_Unit_GND_bnorm.Value
    End Sub

    ''' <summary>
    ''' Each same-range checkbox stores its state and then refreshes with an empty category key
    ''' instead of a specific unit category.
    ''' </summary>
    Private Sub CB_TAB_Res_Unit_Sij_SameRange_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Unit_Sij_SameRange.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Unit_Sij_SameRange.Checked Then
                TAB_Res_Unit_Sij_SameRange = True
            Else : TAB_Res_Unit_Sij_SameRange = False : End If
            TAB_Res___Update_GUI___Units_and_MinMax("")
        End If
    End Sub
    Private Sub CB_TAB_Res_Unit_GND_SameRange_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Unit_GND_SameRange.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Unit_GND_SameRange.Checked Then
                TAB_Res_Unit_GND_SameRange = True
            Else : TAB_Res_Unit_GND_SameRange = False : End If
            TAB_Res___Update_GUI___Units_and_MinMax("")
        End If
    End Sub
    Private Sub CB_TAB_Res_Unit_IND_SameRange_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CB_TAB_Res_Unit_IND_SameRange.CheckedChanged
        If EventsOn Then
            If Me.CB_TAB_Res_Unit_IND_SameRange.Checked Then
                TAB_Res_Unit_IND_SameRange = True
            Else : TAB_Res_Unit_IND_SameRange = False : End If
            TAB_Res___Update_GUI___Units_and_MinMax("")
        End If
    End Sub
#End Region

#Region "TAB_RES - PLOT COLORBAR"

    ''' <summary>
    ''' Each colorbar minimum handler accepts the new minimum only if it is strictly below the
    ''' matching maximum box. Otherwise it resets the box to the stored minimum; for a maximum of 5,
    ''' typing 5 or 6 puts the previous minimum back.
    ''' </summary>
    Private Sub NUD_TAB_Res_Wij_____Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Wij_____Min.ValueChanged
        If EventsOn Then
            ' Resetting Value raises ValueChanged again while EventsOn is still True. The nested
            ' call sees the restored value, which passes the check whenever the stored minimum is
            ' below the current maximum.
            If NUD_TAB_Res_Wij_____Min.Value < NUD_TAB_Res_Wij_____Max.Value Then _
                TAB_Res_Wij_____Min = NUD_TAB_Res_Wij_____Min.Value _
            Else : Me.NUD_TAB_Res_Wij_____Min.Value = TAB_Res_Wij_____Min

            ' The refresh runs whether the new minimum was accepted or rejected.
            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub
    ''' <summary>
    ''' Disorientation bounds use the same check and refresh with the "ANGLE" key, like Wij.
    ''' </summary>
    Private Sub NUD_TAB_Res_Deso____Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Deso____Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_Deso____Min.Value < NUD_TAB_Res_Deso____Max.Value Then _
                TAB_Res_Deso____Min = NUD_TAB_Res_Deso____Min.Value _
            Else : Me.NUD_TAB_Res_Deso____Min.Value = TAB_Res_Deso____Min

            TAB_Res___Update_GUI___Units_and_MinMax("ANGLE")
        End If
    End Sub

    ''' <summary>
    ''' The strain minimum is checked and stored but, unlike the angle and stress bounds, triggers
    ''' no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_Eij_____Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Eij_____Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_Eij_____Min.Value < NUD_TAB_Res_Eij_____Max.Value Then _
                TAB_Res_Eij_____Min = NUD_TAB_Res_Eij_____Min.Value _
            Else : Me.NUD_TAB_Res_Eij_____Min.Value = TAB_Res_Eij_____Min
        End If
    End Sub
    ''' <summary>
    ''' Same as the strain minimum: validated and stored with no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_EeqVM___Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_EeqVM___Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_EeqVM___Min.Value < NUD_TAB_Res_EeqVM___Max.Value Then _
                TAB_Res_EeqVM___Min = NUD_TAB_Res_EeqVM___Min.Value _
            Else : Me.NUD_TAB_Res_EeqVM___Min.Value = TAB_Res_EeqVM___Min
        End If
    End Sub

    ''' <summary>
    ''' Stress bounds refresh with the "STRESS" key after the check.
    ''' </summary>
    Private Sub NUD_TAB_Res_Sij_____Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Sij_____Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_Sij_____Min.Value < NUD_TAB_Res_Sij_____Max.Value Then _
                TAB_Res_Sij_____Min = NUD_TAB_Res_Sij_____Min.Value _
            Else : Me.NUD_TAB_Res_Sij_____Min.Value = TAB_Res_Sij_____Min

            TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
        End If
    End Sub
    ''' <summary>
    ''' The von Mises stress minimum follows the Sij pattern and also refreshes with "STRESS".
    ''' </summary>
    Private Sub NUD_TAB_Res_SeqVM___Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_SeqVM___Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_SeqVM___Min.Value < NUD_TAB_Res_SeqVM___Max.Value Then _
                TAB_Res_SeqVM___Min = NUD_TAB_Res_SeqVM___Min.Value _
            Else : Me.NUD_TAB_Res_SeqVM___Min.Value = TAB_Res_SeqVM___Min

            TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
        End If
    End Sub
    ''' <summary>
    ''' The hydrostatic stress minimum likewise refreshes with "STRESS".
    ''' </summary>
    Private Sub NUD_TAB_Res_Shydro__Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Shydro__Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_Shydro__Min.Value < NUD_TAB_Res_Shydro__Max.Value Then _
                TAB_Res_Shydro__Min = NUD_TAB_Res_Shydro__Min.Value _
            Else : Me.NUD_TAB_Res_Shydro__Min.Value = TAB_Res_Shydro__Min

            TAB_Res___Update_GUI___Units_and_MinMax("STRESS")
        End If
    End Sub

    ''' <summary>
    ''' The energy density minimum is validated and stored with no refresh.
    ''' </summary>
    Private Sub NUD_TAB_Res_Energy__Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_Energy__Min.ValueChanged
        If EventsOn Then
            If NUD_TAB_Res_Energy__Min.Value < NUD_TAB_Res_Energy__Max.Value Then _
                TAB_Res_Energy__Min = NUD_TAB_Res_Energy__Min.Value _
            Else : Me.NUD_TAB_Res_Energy__Min.Value = TAB_Res_Energy__Min
        End If
    End Sub
    ''' <summary>
    ''' The GND boxes hold a mantissa that is scaled by 10 ^ TAB_Res_GND_____Pwr. The stored minimum
    ''' is the full value, not the displayed number.
    ''' </summary>
    Private Sub NUD_TAB_Res_GND_____Min_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_TAB_Res_GND_____Min.ValueChanged
        If EventsOn Then
            ' With Pwr = 14 and a box value of 2.5, new_val is 2.5e14. The Decimal is converted to
            ' Double, multiplied and then narrowed to Single.
            Dim new_val As Single = CDbl(NUD_TAB_Res_GND_____Min.Value) * 10.0 ^ (TAB_Res_GND_____Pwr)
            ' The maximum is scaled by the same power, so the comparison below orders the same way
            ' as the raw box values do, since 10 ^ Pwr is always positive.
            Dim max_val As Single = CDbl(NUD_TAB_Res_GND_____Max.Value) * 10.0 ^ (TAB_Res_GND_____Pwr)
            ' With a maximum box of 8 (8e14), 2.5e14 is accepted and stored. Otherwise the box is
            ' reset by dividing the stored full value by the same power, which puts it back in
            ' mantissa form.
            If new_val < max_val Then : TAB_Res_GND_____Min = new_val
            Else : Me.NUD_TAB_Res_GND_____Min.Value = TAB_Res_GND_____Min / 10.0 ^ (TAB_Res_GND_____Pwr) : End If

            ' As with the other bounds, resetting the box re-enters this handler. The "GND"
            ' refresh runs after either outcome.
            TAB_Res___Update_GUI___Units_and_MinMax("GND")
        End If
    End Sub

#End Region


End Class

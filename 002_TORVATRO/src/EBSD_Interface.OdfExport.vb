' Exports the sample's ODF to HDF5 when the export button is clicked. The handler prepares
' coefficient data and adds a temporary pole figure to the shared Lo_xipf_trace list. For EBSD,
' ORLI and E_3D data it computes coefficients and Euler sections, then averages coefficient
' magnitudes into a per-L spectrum stored on l_ODF. Finally it saves l_ODF, or shows a message if
' CLMN_R was never filled. The temporary pole figure is taken back out of the list at the end on
' every normal exit.
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports Accord.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports TORVATRO.EBSD_Data.ODF
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports System.Windows.Annotations
Imports TORVATRO.ModulepublicDeclarations

Imports Lumenera.USB.Examples
Imports TORVATRO.ConcaveNonConvex


Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "ModeAcquiCapture"
#Region "Operations"


#End Region

    Private Sub Btn_Export_ODF_Click(sender As Object, e As EventArgs) Handles Btn_Export_ODF.Click

        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()

        Dim Nouvelle_Figure_Pole = New Pole_Figure()
        With Nouvelle_Figure_Pole

            .Affiche_Composantes_Points = False
            .PF_Type = "REC"
            .Regular_Grid = True

            .hkl(0) = 1
            .hkl(1) = 0
            .hkl(3) = 0

            .PasKhi = 5
            .PasPhi = 5

            ' The pole figure copies its harmonic limits and phase from the trace's ODF, so it is
            ' built on the same expansion the export uses.
            .La_ODF.lmaxpp = ModulepublicDeclarations.Lo_xipf_trace.l_ODF.lmaxpp
            .La_ODF.lmaxi = ModulepublicDeclarations.Lo_xipf_trace.l_ODF.lmaxi
            .la_phase = ModulepublicDeclarations.Lo_xipf_trace.Lo_Sample.la_Phase

        End With

        ' The figure is in the shared list only while Calcul_CLMN_VB runs, and is removed at the
        ' end of the handler.
        Lo_xipf_trace.Les_figure_pole.Add(Nouvelle_Figure_Pole)

        ' Any other TORVATRO_TYPE leaves the method after only adding the pole figure, with no
        ' calculation, save or message.
        Select Case TORVATRO_TYPE
            Case "EBSD", "ORLI", "E_3D"
                Lo_xipf_trace.Calcul_CLMN_VB(mypath, DirName_TORVATRO)

                ' The sections use 3-degree steps over Phi1 0–360, Phi0 0–180 and Phi2 0–360.
                ' Their ODF_Max and ODF_Min are later copied into Fdeg_Max and Fdeg_Min.
                Dim F1_DEG = New Euler_Section
                With F1_DEG
                    .l_ODF = Lo_xipf_trace.l_ODF
                    .Lo_Sample = Lo_xipf_trace.Lo_Sample
                    .Type = 1
                    .Pas_Phi1 = 3
                    .Pas_Phi0 = 3
                    .Pas_Phi2 = 3
                    .Phi1MaxVal = 360
                    .Phi0MaxVal = 180
                    .Phi2MaxVal = 360

                    .l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase

                    ' This always matches here, since the outer case already limited TORVATRO_TYPE
                    ' to these same values.
                    Select Case TORVATRO_TYPE
                        Case "EBSD", "ORLI", "E_3D"
                            .Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)

                            With Lo_xipf_trace.l_ODF
                                .la_phase = Lo_xipf_trace.Lo_Sample.la_Phase

                                ' Both spectra get 46 slots, L = 0 to 45, before the lmaxpp
                                ' truncation below.
                                ReDim .Spectre_Reel(45)
                                ReDim .Spectre_Imag(45)

                                ' Elements start as Nothing and are only divided when at least one
                                ' value was added to them.
                                Dim Spectre_Temp_Reel(45) As Object
                                Dim Spectre_Temp_Imag(45) As Object

                                ' k walks CLMN_R and CLMN_I as one flat array in L, m, n order
                                ' with 46 × 46 entries per L, so both arrays must hold at least
                                ' 97336 values.
                                Dim k As Integer = 0
                                For L = 0 To 45
                                    Dim Nb_Pt_non0_Reel = 0
                                    Dim Nb_Pt_non0_Imag = 0
                                    For m = 0 To 45
                                        For n = 0 To 45
                                            ' Values at or below 0.0001 in magnitude are neither
                                            ' summed nor counted, so the spectrum is the mean of
                                            ' the non-negligible magnitudes. For example, 0.5,
                                            ' -0.3 and 0.00005 give a sum of 0.8 over 2 points,
                                            ' which is 0.4.
                                            If Math.Abs(.CLMN_R(k)) > 0.0001 Then
                                                Spectre_Temp_Reel(L) = Spectre_Temp_Reel(L) + Math.Abs(.CLMN_R(k))
                                                Nb_Pt_non0_Reel = Nb_Pt_non0_Reel + 1
                                            End If
                                            If Math.Abs(.CLMN_I(k)) > 0.0001 Then
                                                Spectre_Temp_Imag(L) = Spectre_Temp_Imag(L) + Math.Abs(.CLMN_I(k))
                                                Nb_Pt_non0_Imag = Nb_Pt_non0_Imag + 1
                                            End If
                                            k = k + 1
                                        Next
                                    Next

                                    ' If no coefficient for this L passed the threshold, the entry
                                    ' becomes 0 instead of dividing by zero.
                                    If Nb_Pt_non0_Reel > 0 Then
                                        .Spectre_Reel(L) = Spectre_Temp_Reel(L) / Nb_Pt_non0_Reel
                                    Else
                                        .Spectre_Reel(L) = 0
                                    End If
                                    If Nb_Pt_non0_Imag > 0 Then
                                        .Spectre_Imag(L) = Spectre_Temp_Imag(L) / Nb_Pt_non0_Imag
                                    Else
                                        .Spectre_Imag(L) = 0
                                    End If
                                Next

                                ' Only indices 0 to lmaxpp-2 are kept; for example, lmaxpp = 22
                                ' keeps 21 entries. A larger lmaxpp extends the arrays with zeros.
                                ReDim Preserve .Spectre_Reel(.lmaxpp - 2)
                                ReDim Preserve .Spectre_Imag(.lmaxpp - 2)


                                ' The iteration bookkeeping is reset to one iteration with no
                                ' negative sum.
                                .Nb_Iteration = 1
                                ReDim .Sum_Neg_Values(0)
                                .Sum_Neg_Values(0) = 0
                                .Fdeg_Max = F1_DEG.ODF_Max
                                .Fdeg_Min = F1_DEG.ODF_Min
                                .Texture_Index = F1_DEG.l_ODF.Texture_Index
                            End With

                            ' The save only runs once coefficients exist; otherwise an information
                            ' dialog is shown and nothing is written.
                            If Not Lo_xipf_trace.l_ODF.CLMN_R Is Nothing Then
                                TORVATRO_HDF5.Save_un_dataset_h5(Lo_xipf_trace.l_ODF, True)
                            Else
                                Dim Reponse = (New MessageBox("Calculate the ODF prior to save it.", False, False, "info")).ShowDialog
                                Select Case Reponse

                                    Case vbYes

                                    Case vbNo

                                End Select
                            End If
                    End Select
                End With
        End Select
        Lo_xipf_trace.Les_figure_pole.Remove(Nouvelle_Figure_Pole)

    End Sub

#End Region

End Class

' Exports the orientation distribution function for the EBSD, ORLI and E_3D data types. The
' handler runs in a fixed order: it reads and prepares the coefficient parameters, then registers
' a pole figure and computes the coefficients. It then computes Euler-space sections and averages
' the real and imaginary coefficients into a per-l spectrum. It copies the section extremes and
' texture index into the ODF and writes the ODF to HDF5.
Imports System.Math
Imports Accord.Math
Imports Accord.Math.Distances
Imports LiveCharts
Imports System.Xml.Serialization
Imports LiveCharts.Defaults
Imports LiveCharts.Wpf
Imports Color = System.Drawing.Color

Partial Public Class EBSD3D
    Inherits System.Windows.Forms.Form

#Region "Export_ODF"
    ''' <summary>
    ''' For any other TORVATRO_TYPE the pole figure is still added to Les_figure_pole, but nothing
    ''' is computed or saved.
    ''' </summary>
    Private Sub Btn_Export_ODF_Click(sender As Object, e As EventArgs) Handles Btn_Export_ODF.Click
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        Dim Une_Section As Euler_Section
        Dim Une_Pole_Figure As New Pole_Figure
        Une_Pole_Figure.Affiche_Composantes_Points = False
        Une_Pole_Figure.PF_Type = "REC"
        Une_Pole_Figure.Regular_Grid = True
        ' The pole figure is rectangular on a regular 5° by 5° khi/phi grid with component points
        ' hidden. Its harmonic limits and phase are copied from Lo_xipf_trace so it matches the
        ' exported ODF.
        With Une_Pole_Figure
            .hkl(0) = 1
            .hkl(1) = 0
            .hkl(3) = 0
            .PasKhi = 5
            .PasPhi = 5
            .La_ODF.lmaxpp = Lo_xipf_trace.l_ODF.lmaxpp
            .La_ODF.lmaxi = Lo_xipf_trace.l_ODF.lmaxi
            .la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
        End With
        Lo_xipf_trace.Les_figure_pole.Add(Une_Pole_Figure)
        Select Case TORVATRO_TYPE
            Case "EBSD", "ORLI", "E_3D"
                'Calcul de la figure de pole
                Lo_xipf_trace.Calcul_CLMN_VB(mypath, DirName_TORVATRO)
                'Calcul des sections
                Une_Section = New Euler_Section
                Une_Section.l_ODF = Lo_xipf_trace.l_ODF
                Une_Section.Type = 1
                ' Steps of 3° over 0–360, 0–180 and 0–360 span Phi1, Phi0 and Phi2.
                Une_Section.Pas_Phi1 = 3
                Une_Section.Pas_Phi0 = 3
                Une_Section.Pas_Phi2 = 3
                Une_Section.Phi1MaxVal = 360
                Une_Section.Phi0MaxVal = 180
                Une_Section.Phi2MaxVal = 360
                Select Case TORVATRO_TYPE
                    Case "EBSD", "ORLI", "E_3D"
                        Une_Section.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)

                        With Lo_xipf_trace.l_ODF
                            .Spectre_Reel = New Single(45) {}
                            .Spectre_Imag = New Single(45) {}
                            Dim Somme_Spectre_Reel(45) As Object
                            Dim Somme_Spectre_Imag(45) As Object
                            ' Itheta walks CLMN_R and CLMN_I without resetting, so block
                            ' compteur_l = k reads entries k·2116 through k·2116+2115. For
                            ' example, k = 1 reads 2116 to 4231, and all 46 blocks together read
                            ' 97336 entries.
                            Dim Itheta, compteur_l As Integer
                            Itheta = 0
                            compteur_l = 0
                            Do
                                Dim Nb_Val_Reel As Integer = 0
                                Dim Nb_Val_Imag As Integer = 0
                                For m As Integer = 0 To 45
                                    For n As Integer = 0 To 45
                                        ' Only magnitudes above 0.0001 enter the average, so
                                        ' near-zero coefficients do not dilute it. For example,
                                        ' 0.2, 0.4 and 0.6 above the threshold give 0.4, and a
                                        ' block with none gives 0.
                                        If Abs(.CLMN_R(Itheta)) > 0.0001 Then
                                            Somme_Spectre_Reel(compteur_l) += Abs(.CLMN_R(Itheta))
                                            Nb_Val_Reel += 1
                                        End If
                                        If Abs(.CLMN_I(Itheta)) > 0.0001 Then
                                            Somme_Spectre_Imag(compteur_l) += Abs(.CLMN_I(Itheta))
                                            Nb_Val_Imag += 1
                                        End If
                                        Itheta += 1
                                    Next
                                Next m
                                .Spectre_Reel(compteur_l) = If(Nb_Val_Reel > 0, Somme_Spectre_Reel(compteur_l) / Nb_Val_Reel, 0)
                                .Spectre_Imag(compteur_l) = If(Nb_Val_Imag > 0, Somme_Spectre_Imag(compteur_l) / Nb_Val_Imag, 0)
                                compteur_l += 1
                            Loop While compteur_l <= 45
                            ' ReDim Preserve keeps the first lmaxpp−1 values and drops the rest;
                            ' with lmaxpp = 22, indices 0 to 20 remain.
                            ReDim Preserve .Spectre_Reel(0 To .lmaxpp - 2)
                            ReDim Preserve .Spectre_Imag(0 To .lmaxpp - 2)

                            .Nb_Iteration = 1
                            ReDim .Sum_Neg_Values(0)
                            .Sum_Neg_Values(0) = 0
                            ' These extremes come from the section pass, so they are valid only
                            ' after Calcul_Sections_CLMN_VB has run.
                            .Fdeg_Max = Une_Section.ODF_Max
                            .Fdeg_Min = Une_Section.ODF_Min
                            .Texture_Index = Une_Section.l_ODF.Texture_Index
                        End With
                        ' If no coefficients exist, the user is told to calculate first, and
                        ' either dialog answer ends the handler without saving.
                        If Lo_xipf_trace.l_ODF.CLMN_R IsNot Nothing Then
                            TORVATRO_HDF5.Save_un_dataset_h5(Lo_xipf_trace.l_ODF, True)
                        Else
                            Dim item = New MessageBox("Calculate the ODF prior to save it.", False, False, "info")
                            Select Case item.ShowDialog()
                                Case DialogResult.Yes
                                Case DialogResult.No
                            End Select

                        End If
                End Select
        End Select
    End Sub
#End Region
End Class

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form


    Private Sub Calcul_sections()
        Dim Ip As Integer
        Dim iq, ir As Integer

        ' Both flags start False, so the early exit at the grid-size check leaves them False; each
        ' path raises Init_Euler_Section just before Trace_Figure.
        flag_energy_map = False

        Init_Euler_Section = False
        ' An lmaxi below -1000 marks a tabulated grid (Fdg_GRD). Any other value takes the path
        ' keyed on TORVATRO_TYPE.
        If lo_ODF_Sections.l_ODF.lmaxi < -1000 Then
            With lo_ODF_Sections
                ' Point counts include both ends of each axis; for example, a maximum of 90 and a
                ' step of 5 give 90/5+0.5 = 18.5, which CInt rounds to 18, plus 1 gives 19 points
                ' (0, 5, ..., 90).
                .Nb_Phi1 = CInt(.l_ODF.Phi1_Max_GRD / .l_ODF.Step_Phi1_GRD + 0.5) + 1
                .Nb_Phi0 = CInt(.l_ODF.Phi_Max_GRD / .l_ODF.Step_Phi_GRD + 0.5) + 1
                .Nb_Phi2 = CInt(.l_ODF.Phi2_Max_GRD / .l_ODF.Step_Phi2_GRD + 0.5) + 1
                .Pas_Phi1 = .l_ODF.Step_Phi1_GRD
                .Pas_Phi0 = .l_ODF.Step_Phi_GRD
                .Pas_Phi2 = .l_ODF.Step_Phi2_GRD
                ' This check runs before any ReDim, so on exit the previous fgt and step values
                ' stay as they were.
                If .Nb_Phi1 < 0 Or .Nb_Phi0 < 0 Or .Nb_Phi2 < 0 Then
                    MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "A T E X")
                    Exit Sub
                End If
                ' The upper bound is Nb, so valid indices run from 0 to Nb; the loops start at 1,
                ' which leaves index 0 of each axis untouched.
                ReDim .fgt(.Nb_Phi1, .Nb_Phi0, .Nb_Phi2)
                ReDim .fgtdg(.Nb_Phi1, .Nb_Phi0, .Nb_Phi2)
                For Ip = 1 To .Nb_Phi2
                    For iq = 1 To .Nb_Phi0
                        For ir = 1 To .Nb_Phi1
                            .fgt(ir, iq, Ip) = .l_ODF.Fdg_GRD(ir, iq, Ip)
                        Next
                    Next
                Next

                ' The sentinels are 0 for the maximum and 1.0E+8 for the minimum, so if no value
                ' is above 0, the Phi*MaxVal angles are not written here.
                Dim Max_Val, Min_Val As Single
                Max_Val = 0
                Min_Val = 1.0E+8
                For Ip = 1 To .Nb_Phi2
                    For iq = 1 To .Nb_Phi0
                        For ir = 1 To .Nb_Phi1
                            ' Strict comparisons keep the first extreme met in loop order (Phi1
                            ' fastest, then Phi0, then Phi2); angles are (index-1)*step, so ir = 3
                            ' with a step of 5 gives Phi1 = 10.
                            If Max_Val < .fgt(ir, iq, Ip) Then
                                Max_Val = .fgt(ir, iq, Ip)
                                .Phi1MaxVal = (ir - 1) * .Pas_Phi1
                                .Phi0MaxVal = (iq - 1) * .Pas_Phi0
                                .Phi2MaxVal = (Ip - 1) * .Pas_Phi2
                            End If
                            If Min_Val > .fgt(ir, iq, Ip) Then
                                Min_Val = .fgt(ir, iq, Ip)
                                .Phi1MinVal = (ir - 1) * .Pas_Phi1
                                .Phi0MinVal = (iq - 1) * .Pas_Phi0
                                .Phi2MinVal = (Ip - 1) * .Pas_Phi2
                            End If
                        Next
                    Next
                Next
                .ODF_Max = Max_Val
                .ODF_Min = Min_Val

                ' The displayed step follows the section type: index 0 shows the Phi step, 1 the
                ' Phi1 step and 2 the Phi2 step. The control is then locked, because the grid
                ' fixes the step.
                Select Case ComboBoxType_Sections.SelectedIndex
                    Case 0
                        NUD_ODFangstep.Value = .Pas_Phi0
                    Case 1
                        NUD_ODFangstep.Value = .Pas_Phi1
                    Case 2
                        NUD_ODFangstep.Value = .Pas_Phi2
                End Select
                NUD_ODFangstep.Enabled = False
            End With
            ' The list is emptied first so that Prepare_Sections starts from no sections.
            lo_ODF_Sections.Les_Sections.Clear()
            lo_ODF_Sections.Prepare_Sections()
            flag_energy_map = True
            ' Default levels sit just inside the data range: ODF_Max 4.2 gives 3.99, and ODF_Min
            ' 0.5 gives 0.525. Setting a NumericUpDown value outside its Minimum..Maximum raises
            ' ArgumentOutOfRangeException.
            NUD_maxlevel.Value = Round(lo_ODF_Sections.ODF_Max * 0.95, 3)
            NUD_minlevel.Value = Round(lo_ODF_Sections.ODF_Min * 1.05, 3)
            ' With CB_keep_scale checked, the stored movie levels replace the computed ones, so
            ' successive sections share one colour scale.
            If CB_keep_scale.Checked Then
                NUD_maxlevel.Value = intens_max_movie
                NUD_minlevel.Value = intens_min_movie
            End If
            ODF_Zoom_Factor = 1
            ' The panel levels are taken from the controls after any override, so they match what
            ' the user sees.
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            Init_Euler_Section = True
            Trace_Figure()
            If ToolStripBtn_Redraw.Enabled = False Then
                ToolStripBtn_Redraw.Enabled = True
            End If
        Else
            ' The CLMN parameters are read and prepared before the sections are rebuilt, for every
            ' TORVATRO_TYPE value.
            ODF_CLMN.Read_Param_CLMN("texture")
            ODF_CLMN.Prepare_data_CLM()

            Dim Ii As Integer
            Dim loc_S As Une_Euler_Section

            ' Removing from the end backwards empties the list without shifting the indices still
            ' to be visited.
            For Ii = lo_ODF_Sections.Les_Sections.Count To 1 Step -1
                lo_ODF_Sections.Les_Sections.RemoveAt(Ii - 1)
            Next
            ' Each ListView item yields one new section, in list order, so list index Ii and
            ' section index Ii match when Read_Plot_Param_ODF(Ii) runs.
            For Ii = 0 To ListView_ODF_Sections.Items.Count - 1
                loc_S = New Une_Euler_Section
                loc_S.Composantes_Taille = NUD_compsize.Value
                loc_S.Plot_Composantes = ToolStrip_Compo.Checked
                loc_S.Affiche_Composantes_Points = CB_ShowCompo_Only.Checked
                loc_S.Type_Coupe = ComboBoxType_Sections.SelectedIndex
                ' Every angular step is at least 1 degree; for example, a control value of 0.5
                ' becomes 1.
                loc_S.Pas_Ang0 = Math.Max(1D, NUD_ODFangstep.Value)
                loc_S.Pas_Ang1 = Math.Max(1D, NUD_ODFangstep.Value)
                loc_S.Pas_Ang2 = Math.Max(1D, NUD_ODFangstep.Value)
                lo_ODF_Sections.Les_Sections.Add(loc_S)
                Read_Plot_Param_ODF(Ii)
            Next
            Select Case TORVATRO_TYPE
                Case "EBSD", "ORLI"
                    ODF_CLMN.Read_Param_CLMN("texture")
                    flag_energy_map = True
                    ' The orientation, weight, map and colour arrays are taken with Clone from
                    ' Lo_xipf_trace.
                    lo_ODF_Sections.Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    lo_ODF_Sections.Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    lo_ODF_Sections.Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone

                    lo_ODF_Sections.Poids = Lo_xipf_trace.Poids.Clone
                    lo_ODF_Sections.current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone
                    lo_ODF_Sections.Color_Map = Lo_xipf_trace.Color_Map.Clone
                    ' For EBSD and ORLI, the extremes are recomputed from the copied arrays with
                    ' LINQ Max/Min, which throw on an empty array; the VPSC branch copies the
                    ' stored extremes instead.
                    lo_ODF_Sections.Euler_Phi1_Max = lo_ODF_Sections.Euler_Phi1.Max
                    lo_ODF_Sections.Euler_Phi1_Min = lo_ODF_Sections.Euler_Phi1.Min
                    lo_ODF_Sections.Euler_Phi_Max = lo_ODF_Sections.Euler_Phi.Max
                    lo_ODF_Sections.Euler_Phi_Min = lo_ODF_Sections.Euler_Phi.Min
                    lo_ODF_Sections.Euler_Phi2_Max = lo_ODF_Sections.Euler_Phi2.Max
                    lo_ODF_Sections.Euler_Phi2_Min = lo_ODF_Sections.Euler_Phi2.Min

                    lo_ODF_Sections.Poids_Max = lo_ODF_Sections.Poids.Max
                    lo_ODF_Sections.Poids_Min = lo_ODF_Sections.Poids.Min
                    lo_ODF_Sections.current_Map_Value_Max = lo_ODF_Sections.current_Map_Value.Max
                    lo_ODF_Sections.current_Map_Value_Min = lo_ODF_Sections.current_Map_Value.Min

                    lo_ODF_Sections.l_ODF = Lo_xipf_trace.l_ODF
                    lo_ODF_Sections.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                    lo_ODF_Sections.Lo_Sample.Sample_Symmetry = Lo_xipf_trace.Lo_Sample.Sample_Symmetry

                    ' Every section receives the phase just assigned to l_ODF, which is why this
                    ' loop comes after l_ODF is set.
                    For Ii = 1 To lo_ODF_Sections.Les_Sections.Count
                        lo_ODF_Sections.Les_Sections(Ii - 1).La_Phase = lo_ODF_Sections.l_ODF.la_phase
                    Next

                    ' A phase with symmetry C1 forces direct projection, and the check that
                    ' follows then skips Calcul_Sections_VB.
                    If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then RB_DirProj.Checked = True

                    If Not RB_DirProj.Checked Then
                        lo_ODF_Sections.Calcul_Sections_VB(mypath, DirName_TORVATRO)
                    End If


                Case "VPSC"
                    ODF_CLMN.Read_Param_CLMN("texture")
                    flag_energy_map = True
                    lo_ODF_Sections.Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    lo_ODF_Sections.Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    lo_ODF_Sections.Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone

                    lo_ODF_Sections.Poids = Lo_xipf_trace.Poids.Clone
                    lo_ODF_Sections.current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone
                    lo_ODF_Sections.Color_Map = Lo_xipf_trace.Color_Map.Clone
                    ' Unlike EBSD and ORLI, VPSC uses the extremes already held by Lo_xipf_trace
                    ' rather than recomputing them.
                    lo_ODF_Sections.Euler_Phi1_Max = Lo_xipf_trace.Euler_Phi1_Max
                    lo_ODF_Sections.Euler_Phi1_Min = Lo_xipf_trace.Euler_Phi1_Min
                    lo_ODF_Sections.Euler_Phi_Max = Lo_xipf_trace.Euler_Phi_Max
                    lo_ODF_Sections.Euler_Phi_Min = Lo_xipf_trace.Euler_Phi_Min
                    lo_ODF_Sections.Euler_Phi2_Max = Lo_xipf_trace.Euler_Phi2_Max
                    lo_ODF_Sections.Euler_Phi2_Min = Lo_xipf_trace.Euler_Phi2_Min

                    lo_ODF_Sections.Poids_Max = Lo_xipf_trace.Poids_Max
                    lo_ODF_Sections.Poids_Min = Lo_xipf_trace.Poids_Min
                    lo_ODF_Sections.current_Map_Value_Max = Lo_xipf_trace.current_Map_Value_Max
                    lo_ODF_Sections.current_Map_Value_Min = Lo_xipf_trace.current_Map_Value_Min

                    lo_ODF_Sections.l_ODF = Lo_xipf_trace.l_ODF
                    lo_ODF_Sections.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                    lo_ODF_Sections.Lo_Sample.Sample_Symmetry = Lo_xipf_trace.Lo_Sample.Sample_Symmetry

                    For Ii = 1 To lo_ODF_Sections.Les_Sections.Count
                        lo_ODF_Sections.Les_Sections(Ii - 1).La_Phase = lo_ODF_Sections.l_ODF.la_phase
                    Next

                    If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then RB_DirProj.Checked = True

                    If Not RB_DirProj.Checked Then
                        lo_ODF_Sections.Calcul_Sections_VB(mypath, DirName_TORVATRO)
                    End If
                ' GODF takes the whole grid (fgt, steps, counts, extremes, their angles, limits
                ' and points) from L_Energy, then draws and exits on its own.
                Case "GODF"
                    flag_energy_map = True
                    lo_ODF_Sections.Euler_Phi1 = L_Energy.Euler_Phi1.Clone
                    lo_ODF_Sections.Euler_Phi = L_Energy.Euler_Phi.Clone
                    lo_ODF_Sections.Euler_Phi2 = L_Energy.Euler_Phi2.Clone

                    lo_ODF_Sections.Poids = L_Energy.Poids.Clone

                    lo_ODF_Sections.fgt = L_Energy.fgt.Clone

                    lo_ODF_Sections.l_ODF = L_Energy.l_ODF
                    lo_ODF_Sections.l_ODF.la_phase = L_Energy.Lo_Sample.la_Phase
                    lo_ODF_Sections.Lo_Sample.Sample_Symmetry = L_Energy.Lo_Sample.Sample_Symmetry

                    lo_ODF_Sections.ODF_Max = L_Energy.ODF_Max
                    lo_ODF_Sections.ODF_Min = L_Energy.ODF_Min

                    lo_ODF_Sections.Pas_Phi1 = L_Energy.Pas_Phi1
                    lo_ODF_Sections.Pas_Phi0 = L_Energy.Pas_Phi0
                    lo_ODF_Sections.Pas_Phi2 = L_Energy.Pas_Phi2

                    lo_ODF_Sections.Nb_Phi1 = L_Energy.Nb_Phi1
                    lo_ODF_Sections.Nb_Phi0 = L_Energy.Nb_Phi0
                    lo_ODF_Sections.Nb_Phi2 = L_Energy.Nb_Phi2

                    lo_ODF_Sections.Phi1MinVal = L_Energy.Phi1MinVal
                    lo_ODF_Sections.Phi0MinVal = L_Energy.Phi0MinVal
                    lo_ODF_Sections.Phi2MinVal = L_Energy.Phi2MinVal

                    lo_ODF_Sections.Phi1MaxVal = L_Energy.Phi1MaxVal
                    lo_ODF_Sections.Phi0MaxVal = L_Energy.Phi0MaxVal
                    lo_ODF_Sections.Phi2MaxVal = L_Energy.Phi2MaxVal

                    lo_ODF_Sections.Phi1_Limit = L_Energy.Phi1_Limit
                    lo_ODF_Sections.Phi0_Limit = L_Energy.Phi0_Limit
                    lo_ODF_Sections.Phi2_Limit = L_Energy.Phi2_Limit

                    lo_ODF_Sections.phi1point = L_Energy.phi1point
                    lo_ODF_Sections.phi0point = L_Energy.phi0point
                    lo_ODF_Sections.phi2point = L_Energy.phi2point

                    ' The sections are rebuilt only after every grid field above has been copied,
                    ' since Prepare_Sections runs on lo_ODF_Sections' state.
                    lo_ODF_Sections.Les_Sections.Clear()
                    lo_ODF_Sections.Prepare_Sections()
                    ' Init_Euler_Section is False while the level controls are written and is set
                    ' back to True before drawing.
                    Init_Euler_Section = False
                    ' The levels have floors: ODF_Max 2.1 shows as 3, and ODF_Min 0.2 shows as
                    ' 0.7; larger values pass through unchanged.
                    NUD_maxlevel.Value = Max(3, lo_ODF_Sections.ODF_Max)
                    NUD_minlevel.Value = Max(0.7, lo_ODF_Sections.ODF_Min)
                    Init_Euler_Section = True
                    ODF_Zoom_Factor = 1
                    actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
                    Trace_Figure()
                    If ToolStripBtn_Redraw.Enabled = False Then ToolStripBtn_Redraw.Enabled = True

                    ' The angle-limit controls are updated after the figure has been drawn.
                    NUD_odfmaxphi1.Value = L_Energy.Phi1_Limit
                    NUD_odfmaxphi0.Value = L_Energy.Phi0_Limit
                    NUD_odfmaxphi2.Value = L_Energy.Phi2_Limit
                    ' Leaving here skips the shared tail below, which would otherwise redraw with
                    ' the same levels a second time.
                    Exit Sub
                Case "CLMN"
                    ' For CLMN, the sections are computed from lo_ODF_Sections' current sample.
                    lo_ODF_Sections.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)
                    flag_energy_map = True

                Case "XIPF"
                    ' For XIPF, the sample is first taken from lo_XIPF, so the CLMN computation
                    ' uses it.
                    lo_ODF_Sections.Lo_Sample = lo_XIPF.Lo_Sample
                    lo_ODF_Sections.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)
                    flag_energy_map = True
            End Select

            ' This tail runs for every TORVATRO_TYPE except GODF, including values not listed in the
            ' Select.
            NUD_maxlevel.Value = Max(3, lo_ODF_Sections.ODF_Max)
            ' As with GODF, the levels are clamped to at least 3 and 0.7; for example, ODF_Max 5.4
            ' stays 5.4.
            NUD_minlevel.Value = Max(0.7, lo_ODF_Sections.ODF_Min)
            ODF_Zoom_Factor = 1
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
            ' The section is marked initialised before Trace_Figure, as in the other paths.
            Init_Euler_Section = True
            Trace_Figure()
            If ToolStripBtn_Redraw.Enabled = False Then ToolStripBtn_Redraw.Enabled = True

        End If
    End Sub

End Class

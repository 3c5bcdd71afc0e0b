' Holds the part of the Euler_Sections form that builds the Euler-section data held in
' lo_ODF_Sections and draws it, along with the handlers for dragging the form, zooming and the
' toolbar toggles. Calcul_sections_stability fills lo_ODF_Sections and its Les_Sections list from
' one of several sources: the stability grid in l_ODF, L_Energy, Lo_xipf_trace or the column
' calculation. It then sets the level panel and calls Trace_Figure. The zoom and toolbar handlers
' only change ODF_Zoom_Factor or button states and then call Trace_Figure again, so they depend on
' the data already built. Init_Euler_Section is False while a build is running and True once
' sections and levels are in place. The Redraw button is enabled at the end of each build that
' completes.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

#Region " Form Variables"


#End Region
    ''' <summary>
    ''' Builds the Euler sections for the loaded data and draws them. One branch fills fgt from the
    ''' stability grid held in l_ODF. The other builds one section per list-view item, then prepares
    ''' data according to TORVATRO_TYPE.
    ''' </summary>
    Private Sub Calcul_sections_stability()

        ' Shared loop index for the list-view and section loops in the second branch.
        Dim i_sel As Integer

        ' Both flags are reset before any work. If the grid check below exits early, both stay
        ' False.
        flag_energy_map = False

        Init_Euler_Section = False

        ' The grid branch runs only when lmaxi is below -1000. Every other value goes to the
        ' per-type branch after Else.
        If lo_ODF_Sections.l_ODF.lmaxi < -1000 Then

            With lo_ODF_Sections

                ' Point count per angle is max/step rounded, plus one for the zero end. For
                ' example, a maximum of 360 and a step of 5 give 72 + 0.5 = 72.5, which CInt
                ' rounds to even 72, so there are 73 points at 0, 5, …, 360.
                .Nb_Phi1 = CInt(.l_ODF.Phi1_Max_GRD / .l_ODF.Step_Phi1_GRD + 0.5) + 1
                .Nb_Phi0 = CInt(.l_ODF.Phi_Max_GRD / .l_ODF.Step_Phi_GRD + 0.5) + 1
                .Nb_Phi2 = CInt(.l_ODF.Phi2_Max_GRD / .l_ODF.Step_Phi2_GRD + 0.5) + 1

                .Pas_Phi1 = .l_ODF.Step_Phi1_GRD
                .Pas_Phi0 = .l_ODF.Step_Phi_GRD
                .Pas_Phi2 = .l_ODF.Step_Phi2_GRD

                ' A negative count can only come from a negative maximum or step. The message is
                ' shown and the sub returns before ReDim, leaving the arrays and the flags
                ' untouched.
                If (.Nb_Phi1 < 0 Or .Nb_Phi0 < 0 Or .Nb_Phi2 < 0) Then
                    MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", MsgBoxStyle.Exclamation, "A T E X")
                    Exit Sub
                End If

                ' ReDim uses the counts as upper bounds, so indices run from 0 to Nb. The loops
                ' below use 1 to Nb and leave index 0 unused.
                ReDim .fgt(.Nb_Phi1, .Nb_Phi0, .Nb_Phi2)
                ReDim .fgtdg(.Nb_Phi1, .Nb_Phi0, .Nb_Phi2)


                ' Copy of the stability function
                For i_Phi2 As Integer = 1 To .Nb_Phi2
                    For i_Phi0 As Integer = 1 To .Nb_Phi0
                        For i_Phi1 As Integer = 1 To .Nb_Phi1
                            ' The grid is copied cell by cell with the same 1-based indices that
                            ' Fdg_GRD uses.
                            .fgt(i_Phi1, i_Phi0, i_Phi2) = .l_ODF.Fdg_GRD(i_Phi1, i_Phi0, i_Phi2)
                        Next i_Phi1
                    Next i_Phi0
                Next i_Phi2

                'Calcul du maximum et minimum de la stabilité
                Dim dmax As Single = Single.MinValue
                ' dmax starts at the lowest Single and dmin at 1e8. The minimum positions keep
                ' their earlier values when no value is below 1e8.
                Dim dmin As Single = 100000000.0F

                ' A single pass finds the extreme values and turns their indices into angles as
                ' (index − 1) × step. For example, index 3 with a step of 5 gives 10. Strict
                ' comparisons keep the first extreme met, with Phi1 varying fastest.
                For i_Phi2 As Integer = 1 To .Nb_Phi2
                    For i_Phi0 As Integer = 1 To .Nb_Phi0
                        For i_Phi1 As Integer = 1 To .Nb_Phi1


                            If (.fgt(i_Phi1, i_Phi0, i_Phi2) > dmax) Then
                                dmax = .fgt(i_Phi1, i_Phi0, i_Phi2)
                                .Phi1MaxVal = (i_Phi1 - 1) * .Pas_Phi1
                                .Phi0MaxVal = (i_Phi0 - 1) * .Pas_Phi0
                                .Phi2MaxVal = (i_Phi2 - 1) * .Pas_Phi2
                            End If

                            If (.fgt(i_Phi1, i_Phi0, i_Phi2) < dmin) Then

                                dmin = .fgt(i_Phi1, i_Phi0, i_Phi2)
                                .Phi1MinVal = (i_Phi1 - 1) * .Pas_Phi1
                                .Phi0MinVal = (i_Phi0 - 1) * .Pas_Phi0
                                .Phi2MinVal = (i_Phi2 - 1) * .Pas_Phi2
                            End If

                        Next i_Phi1
                    Next i_Phi0
                Next i_Phi2

                ' These extremes feed the level controls set below.
                .ODF_Max = dmax

                .ODF_Min = dmin


                ' The step shown follows the selected section type: type 0 shows Pas_Phi0, and
                ' types 1 and 2 show Pas_Phi1 and Pas_Phi2. The control is then disabled, so this
                ' branch keeps the grid's own step.
                Select Case ComboBoxType_Sections.SelectedIndex
                    Case 0  ' cote Phi1
                        NUD_ODFangstep.Value = .Pas_Phi0
                    Case 1  ' cote Phi
                        NUD_ODFangstep.Value = .Pas_Phi1
                    Case 2  ' cote Phi2
                        NUD_ODFangstep.Value = .Pas_Phi2
                End Select
                NUD_ODFangstep.Enabled = False
            End With

            ' The list is emptied so the Prepare calls below build the sections from scratch. If
            ' neither radio button is checked, Les_Sections stays empty.
            lo_ODF_Sections.Les_Sections.Clear()

            If RB_stab_rate_of_change.Checked Then

                lo_ODF_Sections.Prepare_Sections_rate_of_change(lo_VPSC)

            End If

            If RB_stab_stability_param.Checked Then

                lo_ODF_Sections.Prepare_Sections_stability(lo_VPSC)

            End If
            flag_energy_map = True

            'Set the max/min levels to 95% of the maximum and 105% of the minimum
            NUD_maxlevel.Value = Math.Round((lo_ODF_Sections.ODF_Max) * 0.95, 3)
            ' Scaling by 1.05 moves a negative minimum lower and a positive one higher. For
            ' example, −2 becomes −2.1 and 2 becomes 2.1. Assigning a value outside the
            ' NumericUpDown's Minimum or Maximum raises ArgumentOutOfRangeException.
            NUD_minlevel.Value = Math.Round((lo_ODF_Sections.ODF_Min * 1.05), 3)

            ODF_Zoom_Factor = 1.0F


            ' The panel reads the rounded control values, not ODF_Max and ODF_Min directly.
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))


            ' The flag is set only after the sections and levels exist, and just before drawing.
            Init_Euler_Section = True

            Trace_Figure()

            If Not (ToolStripBtn_Redraw.Enabled) Then
                ToolStripBtn_Redraw.Enabled = True
            End If

        Else

            ' This per-type branch first reads the column parameters and prepares their data. It
            ' then builds one section per list-view item, checked or not.
            ODF_CLMN.Read_Param_CLMN("texture")

            ODF_CLMN.Prepare_data_CLM()

            ' Items are removed from the end back to index 0, so each RemoveAt index stays valid.
            ' The net effect is an empty list.
            For i_sel = lo_ODF_Sections.Les_Sections.Count To 1 Step -1
                lo_ODF_Sections.Les_Sections.RemoveAt(i_sel - 1)
            Next

            For i_sel = 0 To ListView_ODF_Sections.Items.Count - 1
                Dim Current_ODF As New Une_Euler_Section

                Current_ODF.Composantes_Taille = CSng(NUD_compsize.Value)
                Current_ODF.Plot_Composantes = ToolStrip_Compo.Checked
                Current_ODF.Affiche_Composantes_Points = CB_ShowCompo_Only.Checked

                Current_ODF.Type_Coupe = ComboBoxType_Sections.SelectedIndex

                ' The step is held to at least 1, so 0.5 in the control becomes 1 on all three
                ' angles.
                Current_ODF.Pas_Ang0 = CSng(Math.Max(1D, NUD_ODFangstep.Value))
                Current_ODF.Pas_Ang1 = CSng(Math.Max(1D, NUD_ODFangstep.Value))
                Current_ODF.Pas_Ang2 = CSng(Math.Max(1D, NUD_ODFangstep.Value))

                lo_ODF_Sections.Les_Sections.Add(Current_ODF)

                ' This is called after Add, so the section at index i_sel already exists.
                Read_Plot_Param_ODF(i_sel)


            Next i_sel


            ' VPSC and GODF draw and exit inside their cases. EBSD, ORLI, CLMN, XIPF and any type
            ' not listed fall through to the shared tail after End Select.
            Select Case TORVATRO_TYPE

                Case "EBSD", "ORLI" 'EBSD file as Mean Orientation
                    ODF_CLMN.Read_Param_CLMN("texture")


                    flag_energy_map = True

                    ' Clone gives lo_ODF_Sections its own arrays. Later changes to these element
                    ' arrays do not alter Lo_xipf_trace's arrays.
                    lo_ODF_Sections.Euler_Phi1 = CType(Lo_xipf_trace.Euler_Phi1.Clone, Single())
                    lo_ODF_Sections.Euler_Phi = CType(Lo_xipf_trace.Euler_Phi.Clone, Single())
                    lo_ODF_Sections.Euler_Phi2 = CType(Lo_xipf_trace.Euler_Phi2.Clone, Single())
                    lo_ODF_Sections.Poids = CType(Lo_xipf_trace.Poids.Clone, Single())
                    lo_ODF_Sections.current_Map_Value = CType(Lo_xipf_trace.current_Map_Value.Clone, Single())
                    lo_ODF_Sections.Color_Map = CType(Lo_xipf_trace.Color_Map.Clone, Color())

                    ' For EBSD and ORLI the ranges are recomputed from the cloned arrays with LINQ
                    ' Max and Min, which throw InvalidOperationException on an empty array. VPSC
                    ' copies the stored ranges instead.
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


                    ' Every section built in the loop above gets the phase of the loaded ODF.
                    For i_sel = 1 To lo_ODF_Sections.Les_Sections.Count

                        lo_ODF_Sections.Les_Sections.Item(i_sel - 1).La_Phase = lo_ODF_Sections.l_ODF.la_phase

                    Next i_sel

                    ' Symmetry "C1" forces direct projection, and with direct projection checked
                    ' Calcul_Sections_VB is skipped.
                    If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then
                        RB_DirProj.Checked = True
                    End If

                    If Not (RB_DirProj.Checked) Then

                        lo_ODF_Sections.Calcul_Sections_VB(mypath, DirName_TORVATRO)

                    End If


                ' VPSC reuses the same copies as EBSD but takes the stored ranges. The levels keep
                ' the control values currently set, since this case does not recompute them.
                Case "VPSC"

                    ODF_CLMN.Read_Param_CLMN("texture")


                    flag_energy_map = True

                    lo_ODF_Sections.Euler_Phi1 = CType(Lo_xipf_trace.Euler_Phi1.Clone, Single())
                    lo_ODF_Sections.Euler_Phi = CType(Lo_xipf_trace.Euler_Phi.Clone, Single())
                    lo_ODF_Sections.Euler_Phi2 = CType(Lo_xipf_trace.Euler_Phi2.Clone, Single())
                    lo_ODF_Sections.Poids = CType(Lo_xipf_trace.Poids.Clone, Single())
                    lo_ODF_Sections.current_Map_Value = CType(Lo_xipf_trace.current_Map_Value.Clone, Single())
                    lo_ODF_Sections.Color_Map = CType(Lo_xipf_trace.Color_Map.Clone, Color())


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


                    For i_sel = 1 To lo_ODF_Sections.Les_Sections.Count
                        lo_ODF_Sections.Les_Sections.Item(i_sel - 1).La_Phase = lo_ODF_Sections.l_ODF.la_phase
                    Next i_sel

                    If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then
                        RB_DirProj.Checked = True
                    End If

                    ' Clearing discards the list-view sections and the phases just set. The
                    ' Prepare call chosen by the radio buttons then rebuilds the list.
                    lo_ODF_Sections.Les_Sections.Clear()

                    If RB_stab_rate_of_change.Checked Then

                        lo_ODF_Sections.Prepare_Sections_rate_of_change(lo_VPSC)

                    End If

                    If RB_stab_stability_param.Checked Then
                        lo_ODF_Sections.Prepare_Sections_stability(lo_VPSC)
                    End If
                    Init_Euler_Section = False
                    Init_Euler_Section = True

                    ODF_Zoom_Factor = 1.0F


                    actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))

                    Trace_Figure()

                    If Not (ToolStripBtn_Redraw.Enabled) Then
                        ToolStripBtn_Redraw.Enabled = True
                    End If
                    ' Returns here, so the shared tail below does not run a second time.
                    Exit Sub
                ' GODF takes a fully computed grid from L_Energy: values, steps, counts, extreme
                ' positions, limits and points. It then builds the sections with Prepare_Sections
                ' instead of the list-view loop's sections.
                Case "GODF"
                    flag_energy_map = True

                    lo_ODF_Sections.Euler_Phi1 = CType(L_Energy.Euler_Phi1.Clone, Single())

                    lo_ODF_Sections.Euler_Phi = CType(L_Energy.Euler_Phi.Clone, Single())
                    lo_ODF_Sections.Euler_Phi2 = CType(L_Energy.Euler_Phi2.Clone, Single())
                    lo_ODF_Sections.Poids = CType(L_Energy.Poids.Clone, Single())

                    lo_ODF_Sections.fgt = CType(L_Energy.fgt.Clone, Single(,,))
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

                    lo_ODF_Sections.Les_Sections.Clear()
                    lo_ODF_Sections.Prepare_Sections()

                    Init_Euler_Section = False
                    Init_Euler_Section = True

                    ODF_Zoom_Factor = 1.0F


                    actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))

                    Trace_Figure()
                    If Not (ToolStripBtn_Redraw.Enabled) Then
                        ToolStripBtn_Redraw.Enabled = True
                    End If

                    ' The limit controls are updated only after the figure is drawn.
                    NUD_odfmaxphi1.Value = L_Energy.Phi1_Limit
                    NUD_odfmaxphi0.Value = L_Energy.Phi0_Limit
                    NUD_odfmaxphi2.Value = L_Energy.Phi2_Limit
                    Exit Sub

                ' call of sections subroutine

                Case "CLMN"
                    ' CLMN and XIPF compute sections from mypath and DirName_TORVATRO. XIPF first
                    ' takes its sample from lo_XIPF.
                    lo_ODF_Sections.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)
                    flag_energy_map = True
                Case "XIPF"
                    lo_ODF_Sections.Lo_Sample = lo_XIPF.Lo_Sample
                    lo_ODF_Sections.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO)
                    flag_energy_map = True

            End Select


            ' Shared tail for the cases that did not exit: reset zoom, refresh levels, set the
            ' ready flag, draw and enable Redraw.
            ODF_Zoom_Factor = 1.0F

            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))

            Init_Euler_Section = True

            Trace_Figure()
            If Not (ToolStripBtn_Redraw.Enabled) Then
                ToolStripBtn_Redraw.Enabled = True
            End If


        End If

    End Sub

    '********************************* FONCTIONS SPECIFIQUES PourDEPLACER LE FORM **************************************

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown

        ' Stores the cursor's offset from the form's top-left corner at the moment of the press on
        ' Label4.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove


        ' Only left-button drags move the form.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then


            ' The form is placed so that the stored offset stays constant, which makes it follow
            ' the cursor.
            newpoint = System.Windows.Forms.Control.MousePosition
            newpoint.X -= leX

            newpoint.Y -= leY
            Me.Location = newpoint

        End If

    End Sub

    '********************************* FONCTIONS SPECIFIQUES POUR LA FENETRE rize done **************************************

    Private Sub Pole_Figures_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Resize sets Rize_Done and Move clears it, so the flag tells which of the two events came
        ' last.
        Rize_Done = True

    End Sub

    Private Sub Pole_Figures_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        Rize_Done = False
    End Sub

    Private Sub Pole_Figures_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd


    End Sub

    '********************************* FONCTIONS SPECIFIQUES POUR LE ZOOM **************************************


    Private Sub ToolStripBtn_Redraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_Redraw.Click
        ' Redraws with the current data, zoom and toolbar states without rebuilding sections.
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_ODF_Zoom_Plus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_ODF_Zoom_Plus.Click

        ' Each click adds 0.1, capped at 5.0. For example, 4.95 becomes 5.0, not 5.05.
        ODF_Zoom_Factor = CSng(Math.Min(ODF_Zoom_Factor + 0.1, 5.0))

        Trace_Figure()

    End Sub

    Private Sub ToolStripButton_ODF_Zoom_moins_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_ODF_Zoom_moins.Click

        ' Each click subtracts 0.1, with a floor of 0.5.
        ODF_Zoom_Factor = CSng(Math.Max(ODF_Zoom_Factor - 0.1, 0.5))

        Trace_Figure()

    End Sub

    Private Sub ToolStripButton_ODF_Zoom_Resize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_ODF_Zoom_Resize.Click

        ' Restores the zoom factor that each build also sets.
        ODF_Zoom_Factor = 1.0F

        Trace_Figure()

    End Sub

    Private Sub ToolStripBtn_RefSys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_RefSys.Click

        ' Button colors are refreshed before drawing, so they match the states the figure uses.
        checkcheckstate()
        Trace_Figure()
    End Sub


    Private Sub ToolStrip_MinMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_MinMax.Click
        ' The min/max display and the color bar exclude each other: clicking one unchecks the
        ' other before redrawing.
        ToolStripBtn_colorbar.Checked = False
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_colorbar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripBtn_colorbar.Click
        ToolStrip_MinMax.Checked = False
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_Grid.Click
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStripBtn_axes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtn_axes.Click
        checkcheckstate()
        Trace_Figure()
    End Sub

    Private Sub ToolStrip_Compo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_Compo.Click
        checkcheckstate()
        Trace_Figure()
        ' CB_ShowCompo is set after the redraw to mirror the toolbar toggle. Sections built later
        ' read ToolStrip_Compo.Checked for Plot_Composantes.
        If ToolStrip_Compo.Checked = True Then
            CB_ShowCompo.Checked = True
        Else
            CB_ShowCompo.Checked = False
        End If
    End Sub

    Private Sub ToolStripBtn_Dview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripBtn_Dview.Click


        ' Dview gets the phase of the ODF currently loaded in lo_ODF_Sections. The prompt depends
        ' on whether cylindrical sections are selected.
        Dview.Set_Phase(lo_ODF_Sections.l_ODF.la_phase)

        If CB_Cylindrical_Sections.Checked Then
            Dview.lbl_info.Text = "Pick a point in a cylindrical section"
        Else
            Dview.lbl_info.Text = "Pick a point in an Euler section"
        End If

        Dview.Show()
    End Sub

    Private Sub ToolStrip_InstantPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_InstantPlot.Click
        checkcheckstate()
        ' Any exception from closing instantgraph is swallowed, so it is always reopened with
        ' select_type(2).
        Try
            instantgraph.Close()
        Catch ex As Exception
        End Try
        instantgraph.select_type(2)
        instantgraph.Show()
    End Sub

    '***********************************************Chargement de plusieures ODF ou Energy sur le meme graphe***************************
    Private Sub btn_selectall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_selectall.Click

        Dim i As Integer
        ' The button text also serves as its state. Select all checks every item and then unchecks
        ' the last one, so with 4 items only the first 3 end up checked. The text toggles even
        ' when the list is empty.
        If btn_selectall.Text = "Select all" Then
            If ListView_ODF_Sections.Items.Count > 0 Then
                For i = 1 To ListView_ODF_Sections.Items.Count
                    ListView_ODF_Sections.Items(i - 1).Checked = True
                Next i
                ListView_ODF_Sections.Items.Item(ListView_ODF_Sections.Items.Count - 1).Checked = False
            End If
            btn_selectall.Text = "Unselect all"
        ElseIf btn_selectall.Text = "Unselect all" Then
            If ListView_ODF_Sections.Items.Count > 0 Then
                For i = 1 To ListView_ODF_Sections.Items.Count

                    ListView_ODF_Sections.Items(i - 1).Checked = False
                Next i
            End If
            btn_selectall.Text = "Select all"
        End If

    End Sub


    Private Sub checkcheckstate()
        ' Only ToolStripButton items on ToolStrip2 are recolored: a lighter gray when checked and
        ' a darker one otherwise.
        For Each button As ToolStripButton In Me.ToolStrip2.Items.OfType(Of ToolStripButton)()
            If button.CheckState = CheckState.Checked Then
                button.BackColor = Color.FromArgb(255, 68, 76, 84)
            Else
                button.BackColor = Color.FromArgb(255, 38, 46, 54)
            End If
        Next
    End Sub


End Class

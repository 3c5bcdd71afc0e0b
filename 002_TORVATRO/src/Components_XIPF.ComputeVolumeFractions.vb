' Converts texture components between Miller indices and Euler angles, rotates a component about
' an axis, and runs and displays the component volume-fraction calculation. Euler angles are
' stored in degrees, both in TB_P1, TB_P0 and TB_P2 (φ1, Φ, φ2) and in each component's Euler
' array, and are turned into radians only for the trigonometry. The run button first copies the
' list-view check marks onto lo_Components. It then runs the EBSD/orientation-list path, the ODF
' path, or both, depending on which mode buttons show GreenYellow. In ODF mode the chart and table
' builder walks lo_Components in the same order with the same Checked filter twice, so chart point
' n and table column n describe the same component.
Imports System.Data
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq
Imports System.Math
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Derives Euler angles from the plane normal (hkl) and direction (uvw) in the six Miller
    ''' boxes, and does nothing unless all six are filled. Both vectors are normalised first, so
    ''' (2,2,0) and (1,1,0) give the same angles. Φ is the arccos of l over the normal's length, and
    ''' φ2 = atan2(h, k) inverts h = sinφ2·sinΦ, k = cosφ2·sinΦ from actualiseMiller. Example:
    ''' (110)[001] gives Φ = acos(0) = 90, φ2 = atan2(0.707, 0.707) = 45, φ1 = atan2(1, 0) = 90.
    ''' </summary>
    Sub actualiseEuler()

        If TB_Mh.Text = "" Or TB_Mk.Text = "" Or TB_Ml.Text = "" Or TB_Mu.Text = "" Or TB_Mv.Text = "" Or TB_Mw.Text = "" Then
            Exit Sub
        Else
        End If

        Dim Mh, Mk, Ml, Mu, Mv, Mw, P1, P0, P2 As Single
        Mh = CSng(TB_Mh.Text) : Mk = CSng(TB_Mk.Text) : Ml = CSng(TB_Ml.Text)
        Mu = CSng(TB_Mu.Text) : Mv = CSng(TB_Mv.Text) : Mw = CSng(TB_Mw.Text)
        Dim Long_Miller_normale, Long_Miller_dir As Single

        Long_Miller_normale = Sqrt(Mh * Mh + Mk * Mk + Ml * Ml)
        Long_Miller_dir = Sqrt(Mu * Mu + Mv * Mv + Mw * Mw)
        Dim ml1h, ml2k, Cos_P2, tan_p2 As Single
        ml1h = Mh / Long_Miller_normale : ml2k = Mk / Long_Miller_normale : Cos_P2 = Ml / Long_Miller_normale
        Mu = Mu / Long_Miller_dir : Mv = Mv / Long_Miller_dir : Mw = Mw / Long_Miller_dir
        P0 = Acos(Cos_P2)
        ' When sinΦ is near zero, h and k are both near zero and give atan2 no usable angle, so φ2
        ' is fixed at 0 and φ1 comes from u alone. In that branch acos only returns 0 to 180, so
        ' the sign of v does not affect φ1. Example: (001)[100] gives 0, 0, 0.
        Dim TanP1 As Single : TanP1 = Sin(P0)
        If Math.Abs(TanP1) > 0.00001 Then
            ' Atan2 keeps the quadrant of both angles, which come out in [-180, 180]
            ' degrees.
            P2 = Atan2(ml1h, ml2k) : P1 = Atan2(Mw, ml2k * Mu - ml1h * Mv)
        Else : P2 = 0 : P1 = Acos(Mu)
        End If
        ' Angles are shown in degrees rounded to two decimals.
        TB_P1.Text = Round(P1 * 180 / Math.PI, 2).ToString
        TB_P0.Text = Round(P0 * 180 / Math.PI, 2).ToString
        TB_P2.Text = Round(P2 * 180 / Math.PI, 2).ToString

    End Sub

    ''' <summary>
    ''' Inverse of actualiseEuler: reads the Euler boxes and writes the normal and direction back
    ''' into the Miller boxes. The normal depends only on Φ and φ2, while the direction uses all
    ''' three angles. Each component of the unit vectors is multiplied by 100 and rounded by CInt,
    ''' so the boxes hold integers on a 0–100 scale rather than reduced indices. Example: Euler 0,
    ''' 0, 0 gives normal 0 0 100 and direction 100 0 0.
    ''' </summary>
    Sub actualiseMiller()
        If TB_P1.Text = "" Or TB_P0.Text = "" Or TB_P2.Text = "" Then
            Exit Sub
        Else
        End If
        Dim P0, P1, P2, Mu, Mv, Mw, Ml1h, Ml2k, Ml3l As Single
        P1 = CSng(TB_P1.Text) * PI / 180.0 : P0 = CSng(TB_P0.Text) * PI / 180.0 : P2 = CSng(TB_P2.Text) * PI / 180.0
        Ml2k = Sin(P2) * Sin(P0) : Ml3l = Cos(P2) * Sin(P0) : Ml1h = Cos(P0)
        Mu = Cos(P1) * Cos(P2) - Sin(P1) * Sin(P2) * Cos(P0)
        Mv = -Cos(P1) * Sin(P2) - Sin(P1) * Cos(P2) * Cos(P0)
        Mw = Sin(P1) * Sin(P0)
        'Ecriture dans les champs
        TB_Mh.Text = CInt(Ml2k * 100).ToString
        TB_Mk.Text = CInt(Ml3l * 100).ToString
        TB_Ml.Text = CInt(Ml1h * 100).ToString
        TB_Mu.Text = CInt(Mu * 100).ToString
        TB_Mv.Text = CInt(Mv * 100).ToString
        TB_Mw.Text = CInt(Mw * 100).ToString
    End Sub
    ''' <summary>
    ''' Same formulas as actualiseMiller, but the input is the component's own Euler array and the
    ''' output goes into its hkl and uvw arrays. The Euler text boxes only act as a guard: if any is
    ''' empty, the method returns without touching the component. The 0–100 integers are then
    ''' reduced per triplet. Example: Euler 0, 45, 0 gives normal 0, 71, 71 and direction 100, 0, 0,
    ''' which become (011)[100].
    ''' </summary>
    Sub actualiseMiller_compo(ByRef lacomp As Texture_Component)
        If TB_P1.Text = "" Or TB_P0.Text = "" Or TB_P2.Text = "" Then
            Exit Sub
        Else
        End If
        Dim P0, P1, P2, Mu, Mv, Mw, Ml1h, Ml2k, Ml3l As Single
        P1 = CSng(lacomp.Euler(0) * PI / 180.0) : P0 = CSng(lacomp.Euler(1) * PI / 180.0) : P2 = CSng(lacomp.Euler(2) * PI / 180.0)
        Ml2k = Sin(P2) * Sin(P0) : Ml3l = Cos(P2) * Sin(P0) : Ml1h = Cos(P0)
        Mu = Cos(P1) * Cos(P2) - Sin(P1) * Sin(P2) * Cos(P0)
        Mv = -Cos(P1) * Sin(P2) - Sin(P1) * Cos(P2) * Cos(P0)
        Mw = Sin(P1) * Sin(P0)
        Dim Mh, Mk, Ml, Mu_, Mv_, Mw_ As Integer
        ' The CInt results pass through ToString and back into Integer variables, so they remain
        ' the rounded 0–100 values.
        Mh = CInt(Ml2k * 100).ToString
        Mk = CInt(Ml3l * 100).ToString
        Ml = CInt(Ml1h * 100).ToString
        Mu_ = CInt(Mu * 100).ToString
        Mv_ = CInt(Mv * 100).ToString
        Mw_ = CInt(Mw * 100).ToString
        'simplify indices by dividing them by the smallest non-zero absolute value
        Dim ldiv As Single
        ' The divisor is the smallest non-zero magnitude in the triplet, or 1 if all three are
        ' zero. Ratios that are not whole are rounded, e.g. 58, 100, 0 gives divisor 58 and (1, 2,
        ' 0).
        ldiv = {Math.Abs(Mh), Math.Abs(Mk), Math.Abs(Ml)}.Where(Function(x) x <> 0).DefaultIfEmpty(1).Min()
        lacomp.hkl(0) = CInt(Mh / ldiv).ToString
        lacomp.hkl(1) = CInt(Mk / ldiv).ToString
        lacomp.hkl(2) = CInt(Ml / ldiv).ToString

        ldiv = {Math.Abs(Mu_), Math.Abs(Mv_), Math.Abs(Mw_)}.Where(Function(x) x <> 0).DefaultIfEmpty(1).Min()
        lacomp.uvw(0) = CInt(Mu_ / ldiv).ToString
        lacomp.uvw(1) = CInt(Mv_ / ldiv).ToString
        lacomp.uvw(2) = CInt(Mw_ / ldiv).ToString
    End Sub
    ''' <summary>
    ''' Rotates component id by the angle in RotationAngle (degrees) about the axis in TBRotAx1..3,
    ''' then rewrites its Euler angles, hkl and uvw. An angle within 1e-6 of zero leaves the
    ''' component unchanged. The axis boxes are disabled while the rotation is computed and
    ''' re-enabled after the zero-axis warning and at the end.
    ''' </summary>
    Private Sub Rot_Comp(ByVal id As Integer)
        'On empeche le cas ou la rotation se fait avec un axe = plusieurs composantes de rotation à Zéro
        TBRotAx1.Enabled = False : TBRotAx2.Enabled = False : TBRotAx3.Enabled = False
        Dim Angle, Rx, Ry, Rz, P1, P0, P2, long_vect As Single
        Dim MatEuleArray(2, 2), MatRotreciprocalArray(2, 2), MatRotArray(2, 2) As Single
        Angle = CSng(RotationAngle.Text) : Rx = CSng(TBRotAx1.Text) : Ry = CSng(TBRotAx2.Text) : Rz = CSng(TBRotAx3.Text)
        If Abs(Angle) > 0.000001 Then
            If Rx = 0 And Ry = 0 And Rz = 0 Then
                MsgBox("Check the rotation axis please", , "Warning")
                TBRotAx1.Enabled = True : TBRotAx2.Enabled = True : TBRotAx3.Enabled = True
                Exit Sub
            End If
            ' The axis is normalised, so (0,0,2) and (0,0,1) give the same rotation. The all-zero
            ' axis is rejected just above because it has no length to divide by.
            long_vect = Sqrt(Rx * Rx + Ry * Ry + Rz * Rz) : Rx = Rx / long_vect : Ry = Ry / long_vect : Rz = Rz / long_vect
            Dim PHI1 As TripletEuler
            'the first step consists in converting euler angles to radians
            P1 = lo_Components(id).Euler(0) * PI / 180 : P0 = lo_Components(id).Euler(1) * PI / 180 : P2 = lo_Components(id).Euler(2) * PI / 180
            Angle = Angle * PI / 180
            'we can then compute rotation matrix by axis and angle
            MatRotArray = ROTW(Rx, Ry, Rz, Angle)
            'we can build euler matrix based on euler angles
            MatRotreciprocalArray = EULER(P1, P0, P2)
            ' we can apply MATANG resulting matrix which is in MatEuleArray
            Dim i, j As Integer
            ' Builds MatEuleArray = MatRotArray × transpose(MatRotreciprocalArray). The second
            ' factor is indexed (j, k), not (k, j), so the Euler matrix enters transposed, and
            ' swapping those indices would change the resulting orientation.
            For i = 0 To 2
                For j = 0 To 2
                    MatEuleArray(i, j) = 0
                    For k = 0 To 2
                        MatEuleArray(i, j) = MatEuleArray(i, j) + MatRotArray(i, k) * MatRotreciprocalArray(j, k)
                    Next
                Next
            Next
            'we can finaly compute euler angles of resulting matrix
            PHI1 = MatToEul(MatEuleArray)
            ' MatToEul returns radians, which are converted back to degrees so the stored angles
            ' keep their unit.
            lo_Components(id).Euler(0) = PHI1.fi1 * 180 / PI
            lo_Components(id).Euler(1) = PHI1.fi * 180 / PI
            lo_Components(id).Euler(2) = PHI1.fi2 * 180 / PI
            'On reautorise l'entrée des Axes
            TBRotAx1.Enabled = True : TBRotAx2.Enabled = True : TBRotAx3.Enabled = True
            ' hkl and uvw are rebuilt from the new angles with the actualiseMiller formulas,
            ' scaled by 100 and rounded. Unlike actualiseMiller_compo, they are not reduced.
            P1 = lo_Components(id).Euler(0) * PI / 180 : P0 = lo_Components(id).Euler(1) * PI / 180 : P2 = lo_Components(id).Euler(2) * PI / 180
            lo_Components(id).hkl(0) = CInt((Sin(P2) * Sin(P0)) * 100) : lo_Components(id).hkl(1) = CInt((Cos(P2) * Sin(P0)) * 100) : lo_Components(id).hkl(2) = CInt(Cos(P0) * 100)
            lo_Components(id).uvw(0) = CInt((Cos(P1) * Cos(P2) - Sin(P1) * Sin(P2) * Cos(P0)) * 100) : lo_Components(id).uvw(1) = CInt((-Cos(P1) * Sin(P2) - Sin(P1) * Cos(P2) * Cos(P0)) * 100) : lo_Components(id).uvw(2) = CInt((Sin(P1) * Sin(P0)) * 100)
        End If
        TBRotAx1.Enabled = True : TBRotAx2.Enabled = True : TBRotAx3.Enabled = True
    End Sub
    ''' <summary>
    ''' Copies each list-view item's check mark onto the component at the same index, which relies
    ''' on both collections being in the same order. Any exception, such as the list holding more
    ''' items than lo_Components, ends the copy silently. Components not yet reached then keep their
    ''' previous Checked value.
    ''' </summary>
    Private Sub Check_Check()
        Try
            'Check list issue resolution
            Dim l0 As Integer = lo_Components.Count
            Dim l1 As Integer = ListView1.Items.Count
            For i = 0 To ListView1.Items.Count - 1
                lo_Components(i).Checked = ListView1.Items(i).Checked
            Next
        Catch ex As Exception
            'Nothing to do
        End Try
    End Sub
    ''' <summary>
    ''' Runs the volume-fraction calculation for the data type in TORVATRO_TYPE; any other value
    ''' does nothing. EBSD, ORLI, VPSC and E_3D read the CLMN parameter set "texture", call
    ''' Calcul_CLMN_Composantes_VB, and refresh the EBSD interface's texture results. For CLMN and
    ''' EXPF, Lo_xipf_trace first receives the ODF and the phase or sample from the loaded object,
    ''' and only then is Calcul_Composantes_VB called.
    ''' </summary>
    Private Sub Routine_EXE()
        Dim fileposit(3) As String
        'if the texture is loaded (ODF or XIPFF) we can compute volume fraction
        Select Case TORVATRO_TYPE
            Case "EBSD", "ORLI", "VPSC"
                ODF_CLMN.Read_Param_CLMN("texture")
                Lo_xipf_trace.Calcul_CLMN_Composantes_VB(mypath, DirName_TORVATRO, lo_Components)
                EBSD_Interface.actualise_results_texture()
            Case "E_3D"
                ODF_CLMN.Read_Param_CLMN("texture")
                Lo_xipf_trace.Calcul_CLMN_Composantes_VB(mypath, DirName_TORVATRO, lo_Components)
                EBSD_Interface.actualise_results_texture()
            Case "CLMN"
                Lo_xipf_trace.l_ODF = lo_CLMN
                Lo_xipf_trace.Lo_Sample.la_Phase = lo_CLMN.la_phase
                Lo_xipf_trace.Calcul_Composantes_VB(mypath, DirName_TORVATRO, lo_Components)
            Case "EXPF"
                Lo_xipf_trace.Lo_Sample = lo_XIPF.Lo_Sample
                Lo_xipf_trace.l_ODF = lo_XIPF.l_ODF
                Lo_xipf_trace.Calcul_Composantes_VB(mypath, DirName_TORVATRO, lo_Components)
        End Select
    End Sub
    ''' <summary>
    ''' Builds the bar chart and the two-row table of volume fractions for checked components.
    ''' Scaled and clamped volumes are written back into lacomp.Volume, so the table shows the same
    ''' figures as the chart.
    ''' </summary>
    Private Sub plotlegraphcomponents()
        Chart1.Series.Clear()
        Chart1.Legends.Clear()
        Chart1.Series.Add(0)
        Chart1.ChartAreas(0).AxisY.Title = "Volume Fraction (%)"
        ' VB array bounds are upper indices, so these arrays have Count+1 slots. counter is
        ' incremented before use, so slot 0 stays 0, values go in 1..counter, and the chart point
        ' index is counter−1.
        Dim iAbs(lo_Components.Count) As Single
        Dim iOrd(lo_Components.Count) As Single
        lbl_fibre_beta.Visible = False
        Dim counter As Integer = 0
        For Each lacomp In lo_Components
            ' The beta-fibre label depends only on the name (_beta plus "f") and max(0) = 35.3,
            ' whether or not the component is checked.
            If lacomp.Nom = CStr(_beta) + "f" And lacomp.max(0) = 35.3 Then lbl_fibre_beta.Visible = True
            If lacomp.Checked = True Then
                If lacomp.Fibre = False Then
                    'Trace des composantes à symétrie cubique
                    counter += 1
                    ' Non-fibre volumes get the sample-symmetry factor: 4 for Orthorhombic, 2 for
                    ' any Monoclinic axis. The result is then clamped to 0–100, so an Orthorhombic
                    ' 30 becomes 120 and then 100.
                    If lacomp.Component_Sample_Symmetry = "Orthorhombic" Then lacomp.Volume = lacomp.Volume * 4
                    If lacomp.Component_Sample_Symmetry = "Monoclinic / X" Then lacomp.Volume = lacomp.Volume * 2
                    If lacomp.Component_Sample_Symmetry = "Monoclinic / Y" Then lacomp.Volume = lacomp.Volume * 2
                    If lacomp.Component_Sample_Symmetry = "Monoclinic / Z" Then lacomp.Volume = lacomp.Volume * 2
                    lacomp.Volume = Math.Min(lacomp.Volume, 100)
                    lacomp.Volume = Math.Max(lacomp.Volume, 0)
                    iAbs(counter) = lacomp.Volume
                    Chart1.Series(0).Points.AddY(iAbs(counter))
                    Chart1.Series(0).Points.ElementAt(counter - 1).Color = lacomp.Couleur
                    Chart1.Series(0).Points(counter - 1).AxisLabel = lacomp.Nom
                ElseIf lacomp.Miller_Fibre = True Then
                    counter += 1
                    lacomp.Volume = Math.Min(lacomp.Volume, 100)
                    lacomp.Volume = Math.Max(lacomp.Volume, 0)
                    iAbs(counter) = lacomp.Volume
                    Chart1.Series(0).Points.AddY(iAbs(counter))
                    Chart1.Series(0).Points.ElementAt(counter - 1).Color = lacomp.Couleur
                    Chart1.Series(0).Points(counter - 1).AxisLabel = lacomp.Nom
                Else
                    counter += 1
                    lacomp.Volume = Math.Min(lacomp.Volume, 100)
                    lacomp.Volume = Math.Max(lacomp.Volume, 0)
                    iAbs(counter) = lacomp.Volume
                    Chart1.Series(0).Points.AddY(iAbs(counter))
                    Chart1.Series(0).Points.ElementAt(counter - 1).Color = lacomp.Couleur
                    Chart1.Series(0).Points(counter - 1).AxisLabel = lacomp.Nom
                End If
            End If

        Next
        Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
        ' The Y axis maximum follows the largest plotted volume. An X interval of 1 puts a label
        ' under every bar.
        Chart1.ChartAreas(0).AxisY.Maximum = CSng(Maxifromarray1D(iAbs))
        Chart1.ChartAreas(0).AxisX.Interval = Decimal.One
        Chart1.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        'Trace du tableau associé
        If counter > 0 Then
            ' The table is built only when at least one bar was plotted. counter restarts at 0 and
            ' the second pass repeats the same filter and order. Row 0 holds Fdeg and row 1 the
            ' volume.
            DataGridView1.RowCount = 2 : DataGridView1.ColumnCount = counter
            counter = 0
            For Each lacomp In lo_Components
                If lacomp.Checked = True Then
                    If lacomp.Fibre = False Then
                        counter += 1
                        DataGridView1.Rows(0).Cells(counter - 1).Value = lacomp.Fdeg
                        DataGridView1.Rows(1).Cells(counter - 1).Value = lacomp.Volume
                        DataGridView1.Columns(counter - 1).HeaderText = lacomp.Nom
                        DataGridView1.Columns(counter - 1).Width = 45
                    ElseIf lacomp.Miller_Fibre = True Then
                        counter += 1
                        DataGridView1.Rows(0).Cells(counter - 1).Value = lacomp.Fdeg
                        DataGridView1.Rows(1).Cells(counter - 1).Value = lacomp.Volume
                        DataGridView1.Columns(counter - 1).HeaderText = lacomp.Nom
                        DataGridView1.Columns(counter - 1).Width = 45
                    Else
                        counter += 1
                        DataGridView1.Rows(0).Cells(counter - 1).Value = lacomp.Fdeg
                        DataGridView1.Rows(1).Cells(counter - 1).Value = lacomp.Volume
                        DataGridView1.Columns(counter - 1).HeaderText = lacomp.Nom
                        DataGridView1.Columns(counter - 1).Width = 45
                    End If
                End If
            Next
            DataGridView1.Rows(0).HeaderCell.Value = "O. D. F."
            DataGridView1.Rows(1).HeaderCell.Value = "Vol. Frac. (%)"
            DataGridView1.RowHeadersWidth = 100
        End If
    End Sub
    ''' <summary>
    ''' With no orientation checked, only a notice is shown. Otherwise Check_Check syncs the check
    ''' marks first. The EBSD path runs when btn_Mode_EBSD is GreenYellow and the ODF path when
    ''' btn_Mode_ODF is, so both run if both are highlighted. Any exception ends in the dialog
    ''' saying an ODF is needed.
    ''' </summary>
    Private Sub btn_EXE_Click(sender As Object, e As EventArgs) Handles btn_EXE.Click

        Try
            If ListView1.CheckedItems.Count = 0 Then
                MsgBox("Please first check at least one orientation", vbInformation, "A T E X")
            Else
                Check_Check()


                If btn_Mode_EBSD.ForeColor = Color.GreenYellow Then
                    Select Case TORVATRO_TYPE
                        Case "EBSD"
                            If CB_nearest.Checked = True Then
                                ' lemode is 1 when RB_x_in_a is checked and 2 otherwise.
                                Dim lemode As Integer = 2
                                If EBSD_Interface.RB_x_in_a.Checked Then
                                    lemode = 1
                                End If
                                text_comp_ebsd(False, lemode)
                            Else

                                ' Without nearest mode, the pixels of the phase chosen in NUDPhase
                                ' are gathered into an ORLI list, each with weight 1. This first
                                ' pass counts them so the arrays can be sized exactly. With no
                                ' matching pixel, ReDim(−1) yields empty arrays and nbpoint_orli
                                ' becomes 0.
                                Dim n As Integer = 0
                                For ii = 0 To lo_EBSD.NbpixY - 1
                                    For jj = 0 To lo_EBSD.NbpixX - 1
                                        If lo_EBSD.Phase(jj, ii) = NUDPhase.Value Then
                                            n += 1
                                        End If
                                    Next
                                Next
                                Dim phi1__(), phi0__(), phi2__(), volfrac() As Single
                                ReDim phi1__(n - 1)
                                ReDim phi0__(n - 1)
                                ReDim phi2__(n - 1)
                                ReDim volfrac(n - 1)
                                ' n restarts at −1 and is incremented before each write, filling
                                ' indices 0..count−1 with Y as the outer loop and X as the inner
                                ' loop.
                                n = -1
                                For ii = 0 To lo_EBSD.NbpixY - 1
                                    For jj = 0 To lo_EBSD.NbpixX - 1
                                        If lo_EBSD.Phase(jj, ii) = NUDPhase.Value Then
                                            n += 1
                                            phi1__(n) = lo_EBSD.Phi1(jj, ii) : phi0__(n) = lo_EBSD.Phi0(jj, ii) : phi2__(n) = lo_EBSD.Phi2(jj, ii)
                                            volfrac(n) = 1
                                        End If
                                    Next
                                Next
                                Dim lo_orientationlist_tamp As New ORLI
                                lo_orientationlist_tamp.nbpoint_orli = n + 1
                                ReDim lo_orientationlist_tamp.phi1(n), lo_orientationlist_tamp.phi0(n), lo_orientationlist_tamp.phi2(n), lo_orientationlist_tamp.volfrac(n), lo_orientationlist_tamp.C1(n), lo_orientationlist_tamp.C2(n), lo_orientationlist_tamp.C3(n), lo_orientationlist_tamp.C4(n), lo_orientationlist_tamp.C5(n)
                                ' NUDPhase counts from 1 while les_phases is indexed from 0.
                                lo_orientationlist_tamp.laphase = lo_EBSD.les_phases(NUDPhase.Value - 1)
                                lo_orientationlist_tamp.phi1 = phi1__ : lo_orientationlist_tamp.phi0 = phi0__ : lo_orientationlist_tamp.phi2 = phi2__
                                lo_orientationlist_tamp.volfrac = volfrac
                                ' volfrac and C1 to C5 all refer to one array object, because
                                ' assigning an array copies its reference.
                                lo_orientationlist_tamp.C1 = volfrac : lo_orientationlist_tamp.C2 = volfrac : lo_orientationlist_tamp.C3 = volfrac : lo_orientationlist_tamp.C4 = volfrac : lo_orientationlist_tamp.C5 = volfrac
                                Dim lemode As Integer = 2
                                If EBSD_Interface.RB_x_in_a.Checked Then
                                    lemode = 1
                                End If
                                text_comp_orli(False, lo_orientationlist_tamp, lemode)

                            End If


                        Case "ORLI", "VPSC"
                            Dim lemode As Integer = 2
                            If ORIENTATION_LIST.RB_x_in_a.Checked Then
                                lemode = 1
                            End If
                            text_comp_orli(False, lo_ORLI, lemode)
                    End Select
                End If

                If btn_Mode_ODF.ForeColor = Color.GreenYellow Then

                    ' If Texturex_Succes is False after the calculation, the form closes without
                    ' plotting.
                    Routine_EXE()
                    'if it failed
                    If (Not Texturex_Succes) Then
                        Me.Close() : Exit Sub
                    End If
                    plotlegraphcomponents()
                End If
                Chart1.Visible = True
            End If
            Me.Focus()
            Me.TopMost = False

        Catch ex As Exception
            Me.TopMost = False
            Dim Str_concat As String
            Str_concat = "An ODF Is needed In order To calculate the components volume fraction,"
            Str_concat = Str_concat & ControlChars.CrLf & "please run the texture analysis Of the experimental pole figures."
            Dim result As DialogResult
            Dim MSgBoxCustom = New MessageBox(Str_concat, False, False, "echec")
            result = MSgBoxCustom.ShowDialog()
        End Try
    End Sub
End Class

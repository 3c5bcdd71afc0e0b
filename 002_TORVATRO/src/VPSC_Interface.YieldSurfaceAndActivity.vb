' Fills and refreshes the yield-stress chart and grid of the VPSC form. It turns crystal plane
' indices into a unit normal according to the crystal symmetry, and it loads VPSC result files
' from the vpsc subfolder of mypath. init_interface_yieldstress must run before
' update_interface_yieldstress, which writes one point at a time into the four shared YIELD_STRESS
' arrays and rebinds them. read_yieldsurface fills those same arrays from texout.dat in one pass
' and shows them on the Lankford chart and grid. Both displays color the strain-direction pair
' green-yellow and the deviatoric-plane pair orange-red, and scale their axes from the combined
' extremes of both pairs. read_activity turns gamma_dot.dat into per-increment totals of absolute
' activity for each slip or twin family.
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Sub init_interface_yieldstress(nbalpha As Integer)
        Dim fnt As New Drawing.Font("arial", 8)

        ' The series are added under the names "0" and "1" and renamed in the With blocks below,
        ' which reach them by index. Series 0 holds the strain-direction pair and series 1 holds
        ' the deviatoric-plane pair.
        Me.Chart_Yieldstress.Series.Clear()
        Me.Chart_Yieldstress.Series.Add(0)
        Me.Chart_Yieldstress.Series.Add(1)
        With Me.Chart_Yieldstress.Series(0)
            .Name = "Strain"
            .Color = Color.GreenYellow
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            .MarkerColor = Color.GreenYellow
        End With

        With Me.Chart_Yieldstress.Series(1)
            .Name = "Stress"
            .Color = Color.OrangeRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            .MarkerColor = Color.OrangeRed
        End With


        Me.Chart_Yieldstress.ChartAreas(0).AxisY.Title = "Y"
        Me.Chart_Yieldstress.ChartAreas(0).AxisX.Title = "X"
        Me.Chart_Yieldstress.ChartAreas(0).AxisX.TitleFont = fnt
        Me.Chart_Yieldstress.ChartAreas(0).AxisY.TitleFont = fnt
        Me.Chart_Yieldstress.Visible = True

        ' This gives one row per index from 0 to nbalpha. update_interface_yieldstress writes row
        ' alpha-1, so it accepts alpha from 1 to nbalpha+1. The header colors match the series
        ' colors so each column pair can be traced to its chart series.
        DataGridView_Yieldstress.RowCount = nbalpha + 1
        DataGridView_Yieldstress.ColumnCount = 4

        Me.DataGridView_Yieldstress.Columns(0).HeaderCell.Style.BackColor = System.Drawing.Color.GreenYellow
        Me.DataGridView_Yieldstress.Columns(1).HeaderCell.Style.BackColor = System.Drawing.Color.GreenYellow
        Me.DataGridView_Yieldstress.Columns(2).HeaderCell.Style.BackColor = System.Drawing.Color.OrangeRed
        Me.DataGridView_Yieldstress.Columns(3).HeaderCell.Style.BackColor = System.Drawing.Color.OrangeRed

        DataGridView_Yieldstress.Columns(0).HeaderText = "Projection of stress vector along the strain direction X"
        DataGridView_Yieldstress.Columns(0).Width = 90

        DataGridView_Yieldstress.Columns(1).HeaderText = "Projection of stress vector along the strain direction Y"
        DataGridView_Yieldstress.Columns(1).Width = 90

        DataGridView_Yieldstress.Columns(2).HeaderText = "Cartesian components of stress in deviatoric plane X"
        DataGridView_Yieldstress.Columns(2).Width = 90

        DataGridView_Yieldstress.Columns(3).HeaderText = "Cartesian components of stress in deviatoric plane Y"
        DataGridView_Yieldstress.Columns(3).Width = 90

        DataGridView_Yieldstress.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView_Yieldstress.Visible = True

        ' The texture and Lankford panels are hidden and the yield-stress panel is docked to fill
        ' its container.
        Panel_texture_evol.Visible = False
        Panel_Lankford_results.Visible = False
        Panel_Yieldstress_results.Visible = True
        Panel_Yieldstress_results.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' Records one yield point and redraws everything. The YIELD_STRESS arrays must already hold at
    ''' least alpha elements, and init_interface_yieldstress must already have prepared the grid.
    ''' </summary>
    Sub update_interface_yieldstress(ByVal alpha As Integer, ByVal y_s_strain_x As Single, ByVal y_s_strain_y As Single,
                                 ByVal y_s_stress_x As Single, ByVal y_s_stress_y As Single)
        ' alpha is one-based on entry and passed ByVal, so shifting it to a zero-based index
        ' leaves the caller's value unchanged.
        alpha -= 1
        YIELD_STRESS_IN_STRAIN_DIR_X(alpha) = y_s_strain_x
        YIELD_STRESS_IN_STRAIN_DIR_Y(alpha) = y_s_strain_y
        YIELD_STRESS_IN_DEV_PLANE_X(alpha) = y_s_stress_x
        YIELD_STRESS_IN_DEV_PLANE_Y(alpha) = y_s_stress_y



        ' The whole arrays are rebound on each call, so every entry is plotted. Entries not yet
        ' written keep whatever value the arrays already held, and they are also counted in the
        ' extremes below.
        Me.Chart_Yieldstress.Series(0).Points.DataBindXY(YIELD_STRESS_IN_STRAIN_DIR_X, YIELD_STRESS_IN_STRAIN_DIR_Y)
        Me.Chart_Yieldstress.Series(1).Points.DataBindXY(YIELD_STRESS_IN_DEV_PLANE_X, YIELD_STRESS_IN_DEV_PLANE_Y)

        ' Extremes are taken over both pairs so the strain points and the stress points share one
        ' set of axes.
        Dim st_x_min_dev_plane As Single = Minifromarray1D(YIELD_STRESS_IN_DEV_PLANE_X)
        Dim st_y_min_dev_plane As Single = Minifromarray1D(YIELD_STRESS_IN_DEV_PLANE_Y)
        Dim st_x_max_dev_plane As Single = Maxifromarray1D(YIELD_STRESS_IN_DEV_PLANE_X)
        Dim st_y_max_dev_plane As Single = Maxifromarray1D(YIELD_STRESS_IN_DEV_PLANE_Y)

        Dim st_x_min_stratin_dir As Single = Minifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_X)
        Dim st_y_min_stratin_dir As Single = Minifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_Y)
        Dim st_x_max_stratin_dir As Single = Maxifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_X)
        Dim st_y_max_stratin_dir As Single = Maxifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_Y)

        ' Bounds are widened by 10 percent and rounded to one decimal. For example, X extremes of
        ' -1.0 and 2.0 give an axis from -1.1 to 2.2.
        Me.Chart_Yieldstress.ChartAreas(0).AxisX.Minimum = Math.Round(Math.Min(st_x_min_dev_plane, st_x_min_stratin_dir) * 1.1, 1)
        Me.Chart_Yieldstress.ChartAreas(0).AxisX.Maximum = Math.Round(Math.Max(st_x_max_dev_plane, st_x_max_stratin_dir) * 1.1, 1)

        Me.Chart_Yieldstress.ChartAreas(0).AxisY.Minimum = Math.Round(Math.Min(st_y_min_dev_plane, st_y_min_stratin_dir) * 1.1, 1)
        Me.Chart_Yieldstress.ChartAreas(0).AxisY.Maximum = Math.Round(Math.Max(st_y_max_dev_plane, st_y_max_stratin_dir) * 1.1, 1)

        ' The tick interval is one tenth of the scaled maximum minus the scaled minimum, rounded
        ' to one decimal.
        Me.Chart_Yieldstress.ChartAreas(0).AxisX.Interval = Math.Round(((Math.Max(st_x_max_dev_plane, st_x_max_stratin_dir) * 1.1) - (Math.Min(st_x_min_dev_plane, st_x_min_stratin_dir) * 1.1)) / 10, 1)
        ' Y follows the same rule as X. With the X example above, the interval is (2.2 - (-1.1)) /
        ' 10 = 0.33, shown as 0.3 after rounding.
        Me.Chart_Yieldstress.ChartAreas(0).AxisY.Interval = Math.Round(((Math.Max(st_y_max_dev_plane, st_y_max_stratin_dir) * 1.1) - (Math.Min(st_y_min_dev_plane, st_y_min_stratin_dir) * 1.1)) / 10, 1)

        ' Only the row for this alpha is written, and earlier rows keep the values from previous
        ' calls.
        DataGridView_Yieldstress.Rows(alpha).Cells(0).Value = YIELD_STRESS_IN_STRAIN_DIR_X(alpha)
        DataGridView_Yieldstress.Rows(alpha).Cells(1).Value = YIELD_STRESS_IN_STRAIN_DIR_Y(alpha)
        DataGridView_Yieldstress.Rows(alpha).Cells(2).Value = YIELD_STRESS_IN_DEV_PLANE_X(alpha)
        DataGridView_Yieldstress.Rows(alpha).Cells(3).Value = YIELD_STRESS_IN_DEV_PLANE_Y(alpha)

        ' Processes pending window messages so the chart and grid repaint while the caller is
        ' still running its loop over points.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Turns the plane indices (ph, pk, pl) into a unit vector after rescaling them by the cell
    ''' lengths aa, bb, cc and the angles ang1 to ang3, as chosen by lasym. The angles go to
    ''' Math.Sin and Math.Cos, so they must be in radians. The indices are ByVal, so the caller's
    ''' values are unchanged.
    ''' </summary>
    Function calculnormal_vpsc(lasym As String, _
                                    ph As Single, pk As Single, pl As Single, _
                                    aa As Single, bb As Single, cc As Single, _
                                    ang1 As Single, ang2 As Single, ang3 As Single, _
                                    Conv_Hexa As Integer) As VecteurIndexation
        Dim c1, b1, a1, normp As Single
        Dim we, wf, wg, d1, d2, d3 As Single
        Dim a0 As Single

        ' Cubic and Trigonal keep the indices as given and only normalize them below. Any unlisted
        ' symmetry name shows a message and then also falls through to plain normalization of the
        ' raw indices.
        Select Case lasym
            Case "Cubic", "Trigonal"

            ' Conv_Hexa selects one of two mappings of the indices onto orthogonal axes. For (1,
            ' 0, 0) with Conv_Hexa = 1, the result is (0, 2/sqrt(3), 0), normalized to (0, 1, 0).
            ' Any other Conv_Hexa gives (1/sqrt(3), 1, 0), normalized to about (0.5, 0.866, 0).
            ' Both mappings scale the third index by aa/cc.
            Case "Hexagonal"
                ' The incoming indices are saved first because ph and pk are overwritten while
                ' their old values are still needed.
                a0 = ph
                b1 = pk
                c1 = pl
                If (Conv_Hexa = 1) Then
                    ph = b1
                    pk = (2 * a0 + b1) / Math.Sqrt(3)
                    pl = c1 * aa / cc
                Else
                    ph = (a0 + 2 * b1) / Math.Sqrt(3)
                    pk = a0
                    pl = c1 * aa / cc
                End If

            Case "Tetragonal"

                ' Each index is divided by its own cell length, and Orthorhombic below applies the
                ' same rule.
                ph = ph / aa
                pk = pk / bb
                pl = pl / cc

            Case "Orthorhombic"

                ph = ph / aa
                pk = pk / bb
                pl = pl / cc

            Case "Monoclinic"

                a1 = ph
                b1 = pk
                c1 = pl

                ' Here pk is divided by cc and pl by bb, the reverse of the Tetragonal pairing.
                ' The first two indices are also divided by sin(ang2).
                ph = a1 / aa / Math.Sin(ang2)
                pk = b1 / cc / Math.Sin(ang2)
                pl = c1 / bb

            Case "Triclinic"

                ' we, wf and wg come from the three cell angles by the spherical cosine rule. d1
                ' to d3 combine them with the cell lengths into one scale factor per index.
                ' Math.Acos returns NaN when its argument leaves [-1, 1], and that NaN then
                ' carries into the normal.
                we = Math.Acos((Math.Cos(ang3) * Math.Cos(ang2) - Math.Cos(ang1)) / Math.Sin(ang3) / Math.Sin(ang2))
                wf = Math.Acos((Math.Cos(ang1) * Math.Cos(ang3) - Math.Cos(ang2)) / Math.Sin(ang1) / Math.Sin(ang3))
                wg = Math.Acos((Math.Cos(ang2) * Math.Cos(ang1) - Math.Cos(ang3)) / Math.Sin(ang2) / Math.Sin(ang1))
                d1 = 1 / aa / Math.Sin(ang2) / Math.Sin(wg)
                d2 = 1 / bb / Math.Sin(ang3) / Math.Sin(we)
                d3 = 1 / cc / Math.Sin(ang1) / Math.Sin(wf)

                ph = ph * d1
                pk = pk * d2
                pl = pl * d3
            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", vbInformation, "A T E X - Info")
        End Select

        ' A zero vector, such as indices (0, 0, 0), cannot be normalized, so the result falls back
        ' to the X axis (1, 0, 0).
        normp = Math.Sqrt(ph * ph + pk * pk + pl * pl)

        If normp = 0 Then
            calculnormal_vpsc.x = 1.0
            calculnormal_vpsc.y = 0.0
            calculnormal_vpsc.z = 0.0
        Else
            calculnormal_vpsc.x = ph / normp
            calculnormal_vpsc.y = pk / normp
            calculnormal_vpsc.z = pl / normp
        End If
    End Function

    ''' <summary>
    ''' Sums the absolute system rates read from gamma_dot.dat into tab_activ_tot_fam, with one
    ''' total per increment and per family, and adds everything into cumul.
    ''' </summary>
    Private Sub read_activity()
        Dim ligne As String()
        Dim i, j, k As Integer
        Dim idebs, ifins As Integer
        Dim nb_incremts, nb_orientations, nbtot_fam As Integer
        Dim cumul As Single
        Dim tab_result_DGM(,,) As Single
        Dim tab_activ_tot_fam(,) As Single

        ' The number of orientation lines per increment comes from lo_ORLI, so nothing is read
        ' without it.
        If lo_ORLI Is Nothing Then Exit Sub
        ' The file must hold two header lines followed by NUD_nbincrem.Value blocks of
        ' nbpoint_orli lines each. On a shorter file, ReadLine returns Nothing and the Split call
        ' fails.
        Using xt As New IO.StreamReader(mypath & "\vpsc" & "\gamma_dot.dat")
        nb_incremts = NUD_nbincrem.Value
        nb_orientations = lo_ORLI.nbpoint_orli
        ReDim tab_result_DGM(nb_incremts - 1, nb_orientations - 1, nb_tot_SS_and_TW - 1)
        xt.ReadLine()
        xt.ReadLine()
        ''Lecture du fichier GAMMA_DOT.dat.
        For i = 0 To nb_incremts - 1
            For j = 0 To nb_orientations - 1
                ' Empty entries are dropped so runs of spaces act as one separator. Fields from
                ' index 3 onward give one value per slip or twin system, and each is converted
                ' from text to Single by implicit conversion.
                ligne = xt.ReadLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                'Stockage dans une matrice reformattée
                For k = 0 To nb_tot_SS_and_TW - 1
                    tab_result_DGM(i, j, k) = ligne(k + 3)
                Next
            Next
        Next
        End Using
        ''Actualisation de l'activite: calcul de l'activite par incremt pour chaque famille
        nbtot_fam = tab_nb_slip_fam.Length
        ReDim tab_activ_tot_fam(nb_incremts - 1, nbtot_fam - 1)
        idebs = 0
        For i = 0 To nb_incremts - 1
            idebs = 0
            For j = 0 To nbtot_fam - 1
                ifins = idebs + tab_nb_slip_fam(j) - 1
                For k = idebs To ifins
                    ' Absolute values are summed so that positive and negative shear rates both
                    ' count as activity, added over every orientation.
                    For m = 0 To nb_orientations - 1
                        tab_activ_tot_fam(i, j) += Math.Abs(tab_result_DGM(i, m, k))
                    Next
                Next
                idebs += tab_nb_slip_fam(j)
            Next
        Next
        ' cumul accumulates the activity of all families over all increments.
        cumul = 0
        For i = 0 To nb_incremts - 1
            For j = 0 To nbtot_fam - 1
                cumul = cumul + tab_activ_tot_fam(i, j)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Loads yield-surface points from texout.dat into the four shared YIELD_STRESS arrays. It then
    ''' shows them on the Lankford chart and grid with the same colors and axis scaling as the
    ''' yield-stress display.
    ''' </summary>
    Private Sub read_yieldsurface()
        'Read 'texout.dat'
        Dim fich_stress As New IO.StreamReader(mypath & "\vpsc" & "\texout.dat")
        Dim stress_str As String
        Dim coord() As String
        Dim on_continue As Boolean = True

        ' The first line is a header and is discarded.
        stress_str = fich_stress.ReadLine

        ' nb_points holds the last filled index, so it starts at -1 and ends as the point count
        ' minus one.
        Dim nb_points As Integer = -1

        Try
        Do While on_continue = True
            stress_str = fich_stress.ReadLine
            ' At end of file ReadLine returns Nothing, which VB compares as equal to an empty
            ' string, so this also ends the loop.
            If stress_str = "" Then Exit Do
            coord = stress_str.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' A line with exactly five fields marks the end of the point list.
            If coord.Length = 5 Then Exit Do

            nb_points += 1

            ' Each point grows all four arrays by one and keeps the earlier entries. A line with
            ' fewer than four fields throws, and the Finally block still closes the file.
            ReDim Preserve YIELD_STRESS_IN_STRAIN_DIR_X(nb_points)
            ReDim Preserve YIELD_STRESS_IN_STRAIN_DIR_Y(nb_points)
            ReDim Preserve YIELD_STRESS_IN_DEV_PLANE_X(nb_points)
            ReDim Preserve YIELD_STRESS_IN_DEV_PLANE_Y(nb_points)

            YIELD_STRESS_IN_STRAIN_DIR_X(nb_points) = coord(0)
            YIELD_STRESS_IN_STRAIN_DIR_Y(nb_points) = coord(1)

            YIELD_STRESS_IN_DEV_PLANE_X(nb_points) = coord(2)
            YIELD_STRESS_IN_DEV_PLANE_Y(nb_points) = coord(3)

        Loop

        Finally
            fich_stress.Close()
        End Try

        Dim fnt As New Drawing.Font("arial", 8)

        ' Series 0 is bound before it is renamed, and its points stay with the series across the
        ' rename.
        Me.Chart_Lankford.Series.Clear()
        Me.Chart_Lankford.Series.Add(0)
        Me.Chart_Lankford.Series.Add(1)

        Me.Chart_Lankford.Series(0).Points.DataBindXY(YIELD_STRESS_IN_STRAIN_DIR_X, YIELD_STRESS_IN_STRAIN_DIR_Y)

        With Me.Chart_Lankford.Series(0)
            .Name = "Strain"
            .Color = Color.GreenYellow
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            .MarkerColor = Color.GreenYellow
        End With

        Me.Chart_Lankford.Series(1).Points.DataBindXY(YIELD_STRESS_IN_DEV_PLANE_X, YIELD_STRESS_IN_DEV_PLANE_Y)

        With Me.Chart_Lankford.Series(1)
            .Name = "Stress"
            .Color = Color.OrangeRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            .MarkerColor = Color.OrangeRed
        End With

        Dim st_x_min_dev_plane As Single = Minifromarray1D(YIELD_STRESS_IN_DEV_PLANE_X)
        Dim st_y_min_dev_plane As Single = Minifromarray1D(YIELD_STRESS_IN_DEV_PLANE_Y)
        Dim st_x_max_dev_plane As Single = Maxifromarray1D(YIELD_STRESS_IN_DEV_PLANE_X)
        Dim st_y_max_dev_plane As Single = Maxifromarray1D(YIELD_STRESS_IN_DEV_PLANE_Y)

        Dim st_x_min_stratin_dir As Single = Minifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_X)
        Dim st_y_min_stratin_dir As Single = Minifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_Y)
        Dim st_x_max_stratin_dir As Single = Maxifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_X)
        Dim st_y_max_stratin_dir As Single = Maxifromarray1D(YIELD_STRESS_IN_STRAIN_DIR_Y)

        Me.Chart_Lankford.ChartAreas(0).AxisX.Minimum = Math.Round(Math.Min(st_x_min_dev_plane, st_x_min_stratin_dir) * 1.1, 1)
        Me.Chart_Lankford.ChartAreas(0).AxisX.Maximum = Math.Round(Math.Max(st_x_max_dev_plane, st_x_max_stratin_dir) * 1.1, 1)

        Me.Chart_Lankford.ChartAreas(0).AxisY.Minimum = Math.Round(Math.Min(st_y_min_dev_plane, st_y_min_stratin_dir) * 1.1, 1)
        Me.Chart_Lankford.ChartAreas(0).AxisY.Maximum = Math.Round(Math.Max(st_y_max_dev_plane, st_y_max_stratin_dir) * 1.1, 1)

        Me.Chart_Lankford.ChartAreas(0).AxisX.Interval = Math.Round(((Math.Max(st_x_max_dev_plane, st_x_max_stratin_dir) * 1.1) - (Math.Min(st_x_min_dev_plane, st_x_min_stratin_dir) * 1.1)) / 10, 1)
        Me.Chart_Lankford.ChartAreas(0).AxisY.Interval = Math.Round(((Math.Max(st_y_max_dev_plane, st_y_max_stratin_dir) * 1.1) - (Math.Min(st_y_min_dev_plane, st_y_min_stratin_dir) * 1.1)) / 10, 1)

        ' The R-value labels are hidden while this panel shows yield-surface data.
        Me.lbl_Normal_R_value.Visible = False
        Me.lbl_Planar_R_value.Visible = False
        Me.lbl_Normal_R.Visible = False
        Me.lbl_Planar_R.Visible = False

        Me.Chart_Lankford.ChartAreas(0).AxisY.Title = "Y"
        Me.Chart_Lankford.ChartAreas(0).AxisX.Title = "X"
        Me.Chart_Lankford.ChartAreas(0).AxisX.TitleFont = fnt
        Me.Chart_Lankford.ChartAreas(0).AxisY.TitleFont = fnt
        Me.Chart_Lankford.Visible = True

        ' Setting RowCount to nb_points + 1 gives one row per point, or zero rows when no point
        ' was read.
        DataGridView_Lankford.RowCount = nb_points + 1
        DataGridView_Lankford.ColumnCount = 4

        Me.DataGridView_Lankford.Columns(0).HeaderCell.Style.BackColor = System.Drawing.Color.GreenYellow
        Me.DataGridView_Lankford.Columns(1).HeaderCell.Style.BackColor = System.Drawing.Color.GreenYellow
        Me.DataGridView_Lankford.Columns(2).HeaderCell.Style.BackColor = System.Drawing.Color.OrangeRed
        Me.DataGridView_Lankford.Columns(3).HeaderCell.Style.BackColor = System.Drawing.Color.OrangeRed

        DataGridView_Lankford.Columns(0).HeaderText = "Projection of stress vector along the strain direction X"
        DataGridView_Lankford.Columns(0).Width = 90

        DataGridView_Lankford.Columns(1).HeaderText = "Projection of stress vector along the strain direction Y"
        DataGridView_Lankford.Columns(1).Width = 90

        DataGridView_Lankford.Columns(2).HeaderText = "Cartesian components of stress in deviatoric plane X"
        DataGridView_Lankford.Columns(2).Width = 90

        DataGridView_Lankford.Columns(3).HeaderText = "Cartesian components of stress in deviatoric plane Y"
        DataGridView_Lankford.Columns(3).Width = 90

        For i = 0 To nb_points
            DataGridView_Lankford.Rows(i).Cells(0).Value = YIELD_STRESS_IN_STRAIN_DIR_X(i)
            DataGridView_Lankford.Rows(i).Cells(1).Value = YIELD_STRESS_IN_STRAIN_DIR_Y(i)
            DataGridView_Lankford.Rows(i).Cells(2).Value = YIELD_STRESS_IN_DEV_PLANE_X(i)
            DataGridView_Lankford.Rows(i).Cells(3).Value = YIELD_STRESS_IN_DEV_PLANE_Y(i)
        Next
        DataGridView_Lankford.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView_Lankford.Visible = True

        Me.Panel_simu_evol.Visible = False
        Me.Panel_Lankford_results.Visible = True
        ' Panel_simu_evol is hidden, and the results panel is placed at a fixed position instead
        ' of being docked.
        Me.Panel_Lankford_results.Location = New System.Drawing.Point(614, 30)


    End Sub

    Private Sub read_strain_stress()
    End Sub

End Class

' Prepares the texture-evolution view of the form before results are filled in. It rebuilds four
' charts: per-component activity, Taylor factor with plastic spin and omegas, velocity gradient,
' and stress components. It also sizes and labels the output grid, then shows the texture panel in
' place of the Lankford and yield-stress panels. Chart series and grid columns take colors from
' labels_clusters_couleurs, restarting at index 0 for each group of quantities, so a quantity's
' grid header matches its chart marker. It reads nbcomp, nbstep_VPSC and the
' PRM_comp_uvw/PRM_comp_hkl arrays, so those must be set before the call.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    Sub init_interface_texture_evolution(nbinc As Integer)

        ' One legend font is shared by all four chart legends below.
        Dim font_legend As New Font("Arial", 8)
        Dim font_axes As New Font("Arial", 10)

        '''' redimension charts
        Chart_activite.Series.Clear()

        ' Reused as a palette index that restarts at -1 before each grid column group, so the
        ' first column in each group gets color 0.
        Dim i_cl As Integer
        ' Each series is created under its integer index as a temporary name and then renamed;
        ' Series.Clear above keeps a repeated call from adding a duplicate name, which the chart
        ' collection rejects with an exception.
        For i As Integer = 0 To nbcomp - 1
            Chart_activite.Series.Add(i)
            ' The name reads as "[u v w](h k l)", for example "[1 1 2](1 1 1)"; two components
            ' with identical indices would give a duplicate series name, which the chart rejects.
            Chart_activite.Series(i).Name = "[" + PRM_comp_uvw(0, i).ToString + " " + PRM_comp_uvw(1, i).ToString + " " + PRM_comp_uvw(2, i).ToString + "](" + PRM_comp_hkl(0, i).ToString + " " + PRM_comp_hkl(1, i).ToString + " " + PRM_comp_hkl(2, i).ToString + ")"
            Chart_activite.Series(i).Color = labels_clusters_couleurs(i)
            ' StackedArea100 scales each X point so the stacked component values fill 100%,
            ' matching the "Activities (%)" axis title.
            Chart_activite.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.StackedArea100
            Chart_activite.Series(i).MarkerStyle = MarkerStyle.Circle
            Chart_activite.Series(i).MarkerColor = labels_clusters_couleurs(i)
        Next

        ' stacked area chart legend
        Chart_activite.Legends.Clear()
        ' Each chart's legend gets the same dark background, blue text and bottom docking.
        Chart_activite.Legends.Add(0)
        Chart_activite.Legends(0).Font = font_legend
        Chart_activite.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        Chart_activite.Legends(0).ForeColor = Color.DodgerBlue
        Chart_activite.Legends(0).TitleForeColor = Color.DodgerBlue
        Chart_activite.Legends(0).Docking = Docking.Bottom

        'stacked area chart axis titles
        Chart_activite.ChartAreas(0).AxisY.Title = "Activities (%)"
        Chart_activite.ChartAreas(0).AxisX.Title = "von Mises Strain"

        Chart_activite.Visible = True
        '''' taylor factor/plastic spin chart dimension
        Chart_Taylor_PlasPower.Series.Clear()
        ' Five series are created; the names below fix their order as Taylor factor, plastic spin
        ' and then the three omegas.
        For i As Integer = 0 To 4
            Chart_Taylor_PlasPower.Series.Add(i)
            Chart_Taylor_PlasPower.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Point
            Chart_Taylor_PlasPower.Series(i).MarkerStyle = MarkerStyle.Circle
        Next
        Chart_Taylor_PlasPower.Series(0).Name = "Taylor Factor"
        Chart_Taylor_PlasPower.Series(1).Name = "Plastic Spin"
        Chart_Taylor_PlasPower.Series(2).Name = "Omega 1"
        Chart_Taylor_PlasPower.Series(3).Name = "Omega 2"
        Chart_Taylor_PlasPower.Series(4).Name = "Omega 3"

        ' The three omega series are plotted against the secondary Y axis titled "Omega i", and
        ' the other two against the primary axis.
        Chart_Taylor_PlasPower.Series(2).YAxisType = AxisType.Secondary
        Chart_Taylor_PlasPower.Series(3).YAxisType = AxisType.Secondary
        Chart_Taylor_PlasPower.Series(4).YAxisType = AxisType.Secondary

        ' taylor factor/plastic spin chart axis titles
        Chart_Taylor_PlasPower.ChartAreas(0).AxisY.Title = "Taylor Fact./Plast. Spin"
        Chart_Taylor_PlasPower.ChartAreas(0).AxisY2.Title = "Omega i"
        Chart_Taylor_PlasPower.ChartAreas(0).AxisX.Title = "von Mises Strain"

        ' line colors
        For i As Integer = 0 To Chart_Taylor_PlasPower.Series.Count - 1
            ' Indices 0 to 4 here need at least five palette entries.
            Chart_Taylor_PlasPower.Series(i).MarkerColor = labels_clusters_couleurs(i)
        Next

        ' line chart legend
        Chart_Taylor_PlasPower.Legends.Clear()
        Chart_Taylor_PlasPower.Legends.Add(0)
        Chart_Taylor_PlasPower.Legends(0).Font = font_legend
        Chart_Taylor_PlasPower.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        Chart_Taylor_PlasPower.Legends(0).ForeColor = Color.DodgerBlue
        Chart_Taylor_PlasPower.Legends(0).TitleForeColor = Color.DodgerBlue
        Chart_Taylor_PlasPower.Legends(0).Docking = Docking.Bottom


        '''' velocity gradient chart dimension
        Chart_Velocity_Gradient.Series.Clear()
        ' Nine series, one per velocity gradient component, named row by row from L11 to L33.
        For i As Integer = 0 To 8
            Chart_Velocity_Gradient.Series.Add(i)
            Chart_Velocity_Gradient.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Point
            Chart_Velocity_Gradient.Series(i).MarkerStyle = MarkerStyle.Circle
        Next
        Chart_Velocity_Gradient.Series(0).Name = "L11"
        Chart_Velocity_Gradient.Series(1).Name = "L12"
        Chart_Velocity_Gradient.Series(2).Name = "L13"
        Chart_Velocity_Gradient.Series(3).Name = "L21"
        Chart_Velocity_Gradient.Series(4).Name = "L22"
        Chart_Velocity_Gradient.Series(5).Name = "L23"
        Chart_Velocity_Gradient.Series(6).Name = "L31"
        Chart_Velocity_Gradient.Series(7).Name = "L32"
        Chart_Velocity_Gradient.Series(8).Name = "L33"

        ' line chart axis titles
        Chart_Velocity_Gradient.ChartAreas(0).AxisY.Title = "Velocity Grad. [S" + _minus_sup + _1_sup + "]"
        Chart_Velocity_Gradient.ChartAreas(0).AxisX.Title = "von Mises Strain"

        ' line colors
        For i As Integer = 0 To Chart_Velocity_Gradient.Series.Count - 1
            ' Indices 0 to 8 here need the palette to hold at least nine colors.
            Chart_Velocity_Gradient.Series(i).MarkerColor = labels_clusters_couleurs(i)
        Next

        ' line chart legend
        Chart_Velocity_Gradient.Legends.Clear()
        Chart_Velocity_Gradient.Legends.Add(0)
        Chart_Velocity_Gradient.Legends(0).Font = font_legend
        Chart_Velocity_Gradient.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        Chart_Velocity_Gradient.Legends(0).ForeColor = Color.DodgerBlue
        Chart_Velocity_Gradient.Legends(0).TitleForeColor = Color.DodgerBlue
        Chart_Velocity_Gradient.Legends(0).Docking = Docking.Bottom


        '''' strain stress chart dimensions
        Chart_strain_stress.Series.Clear()
        ' Six stress series in the order S11, S22, S33, S12, S31, S23, the same order as grid
        ' columns 1 to 6.
        For i As Integer = 0 To 5
            Chart_strain_stress.Series.Add(i)
            Chart_strain_stress.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Point
            Chart_strain_stress.Series(i).MarkerStyle = MarkerStyle.Circle
        Next
        Chart_strain_stress.Series(0).Name = "S11"
        Chart_strain_stress.Series(1).Name = "S22"
        Chart_strain_stress.Series(2).Name = "S33"
        Chart_strain_stress.Series(3).Name = "S12"
        Chart_strain_stress.Series(4).Name = "S31"
        Chart_strain_stress.Series(5).Name = "S23"
        ' line colors
        For i As Integer = 0 To Chart_strain_stress.Series.Count - 1
            Chart_strain_stress.Series(i).MarkerColor = labels_clusters_couleurs(i)
        Next
        ' line chart legend
        Chart_strain_stress.Legends.Clear()
        Chart_strain_stress.Legends.Add(0)
        Chart_strain_stress.Legends(0).Font = font_legend
        Chart_strain_stress.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        Chart_strain_stress.Legends(0).ForeColor = Color.DodgerBlue
        Chart_strain_stress.Legends(0).TitleForeColor = Color.DodgerBlue
        Chart_strain_stress.Legends(0).Docking = Docking.Bottom
        ' line chart axis titles
        Chart_strain_stress.ChartAreas(0).AxisY.Title = "Stress Components"
        Chart_strain_stress.ChartAreas(0).AxisX.Title = "von Mises Strain"

        Chart_strain_stress.Visible = True

        ''''redimension output's datagridview
        DataGridView_strain_stress.RowCount = nbstep_VPSC + 1
        ' Grid layout: column 0 is strain, 1–6 stress, 7 Taylor factor, 8 plastic spin, 9–11
        ' omegas, 12–20 velocity gradient and 21 onward one per component. For example, nbcomp = 3
        ' gives 24 columns with components in 21, 22 and 23.
        DataGridView_strain_stress.ColumnCount = 21 + nbcomp
        ' The strain column gets a fixed grey header, not a palette color.
        DataGridView_strain_stress.Columns(0).HeaderCell.Style.BackColor = Color.FromArgb(255, 98, 106, 114)

        ' Colors columns 1 to 6 from palette indices 0 to 5, because the stress chart holds six
        ' series.
        For i As Integer = 0 To Chart_strain_stress.Series.Count - 1
            DataGridView_strain_stress.Columns(i + 1).HeaderCell.Style.BackColor = labels_clusters_couleurs(i)
        Next

        DataGridView_strain_stress.Columns(0).HeaderText = "Str"
        DataGridView_strain_stress.Columns(0).Width = 45
        DataGridView_strain_stress.Columns(1).HeaderText = "S11"
        DataGridView_strain_stress.Columns(1).Width = 45
        DataGridView_strain_stress.Columns(2).HeaderText = "S22"
        DataGridView_strain_stress.Columns(2).Width = 45
        DataGridView_strain_stress.Columns(3).HeaderText = "S33"
        DataGridView_strain_stress.Columns(3).Width = 45
        DataGridView_strain_stress.Columns(4).HeaderText = "S12"
        DataGridView_strain_stress.Columns(4).Width = 45
        DataGridView_strain_stress.Columns(5).HeaderText = "S31"
        DataGridView_strain_stress.Columns(5).Width = 45
        DataGridView_strain_stress.Columns(6).HeaderText = "S23"
        DataGridView_strain_stress.Columns(6).Width = 45

        i_cl = -1
        ' Columns 1–6 take palette indices 0–5, the same colors as the S11–S23 stress series.
        For i As Integer = 1 To 6
            i_cl = i_cl + 1
            DataGridView_strain_stress.Columns(i).HeaderCell.Style.BackColor = labels_clusters_couleurs(i_cl)
        Next

        DataGridView_strain_stress.Columns(7).HeaderText = "Taylor Factor"
        DataGridView_strain_stress.Columns(7).Width = 45
        DataGridView_strain_stress.Columns(8).HeaderText = "Plastic Spin"
        DataGridView_strain_stress.Columns(8).Width = 45
        DataGridView_strain_stress.Columns(9).HeaderText = _omega + _1_sub
        DataGridView_strain_stress.Columns(9).Width = 45
        DataGridView_strain_stress.Columns(10).HeaderText = _omega + _2_sub
        DataGridView_strain_stress.Columns(10).Width = 45
        DataGridView_strain_stress.Columns(11).HeaderText = _omega + _3_sub
        DataGridView_strain_stress.Columns(11).Width = 45

        i_cl = -1
        ' Columns 7–11 take indices 0–4, the same colors as the Taylor, spin and omega series
        ' markers.
        For i As Integer = 7 To 11
            i_cl = i_cl + 1
            DataGridView_strain_stress.Columns(i).HeaderCell.Style.BackColor = labels_clusters_couleurs(i_cl)
        Next

        DataGridView_strain_stress.Columns(12).HeaderText = "L" + _11_sub
        DataGridView_strain_stress.Columns(12).Width = 45
        DataGridView_strain_stress.Columns(13).HeaderText = "L" + _12_sub
        DataGridView_strain_stress.Columns(13).Width = 45
        DataGridView_strain_stress.Columns(14).HeaderText = "L" + _13_sub
        DataGridView_strain_stress.Columns(14).Width = 45
        DataGridView_strain_stress.Columns(15).HeaderText = "L" + _21_sub
        DataGridView_strain_stress.Columns(15).Width = 45
        DataGridView_strain_stress.Columns(16).HeaderText = "L" + _22_sub
        DataGridView_strain_stress.Columns(16).Width = 45
        DataGridView_strain_stress.Columns(17).HeaderText = "L" + _23_sub
        DataGridView_strain_stress.Columns(17).Width = 45
        DataGridView_strain_stress.Columns(18).HeaderText = "L" + _31_sub
        DataGridView_strain_stress.Columns(18).Width = 45
        DataGridView_strain_stress.Columns(19).HeaderText = "L" + _32_sub
        DataGridView_strain_stress.Columns(19).Width = 45
        DataGridView_strain_stress.Columns(20).HeaderText = "L" + _33_sub
        DataGridView_strain_stress.Columns(20).Width = 45

        i_cl = -1
        ' Columns 12–20 take indices 0–8, the same colors as the L11–L33 velocity series.
        For i As Integer = 12 To 20
            i_cl = i_cl + 1
            DataGridView_strain_stress.Columns(i).HeaderCell.Style.BackColor = labels_clusters_couleurs(i_cl)
        Next

        i_cl = -1
        ' The loop runs nbcomp times and does nothing when nbcomp is 0; i_cl walks components 0 to
        ' nbcomp-1 and gives each column the color of its activity chart series.
        For i_comp As Integer = 21 To 21 + nbcomp - 1
            i_cl = i_cl + 1
            DataGridView_strain_stress.Columns(i_comp).HeaderCell.Style.BackColor = labels_clusters_couleurs(i_cl)
            ' vbCrLf splits the header into a direction line and a plane line, which is why these
            ' columns are 80 wide instead of 45.
            DataGridView_strain_stress.Columns(i_comp).HeaderText = "[" + PRM_comp_uvw(0, i_cl).ToString + " " + PRM_comp_uvw(1, i_cl).ToString + " " + PRM_comp_uvw(2, i_cl).ToString + "]" + vbCrLf + "(" + PRM_comp_hkl(0, i_cl).ToString + " " + PRM_comp_hkl(1, i_cl).ToString + " " + PRM_comp_hkl(2, i_cl).ToString + ")"
            DataGridView_strain_stress.Columns(i_comp).Width = 80
        Next

        DataGridView_strain_stress.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ''''dimension texture evolution panels
        Panel_texture_evol.Visible = True
        ' Only one results panel is visible at a time, so the Lankford and yield-stress panels are
        ' hidden.
        Panel_Lankford_results.Visible = False
        Panel_Yieldstress_results.Visible = False
        ' Fill docking lets the texture panel take the whole client area left by other docked
        ' controls.
        Panel_texture_evol.Dock = DockStyle.Fill

    End Sub

End Class

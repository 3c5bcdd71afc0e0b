' Plots the volume fraction of each checked component in ListView_compo_ebsd as a cylinder-style
' column chart, then copies the same values into a one-row DataGridView and into COMPO_name and
' COMPO_pourcent. volfracideal is read by checked position, so its order must match CheckedItems.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form


    Private Sub plotlegraphcomponents()

        Chart1.Series.Clear()
        Chart1.Legends.Clear()
        Chart1.Series.Add(0)
        Chart1.ChartAreas(0).AxisY.Title = "Volume Fraction (%)"
        Chart1.Series(0).IsValueShownAsLabel = True
        ' Both arrays have Count+1 slots; index 0 stays zero and values start at index 1.
        Dim volfrac_adjustedtotensi(ListView_compo_ebsd.CheckedItems.Count()) As Single
        Dim volfrac_modified(ListView_compo_ebsd.CheckedItems.Count()) As Single
        Dim i As Integer = 0
        For Each item As ListViewItem In ListView_compo_ebsd.CheckedItems

            i += 1

            ' i runs from 1, so the third checked item reads volfracideal(2) and sets point 2.
            volfrac_adjustedtotensi(i) = volfracideal(i - 1)
            Chart1.Series(0).Points.AddY(volfrac_adjustedtotensi(i))
            ' Colour and name use item.Index, the row in the full list, not the checked position.
            Chart1.Series(0).Points.ElementAt(i - 1).Color = PRM_comp_color(item.Index)
            Chart1.Series(0).Points.Item(i - 1).AxisLabel = PRM_comp_name(item.Index)
            ' The label rounds to two decimals, so 33.3333 shows as 33.33.
            Chart1.Series(0).Points.Item(i - 1).Label = Math.Round(volfracideal(i - 1), 2).ToString
        Next
        Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
        Chart1.ChartAreas(0).AxisY.Maximum = Maxifromarray1D(volfrac_adjustedtotensi)
        Chart1.ChartAreas(0).AxisX.Interval = System.Convert.ToDouble(Math.Round((1D), 0))
        Chart1.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        Chart1.Visible = True
        ' With nothing checked, the grid and COMPO arrays are left unchanged.
        If i > 0 Then

            DataGridView1.RowCount = 1
            DataGridView1.ColumnCount = i
            i = 0
            For Each item As ListViewItem In ListView_compo_ebsd.CheckedItems
                i += 1
                DataGridView1.Rows(0).Cells(i - 1).Value = volfracideal(i - 1)
                DataGridView1.Columns(i - 1).HeaderText = PRM_comp_name(item.Index)
                DataGridView1.Columns(i - 1).Width = 45

                COMPO_name(i - 1) = PRM_comp_name(item.Index)
                COMPO_pourcent(i - 1) = volfracideal(i - 1)
            Next

            Dim row0 As DataGridViewRow = CType(DataGridView1.Rows(0), DataGridViewRow)

            row0.HeaderCell.Value = "Vol. Frac. (%)"
            DataGridView1.RowHeadersWidth = 100
        End If
    End Sub
End Class

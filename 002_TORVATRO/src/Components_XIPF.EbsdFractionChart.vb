' Draws the volume fractions of the checked components as a cylinder bar chart and copies them
' into a one-row grid. Values come from volfracideal by position among checked items, while names
' and colours come from lo_Components by each item's list index. A second loop fills
' DataGridView1, COMPO_name and COMPO_pourcent in that same order.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    Private Sub plotlegraphcomponents_ebsd()
        Chart1.Series.Clear()
        Chart1.Legends.Clear()
        Chart1.Series.Add(0)
        Chart1.ChartAreas(0).AxisY.Title = "Volume Fraction (%)"
        Chart1.Series(0).IsValueShownAsLabel = True

        ' Upper bound equals the checked count, so slot 0 stays zero and slots 1 to cnt hold
        ' values.
        Dim Volume_Fraction(ListView1.CheckedItems.Count) As Single

        Dim VolumeFractionSoft(ListView1.CheckedItems.Count) As Single

        lbl_fibre_beta.Visible = False

        Dim cnt As Integer = 0
        For Each i As ListViewItem In ListView1.CheckedItems

            If lo_Components(i.Index).Nom = "" & _beta & "f" And lo_Components(i.Index).max(0) = 35.3 Then
                lbl_fibre_beta.Visible = True

            End If
            cnt += 1
            ' cnt is raised first, so the third checked item fills Volume_Fraction(3) from
            ' volfracideal(2) and becomes chart point 2.
            Volume_Fraction(cnt) = volfracideal(cnt - 1)
            Chart1.Series(0).Points.AddY(Volume_Fraction(cnt))
            Chart1.Series(0).Points.ElementAt(cnt - 1).Color = lo_Components(i.Index).Couleur
            Chart1.Series(0).Points(cnt - 1).AxisLabel = lo_Components(i.Index).Nom
            Chart1.Series(0).Points(cnt - 1).Label = Math.Round(volfracideal(cnt - 1), 2).ToString

        Next i
        Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
        Chart1.ChartAreas(0).AxisY.Maximum = Maxifromarray1D(Volume_Fraction)

        Chart1.ChartAreas(0).AxisX.Interval = Math.Round(1, 0)
        Chart1.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        Chart1.Visible = True

        If cnt > 0 Then

            DataGridView1.RowCount = 1
            DataGridView1.ColumnCount = cnt

            ' Reset so the grid pass uses the same positions as the chart pass.
            cnt = 0

            For Each i As ListViewItem In ListView1.CheckedItems

                cnt += 1
                DataGridView1.Rows(0).Cells(cnt - 1).Value = volfracideal(cnt - 1)

                DataGridView1.Columns(cnt - 1).HeaderText = lo_Components(i.Index).Nom
                DataGridView1.Columns(cnt - 1).Width = 45

                COMPO_name(cnt - 1) = lo_Components(i.Index).Nom
                COMPO_pourcent(cnt - 1) = volfracideal(cnt - 1)

            Next i

            DataGridView1.Rows(0).HeaderCell.Value = "Vol. Frac. (%)"
            DataGridView1.RowHeadersWidth = 100

        End If

    End Sub
End Class

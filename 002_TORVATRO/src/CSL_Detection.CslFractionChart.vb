' Fills the CSL selection list when the form loads and draws a bar chart and a two-row table of
' CSL boundary fractions. The load handler builds one of two label lists, chosen by the x-in-a
' radio button on EBSD_Interface. The cubic entries are the same in both lists; only the hexagonal
' header and its bracketed axis directions change. plotlegraphcsl reads class state (nbcsl,
' volfraccsl, csl_col, csl_id, totalboundlentgh, lo_EBSD), so those must be filled before it is
' called.
Imports System.Windows
Imports Accord.MachineLearning.Performance
Imports Accord.Statistics.Models.Regression.LinearRegressionAnalysis
Imports TORVATRO.CSL_Detection
Imports TORVATRO.EBSD_Interface

Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form

    Private Sub CSL_Detection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selects the first coloring option so the box never starts empty; this throws if the
        ' combo box has no items.
        ComboBoxColoringBGideal.SelectedItem = ComboBoxColoringBGideal.Items(0)
        ' Limits the phase selector to the number of phases in the loaded EBSD data.
        NUDPhase.Maximum = lo_EBSD.Nbphase

        ' Clearing first keeps a second load from appending a duplicate set of entries.
        CB_CSL.Items.Clear()


        ' The branch decides only the hexagonal axis convention. Each entry's position sets its
        ' index: "Cubic" is 0, the 28 cubic CSLs are 1 to 28, the hexagonal header is 29, and the
        ' 33 hexagonal CSLs are 30 to 62. Inserting or reordering lines shifts every index after
        ' that point.
        If EBSD_Interface.RB_x_in_a.Checked = False Then

            ' The "Cubic" and "Hexagonal" headers are added as ordinary items, so they can be
            ' selected like the CSL entries.
            CB_CSL.Items.Add("Cubic")
            CB_CSL.Items.Add("3 - 60° / [111]")
            CB_CSL.Items.Add("5 - 36.86° / [100]")
            CB_CSL.Items.Add("7 - 38.21° / [111]")
            CB_CSL.Items.Add("9 - 38.94° / [110]")
            CB_CSL.Items.Add("11 - 50.47° / [110]")
            CB_CSL.Items.Add("13a - 22.62° / [100]")
            CB_CSL.Items.Add("13b - 27.79° / [111]")
            CB_CSL.Items.Add("15 - 48.19° / [210]")
            CB_CSL.Items.Add("17a - 28.07° / [100]")
            CB_CSL.Items.Add("17b - 61.9° / [221]")
            CB_CSL.Items.Add("19a - 26.53° / [110]")
            CB_CSL.Items.Add("19b - 46.8° / [111]")
            CB_CSL.Items.Add("21a - 21.78° / [111]")
            CB_CSL.Items.Add("21b - 44.41° / [211]")
            CB_CSL.Items.Add("23 - 40.45° / [311]")
            CB_CSL.Items.Add("25a - 16.26° / [100]")
            CB_CSL.Items.Add("25b - 51.68° / [331]")
            CB_CSL.Items.Add("27a - 31.59° / [110]")
            CB_CSL.Items.Add("27b - 35.43° / [210]")
            CB_CSL.Items.Add("29a - 43.6° / [100]")
            CB_CSL.Items.Add("29b - 46.4° / [221]")
            CB_CSL.Items.Add("31a - 17.9° / [111]")
            CB_CSL.Items.Add("31b - 52.2° / [211]")
            CB_CSL.Items.Add("33a - 20.1° / [110]")
            CB_CSL.Items.Add("33b - 33.6° / [311]")
            CB_CSL.Items.Add("33c - 59° / [110]")
            CB_CSL.Items.Add("35a - 34° / [211]")
            CB_CSL.Items.Add("35b - 43.2° / [331]")


            ' Header for the convention where the hexagonal a axis lies along x; the directions
            ' below are written in four-index form for that setting.
            CB_CSL.Items.Add("Hexagonal a//x")
            CB_CSL.Items.Add("7 - 21.8° / [0001]")
            CB_CSL.Items.Add("9 - 56.3° / [2-1-10]")
            CB_CSL.Items.Add("13a - 27.8° / [0001]")
            CB_CSL.Items.Add("13b - 85.6° / [10-10]")
            CB_CSL.Items.Add("15a - 29.9° / [2-1-10]")
            CB_CSL.Items.Add("15b - 86.2° / [2-1-10]")
            CB_CSL.Items.Add("17 - 49.7° / [10-10]")
            CB_CSL.Items.Add("19 - 13.2° / [0001]")
            CB_CSL.Items.Add("21a - 70.5° / [5-1-40]")
            CB_CSL.Items.Add("21b - 73.4° / [70-72]")
            CB_CSL.Items.Add("23a - 34.3° / [10-10]")
            CB_CSL.Items.Add("23b - 77.4° / [2-1-10]")
            CB_CSL.Items.Add("25 - 63.9° / [2-1-10]")
            CB_CSL.Items.Add("27 - 87.9° / [7-2-50]")
            CB_CSL.Items.Add("29 - 63.4° / [10-10]")
            CB_CSL.Items.Add("31a - 17.9° / [0001]")
            CB_CSL.Items.Add("31b - 56.7° / [10-10]")
            CB_CSL.Items.Add("33a - 61° / [14-7-76]")
            CB_CSL.Items.Add("33b - 82.1° / [70-71]")
            CB_CSL.Items.Add("35a - 78.5° / [3-1-20]")
            CB_CSL.Items.Add("35b - 80.9° / [14-7-73]")
            CB_CSL.Items.Add("37 - 9.4° / [0001]")
            CB_CSL.Items.Add("39a - 50.1° / [2-1-10]")
            CB_CSL.Items.Add("39b - 73.6° / [2-1-10]")
            CB_CSL.Items.Add("41 - 71.5° / [10-10]")
            CB_CSL.Items.Add("43a - 15.2° / [0001]")
            CB_CSL.Items.Add("43b - 17.5° / [10-10]")
            CB_CSL.Items.Add("45a - 48.2° / [70-72]")
            CB_CSL.Items.Add("45b - 69.8° / [14-7-73]")
            CB_CSL.Items.Add("47 - 87.5° / [70-72]")
            CB_CSL.Items.Add("49a - 16.4° / [0001]")
            CB_CSL.Items.Add("49b - 44.4° / [3-1-20]")
            CB_CSL.Items.Add("49c - 49.2° / [14-7-76]")

        Else



            CB_CSL.Items.Add("Cubic")
            CB_CSL.Items.Add("3 - 60° / [111]")
            CB_CSL.Items.Add("5 - 36.86° / [100]")
            CB_CSL.Items.Add("7 - 38.21° / [111]")
            CB_CSL.Items.Add("9 - 38.94° / [110]")
            CB_CSL.Items.Add("11 - 50.47° / [110]")
            CB_CSL.Items.Add("13a - 22.62° / [100]")
            CB_CSL.Items.Add("13b - 27.79° / [111]")
            CB_CSL.Items.Add("15 - 48.19° / [210]")
            CB_CSL.Items.Add("17a - 28.07° / [100]")
            CB_CSL.Items.Add("17b - 61.9° / [221]")
            CB_CSL.Items.Add("19a - 26.53° / [110]")
            CB_CSL.Items.Add("19b - 46.8° / [111]")
            CB_CSL.Items.Add("21a - 21.78° / [111]")
            CB_CSL.Items.Add("21b - 44.41° / [211]")
            CB_CSL.Items.Add("23 - 40.45° / [311]")
            CB_CSL.Items.Add("25a - 16.26° / [100]")
            CB_CSL.Items.Add("25b - 51.68° / [331]")
            CB_CSL.Items.Add("27a - 31.59° / [110]")
            CB_CSL.Items.Add("27b - 35.43° / [210]")
            CB_CSL.Items.Add("29a - 43.6° / [100]")
            CB_CSL.Items.Add("29b - 46.4° / [221]")
            CB_CSL.Items.Add("31a - 17.9° / [111]")
            CB_CSL.Items.Add("31b - 52.2° / [211]")
            CB_CSL.Items.Add("33a - 20.1° / [110]")
            CB_CSL.Items.Add("33b - 33.6° / [311]")
            CB_CSL.Items.Add("33c - 59° / [110]")
            CB_CSL.Items.Add("35a - 34° / [211]")
            CB_CSL.Items.Add("35b - 43.2° / [331]")


            ' Same sigma values and angles as the a//x list, in the same order. Only the rotation
            ' axes are re-expressed for a along y, so indices match between the two lists.
            CB_CSL.Items.Add("Hexagonal a//y")
            CB_CSL.Items.Add("7 - 21.8° / [0001]")
            CB_CSL.Items.Add("9 - 56.3° / [1-100]")
            CB_CSL.Items.Add("13a - 27.8° / [0001]")
            CB_CSL.Items.Add("13b - 85.6° / [2-1-10]")
            CB_CSL.Items.Add("15a - 29.9° / [1-100]")
            CB_CSL.Items.Add("15b - 86.2° / [1-100]")
            CB_CSL.Items.Add("17 - 49.7° / [2-1-10]")
            CB_CSL.Items.Add("19 - 13.2° / [0001]")
            CB_CSL.Items.Add("21a - 70.5° / [3-210]")
            CB_CSL.Items.Add("21b - 73.4° / [12-6-61]")
            CB_CSL.Items.Add("23a - 34.3° / [2-1-10]")
            CB_CSL.Items.Add("23b - 77.4° / [1-100]")
            CB_CSL.Items.Add("25 - 63.9° / [1-100]")
            CB_CSL.Items.Add("27 - 87.9° / [4-3-10]")
            CB_CSL.Items.Add("29 - 63.4° / [2-1-10]")
            CB_CSL.Items.Add("31a - 17.9° / [0001]")
            CB_CSL.Items.Add("31b - 56.7° / [2-1-10]")
            CB_CSL.Items.Add("33a - 61° / [6-601]")
            CB_CSL.Items.Add("33b - 82.1° / [24-12-121]")
            CB_CSL.Items.Add("35a - 78.5° / [5-4-10]")
            CB_CSL.Items.Add("35b - 80.9° / [12-1201]")
            CB_CSL.Items.Add("37 - 9.4° / [0001]")
            CB_CSL.Items.Add("39a - 50.1° / [1-100]")
            CB_CSL.Items.Add("39b - 73.6° / [1-100]")
            CB_CSL.Items.Add("41 - 71.5° / [2-1-10]")
            CB_CSL.Items.Add("43a - 15.2° / [0001]")
            CB_CSL.Items.Add("43b - 17.5° / [2-1-10]")
            CB_CSL.Items.Add("45a - 48.2° / [12-6-61]")
            CB_CSL.Items.Add("45b - 69.8° / [12-1201]")
            CB_CSL.Items.Add("47 - 87.5° / [12-6-61]")
            CB_CSL.Items.Add("49a - 16.4° / [0001]")
            CB_CSL.Items.Add("49b - 44.4° / [1-0.8-0.20]")
            CB_CSL.Items.Add("49c - 49.2° / [6-601]")



        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the CSL chart and grid from volfraccsl. The chart and the table show one column per
    ''' CSL type, so volfraccsl, csl_col and csl_id each need at least nbcsl entries.
    ''' </summary>
    Private Sub plotlegraphcsl()

        ' Removing old series and legends stops repeated calls from stacking bars; a single fresh
        ' series is then added at index 0.
        Chart_CSL.Series.Clear()
        Chart_CSL.Legends.Clear()
        Chart_CSL.Series.Add(0)

        Chart_CSL.ChartAreas(0).AxisY.Title = "Length Fraction (%)"

        Chart_CSL.Series(0).IsValueShownAsLabel = True
        ' Row 0 holds percentages and row 1 holds lengths, with one column per CSL type.
        DataGridView1.RowCount = 2
        DataGridView1.ColumnCount = nbcsl

        ' Kept as a separate array so its largest value can set the Y-axis scale after the loop.
        Dim volfrac1 As Single() = New Single(nbcsl - 1) {}


        For aa1 = 0 To nbcsl - 1
            ' Fractions are stored as 0 to 1 and shown as percent, e.g. 0.1234 becomes 12.34.
            volfrac1(aa1) = volfraccsl(aa1) * 100.0F
            Chart_CSL.Series(0).Points.AddY(volfrac1(aa1))
            ' Bar colour and axis label come from the entries at the same index as the fraction.
            Chart_CSL.Series(0).Points.ElementAt(aa1).Color = csl_col(aa1)
            Chart_CSL.Series(0).Points(aa1).AxisLabel = csl_id(aa1)
            ' The label is rounded to two decimals, e.g. 0.05678 gives 5.678, which is shown as
            ' "5.68%".
            Chart_CSL.Series(0).Points(aa1).Label = Math.Round(volfraccsl(aa1) * 100.0F, 2).ToString + "%"

            DataGridView1.Rows(0).Cells(aa1).Value = volfrac1(aa1)
            ' The length is the fraction times the total boundary length times the step size, e.g.
            ' 0.1 × 2000 × 0.5 = 100, in the units of stepX.
            DataGridView1.Rows(1).Cells(aa1).Value = volfraccsl(aa1) * lo_EBSD.stepX * totalboundlentgh

            DataGridView1.Columns(aa1).HeaderText = csl_id(aa1)
            DataGridView1.Columns(aa1).Width = 100

        Next

        Chart_CSL.Series(0).LabelForeColor = Drawing.Color.FromArgb(255, 210, 219, 239)
        ' Setting the top 10% above the tallest bar leaves room for its value label, e.g. a 40%
        ' bar gives an axis maximum of 44.
        Chart_CSL.ChartAreas(0).AxisY.Maximum = Maxifromarray1D(volfrac1) * 1.1 ' set the scale of Y-axis
        ' An interval of 1 gives every bar its own CSL label instead of letting the chart skip
        ' some.
        Chart_CSL.ChartAreas(0).AxisX.Interval = Math.Round(1, 0)    ' Set the interval between labels
        ' Applies the cylinder drawing style from the chart's custom properties to all bars in the
        ' series.
        Chart_CSL.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        Chart_CSL.Visible = True


        ' Row headers match the contents written in the loop: row 0 holds the percentages and row
        ' 1 the lengths.
        DataGridView1.Rows(0).HeaderCell.Value = "Length Frac. (%)"
        DataGridView1.Rows(1).HeaderCell.Value = "Length (µm)"
        DataGridView1.RowHeadersWidth = 100

        Chart_CSL.Visible = True
        DataGridView1.Visible = True

    End Sub

End Class

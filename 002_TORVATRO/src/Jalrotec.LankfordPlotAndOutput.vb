' Presents Lankford and R0.2 results per angle from the shared arrays LANK_ALPHA, LANK_LANK,
' TAYLFACT and TAYLFACT_non_NORME. plot_lankford_et_R02 draws both on a two-axis point chart and
' saves an enlarged PNG copy. It then shrinks the chart back for on-screen display, fills a table
' and computes the normal and planar R-values. write_sortie_lankfordr02 writes the same arrays to
' a semicolon-separated file. Both need the arrays filled, with the others at least as long as
' LANK_ALPHA, and the output paths set beforehand.
Imports System.IO
Imports NationalInstruments.DAQmx

Imports Accord.Math
Imports Accord.Math.Geometry

Imports System.IO.Compression

Imports System.Drawing.Imaging

Imports Accord.Statistics

Imports HDF.PInvoke
Imports PureHDF
Imports PureHDF.VOL.Native
Imports lumenera
Imports System.Windows

Imports System.Management
Imports Flee
Imports System.Speech.Synthesis

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.Common

Partial Public Class Jalrotec

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Order matters: the chart is first styled at 1500x1000 with 24-point fonts for the saved
    ''' image, then returned to 395x328 with small fonts for the form.
    ''' </summary>
    Private Sub plot_lankford_et_R02()
        Dim font_chart As New Font("arial", 8)
        Chart_Lankford.Series.Clear()
        Chart_Lankford.Series.Add(0)
        Chart_Lankford.Series.Add(1)

        ' TAYLFACT is copied into an Object array of LANK_ALPHA's length before binding, so only
        ' that many R0.2 values are plotted even if TAYLFACT is longer.
        Dim TAYLFACTBIS(LANK_ALPHA.Length - 1) As Object
        For i = 0 To LANK_ALPHA.Length - 1
            TAYLFACTBIS(i) = TAYLFACT(i)
        Next
        Chart_Lankford.Series(0).Points.DataBindXY(LANK_ALPHA, LANK_LANK)
        Chart_Lankford.Series(1).Points.DataBindXY(LANK_ALPHA, TAYLFACTBIS)

        Chart_Lankford.Series(0).Color = Color.OrangeRed
        Chart_Lankford.Series(1).Color = Color.DodgerBlue
        ' R0.2 uses the secondary Y axis so each quantity keeps its own scale on the same angle
        ' axis.
        Chart_Lankford.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
        Chart_Lankford.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
        Chart_Lankford.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_Lankford.Series(0).MarkerColor = Color.OrangeRed
        Chart_Lankford.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Point
        Chart_Lankford.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_Lankford.Series(1).MarkerColor = Color.DodgerBlue

        Chart_Lankford.ChartAreas(0).AxisX.Minimum = 0
        Chart_Lankford.ChartAreas(0).AxisX.Maximum = 90
        Chart_Lankford.ChartAreas(0).AxisX.Interval = 5


        Chart_Lankford.ChartAreas(0).AxisY.Minimum = 0
        ' The axis top is 10% above the largest value, rounded to two decimals, split into ten
        ' intervals; e.g. a maximum Lankford of 2.0 gives a top of 2.2 and an interval of 0.22.
        Chart_Lankford.ChartAreas(0).AxisY.Maximum = Math.Round((Maxifromarray1D(LANK_LANK) * 1.1), 2)
        Chart_Lankford.ChartAreas(0).AxisY.Interval = Math.Round(((Maxifromarray1D(LANK_LANK) * 1.1) / 10), 2)

        Chart_Lankford.ChartAreas(0).AxisY2.Minimum = 0
        ' Same scaling for the secondary axis, taken from the whole TAYLFACT array.
        Chart_Lankford.ChartAreas(0).AxisY2.Maximum = Math.Round((Maxifromarray1D(TAYLFACT) * 1.1), 2)
        Chart_Lankford.ChartAreas(0).AxisY2.Interval = Math.Round(((Maxifromarray1D(TAYLFACT) * 1.1) / 10), 2)

        Chart_Lankford.ChartAreas(0).AxisY.Title = "Lankford"
        Chart_Lankford.ChartAreas(0).AxisX.Title = "Angle (°)"
        Chart_Lankford.ChartAreas(0).AxisY2.Title = "R0.2"

        Chart_Lankford.ChartAreas(0).AxisX.TitleFont = font_chart
        Chart_Lankford.ChartAreas(0).AxisY.TitleFont = font_chart
        Chart_Lankford.ChartAreas(0).AxisY2.TitleFont = font_chart

        Chart_Lankford.Visible = True

        Chart_Lankford.Height = 1000
        Chart_Lankford.Width = 1500

        ' These larger fonts replace the 8-point font_chart set above, for the saved image only.
        Chart_Lankford.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 24)
        Chart_Lankford.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 24)

        Chart_Lankford.ChartAreas(0).AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 24)
        Chart_Lankford.ChartAreas(0).AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 24)

        Chart_Lankford.ChartAreas(0).AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 24)
        Chart_Lankford.ChartAreas(0).AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 24)

        'set the colors of the axes and labels
        Chart_Lankford.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        Chart_Lankford.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Chart_Lankford.ChartAreas(0).AxisX.LineColor = Color.Black
        Chart_Lankford.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black

        Chart_Lankford.ChartAreas(0).AxisY.TitleForeColor = Color.OrangeRed
        Chart_Lankford.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.OrangeRed
        Chart_Lankford.ChartAreas(0).AxisY.LineColor = Color.OrangeRed
        Chart_Lankford.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.OrangeRed

        Chart_Lankford.ChartAreas(0).AxisY2.TitleForeColor = Color.DodgerBlue
        Chart_Lankford.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.DodgerBlue
        Chart_Lankford.ChartAreas(0).AxisY2.LineColor = Color.DodgerBlue
        Chart_Lankford.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.DodgerBlue

        Chart_Lankford.Series(0).MarkerSize = 12
        Chart_Lankford.Series(1).MarkerSize = 12
        ' The image is written with the enlarged size, fonts, markers and black X axis set above;
        ' FichPath_GRAPH_L must already hold a valid path.
        Chart_Lankford.SaveImage(FichPath_GRAPH_L, ImageFormat.Png)


        ' Returns to the on-screen size and small fonts; below, the X axis turns light for display
        ' while the Y axes keep their series colours.
        Chart_Lankford.Width = 395
        Chart_Lankford.Height = 328


        Chart_Lankford.Series(0).MarkerSize = 6
        Chart_Lankford.Series(1).MarkerSize = 6

        Chart_Lankford.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8)
        Chart_Lankford.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8)

        Chart_Lankford.ChartAreas(0).AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 6)
        Chart_Lankford.ChartAreas(0).AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8)

        Chart_Lankford.ChartAreas(0).AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8)
        Chart_Lankford.ChartAreas(0).AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8)

        Chart_Lankford.Series(0).MarkerColor = Color.OrangeRed
        Chart_Lankford.Series(1).MarkerColor = Color.DodgerBlue

        'set the colors of the axes and labels
        Chart_Lankford.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        Chart_Lankford.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        Chart_Lankford.ChartAreas(0).AxisX.LineColor = Color.GhostWhite
        Chart_Lankford.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite

        ' nombre_Alpha is the last index, so the grid gets one row per angle.
        Dim nombre_Alpha As Integer
        nombre_Alpha = LANK_ALPHA.Length - 1
        DataGridView_Lankford.RowCount = nombre_Alpha + 1
        DataGridView_Lankford.ColumnCount = 3
        DataGridView_Lankford.Columns(0).HeaderText = "Angles (°)"
        DataGridView_Lankford.Columns(0).Width = 70
        DataGridView_Lankford.Columns(1).HeaderText = "Lankford"
        DataGridView_Lankford.Columns(1).Width = 70
        DataGridView_Lankford.Columns(2).HeaderText = "R0.2"
        DataGridView_Lankford.Columns(2).Width = 70

        For j = 0 To nombre_Alpha
            DataGridView_Lankford.Rows(j).Cells(0).Value = LANK_ALPHA(j)
            ' Values are shown to three decimals; the unrounded values are used for the R-values
            ' below and in the CSV.
            DataGridView_Lankford.Rows(j).Cells(1).Value = Math.Round(LANK_LANK(j), 3)
            DataGridView_Lankford.Rows(j).Cells(2).Value = Math.Round(TAYLFACT(j), 3)

        Next
        DataGridView_Lankford.Columns(0).HeaderCell.Style.BackColor = Color.DodgerBlue
        DataGridView_Lankford.Columns(1).HeaderCell.Style.BackColor = Color.DodgerBlue
        DataGridView_Lankford.Columns(2).HeaderCell.Style.BackColor = Color.DodgerBlue

        ' calcul des R-value normal et planaire
        Dim lank_0, lank_45, lank_90, R_normal, R_planar As Single
        lank_0 = LANK_LANK(0)
        ' The middle index is taken as 45° and the last as 90°, which holds when angles run evenly
        ' from 0 to 90 with an odd count; e.g. 7 angles at 15° steps give index Int(6/2) = 3, the
        ' 45° entry.
        lank_45 = LANK_LANK(Int(nombre_Alpha / 2))
        lank_90 = LANK_LANK(nombre_Alpha)
        ' Normal R is (r0 + 2·r45 + r90)/4 and planar R is (r0 − 2·r45 + r90)/2; e.g. r0 = 1.8,
        ' r45 = 1.2, r90 = 2.2 gives 1.6 and 0.8.
        R_normal = (lank_0 + 2 * lank_45 + lank_90) / 4
        R_planar = (lank_0 - 2 * lank_45 + lank_90) / 2

        lbl_Normal_R_value.Text = Math.Round(R_normal, 3).ToString
        lbl_Planar_R_value.Text = Math.Round(R_planar, 3).ToString

        lbl_Normal_R.Text = "Normal R-value:"
        lbl_Planar_R.Text = "Planar R-value:"

        lbl_Normal_R.ForeColor = Color.DodgerBlue
        lbl_Normal_R_value.ForeColor = Color.GreenYellow
        lbl_Planar_R.ForeColor = Color.DodgerBlue
        lbl_Planar_R_value.ForeColor = Color.GreenYellow

        lbl_Normal_R_value.Visible = True
        lbl_Planar_R_value.Visible = True
        lbl_Normal_R.Visible = True
        lbl_Planar_R.Visible = True
        DataGridView_Lankford.Visible = True
        Panel_Lankford_results.Visible = True
    End Sub
    Private Sub write_sortie_lankfordr02()
        Dim f2 As StreamWriter
        ' A new StreamWriter replaces any existing file at FichPath_LANKCSV.
        f2 = New StreamWriter(FichPath_LANKCSV)
        f2.WriteLine("Alpha (°); Lankford; TAYL_FACT; TAYL_FACT_NORM")
        For i = 0 To LANK_ALPHA.Length - 1
            ' Values are joined with "; " through ToString, so the decimal separator follows the
            ' current culture; TAYL_FACT holds TAYLFACT_non_NORME and TAYL_FACT_NORM holds
            ' TAYLFACT.
            f2.WriteLine(LANK_ALPHA(i).ToString + "; " + LANK_LANK(i).ToString + "; " + TAYLFACT_non_NORME(i).ToString + "; " + TAYLFACT(i).ToString)
        Next
        f2.Close()
    End Sub

    Private Delegate Sub AppendOutputTextDelegate(ByVal text As String)
    Private Delegate Sub AppendOutputTextDelegate2(ByVal text As String)

End Class

' Builds a histogram of the values in one Raman map picked from a tree of plotted maps. It draws
' the histogram on a WinForms chart and on a LiveCharts cartesian chart, and lists each class in a
' grid with a cumulative percentage. Loading the form, clicking a map node, switching chart style,
' toggling probability mode or pressing refresh all redraw through faitlhisto, which reads the
' map's values, sets the class range and width, counts, normalises and draws. faitlhisto leaves
' its results in the form-level Hist* fields, which calcecartype then reads to set moyenne and
' ecartype for the mean and standard-deviation marker lines. savnode and savtreetext remember
' which map to redraw, and several handlers first run grain detection when GrSize is Nothing.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media
Imports LiveCharts


Public Class Raman_Distribution

    Dim sline As String

    ' Position of table
    Dim X As Integer, i As Integer, va As Integer
    Dim Resu As String, Engt As String, rw As Integer, aig_trv As Integer
    'Definition of histogram
    Dim HistMin As Single, HistMax As Single
    ''' <summary>
    ''' HistClas is the number of classes and HistAmpl the width of each one; with HistMin they
    ''' place a value v in class Int((v - HistMin) / HistAmpl).
    ''' </summary>
    Dim HistNbEcha As Integer, HistClas As Integer, HistAmpl As Single
    ''' <summary>
    ''' HistValNb is indexed by class, then by phase, and holds counts that faitlhisto turns into
    ''' densities; letotal holds, per phase, how many values landed in a valid class.
    ''' </summary>
    Dim HistVal() As Single, HistValNb(,) As Single, letotal() As Single
    Dim r As Integer
    Dim words() As String, retour_tache As String
    Dim Tache As New Process
    Dim jaifini As Boolean, treetext As String

    ''' <summary>
    ''' Written by calcecartype from the normalised histogram and read by faitlhisto for the marker
    ''' lines and the "From histogram" label.
    ''' </summary>
    Dim moyenne, ecartype, variance As Single
    ''' <summary>
    ''' savnode is the map title last loaded or clicked and is used by the refresh, probability and
    ''' grain redraws; savtreetext is the title last passed to faitlhisto and also names the saved
    ''' PNG.
    ''' </summary>
    Dim savnode As String, savtreetext As String

    ''' <summary>
    ''' The tree is rebuilt before the loop so that the node matching currentmap_raman.titre exists
    ''' to be checked; its title goes into savnode so that later redraws use the same map.
    ''' </summary>
    Private Sub Raman_Distribution_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        treeviewrefresh()

        For Each no In TreeView_distrib.Nodes(0).Nodes
            If no.Text = currentmap_raman.titre Then no.checked = True
        Next
        faitlhisto(currentmap_raman.titre, False)
        savnode = currentmap_raman.titre

    End Sub
    ''' <summary>
    ''' Rebuilds the tree from listmap_raman but keeps check marks: checked titles are collected
    ''' before clearing, then each new node whose text matches one is checked again. If the tree has
    ''' no root node yet, both Try blocks end in an exception that is swallowed, and no node is
    ''' checked.
    ''' </summary>
    Sub treeviewrefresh()
        Dim veuxaffich() As String, nbNode As Integer
        Try
            ReDim veuxaffich(TreeView_distrib.Nodes(0).Nodes.Count - 1)
            ' Starting at -1 makes nbNode end at the last collected index, which bounds the
            ' restore loop below; entries for unchecked nodes stay Nothing.
            nbNode = -1
            For Each no In TreeView_distrib.Nodes(0).Nodes
                nbNode = nbNode + 1
                If no.checked Then
                    veuxaffich(nbNode) = no.text
                End If
            Next
        Catch ex As Exception
        End Try

        TreeView_distrib.Nodes.Clear()
        ' One root, "On Plotted Maps", with one child per map in listmap_raman order; two maps
        ' with the same title give two nodes with the same text.
        TreeView_distrib.Nodes.Add("On Plotted Maps")
        Dim no2 = TreeView_distrib.Nodes(0)

        For Each mymap As MAP In listmap_raman
            no2.Nodes.Add(mymap.titre)
        Next
        TreeView_distrib.ExpandAll()

        Try
            For Each no In TreeView_distrib.Nodes(0).Nodes
                ' Uses the form-level i, so the loop leaves that field changed.
                For i = 0 To nbNode
                    If veuxaffich(i) = no.text Then
                        no.checked = True
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Called by the node-click handler; it only forwards to faitlhisto.
    ''' </summary>
    Sub vazy_la_distrib(ladistrib As String, pourreport As Boolean)
        faitlhisto(ladistrib, pourreport)
    End Sub

    ''' <summary>
    ''' Draws the distribution of the map whose titre equals treetext in these steps: pick the
    ''' values, set the range and classes, count, normalise to density, compute statistics,
    ''' optionally convert to probability, then rebuild both charts, the grid, the legend and the
    ''' marker lines. pourreport selects colours that read on a white report background instead of
    ''' the dark form.
    ''' </summary>
    Sub faitlhisto(ByRef treetext As String, pourreport As Boolean)      ' treetext can be either a Map_Nr of Type of Data
        lbl_moy.Visible = False
        ' Cleared first so that an early exit, for example on p = 0, leaves an empty grid instead
        ' of rows from the previous map.
        DataGridView1.RowCount = 0
        savtreetext = treetext

        ' Nbclass is 1 here, so every per-phase loop below handles a single series and a single
        ' group of grid columns.
        Dim Nbclass As Integer = 1 'phases(doit etre 1 ou 2 ou 3 ou ...)
        ReDim letotal(Nbclass - 1)
        Dim average(Nbclass - 1, 1) As Single

        Dim DistMoy As Single = 0, DistStd As Single = 0

        Dim titre_distrib = treetext
        Dim val(,) As Single
        Dim p As Integer
        Dim nclass As Integer
        Dim integral As Integer
        Dim dindex As Integer = 0
        ' VB array bounds are inclusive, so this allocates one extra row and column (all zero).
        ReDim val(lo_RAMA.NbpixX, lo_RAMA.NbpixY)

        ' If no map has this title, val keeps the zero-filled array from the ReDim; if several
        ' maps match, the last one in the list is used.
        For Each mymap As MAP In listmap_raman
            If mymap.titre = treetext Then val = mymap.lesdonneesdelamap
        Next


        Dim posmin As ObjCoord
        Dim lamin As Single, lamax As Single

        Dim sousindex As Integer
        Dim sousindexy As Integer

        sousindex = 0
        sousindexy = 0

        Dim itemsel As Integer = 0


        Dim jlig As Integer

        Dim jcol As Integer
        Dim lignelue As Integer
        Dim Modephase As Integer

        p = lo_RAMA.Nbpix
        Dim k As Integer
        Dim nbzero As Integer = 0
        Dim helium As Integer = 0
        Dim dblues As Boolean = False
        Dim ax As Single
        Dim abs As Single
        Dim sumyy As Single
        Dim ajuster As Boolean = False
        Dim decrit_pas_compris As Boolean
        Dim igras As Integer


        ' Exits before any chart is touched, so the previous plot stays on screen while the grid
        ' is already empty.
        If p = 0 Then Exit Sub

        'recherche du plus petit
        HistMin = Minifromarray(val)
        'recherche du plus grand
        HistMax = Maxifromarray(val)

        ' Automatic class count 1 + 10·ln(p)/3, rounded on assignment to Integer; for p = 10000, 1
        ' + 92.10/3 = 31.70 gives 32 classes.
        HistClas = 1 + 10 * Math.Log(p) / 3
        HistClas = 1 + 10 * Math.Log(p) / 3

        ' A user range replaces the data range before the width is derived from it.
        If CB_minmax.Checked = True Then HistMin = CSng(NUD_Min.Value)
        If CB_minmax.Checked = True Then HistMax = CSng(NUD_Max.Value)
        ' Width is the range split evenly, e.g. a range of 0 to 64 with 32 classes gives a width
        ' of 2.
        HistAmpl = (HistMax - HistMin) / HistClas
        ' A fixed class count takes the place of the automatic one, and the width is recomputed
        ' from it.
        If CB_Classes.Checked = True Then
            HistClas = CInt(NUD_classes.Value)
            If CB_minmax.Checked = True Then HistMin = CSng(NUD_Min.Value)
            If CB_minmax.Checked = True Then HistMax = CSng(NUD_Max.Value)
            HistAmpl = (HistMax - HistMin) / HistClas
        End If

        ' A fixed width is tested after the class count, so it decides the result if both boxes
        ' are checked; CInt rounds to the nearest value, e.g. a range of 0 to 10 with width 3
        ' gives 3.33, so 3 classes.
        If CB_interval.Checked = True Then
            HistAmpl = CSng(NUD_interval.Value)
            If CB_minmax.Checked = True Then HistMin = CSng(NUD_Min.Value)
            If CB_minmax.Checked = True Then HistMax = CSng(NUD_Max.Value)
            HistClas = CInt((HistMax - HistMin) / HistAmpl)
        End If

        ' A zero width, which happens when every value is equal or the user range is empty, is
        ' replaced by 1 so that the class index below never divides by zero.
        If HistAmpl = 0 Then HistAmpl = 1


        ' Reallocated on each call, so the counts start from zero, as letotal does after its ReDim
        ' above.
        ReDim HistValNb(HistClas - 1, Nbclass - 1)

        ' Raman maps hold their values at the drawn scale, so the whole array is read.
        For jcol = 0 To val.GetLength(0) - 1
            For jlig = 0 To val.GetLength(1) - 1

                ' The bounds are inclusive, and a value exactly equal to HistMax goes into the
                ' last class.
                If val(jcol, jlig) <= HistMax And val(jcol, jlig) >= HistMin Then
                    ' Int floors the offset, e.g. value 5.3 with min 0 and width 2 gives class 2.
                    nclass = Int((val(jcol, jlig) - HistMin) / HistAmpl)
                    If nclass = HistClas And val(jcol, jlig) = HistMax Then nclass = HistClas - 1
                    ' The range test discards indexes outside 0 to HistClas - 1, which can occur
                    ' when the class count was rounded down from range/width.
                    If nclass >= 0 And nclass < HistClas Then HistValNb(nclass, 0) = HistValNb(nclass, 0) + 1
                    If nclass >= 0 And nclass < HistClas Then letotal(0) = letotal(0) + 1

                End If
            Next
        Next


        ' Turns counts into a density: count / in-range total / width, so the bar areas sum to 1.
        ' For example, 50 of 1000 values in a class of width 2 gives 0.025. A phase with no
        ' in-range values gets all zeros.
        For jj = 0 To Nbclass - 1
            For jclass = 0 To HistClas - 1
                If letotal(jj) > 0 Then
                    HistValNb(jclass, jj) = HistValNb(jclass, jj) / letotal(jj) / HistAmpl
                Else
                    HistValNb(jclass, jj) = 0
                End If

            Next
        Next
        ' Must follow the counting and normalisation because it reads HistValNb, HistClas,
        ' HistAmpl and HistMin from the form fields.
        calcecartype()

        ' These statistics cover every cell of val, including values outside the histogram range,
        ' and feed the "From all data" label.
        Dim tempdistrmoy As moy_ecartype = average2D(val)
        DistMoy = tempdistrmoy.moy
        DistStd = tempdistrmoy.ecartype
        ' Each value is divided by the all-data standard deviation; a zero DistStd makes these
        ' entries infinite or NaN.
        Dim valnorm(val.GetLength(0) - 1, val.GetLength(1) - 1) As Single
        For jcol = 0 To val.GetLength(0) - 1
            For jlig = 0 To val.GetLength(1) - 1
                valnorm(jcol, jlig) = val(jcol, jlig) / DistStd
            Next
        Next
        Dim distribmoy As moy_ecartype = average2D(valnorm)

        entropydistrib(HistValNb)

        ' Multiplying each density by the width gives the fraction of in-range values per class,
        ' e.g. 0.025 × 2 = 0.05, and the bars then sum to 1.
        If CB_probability.Checked Then

            For jj = 0 To Nbclass - 1
                For jclass = 0 To HistClas - 1
                    If letotal(jj) > 0 Then
                        HistValNb(jclass, jj) = HistValNb(jclass, jj) * HistAmpl
                    Else
                        HistValNb(jclass, jj) = 0
                    End If

                Next
            Next
        End If

        ' Zero classes can come from rounding range/width in fixed-interval mode; whatever the
        ' dialog returns, the method exits without drawing.
        If HistClas = 0 Then
            Dim RESPONSE = New MessageBox("There is nothing to plot, please choose another map", False, False, "info").ShowDialog
            If RESPONSE = Windows.Forms.DialogResult.Yes Then
                Exit Sub
            ElseIf RESPONSE = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If
        ' Shows the automatic class count in the numeric field when the user has not fixed it.
        If CB_Classes.Checked = False Then NUD_classes.Value = HistClas
        ' affichage de l'histogramme
        Dim MaxiBarres As Single = Maxifromarray(HistValNb)

        Dim Zone As New ChartArea
        Chart1.Series.Clear()
        ' Series are named "1" to Nbclass from the integer; the later lookups by jj.ToString and
        ' the click handler's test for "1" depend on these names.
        For jj = 1 To Nbclass
            Chart1.Series.Add(jj)
        Next

        CartesianChart1.Series.Clear()

        ' Sized Nbclass + 1 and used from index 1, so series(0) stays Nothing.
        Dim series(Nbclass) As LiveCharts.Wpf.LineSeries

        For jj = 1 To Nbclass
            series(jj) = New LiveCharts.Wpf.LineSeries()
            series(jj).Title = "Phase " + CStr(jj)
            series(jj).Values = New ChartValues(Of LiveCharts.Defaults.ObservablePoint)
            series(jj).PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle
            CartesianChart1.Series.Add(series(jj))
        Next

        ' Widening equal bounds happens after counting, so it changes only the axes and displayed
        ' range, not the classes.
        If HistMin = HistMax Then HistMax = HistMin + 1
        Dim unites As String = treetext

        ' In automatic mode, the computed range is written back so the user can see it and edit
        ' it.
        If CB_minmax.Checked = False Then
            NUD_Min.Value = CDec(HistMin)
            NUD_Max.Value = CDec(HistMax)
        End If
        For jj = 1 To Nbclass
            For jclass = 0 To HistClas - 1
                ' Each point's x is the left edge of its class, e.g. class 3 with min 0 and width
                ' 2 sits at x = 6.
                Chart1.Series(jj.ToString).Points.AddXY(jclass * HistAmpl + HistMin, HistValNb(jclass, jj - 1))

                series(jj).Values.Add(New LiveCharts.Defaults.ObservablePoint(jclass * HistAmpl + HistMin, HistValNb(jclass, jj - 1)))
            Next
        Next

        ' A floor for the axis maximum so that a nearly empty histogram still gets a visible span.
        If MaxiBarres < 0.001 Then MaxiBarres = 0.01


        Chart1.ChartAreas(0).AxisY.Maximum = MaxiBarres

        CartesianChart1.AxisX.Clear()
        CartesianChart1.AxisY.Clear()

        Dim xaxe = New LiveCharts.Wpf.Axis
        Dim yaxe = New LiveCharts.Wpf.Axis
        xaxe.Title = treetext
        xaxe.FontSize = 16
        yaxe.FontSize = 16
        yaxe.MinValue = 0
        yaxe.MaxValue = MaxiBarres
        CartesianChart1.AxisX.Add(xaxe)
        CartesianChart1.AxisY.Add(yaxe)


        Dim unMapOuPhase As String = treetext
        Chart1.ChartAreas(0).AxisY.Title = "Number Fraction"

        yaxe.Title = ""
        If CB_probability.Checked Then yaxe.Title = "Probability"

        Dim unMapOuEuler As String = treetext


        Chart1.ChartAreas(0).AxisX.Minimum = HistMin
        ' Leaves two class widths of room past HistMax on both charts.
        Chart1.ChartAreas(0).AxisX.Maximum = HistMax + 2 * HistAmpl
        Chart1.ChartAreas(0).AxisX.Interval = (HistMax - HistMin) / 5
        xaxe.MinValue = HistMin
        xaxe.MaxValue = HistMax + 2 * HistAmpl
        ' Replaces the earlier MaxValue with 5% headroom over the unfloored maximum; an all-zero
        ' histogram would give 0, which the next line widens to 1.
        yaxe.MaxValue = Maxifromarray(HistValNb) * 1.05

        If yaxe.MinValue = yaxe.MaxValue Then yaxe.MaxValue = yaxe.MinValue + 1

        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "0.00e0"
        Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "0.00e0"

        Dim dontuses As String = treetext

        ' Three grid columns per phase: left edge of the class, bar height and cumulative
        ' percentage.
        DataGridView1.RowCount = HistClas
        DataGridView1.ColumnCount = 3 * Nbclass
        For jj = 1 To Nbclass
            For jclass = 0 To HistClas - 1
                DataGridView1.Rows(jclass).Cells(3 * (jj - 1)).Value = series(jj).Values(jclass).X
                DataGridView1.Rows(jclass).Cells(3 * (jj - 1) + 1).Value = HistValNb(jclass, jj - 1)
            Next
            ' The cumulative value sums height × spacing × 100 up to the current class. The
            ' spacing is the distance between the first two x values, which is HistAmpl.
            ' Probability heights are already fractions, so the spacing becomes 1. Densities of
            ' 0.025 and 0.05 with width 2 give 5 and then 15. A single class shows 100.
            If series(jj).Values.Count > 1 Then
                Dim incrementX As Single = series(jj).Values(1).X - series(jj).Values(0).X
                If CB_probability.Checked Then incrementX = 1
                For jclass = 0 To HistClas - 1
                    Dim thecumul As Single = 0
                    For jjp = 0 To jclass
                        thecumul = thecumul + HistValNb(jjp, jj - 1) * incrementX * 100
                    Next
                    DataGridView1.Rows(jclass).Cells(3 * (jj - 1) + 2).Value = Math.Round(thecumul, 2)

                Next
            Else
                DataGridView1.Rows(0).Cells(3 * (jj - 1) + 2).Value = Math.Round(100, 2)

            End If


        Next

        ' Resetting the count here only affects headers and legend, because the grid columns are
        ' already sized.
        If treetext = "Phase" Then Nbclass = 1


        For jj = 1 To Nbclass
            DataGridView1.Columns(3 * (jj - 1)).HeaderText = treetext
            DataGridView1.Columns(3 * (jj - 1) + 1).HeaderText = "Phase " + CStr(jj)
            DataGridView1.Columns(3 * (jj - 1) + 2).HeaderText = "Integral (%)"
            DataGridView1.Columns(3 * (jj - 1)).Width = 100
            DataGridView1.Columns(3 * (jj - 1) + 1).Width = 100
            DataGridView1.Columns(3 * (jj - 1) + 2).Width = 100
        Next


        DataGridView1.DefaultCellStyle.BackColor = Color.FromArgb(255, 34, 46, 54)
        DataGridView1.DefaultCellStyle.ForeColor = Color.DodgerBlue
        DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' With one phase the else branch runs: no legends, and the single series is DodgerBlue for
        ' a report image or GhostWhite on the form.
        If Nbclass > 1 And treetext <> "Phase" Then
            Chart1.Palette = ChartColorPalette.BrightPastel
            Chart1.Legends.Clear()
            Chart1.Legends.Add(0)
            Chart1.Legends(0).Title = "Phases"
            Chart1.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
            CartesianChart1.LegendLocation = LegendLocation.Top

            Dim leg As New LiveCharts.Wpf.DefaultLegend
            If pourreport Then
                leg.Foreground = Color.Black
            Else
                leg.Foreground = Color.White
            End If
            CartesianChart1.DefaultLegend = leg
        Else
            CartesianChart1.LegendLocation = LegendLocation.None
            Chart1.Legends.Clear()
            If pourreport Then
                Chart1.Series(0).Color = Color.DodgerBlue
            Else
                Chart1.Series(0).Color = Color.GhostWhite
            End If
        End If

        For Each serie As Series In Chart1.Series
            serie.CustomProperties = "DrawingStyle=cylinder"
        Next
        DataGridView1.Visible = True
        CartesianChart1.Visible = True
        btn_snap_distrib.Visible = True
        lbl_snap.Visible = True
        ' Without this the series keep the chart's default column type, which gives bars in
        ' histogram mode.
        If RB_line.Checked = True Then
            For Each serie As Series In Chart1.Series
                serie.ChartType = SeriesChartType.SplineArea
            Next

        End If

        ' Each branch adds three vertical two-point lines from y 0 to 100, named Nbclass + 1 to +
        ' 3: the mean in red and mean ± one standard deviation in dashed orange. The guard skips
        ' them when calcecartype produced NaN or infinity, for example when the histogram is
        ' empty.
        Select Case treetext
            Case "Number of Neighbors"
                If Not Single.IsInfinity(ecartype) AndAlso IsNumeric(ecartype) AndAlso Not Single.IsNaN(ecartype) Then
                    Chart1.Series.Add(Nbclass + 1)
                    Chart1.Series(CStr(Nbclass + 1)).Points.AddXY(moyenne, 0)
                    Chart1.Series(CStr(Nbclass + 1)).Points.AddXY(moyenne, 100)
                    Chart1.Series(CStr(Nbclass + 1)).Color = Color.Red

                    Chart1.Series.Add(Nbclass + 2)
                    Chart1.Series(CStr(Nbclass + 2)).Points.AddXY(moyenne - ecartype, 0)
                    Chart1.Series(CStr(Nbclass + 2)).Points.AddXY(moyenne - ecartype, 100)
                    Chart1.Series(CStr(Nbclass + 2)).Color = Color.Orange

                    Chart1.Series.Add(Nbclass + 3)
                    Chart1.Series(CStr(Nbclass + 3)).Points.AddXY(moyenne + ecartype, 0)
                    Chart1.Series(CStr(Nbclass + 3)).Points.AddXY(moyenne + ecartype, 100)
                    Chart1.Series(CStr(Nbclass + 3)).Color = Color.Orange
                    Chart1.Series(CStr(Nbclass + 1)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 2)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 3)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 1)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 2)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 3)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 2)).BorderDashStyle = ChartDashStyle.Dash
                    Chart1.Series(CStr(Nbclass + 3)).BorderDashStyle = ChartDashStyle.Dash

                    lbl_moy.Text = "From histogram: Average = " + Single_to_string_max(moyenne) + " - Standart Dev. = " + Single_to_string_max(ecartype)
                    lbl_moy.Visible = True
                    ' Gives the histogram statistics, the statistics of every value, and variance
                    ' over mean of the values divided by DistStd.
                    lbl_moy_abs.Text = "From all data: Average = " + Single_to_string_max(DistMoy) + " - Standart Dev. = " + Single_to_string_max(DistStd) + " - I (Var/ave)norm = " + Single_to_string_max(distribmoy.ecartype ^ 2 / distribmoy.moy)
                    lbl_moy_abs.Visible = True
                End If
            ' These values are in radians. The lines stay in radians like the axis, and the
            ' labels are converted to degrees.
            Case "Disorientation", "Grains Disor. Uncorrelated", "Grains Disorientations"
                If Not Single.IsInfinity(ecartype) AndAlso IsNumeric(ecartype) AndAlso Not Single.IsNaN(ecartype) Then
                    Chart1.Series.Add(Nbclass + 1)
                    Chart1.Series(CStr(Nbclass + 1)).Points.AddXY(moyenne, 0)
                    Chart1.Series(CStr(Nbclass + 1)).Points.AddXY(moyenne, 100)
                    Chart1.Series(CStr(Nbclass + 1)).Color = Color.Red

                    Chart1.Series.Add(Nbclass + 2)
                    Chart1.Series(CStr(Nbclass + 2)).Points.AddXY(moyenne - ecartype, 0)
                    Chart1.Series(CStr(Nbclass + 2)).Points.AddXY(moyenne - ecartype, 100)
                    Chart1.Series(CStr(Nbclass + 2)).Color = Color.Orange

                    Chart1.Series.Add(Nbclass + 3)
                    Chart1.Series(CStr(Nbclass + 3)).Points.AddXY(moyenne + ecartype, 0)
                    Chart1.Series(CStr(Nbclass + 3)).Points.AddXY(moyenne + ecartype, 100)
                    Chart1.Series(CStr(Nbclass + 3)).Color = Color.Orange
                    Chart1.Series(CStr(Nbclass + 1)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 2)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 3)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 1)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 2)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 3)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 2)).BorderDashStyle = ChartDashStyle.Dash
                    Chart1.Series(CStr(Nbclass + 3)).BorderDashStyle = ChartDashStyle.Dash


                    ' For example, 0.5 rad becomes 28.6478898 after conversion and rounding to 7
                    ' decimals.
                    lbl_moy.Text = "From histogram: Average = " + Math.Round(moyenne * 180 / Math.PI, 7).ToString + " - Standart Dev. = " + Math.Round(ecartype * 180 / Math.PI, 7).ToString
                    lbl_moy.Visible = True
                    lbl_moy_abs.Text = "From all data: Average = " + Math.Round(DistMoy * 180 / Math.PI, 7).ToString + " - Standart Dev. = " + Math.Round(DistStd * 180 / Math.PI, 7).ToString
                    lbl_moy_abs.Visible = True

                    lbl_moy.Visible = False
                    lbl_moy_abs.Visible = False
                End If

            Case Else

                If Not Single.IsInfinity(ecartype) AndAlso IsNumeric(ecartype) AndAlso Not Single.IsNaN(ecartype) Then
                    Chart1.Series.Add(Nbclass + 1)
                    Chart1.Series(CStr(Nbclass + 1)).Points.AddXY(moyenne, 0)
                    Chart1.Series(CStr(Nbclass + 1)).Points.AddXY(moyenne, 100)
                    Chart1.Series(CStr(Nbclass + 1)).Color = Color.Red

                    Chart1.Series.Add(Nbclass + 2)
                    Chart1.Series(CStr(Nbclass + 2)).Points.AddXY(moyenne - ecartype, 0)
                    Chart1.Series(CStr(Nbclass + 2)).Points.AddXY(moyenne - ecartype, 100)
                    Chart1.Series(CStr(Nbclass + 2)).Color = Color.Orange

                    Chart1.Series.Add(Nbclass + 3)
                    Chart1.Series(CStr(Nbclass + 3)).Points.AddXY(moyenne + ecartype, 0)
                    Chart1.Series(CStr(Nbclass + 3)).Points.AddXY(moyenne + ecartype, 100)
                    Chart1.Series(CStr(Nbclass + 3)).Color = Color.Orange
                    Chart1.Series(CStr(Nbclass + 1)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 2)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 3)).ChartType = SeriesChartType.FastLine
                    Chart1.Series(CStr(Nbclass + 1)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 2)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 3)).BorderWidth = 2
                    Chart1.Series(CStr(Nbclass + 2)).BorderDashStyle = ChartDashStyle.Dash
                    Chart1.Series(CStr(Nbclass + 3)).BorderDashStyle = ChartDashStyle.Dash


                    lbl_moy.Text = "From histogram: Average = " + Single_to_string_max(moyenne) + " - Standart Dev. = " + Single_to_string_max(ecartype)
                    lbl_moy.Visible = True
                    lbl_moy_abs.Text = "From all data: Average = " + Single_to_string_max(DistMoy) + " - Standart Dev. = " + Single_to_string_max(DistStd) + " - I (Var/ave)norm = " + Single_to_string_max(distribmoy.ecartype ^ 2 / distribmoy.moy)
                    lbl_moy_abs.Visible = True
                End If
        End Select

        ' Lets the user drag a selection on either axis of Chart1.
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
    End Sub
    ''' <summary>
    ''' Computes −Σ p·ln p over the first phase column; one empty class gives 0 × −∞, which is NaN
    ''' in .NET, so the whole sum becomes NaN.
    ''' </summary>
    Private Function entropydistrib(distrib As Single(,)) As Single
        Dim counts As Integer = distrib.GetLength(0)
        Dim entropy As Single
        For i = 0 To counts - 1
            entropy = entropy - distrib(i, 0) * Math.Log(distrib(i, 0))
        Next
        Return entropy
    End Function

    ''' <summary>
    ''' Computes mean and standard deviation from the bars, weighting each class centre, measured
    ''' from HistMin, by its height and dividing by the total height. For min 10, width 2 and two
    ''' bars of 0.25, the centres are 1 and 3, the mean is 2, then shifted to 12. The variance is
    ''' (0.25·1 + 0.25·1) / 0.5 = 1, so the standard deviation is 1.
    ''' </summary>
    Private Sub calcecartype()
        Dim jclass As Integer, jj As Integer, integral As Single, Borne As Single
        moyenne = 0
        variance = 0
        ecartype = 0
        Borne = HistMin
        For jclass = 0 To HistClas - 1
            Borne = Borne + HistAmpl
            moyenne = moyenne + HistValNb(jclass, 0) * ((jclass + 1) * HistAmpl - HistAmpl / 2)
            integral = integral + HistValNb(jclass, 0)
        Next
        ' A total of zero gives 0/0 = NaN here, which faitlhisto checks before drawing the marker
        ' lines.
        moyenne = moyenne / integral
        For jclass = 0 To HistClas - 1
            variance = variance + HistValNb(jclass, 0) * ((jclass + 1) * HistAmpl - HistAmpl / 2 - moyenne) ^ 2
        Next

        ' The shift comes after the variance loop because that loop compares centres measured from
        ' HistMin with the unshifted mean.
        moyenne = moyenne + HistMin
        variance = variance / integral
        ecartype = Math.Sqrt(variance)
    End Sub

    ''' <summary>
    ''' Suggests a file named after the last drawn title in DirName_TORVATRO. The chart background
    ''' is set to white while capturing so the PNG is not transparent, then restored. DoEvents lets
    ''' the control repaint before and after the capture. The answer to the confirmation dialog is
    ''' not used.
    ''' </summary>
    Private Sub save_as_png()
        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.FileName = DirName_TORVATRO + "\" + savtreetext + "_Chart" + ".png"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim FullPath As String = IO.Path.GetFullPath(SaveFileDialog1.FileName)

            CartesianChart1.BackColor = Color.White
            Application.DoEvents()
            Dim bmp As Bitmap = New Bitmap(CartesianChart1.Width, CartesianChart1.Height, PixelFormat.Format32bppArgb)
            CartesianChart1.DrawToBitmap(bmp, New Rectangle(0, 0, CartesianChart1.Width, CartesianChart1.Height))
            bmp.Save(FullPath)
            bmp.Dispose()
            CartesianChart1.BackColor = Color.Transparent

            Application.DoEvents()

            Dim RESPONSE = New MessageBox("The graphic has been saved", False, False, "info").ShowDialog
            If RESPONSE = Windows.Forms.DialogResult.Yes Then
            ElseIf RESPONSE = Windows.Forms.DialogResult.No Then
            End If

        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_snap_distrib.Click

        save_as_png()

    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so a switch raises it once for the button being unchecked and
    ''' once for the one being checked. It redraws only after something has been drawn, and runs
    ''' grain detection first when GrSize is Nothing, with N_Step_G set to 5 during the call and
    ''' reset to 0 after.
    ''' </summary>
    Private Sub RB_NBfrac_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Histogram.CheckedChanged, RB_line.CheckedChanged
        If savtreetext <> "" Then
            If (GrSize Is Nothing) Then
                Dim GrainSelection As New Grain_Detection
                N_Step_G = 5
                I_Step_G = 0
                GrainSelection.detectgr(False, True, False, True)
                N_Step_G = 0
                I_Step_G = 0
            End If
            faitlhisto(savtreetext, False)
        End If

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Process.Start("http://www.software-docs.example/papers/paper13.pdf")
    End Sub

    ''' <summary>
    ''' The range fields are editable only when the box is checked; their values are read at the
    ''' next redraw.
    ''' </summary>
    Private Sub CB_minmax_CheckedChanged(sender As Object, e As EventArgs) Handles CB_minmax.CheckedChanged
        If CB_minmax.Checked = True Then
            NUD_Min.Enabled = True
            NUD_Max.Enabled = True
        Else
            NUD_Min.Enabled = False
            NUD_Max.Enabled = False
        End If
    End Sub

    Private Sub NUD_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Min.ValueChanged
    End Sub

    ''' <summary>
    ''' Raises the maximum by one increment while it is below the minimum; each change raises this
    ''' event again, so min 5 with max 3 and increment 1 steps to 4, then to 5.
    ''' </summary>
    Private Sub NUD_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Max.ValueChanged
        If NUD_Max.Value < NUD_Min.Value Then NUD_Max.Value = NUD_Max.Value + NUD_Max.Increment
    End Sub

    ''' <summary>
    ''' Clicking a bar of series "1" switches it between GreenYellow and GhostWhite; Series(0) is
    ''' that same series because it is added first.
    ''' </summary>
    Private Sub Chart1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseClick

        Dim result As HitTestResult = Chart1.HitTest(e.X, e.Y)
        If Not result.Series Is Nothing AndAlso result.Series.Name = "1" Then ' only data of phase 1 are selectable
            If Chart1.Series(0).Points(result.PointIndex).Color = Color.GreenYellow Then
                Chart1.Series(0).Points(result.PointIndex).Color = Color.GhostWhite
            Else
                Chart1.Series(0).Points(result.PointIndex).Color = Color.GreenYellow
            End If

        End If
        Application.DoEvents()
    End Sub

    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToReportToolStripMenuItem.Click
        add_distrib_to_report()
    End Sub

    ''' <summary>
    ''' The range, class and interval settings do not redraw when changed, so this redraws savnode
    ''' with the current values.
    ''' </summary>
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_actu_res.Click
        faitlhisto(savnode, False)
    End Sub

    Private Sub SaveAsPngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsPngToolStripMenuItem.Click
        save_as_png()
    End Sub

    Private Sub NUD_classes_ValueChanged(sender As Object, e As EventArgs) Handles NUD_classes.ValueChanged

    End Sub


    ''' <summary>
    ''' Grain detection runs first for the three grain-based names if GrSize is Nothing. Group
    ''' labels are ignored. All other nodes are unchecked so only the clicked one stays checked.
    ''' Switching to a different title clears the user range and class count so the new map starts
    ''' in automatic mode. savnode is updated only after drawing.
    ''' </summary>
    Private Sub TreeView_distrib_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_distrib.NodeMouseClick

        If e.Node.Text = "Number of Neighbors" Or e.Node.Text = "Grains Disorientations" Or e.Node.Text = "Grains Disor. Uncorrelated" Then
            If GrSize Is Nothing Then
                Dim GrainSelection As New Grain_Detection
                N_Step_G = 5
                I_Step_G = 0
                GrainSelection.detectgr(False, True, False, True)
                N_Step_G = 0
                I_Step_G = 0
            End If
        End If

        Dim selNode As TreeNode = e.Node

        If e.Node.Text <> "On Pixels" And e.Node.Text <> "On Grains" And e.Node.Text <> "On Plotted Maps" Then
            For Each no In TreeView_distrib.Nodes(0).Nodes
                no.checked = False
            Next

            If savnode <> e.Node.Text Then
                CB_minmax.Checked = False
                CB_Classes.Checked = False
            End If
            selNode.Checked = True

            vazy_la_distrib(e.Node.Text, False)

            savnode = e.Node.Text
        End If
    End Sub

    ''' <summary>
    ''' Runs grain detection if needed, then redraws savnode.
    ''' </summary>
    Private Sub CB_distrib_per_grain_CheckedChanged(sender As Object, e As EventArgs)

        If GrSize Is Nothing Then
            Dim GrainSelection As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            GrainSelection.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If

        faitlhisto(savnode, False)

    End Sub

    ''' <summary>
    ''' Unlike the range and class settings, this toggle redraws at once.
    ''' </summary>
    Private Sub CB_probability_CheckedChanged(sender As Object, e As EventArgs) Handles CB_probability.CheckedChanged
        faitlhisto(savnode, False)
    End Sub

    ''' <summary>
    ''' Neither this handler nor the interval one redraws; a changed setting takes effect at the
    ''' next faitlhisto call, such as the refresh button.
    ''' </summary>
    Private Sub CB_Classes_CheckedChanged_1(sender As Object, e As EventArgs) Handles CB_Classes.CheckedChanged
        If CB_interval.Checked = True Then
            CB_interval.Checked = False
            NUD_interval.Enabled = False
        End If

        If CB_Classes.Checked = True Then
            NUD_classes.Enabled = True
        Else
            NUD_classes.Enabled = False

        End If

    End Sub

    Private Sub CB_interval_CheckedChanged_1(sender As Object, e As EventArgs) Handles CB_interval.CheckedChanged
        If CB_Classes.Checked = True Then
            CB_Classes.Checked = False
            NUD_classes.Enabled = False
        End If

        If CB_interval.Checked = True Then
            NUD_interval.Enabled = True
        Else
            NUD_interval.Enabled = False
        End If
    End Sub

End Class

' A WinForms control that plots a tensile test's true stress against true strain and offers
' cleaning operations on its raw time, displacement and force arrays. Smoothing, thinning to every
' Nth point and dropping points whose true strain does not rise all rewrite the current test in
' place. User-placed strain zones instead produce a new copied test, without those points, that is
' handed to the project panel. InitTab must run before any button handler, since they all read
' _tensileTest. Zone handlers find each other's controls only by name: row i owns spinners
' NUDFrom{i} and NUDTo{i} and chart series ROI{i}.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataVisualization.Charting

Public Class CleaningTab
    ''' <summary>
    ''' The test currently shown; assigned by InitTab, and the smoothing, thinning and slip handlers
    ''' overwrite its arrays directly.
    ''' </summary>
    Private _tensileTest As Metal
    Private _chart As Chart = New Chart With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Only used by Button_AddCleanedCurve, so it must be set through the property before that
    ''' button is used.
    ''' </summary>
    Private _projectPanel As ProjectPanel
    ''' <summary>
    ''' Upper bound on the number of zone rows Button_AddROIzone will create.
    ''' </summary>
    Private ReadOnly _maxROIrow As Integer = 5
    Public WriteOnly Property ProjectPanel As ProjectPanel
        Set(value As ProjectPanel)
            _projectPanel = value
        End Set
    End Property
    ''' <summary>
    ''' Builds the chart once: one chart area with a dark theme, labelled axes, drag selection on
    ''' both axes, and the "Data" series placed in column 1, row 0 of the layout.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        Me.Dock = DockStyle.Fill
        _chart.ChartAreas.Add("chartArea")
        SetChartTheme(_chart, ChartTheme.Dark)

        Dim area = _chart.ChartAreas(0)
        area.AxisX.TitleFont = New Drawing.Font("Segoe UI", 10, Drawing.FontStyle.Bold)
        area.AxisY.TitleFont = New Drawing.Font("Segoe UI", 10, Drawing.FontStyle.Bold)
        area.AxisX.LabelStyle.Format = "#.00"
        area.AxisY.LabelStyle.Format = "#.00"
        area.AxisX.Title = String.Format("{0} [{1}]", "True Strain", "-")
        area.AxisY.Title = String.Format("{0} [{1}]", "True Stress", "MPa")

        area.CursorX.IsUserSelectionEnabled = True
        area.CursorY.IsUserSelectionEnabled = True
        ' Drag selection along X snaps to steps of 0.001 strain.
        area.CursorX.Interval = 0.001

        Dim serie As New Series With {.Name = "Data", .ChartType = SeriesChartType.FastPoint, .MarkerSize = 2, .Color = Drawing.Color.White}
        _chart.Series.Add(serie)
        Me.TableLayoutPanel.Controls.Add(_chart, 1, 0)
    End Sub

    ''' <summary>
    ''' Rebinds the data series and discards every zone series and zone row left from a previously
    ''' shown test.
    ''' </summary>
    Public Sub InitTab(TensileTest As Metal)

        _tensileTest = TensileTest
        _chart.Series("Data").Points.DataBindXY(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value)

        Dim seriesList = New List(Of Series)
        ' Zone series are gathered first and removed in a second loop, because removing items
        ' while For Each walks the same collection would break the enumeration.
        For Each serie In _chart.Series
            If serie.Name.Contains("ROI") Then seriesList.Add(serie)
        Next

        For Each serie In seriesList
            _chart.Series.Remove(serie)
        Next

        TableLayoutPanel_ROIzone.RowCount = 0
        TableLayoutPanel_ROIzone.Controls.Clear()
        TableLayoutPanel_ROIzone.RowStyles.Clear()

    End Sub

    Private Sub Button_DoSmooth_Click(sender As Object, e As EventArgs) Handles Button_DoSmooth.Click
        ' The returned tuple replaces displacement and force outright, so each click smooths the
        ' already-smoothed curve again.
        Dim curve = CurveSmooth.Adaptative(_tensileTest.Acquisition.Displacement.Value, _tensileTest.Acquisition.Force.Value, Convert.ToDouble(NUD_SmoothLambda.Value), Convert.ToInt32(NUD_SmoothIteration.Value), 1)
        _tensileTest.Acquisition.Displacement.Value = curve.Item1
        _tensileTest.Acquisition.Force.Value = curve.Item2
        _tensileTest.UpdateValue()
        _chart.Series("Data").Points.DataBindXY(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value)
    End Sub


    Private Sub Button_AddROIzone_Click(sender As Object, e As EventArgs) Handles Button_AddROIzone.Click
        If Not TableLayoutPanel_ROIzone.RowCount < _maxROIrow Then Exit Sub

        TableLayoutPanel_FromToLabel.Visible = True
        TableLayoutPanel_ROIzone.RowCount += 1
        TableLayoutPanel_ROIzone.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        ' RowCount now includes the new row, so the new row's index, used in its control names, is
        ' currentCount - 1.
        Dim currentCount = TableLayoutPanel_ROIzone.RowCount
        ' Both spinners are limited to the measured strain range and step by
        ' Decimal(5,0,0,False,3), which is 5 × 10^-3 = 0.005.
        Dim newNUDFrom = New NumericUpDown With {
            .Name = $"NUDFrom{currentCount - 1}",
            .BackColor = Drawing.Color.DodgerBlue,
            .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold),
            .ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer)),
            .TextAlign = HorizontalAlignment.Center,
            .Minimum = _tensileTest.Acquisition.TrueStrain.Value.Min,
            .Maximum = _tensileTest.Acquisition.TrueStrain.Value.Max,
            .DecimalPlaces = 3,
            .Increment = New Decimal(5, 0, 0, False, 3),
            .Dock = DockStyle.Fill
        }

        Dim newNUDTo = New NumericUpDown With {
            .Name = $"NUDTo{currentCount - 1}",
            .BackColor = Drawing.Color.DodgerBlue,
            .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold),
            .ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer)),
            .TextAlign = HorizontalAlignment.Center,
            .Minimum = _tensileTest.Acquisition.TrueStrain.Value.Min,
            .Maximum = _tensileTest.Acquisition.TrueStrain.Value.Max,
            .DecimalPlaces = 3,
            .Increment = New Decimal(5, 0, 0, False, 3),
            .Dock = DockStyle.Fill
        }

        ' Default zone width is 5% of the largest strain; with a maximum of 0.4 each zone starts
        ' 0.02 wide.
        Dim Increment As Decimal = _tensileTest.Acquisition.TrueStrain.Value.Max * 0.05
        ' The first zone starts at the first strain sample. A later zone starts 1% of the maximum
        ' strain past the previous To, clamped to Maximum: with previous To 0.10 and maximum 0.4,
        ' From becomes 0.104 and To becomes 0.124.
        If currentCount = 1 Then
            newNUDFrom.Value = _tensileTest.Acquisition.TrueStrain.Value(0)
            newNUDTo.Value = newNUDFrom.Value + Increment
        Else
            Dim previousNUDFrom = CType(TableLayoutPanel_ROIzone.Controls($"NUDFrom{currentCount - 2}"), NumericUpDown)
            Dim previousNUDTo = CType(TableLayoutPanel_ROIzone.Controls($"NUDTo{currentCount - 2}"), NumericUpDown)
            newNUDFrom.Value = Math.Min(CDec(Convert.ToDouble(previousNUDTo.Value) + _tensileTest.Acquisition.TrueStrain.Value.Max * 0.01), newNUDFrom.Maximum)
            newNUDTo.Value = Math.Min(newNUDFrom.Value + Increment, newNUDTo.Maximum)
        End If

        ' Handlers are attached only after the start values are set, so those assignments do not
        ' run UpdateROI before the controls and series exist.
        AddHandler newNUDTo.ValueChanged, AddressOf UpdateROI
        TableLayoutPanel_ROIzone.Controls.Add(newNUDTo, 1, currentCount - 1)
        AddHandler newNUDFrom.ValueChanged, AddressOf UpdateROI
        TableLayoutPanel_ROIzone.Controls.Add(newNUDFrom, 0, currentCount - 1)

        ' A Range series with four points draws a translucent red band from From to To across the
        ' current Y limits.
        Dim newSerie = New Series With {
            .Name = $"ROI{TableLayoutPanel_ROIzone.RowCount - 1}",
            .ChartType = SeriesChartType.Range,
            .Color = Color.FromArgb(50, Color.Red),
            .BorderWidth = 0
        }
        ' The Y maximum is saved and restored so that binding points at the axis limits does not
        ' change the plot's vertical range.
        Dim axisY = _chart.ChartAreas(0).AxisY.Maximum
        _chart.Series.Add(newSerie)
        newSerie.Points.DataBindXY({newNUDFrom.Value, newNUDFrom.Value, newNUDTo.Value, newNUDTo.Value}, {_chart.ChartAreas(0).AxisY.Minimum, _chart.ChartAreas(0).AxisY.Maximum, _chart.ChartAreas(0).AxisY.Maximum, _chart.ChartAreas(0).AxisY.Minimum})
        _chart.ChartAreas(0).AxisY.Maximum = axisY
    End Sub

    Private Sub Button_DeleteROIzone_Click(sender As Object, e As EventArgs) Handles Button_DeleteROIzone.Click
        ' Only the last row, its two spinners and its series are removed, so the remaining names
        ' stay numbered 0 to RowCount - 1.
        If TableLayoutPanel_ROIzone.RowCount <= 0 Then Exit Sub
        Dim currentCount = TableLayoutPanel_ROIzone.RowCount

        TableLayoutPanel_ROIzone.Controls.RemoveByKey($"NUDFrom{currentCount - 1}")
        TableLayoutPanel_ROIzone.Controls.RemoveByKey($"NUDTo{currentCount - 1}")
        TableLayoutPanel_ROIzone.RowCount -= 1
        TableLayoutPanel_ROIzone.RowStyles.RemoveAt(TableLayoutPanel_ROIzone.RowStyles.Count - 1)
        _chart.Series.Remove(_chart.Series($"ROI{currentCount - 1}"))

        If TableLayoutPanel_ROIzone.RowCount = 0 Then TableLayoutPanel_FromToLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Reads the row index from the trailing digits of the sender's name, so both spinners of a row
    ''' share one handler.
    ''' </summary>
    Private Sub UpdateROI(sender As NumericUpDown, e As EventArgs)
        Dim match = Regex.Match(sender.Name, "\d+$")
        Dim index As Integer = If(match.Success, Integer.Parse(match.Value), -1)

        Dim newNUDFrom = CType(TableLayoutPanel_ROIzone.Controls($"NUDFrom{index}"), NumericUpDown)
        Dim newNUDto = CType(TableLayoutPanel_ROIzone.Controls($"NUDTo{index}"), NumericUpDown)

        ' If From passes To, the two values are swapped. Each assignment raises ValueChanged and
        ' re-enters this method, which then finds the pair ordered; From 0.3 and To 0.2 end as 0.2
        ' and 0.3.
        If newNUDFrom.Value > newNUDto.Value Then
            Dim tempValue As Decimal = newNUDFrom.Value
            newNUDFrom.Value = newNUDto.Value
            newNUDto.Value = tempValue
        End If

        _chart.Series($"ROI{index}").Points.DataBindXY({newNUDFrom.Value, newNUDFrom.Value, newNUDto.Value, newNUDto.Value}, {_chart.ChartAreas(0).AxisY.Minimum, _chart.ChartAreas(0).AxisY.Maximum, _chart.ChartAreas(0).AxisY.Maximum, _chart.ChartAreas(0).AxisY.Minimum})
    End Sub

    ''' <summary>
    ''' Builds a copy of the test without the points inside the zones, leaving the current test
    ''' untouched.
    ''' </summary>
    Private Sub Button_AddCleanedCurve_Click(sender As Object, e As EventArgs) Handles Button_AddCleanedCurve.Click
        Dim Tpoint As New List(Of Double)
        Dim Displacement As New List(Of Double)
        Dim Force As New List(Of Double)
        Dim TabPointToRemove As New List(Of Integer)

        For index = 0 To TableLayoutPanel_ROIzone.RowCount - 1
            Dim nudFrom As NumericUpDown = CType(TableLayoutPanel_ROIzone.Controls($"NUDFrom{index}"), NumericUpDown)
            Dim nudTo As NumericUpDown = CType(TableLayoutPanel_ROIzone.Controls($"NUDTo{index}"), NumericUpDown)
            ' StartIndex is the first sample with strain at or above From and StopIndex the first
            ' at or above To, so the range is inclusive of that first sample. With strain [0, .01,
            ' .02, .03], From .01 and To .025, indices 1 to 3 are dropped. If no sample reaches
            ' To, StopIndex is -1 and the zone drops nothing.
            Dim StartIndex = Array.FindIndex(_tensileTest.Acquisition.TrueStrain.Value, Function(x) Not New Decimal(x) < nudFrom.Value)
            Dim StopIndex = Array.FindIndex(_tensileTest.Acquisition.TrueStrain.Value, Function(x) Not New Decimal(x) < nudTo.Value)

            For j = StartIndex To StopIndex
                ' The Contains check keeps overlapping zones from listing an index twice.
                If Not TabPointToRemove.Contains(j) Then TabPointToRemove.Add(j)
            Next
        Next

        Dim newMetal As New Metal
        For index = 0 To _tensileTest.DataCount - 1
            If TabPointToRemove.Contains(index) Then Continue For
            newMetal.DataCount += 1
            ' A channel that is Nothing on the source is skipped here and stays Nothing on the
            ' copy.
            If Not _tensileTest.Acquisition.Time.Value Is Nothing Then Tpoint.Add(_tensileTest.Acquisition.Time.Value(index))
            If Not _tensileTest.Acquisition.Displacement.Value Is Nothing Then Displacement.Add(_tensileTest.Acquisition.Displacement.Value(index))
            If Not _tensileTest.Acquisition.Force.Value Is Nothing Then Force.Add(_tensileTest.Acquisition.Force.Value(index))
        Next


        ' Metadata is carried over, and the name gets a suffix so the copy is distinguishable in
        ' the project.
        newMetal.DataFileName = _tensileTest.DataFileName
        newMetal.Name = $"{_tensileTest.Name} (copy)"
        newMetal.Technician = _tensileTest.Technician
        newMetal.Sample = _tensileTest.Sample

        If Not _tensileTest.Acquisition.Time.Value Is Nothing Then newMetal.Acquisition.Time.Value = Tpoint.ToArray
        If Not _tensileTest.Acquisition.Displacement.Value Is Nothing Then newMetal.Acquisition.Displacement.Value = Displacement.ToArray
        If Not _tensileTest.Acquisition.Force.Value Is Nothing Then newMetal.Acquisition.Force.Value = Force.ToArray

        ' The copy's values are updated and its ROI initialised before it is passed to the project
        ' panel.
        newMetal.UpdateValue()
        newMetal.InitRoi()
        _projectPanel.AddTensileTest(newMetal)

    End Sub

    ''' <summary>
    ''' Keeps samples 0, N, 2N and so on from the current test. With 10 samples and N = 3, indices
    ''' 0, 3, 6 and 9 remain, so count is 4.
    ''' </summary>
    Private Sub Button_removeNPts_Click(sender As Object, e As EventArgs) Handles Button_removeNPts.Click
        Dim Tpoint As New List(Of Double)
        Dim Displacement As New List(Of Double)
        Dim Force As New List(Of Double)
        Dim count As Integer = 0

        For index = 0 To _tensileTest.DataCount - 1 Step Convert.ToInt32(NUD_nPoints.Value)
            If Not _tensileTest.Acquisition.Time.Value Is Nothing Then Tpoint.Add(_tensileTest.Acquisition.Time.Value(index))
            If Not _tensileTest.Acquisition.Displacement.Value Is Nothing Then Displacement.Add(_tensileTest.Acquisition.Displacement.Value(index))
            If Not _tensileTest.Acquisition.Force.Value Is Nothing Then Force.Add(_tensileTest.Acquisition.Force.Value(index))
            count += 1
        Next

        If Not _tensileTest.Acquisition.Time.Value Is Nothing Then _tensileTest.Acquisition.Time.Value = Tpoint.ToArray
        If Not _tensileTest.Acquisition.Displacement.Value Is Nothing Then _tensileTest.Acquisition.Displacement.Value = Displacement.ToArray
        If Not _tensileTest.Acquisition.Force.Value Is Nothing Then _tensileTest.Acquisition.Force.Value = Force.ToArray

        ' DataCount must match the new array length, because the other handlers loop up to
        ' DataCount - 1.
        _tensileTest.DataCount = count

        _tensileTest.UpdateValue()
        _tensileTest.InitRoi()
        _chart.Series("Data").Points.DataBindXY(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value)

    End Sub

    ''' <summary>
    ''' Keeps a sample only if its true strain is strictly greater than the previous sample's in the
    ''' unfiltered data, not the last kept one. Sample 0 is always dropped because the loop starts
    ''' at 1. Strain [0, .01, .01, .005, .02] keeps only indices 1 and 4.
    ''' </summary>
    Private Sub Button_RemoveSlip_Click(sender As Object, e As EventArgs) Handles Button_RemoveSlip.Click
        Dim Tpoint As New List(Of Double)
        Dim Displacement As New List(Of Double)
        Dim Force As New List(Of Double)
        Dim count As Integer = 0

        For index = 1 To _tensileTest.DataCount - 1
            If (_tensileTest.Acquisition.TrueStrain.Value(index) - _tensileTest.Acquisition.TrueStrain.Value(index - 1)) > 0 Then
                If Not _tensileTest.Acquisition.Time.Value Is Nothing Then Tpoint.Add(_tensileTest.Acquisition.Time.Value(index))
                If Not _tensileTest.Acquisition.Displacement.Value Is Nothing Then Displacement.Add(_tensileTest.Acquisition.Displacement.Value(index))
                If Not _tensileTest.Acquisition.Force.Value Is Nothing Then Force.Add(_tensileTest.Acquisition.Force.Value(index))
                count += 1
            End If
        Next

        If Not _tensileTest.Acquisition.Time.Value Is Nothing Then _tensileTest.Acquisition.Time.Value = Tpoint.ToArray
        If Not _tensileTest.Acquisition.Displacement.Value Is Nothing Then _tensileTest.Acquisition.Displacement.Value = Displacement.ToArray
        If Not _tensileTest.Acquisition.Force.Value Is Nothing Then _tensileTest.Acquisition.Force.Value = Force.ToArray

        _tensileTest.DataCount = count

        ' Derived values and the ROI are refreshed from the shortened arrays before the plot is
        ' rebound.
        _tensileTest.UpdateValue()
        _tensileTest.InitRoi()
        _chart.Series("Data").Points.DataBindXY(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value)
    End Sub
End Class

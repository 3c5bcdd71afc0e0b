' Draws every tensile test in a shared list as one line on a single chart, with the X and Y
' quantities and their units picked from four combo boxes. Each property box holds its paired unit
' box and refills it whenever its quantity changes. The form's handlers then rebind every series
' with values converted to the chosen units and retitle the axes. Series are looked up by test Id,
' so UpdateSeries must run after the list changes and before any selection handler fires.
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

Public Class AllCurvesChart

#Region "Properties"

    ''' <summary>
    ''' This is the same List object the owner holds, so tests it adds or removes show up at the
    ''' next UpdateSeries call.
    ''' </summary>
    Private ReadOnly _tensileTestList As List(Of TensileTest)

    Private WithEvents XUnitCombobox As New UnitComboBox()
    ''' <summary>
    ''' Field initializers run in declaration order, so the unit box above already exists when it is
    ''' passed in here; declaring this first would pass Nothing.
    ''' </summary>
    Private WithEvents XPropertyCombobox As New PropertyComboBox(_XUnitCombobox)
    Private WithEvents YUnitCombobox As New UnitComboBox()
    Private WithEvents YPropertyCombobox As New PropertyComboBox(_YUnitCombobox)

#End Region

#Region "Constructor"

    Public Sub New(ByRef TensileTestList As List(Of TensileTest))
        InitializeComponent()
        Me.Dock = DockStyle.Fill

        _tensileTestList = TensileTestList

        With Chart.ChartAreas(0)
            .AxisX.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
            .AxisY.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
            ' "#.00" drops a leading zero and keeps two decimals: 0.5 shows as ".50" and 12.345 as
            ' "12.35".
            .AxisX.LabelStyle.Format = "#.00"
            .AxisY.LabelStyle.Format = "#.00"
            ' These stay until a selection handler rewrites them; during construction those
            ' handlers return early because the handles are not yet created.
            .AxisX.Title = $"{"Displacement"} [{"mm"}]"
            .AxisY.Title = $"{"Force"} [{"N"}]"
            .CursorX.IsUserSelectionEnabled = True
            .CursorY.IsUserSelectionEnabled = True
        End With

        TableLayoutPanel_DisplayOptions.Controls.Add(_XPropertyCombobox, 1, 0)
        TableLayoutPanel_DisplayOptions.Controls.Add(_XUnitCombobox, 2, 0)
        TableLayoutPanel_DisplayOptions.Controls.Add(_YPropertyCombobox, 4, 0)
        TableLayoutPanel_DisplayOptions.Controls.Add(_YUnitCombobox, 5, 0)

        UpdateSeries()
    End Sub

#End Region

#Region "Functions"

    Public Sub CreateSerie(test As TensileTest)
        ' The series name is the test Id, which is the key every handler uses to find it.
        Dim serie As New Series With {.Name = test.Id, .ChartType = SeriesChartType.FastLine, .Color = test.Color, .BorderWidth = 2}
        Chart.Series.Add(serie)

        ' This must run before the Find calls: on the first test it fills the boxes and selects
        ' indices 0 and 1, without which Value would read a null SelectedItem.
        UpdateComboBoxItems(test.Acquisition)
        If test.Acquisition.Find(_XPropertyCombobox.Value).Value IsNot Nothing AndAlso test.Acquisition.Find(_YPropertyCombobox.Value).Value IsNot Nothing Then
            Chart.Series(test.Id).Points.DataBindXY(test.Acquisition.Find(_XPropertyCombobox.Value).Value, test.Acquisition.Find(_YPropertyCombobox.Value).Value)
        Else
            ' A test lacking either selected quantity keeps an empty, hidden series, so the Id
            ' lookups in the handlers still find it.
            serie.Enabled = False
        End If
    End Sub

    Public Sub UpdateSeries()
        For Each test In _tensileTestList
            If Not Chart.Series.Any(Function(s) s.Name = test.Id) Then
                CreateSerie(test)
            End If
        Next

        ' The loop walks backwards so that removing an entry doesn't shift the next unvisited
        ' index.
        For i = Chart.Series.Count - 1 To 0 Step -1
            Dim serie = Chart.Series(i)
            If Not _tensileTestList.Any(Function(t) t.Id = serie.Name) Then
                Chart.Series.Remove(serie)
            End If
        Next
    End Sub

#End Region

#Region "Event Functions"

    Public Sub ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles XPropertyCombobox.SelectedIndexChanged, YPropertyCombobox.SelectedIndexChanged
        Dim senderBox = TryCast(sender, ComboBox)
        ' This returns while either axis has nothing selected, for example after
        ' UpdateComboBoxItems has set X to 0 but not yet Y to 1.
        If senderBox Is Nothing OrElse sender Is Nothing OrElse Not senderBox.IsHandleCreated OrElse Not _XPropertyCombobox.SelectedIndex > -1 OrElse Not _YPropertyCombobox.SelectedIndex > -1 Then Return

        For Each Tensile In _tensileTestList
            ' Every test in the list is assumed to already have a series; Chart.Series(Id) fails
            ' on a missing name.
            If Tensile.Acquisition.Find(_XPropertyCombobox.Value).Value IsNot Nothing And Tensile.Acquisition.Find(_YPropertyCombobox.Value).Value IsNot Nothing Then

                ' Binds values in the units currently selected; the unit box is refilled to its
                ' first unit when the quantity changes, which raises ConvertSerie.
                Chart.Series(Tensile.Id).Points.DataBindXY(Tensile.Acquisition.Find(_XPropertyCombobox.Value).ConvertTo(_XUnitCombobox.Text), Tensile.Acquisition.Find(_YPropertyCombobox.Value).ConvertTo(_YUnitCombobox.Text))

                Chart.Series(Tensile.Id).Enabled = True

                ' Titles are only rewritten when at least one test has both quantities; otherwise
                ' the previous titles remain.
                Chart.ChartAreas(0).AxisX.Title = $"{_XPropertyCombobox.Text} [{_XUnitCombobox.Text}]"
                Chart.ChartAreas(0).AxisY.Title = $"{_YPropertyCombobox.Text} [{_YUnitCombobox.Text}]"
            Else
                Chart.Series(Tensile.Id).Enabled = False
            End If
        Next
    End Sub

    Public Sub ConvertSerie(sender As Object, e As EventArgs) Handles XUnitCombobox.SelectedIndexChanged, YUnitCombobox.SelectedIndexChanged
        If Not XUnitCombobox.IsHandleCreated OrElse Not YUnitCombobox.IsHandleCreated OrElse Not TypeOf sender Is ComboBox OrElse Not _XPropertyCombobox.SelectedIndex > -1 OrElse Not _YPropertyCombobox.SelectedIndex > -1 Then Return

        For Each Tensile In _tensileTestList
            ' Unlike the property handler, this skips tests missing a quantity rather than
            ' disabling them, so they keep whatever state they had.
            If Tensile.Acquisition.Find(_XPropertyCombobox.Value).Value IsNot Nothing AndAlso Tensile.Acquisition.Find(_YPropertyCombobox.Value).Value IsNot Nothing Then
                Chart.Series(Tensile.Id).Points.DataBindXY(Tensile.Acquisition.Find(_XPropertyCombobox.Value).ConvertTo(_XUnitCombobox.Text), Tensile.Acquisition.Find(_YPropertyCombobox.Value).ConvertTo(_YUnitCombobox.Text))
            End If
        Next

        Chart.ChartAreas(0).AxisX.Title = $"{_XPropertyCombobox.Text} [{_XUnitCombobox.Text}]"
        Chart.ChartAreas(0).AxisY.Title = $"{_YPropertyCombobox.Text} [{_YUnitCombobox.Text}]"
    End Sub

    Private Sub UpdateComboBoxItems(Acquisition As Acquisition)
        For Each PInfo As PropertyInfo In Acquisition.GetType().GetProperties()
            Dim ValueSet = TryCast(Acquisition.GetType().GetProperty(PInfo.Name).GetValue(Acquisition), DataSet)
            ' The quantity name is the key, so a second property with an already-listed name is
            ' ignored. Checking only X's dictionary is enough because both boxes always get the
            ' same entries. Each item stores the property name as Value, which is what
            ' Acquisition.Find later receives.
            If ValueSet IsNot Nothing AndAlso Not XPropertyCombobox.UnitDict.ContainsKey(ValueSet.PhysicalQuantity.Name) AndAlso ValueSet.Value IsNot Nothing Then
                _XPropertyCombobox.Items.Add(New With {.Text = ValueSet.PhysicalQuantity.Name, .Value = PInfo.Name})
                _XPropertyCombobox.UnitDict.Add(ValueSet.PhysicalQuantity.Name, ValueSet.PhysicalQuantity.UnitList)

                _YPropertyCombobox.Items.Add(New With {.Text = ValueSet.PhysicalQuantity.Name, .Value = PInfo.Name})
                _YPropertyCombobox.UnitDict.Add(ValueSet.PhysicalQuantity.Name, ValueSet.PhysicalQuantity.UnitList)

            End If
        Next

        ' On the first fill only, this selects the first two quantities, so the first acquisition
        ' must yield at least two or index 1 is out of range.
        If Not _XPropertyCombobox.SelectedIndex > -1 AndAlso Not _YPropertyCombobox.SelectedIndex > -1 Then
            _XPropertyCombobox.SelectedIndex = 0
            _YPropertyCombobox.SelectedIndex = 1
        End If
    End Sub

    Private Sub Button_ResetZoomChart_Click(sender As Object, e As EventArgs) Handles Button_ResetZoomChart.Click
        Me.Chart.ChartAreas(0).AxisX.ScaleView.ZoomReset()
        Me.Chart.ChartAreas(0).AxisY.ScaleView.ZoomReset()
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        ' The two image handlers differ only in the Boolean they pass to ExportGraphToImage.
        ExportGraphToImage(Chart, False)
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        ExportGraphToTxt(Chart)
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ExportGraphToImage(Chart, True)
    End Sub

#End Region

    Private Class PropertyComboBox
        Inherits ComboBox

        Public Sub New(ByRef UnitComboBox As UnitComboBox)
            _unitComboBox = UnitComboBox
            MyBase.DisplayMember = "Text"
            MyBase.ValueMember = "Value"
            MyBase.FlatStyle = FlatStyle.Flat
            MyBase.DropDownStyle = ComboBoxStyle.DropDownList
            MyBase.BackColor = Color.DodgerBlue
            MyBase.Dock = DockStyle.Fill
            MyBase.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        End Sub

        Private ReadOnly _unitComboBox As UnitComboBox
        ''' <summary>
        ''' Maps each quantity's display name to its unit list; the first unit becomes the default
        ''' selection.
        ''' </summary>
        Private ReadOnly _unitDict As New Dictionary(Of String, String())
        Public ReadOnly Property UnitDict As Dictionary(Of String, String())
            Get
                Return _unitDict
            End Get
        End Property

        Public ReadOnly Property Value As String
            Get
                Dim item = Me.SelectedItem
                ' Reads the anonymous item's Value by reflection; with nothing selected the item
                ' is Nothing and this throws, so callers check SelectedIndex first.
                Return item.GetType().GetProperty("Value").GetValue(item).ToString()
            End Get
        End Property

        Private Sub SelectionChanged() Handles Me.SelectedIndexChanged
            ' The lookup uses the display text, which is the quantity name, not the stored
            ' property name.
            If _unitDict.ContainsKey(MyBase.Text) Then
                _unitComboBox.Items.Clear()
                _unitComboBox.Items.AddRange(_unitDict(MyBase.Text))
                ' Setting index 0 raises the unit box's SelectedIndexChanged and so ConvertSerie;
                ' an empty unit list would make this index out of range.
                _unitComboBox.SelectedIndex = 0
            End If
        End Sub

    End Class

    Private Class UnitComboBox
        Inherits ComboBox

        Public Sub New()
            MyBase.FlatStyle = FlatStyle.Flat
            MyBase.DropDownStyle = ComboBoxStyle.DropDownList
            MyBase.BackColor = Color.DodgerBlue
            MyBase.Dock = DockStyle.Fill
            MyBase.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        End Sub

        ''' <summary>
        ''' This appends without clearing, then selects the first entry if there is one; an empty
        ''' list leaves nothing selected.
        ''' </summary>
        Public Sub FillItems(UnitList As String())
            Me.Items.AddRange(UnitList)
            If Me.Items.Count > 0 Then Me.SelectedItem = Me.Items(0)
        End Sub

    End Class


End Class

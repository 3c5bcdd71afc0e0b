''' <summary>
''' Keeps the caller's list itself, not a copy, so the caller can add tests to it and then call
''' UpdateTab to redraw every chart.
''' </summary>
Public Class AllCurveTab

    ' Private Variables
    Private _tensileTestList As List(Of TensileTest)
    ''' <summary>
    ''' Starts at "1x1" to match the grid the constructor builds and the highlighted image on
    ''' Button_1x1.
    ''' </summary>
    Private _currentDisplay As String = "1x1"

    ' Constructor
    Public Sub New(ByRef TensileTestList As List(Of TensileTest))

        ' Inizializza i componenti dell'interfaccia utente
        InitializeComponent()

        ' Setup del Dock
        Me.Dock = DockStyle.Fill

        ' Import TensileTest list
        _tensileTestList = TensileTestList

        ' 1 grafico per colonna, siccome c'è solo un grafico
        ChangeDisplay(1, 1)

        ' Add charts
        UpdateTab()
    End Sub

    Public Sub UpdateTab()

        ' NO DATA CASE
        If _tensileTestList.Count <= 0 Then
            ' With no tests, both charts and toolbar are hidden and nothing is refreshed; a later
            ' call with data shows them again.
            TableLayoutPanel_Charts.Hide()
            FlowLayoutPanel_Display.Hide()
            Return
        End If

        ' Recupera charts array
        Dim CurveCharts As IEnumerator(Of AllCurvesChart) = Nothing

        Try
            CurveCharts = TableLayoutPanel_Charts.Controls.OfType(Of AllCurvesChart).GetEnumerator

            ' Update grafici
            While CurveCharts.MoveNext
                CurveCharts.Current.UpdateSeries()
            End While
        Finally
            ' Disposing here matches For Each, even when UpdateSeries throws.
            If CurveCharts IsNot Nothing Then
                CurveCharts.Dispose()
            End If
        End Try

        ' Mostra grafici e controlli
        TableLayoutPanel_Charts.Show()
        FlowLayoutPanel_Display.Show()

    End Sub

    Public Sub ShowSerie(ByVal tensileTest As TensileTest, ByVal show As Boolean)

        ' Recupera tutti i charts
        Dim CurveCharts As IEnumerator(Of AllCurvesChart) = Nothing

        Try
            CurveCharts = TableLayoutPanel_Charts.Controls.OfType(Of AllCurvesChart).GetEnumerator

            ' Update grafici
            While CurveCharts.MoveNext
                ' The series is looked up by the test's Id, so every chart must already hold a
                ' series under that Id.
                CurveCharts.Current.Chart.Series(tensileTest.Id).Enabled = show
            End While
        Finally
            If CurveCharts IsNot Nothing Then
                CurveCharts.Dispose()
            End If
        End Try

    End Sub

    ' Cambia le dimensioni della griglia
    Private Sub Button_Overview_Click(sender As Object, e As EventArgs) Handles Button_2x12.Click, Button_2x2.Click, Button_21x2.Click, Button_2x1.Click, Button_1x2.Click, Button_1x1.Click

        ' Resetta tutte le immagini
        Dim oldCharts(TableLayoutPanel_Charts.Controls.Count - 1) As Control
        TableLayoutPanel_Charts.Controls.CopyTo(oldCharts, 0)
        TableLayoutPanel_Charts.Controls.Clear()
        For Each oldChart As Control In oldCharts
            oldChart.Dispose()
        Next
        ' The old charts were cleared above, so ChangeDisplay starts from an empty grid; all
        ' buttons return to their plain image before the pressed one gets its V image.
        Button_1x1.BackgroundImage = My.Resources.GRID_1x1
        Button_1x2.BackgroundImage = My.Resources.GRID_1x2
        Button_2x1.BackgroundImage = My.Resources.GRID_2x1
        Button_21x2.BackgroundImage = My.Resources.GRID_21x2
        Button_2x12.BackgroundImage = My.Resources.GRID_2x12
        Button_2x2.BackgroundImage = My.Resources.GRID_2x2

        ' Evidenzia l'immagine del button premuto
        Dim btn As Button = TryCast(sender, Button)
        If btn Is Nothing Then Return
        Select Case btn.Name
            Case "Button_1x1"
                btn.BackgroundImage = My.Resources.GRID_1x1V

                ' Cambio display
                ChangeDisplay(1, 1)
                _currentDisplay = "1x1"

            Case "Button_1x2"
                btn.BackgroundImage = My.Resources.GRID_1x2V

                ' Cambio Display
                ChangeDisplay(1, 2)
                _currentDisplay = "1x2"

            Case "Button_2x1"
                btn.BackgroundImage = My.Resources.GRID_2x1V

                ' Cambio Display
                ChangeDisplay(2, 1)
                _currentDisplay = "2x1"

            Case "Button_21x2"
                btn.BackgroundImage = My.Resources.GRID_21x2V

                ' Cambio Display
                ChangeDisplay(2, 2, 2)
                _currentDisplay = "21x2"

            Case "Button_2x12"
                btn.BackgroundImage = My.Resources.GRID_2x12V

                ' Cambio Display
                ChangeDisplay(2, 2, 0, 2)
                _currentDisplay = "2x12"

            Case "Button_2x2"
                btn.BackgroundImage = My.Resources.GRID_2x2V

                ' Cambio Display
                ChangeDisplay(2, 2)
                _currentDisplay = "2x2"

        End Select


    End Sub

    Private Sub ChangeDisplay(ByVal ColCount As Integer, ByVal RowCount As Integer, Optional ByVal ColSpan As Integer = 0, Optional ByVal RowSpan As Integer = 0)

        ' Hidden while the grid is rebuilt so a half-built layout is not drawn.
        TableLayoutPanel_Charts.Visible = False

        ' Conteggi righe e colonne
        TableLayoutPanel_Charts.ColumnCount = ColCount
        TableLayoutPanel_Charts.RowCount = RowCount

        ' Aggiungi i grafici
        For i As Integer = 0 To ColCount - 1

            For j As Integer = 0 To RowCount - 1

                ' Cells covered by the span of the chart at (0,0) get no chart of their own.
                If (ColSpan > 0 AndAlso j = 0 AndAlso i > 0 AndAlso i < ColSpan) OrElse (RowSpan > 0 AndAlso i = 0 AndAlso j > 0 AndAlso j < RowSpan) Then Continue For

                Dim newChart As New AllCurvesChart(_tensileTestList)
                ' Add takes column then row, so i walks columns and j rows, giving one chart per
                ' free cell of the ColCount by RowCount grid.
                TableLayoutPanel_Charts.Controls.Add(newChart, i, j)


            Next
        Next

        ' Imposta l'eventuale ColSpan
        If ColSpan > 0 Then
            ' Only the chart at cell (0,0) gets a span; "21x2" makes it cover both columns of the
            ' top row, "2x12" both rows of the left column.
            TableLayoutPanel_Charts.SetColumnSpan(TableLayoutPanel_Charts.GetControlFromPosition(0, 0), ColSpan)
        End If

        If RowSpan > 0 Then
            TableLayoutPanel_Charts.SetRowSpan(TableLayoutPanel_Charts.GetControlFromPosition(0, 0), RowSpan)
        End If

        TableLayoutPanel_Charts.Visible = True
    End Sub

End Class

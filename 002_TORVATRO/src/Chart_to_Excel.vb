Imports Microsoft.Office.Interop
Imports System.Drawing.Imaging

''' <summary>
''' Writes chart series to a new Excel workbook: all point data on one sheet named "Data", then one
''' extra sheet per exported series holding a scatter-line chart that reads its points back from
''' "Data".
''' </summary>
Module Chart_to_Excel
    ''' <summary>
    ''' Series with fewer than 3 points are left out entirely. Each kept series takes two adjacent
    ''' columns on "Data": X on the left, Y on the right, header in row 1 and points from row 2.
    ''' </summary>
    Public Sub ExportChartToExcel(chart As DataVisualization.Charting.Chart, outputPath As String)
        Dim xlApp As New Excel.Application()
        Dim xlWorkbook As Excel.Workbook = xlApp.Workbooks.Add()

        ' Create a worksheet for data
        Dim xlSheet As Excel.Worksheet = xlWorkbook.Sheets(1)
        xlSheet.Name = "Data"

        ' Export series data
        Dim currentColumn As Integer = 1
        For Each series In chart.Series
            ' This filter must match the one in the chart loop, or the chart ranges will point at
            ' another series' columns.
            If series.Points.Count < 3 Then Continue For

            ' Add headers
            xlSheet.Cells(1, currentColumn).Value = series.Name & " - X"
            xlSheet.Cells(1, currentColumn + 1).Value = series.Name & " - Y"

            ' Add data points
            For i As Integer = 0 To series.Points.Count - 1
                xlSheet.Cells(i + 2, currentColumn).Value = series.Points(i).XValue
                xlSheet.Cells(i + 2, currentColumn + 1).Value = series.Points(i).YValues(0)
            Next

            currentColumn += 2 ' Move to next pair of columns
        Next

        ' Create a chart for each series
        currentColumn = 1 ' Reset column tracker
        ' Second pass over the same series in the same order, so currentColumn lands on the column
        ' pair written for this series in the first pass.
        For Each series In chart.Series
            If series.Points.Count < 3 Then Continue For
            ' Add a new worksheet for the chart
            Dim chartSheet As Excel.Worksheet = xlWorkbook.Sheets.Add(After:=xlWorkbook.Sheets(xlWorkbook.Sheets.Count))

            ' Set the name of the chart sheet to match our naming convention
            chartSheet.Name = SanitizeSheetName("Chart_" & series.Name)

            ' Create the chart
            Dim xlChart As Excel.Chart = CType(chartSheet.ChartObjects.Add(60, 20, 500, 300), Excel.ChartObject).Chart

            ' Define chart data ranges
            Dim lastRow As Integer = series.Points.Count + 1
            ' The sheet name in these ranges must stay equal to the name given to the data sheet
            ' above. For example, 5 points at currentColumn 3 give X "'Data'!C2:C6" and Y
            ' "'Data'!D2:D6".
            Dim xRange As String = "'Data'!" & GetExcelColumnName(currentColumn) & "2:" & GetExcelColumnName(currentColumn) & lastRow
            Dim yRange As String = "'Data'!" & GetExcelColumnName(currentColumn + 1) & "2:" & GetExcelColumnName(currentColumn + 1) & lastRow

            ' Configure chart
            xlChart.ChartType = Excel.XlChartType.xlXYScatterLines

            ' Add series and set data
            Dim xlSeries As Excel.Series = xlChart.SeriesCollection.NewSeries()

            ' Get the series name from chart
            xlSeries.Name = series.Name
            xlSeries.XValues = xlSheet.Range(xRange)
            xlSeries.Values = xlSheet.Range(yRange)

            ' Add axis titles and chart title
            xlChart.HasTitle = True
            xlChart.ChartTitle.Text = series.Name

            ' Get axis titles from chart area
            Dim chartAreaName As String = series.ChartArea
            ' The axis titles come from the chart area the series is drawn in, looked up by its
            ' name.
            Dim chartArea As DataVisualization.Charting.ChartArea = chart.ChartAreas(chartAreaName)
            Dim xAxisTitle As String = chartArea.AxisX.Title
            Dim yAxisTitle As String = chartArea.AxisY.Title

            xlChart.HasLegend = False

            ' Added this line to ensure axes are created if they don't exist
            xlChart.HasAxis(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary) = True
            xlChart.HasAxis(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary) = True

            ' Set axis titles
            xlChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
            ' An empty or missing axis title falls back to a generic label.
            xlChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = If(String.IsNullOrEmpty(xAxisTitle), "X Axis", xAxisTitle)

            xlChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
            xlChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = If(String.IsNullOrEmpty(yAxisTitle), "Y Axis", yAxisTitle)

            ' Update column tracker for next chart's data
            currentColumn += 2
        Next

        ' Save and close
        xlWorkbook.SaveAs(outputPath)
        xlWorkbook.Close()
        xlApp.Quit()
        ReleaseObject(xlSheet)
        ReleaseObject(xlWorkbook)
        ReleaseObject(xlApp)
    End Sub

    ''' <summary>
    ''' Releases the COM reference and forces a collection so the Office process can exit; any
    ''' release error is ignored.
    ''' </summary>
    Private Sub ReleaseObject(obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ' Helper function to convert column number to Excel column letter
    Private Function GetExcelColumnName(columnNumber As Integer) As String
        Dim dividend As Integer = columnNumber
        Dim columnName As String = String.Empty
        Dim modulo As Integer

        While dividend > 0
            ' Subtracting 1 maps 1..26 onto A..Z; without it 26 would carry into a second letter.
            modulo = (dividend - 1) Mod 26
            columnName = Chr(65 + modulo) & columnName
            dividend = (dividend - modulo) \ 26
        End While

        Return columnName
    End Function
    ''' <summary>
    ''' Same layout as ExportChartToExcel, but the headers and chart titles come from axis titles
    ''' instead of series names. If no series qualifies, the workbook is discarded and nothing is
    ''' written at outputPath.
    ''' </summary>
    Public Sub ExportLiveChartsToExcel(liveChart As LiveCharts.WinForms.CartesianChart, outputPath As String)
        Dim xlApp As New Excel.Application()
        Dim xlWorkbook As Excel.Workbook = xlApp.Workbooks.Add()

        ' Create a worksheet for data
        Dim xlSheet As Excel.Worksheet = xlWorkbook.Sheets(1)
        xlSheet.Name = "Data"

        ' Export series data
        Dim currentColumn As Integer = 1
        Dim axisIndex As Integer = 0 ' Counter of the kept series
        For Each lcSeries As LiveCharts.Wpf.Series In liveChart.Series
            If lcSeries.Values Is Nothing OrElse lcSeries.Values.Count < 3 Then Continue For

            ' Determine the axis titles from the corresponding axes.
            Dim xAxisTitle As String = If(liveChart.AxisX.Count > 0, liveChart.AxisX(0).Title, "X Axis")
            ' The X title always comes from the first X axis. When AxisY is not empty, each series
            ' reads the Y axis it is drawn on (ScalesYAt), so series sharing one axis share its title.
            Dim yAxisTitle As String = If(liveChart.AxisY.Count > 0, liveChart.AxisY(lcSeries.ScalesYAt).Title, "Y Axis")

            ' Add headers for data (columns A and B for this series)
            xlSheet.Cells(1, currentColumn).Value = xAxisTitle
            xlSheet.Cells(1, currentColumn + 1).Value = yAxisTitle

            ' Add data points
            For i As Integer = 0 To (lcSeries.Values.Count - 1)
                Dim dataPoint = lcSeries.Values(i)
                ' In most LiveCharts series, dataPoint is an ObservablePoint.
                ' Handle more complex point types if necessary.
                If TypeOf dataPoint Is LiveCharts.Defaults.ObservablePoint Then
                    Dim pt As LiveCharts.Defaults.ObservablePoint = DirectCast(dataPoint, LiveCharts.Defaults.ObservablePoint)
                    xlSheet.Cells(i + 2, currentColumn).Value = pt.X
                    xlSheet.Cells(i + 2, currentColumn + 1).Value = pt.Y
                ElseIf TypeOf dataPoint Is System.Windows.Point Then
                    Dim pt As System.Windows.Point = DirectCast(dataPoint, System.Windows.Point)
                    xlSheet.Cells(i + 2, currentColumn).Value = pt.X
                    xlSheet.Cells(i + 2, currentColumn + 1).Value = pt.Y
                ElseIf TypeOf dataPoint Is Tuple(Of Double, Double) Then
                    Dim pt As Tuple(Of Double, Double) = DirectCast(dataPoint, Tuple(Of Double, Double))
                    xlSheet.Cells(i + 2, currentColumn).Value = pt.Item1
                    xlSheet.Cells(i + 2, currentColumn + 1).Value = pt.Item2
                ElseIf TypeOf dataPoint Is Double Then
                    ' Plain numbers have no X, so the 0-based index is used: the third value is
                    ' plotted at X = 2. Values of any other type leave both cells of their row
                    ' empty.
                    xlSheet.Cells(i + 2, currentColumn).Value = i
                    xlSheet.Cells(i + 2, currentColumn + 1).Value = CDbl(dataPoint)
                End If
            Next

            currentColumn += 2 ' Move to next pair of columns
            axisIndex += 1      ' Count the kept series.
        Next

        ' axisIndex equals the number of kept series here, so 0 means there is nothing to chart.
        If axisIndex = 0 Then
            xlWorkbook.Close(False)
            xlApp.Quit()
            ReleaseObject(xlSheet)
            ReleaseObject(xlWorkbook)
            ReleaseObject(xlApp)
            Return
        End If

        ' Create a chart for each series
        currentColumn = 1 ' Reset column tracker for charts
        axisIndex = 0     ' Reset axis index
        For Each lcSeries As LiveCharts.Wpf.Series In liveChart.Series
            If lcSeries.Values Is Nothing OrElse lcSeries.Values.Count < 3 Then Continue For

            ' Determine the axis titles for the current series.
            Dim xAxisTitle As String = If(liveChart.AxisX.Count > 0, liveChart.AxisX(0).Title, "X Axis")
            Dim yAxisTitle As String = If(liveChart.AxisY.Count > 0, liveChart.AxisY(lcSeries.ScalesYAt).Title, "Y Axis")

            ' Add a new worksheet for the chart
            Dim chartSheet As Excel.Worksheet = xlWorkbook.Sheets.Add(After:=xlWorkbook.Sheets(xlWorkbook.Sheets.Count))
            ' Name the sheet based on the Y axis title
            Dim baseName As String = SanitizeSheetName("Chart_" & yAxisTitle)
            ' Series that share a Y axis title would get the same sheet name; the helper adds
            ' "_1", "_2", and so on.
            chartSheet.Name = GetUniqueSheetName(baseName, xlWorkbook)

            ' Create the chart on the chart sheet
            Dim xlChart As Excel.Chart = CType(chartSheet.ChartObjects.Add(60, 20, 500, 300), Excel.ChartObject).Chart

            ' Define chart data ranges: assume each series' data begins at row 2 and extends to row (lcSeries.Values.Count + 1)
            Dim lastRow As Integer = lcSeries.Values.Count + 1
            Dim xRange As String = "'Data'!" & GetExcelColumnName(currentColumn) & "2:" & GetExcelColumnName(currentColumn) & lastRow
            Dim yRange As String = "'Data'!" & GetExcelColumnName(currentColumn + 1) & "2:" & GetExcelColumnName(currentColumn + 1) & lastRow

            ' Configure chart type and series
            xlChart.ChartType = Excel.XlChartType.xlXYScatterLines

            Dim xlSeries As Excel.Series = xlChart.SeriesCollection.NewSeries()
            xlSeries.Name = "" ' Remove legend text by setting an empty name
            xlSeries.XValues = xlSheet.Range(xRange)
            xlSeries.Values = xlSheet.Range(yRange)

            ' Set chart title from the Y axis title
            xlChart.HasTitle = True
            xlChart.ChartTitle.Text = yAxisTitle

            xlChart.HasLegend = False

            ' Ensure axes exist
            xlChart.HasAxis(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary) = True
            xlChart.HasAxis(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary) = True

            ' Set axis titles from Live Chart axis properties
            xlChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
            xlChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = xAxisTitle

            xlChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
            xlChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = yAxisTitle

            ' Update column tracker for next chart's data and increment axis index.
            currentColumn += 2
            axisIndex += 1
        Next

        ' Save and close the workbook
        xlWorkbook.SaveAs(outputPath)
        xlWorkbook.Close()
        xlApp.Quit()
        ReleaseObject(xlSheet)
        ReleaseObject(xlWorkbook)
        ReleaseObject(xlApp)
    End Sub

    ''' <summary>
    ''' Returns baseName unchanged if it is free; otherwise tries baseName_1, baseName_2, and so on.
    ''' When the result would pass 31 characters, the base is cut so the suffix survives: a
    ''' 31-character base with "_1" becomes its first 29 characters plus "_1".
    ''' </summary>
    Private Function GetUniqueSheetName(baseName As String, workbook As Excel.Workbook) As String
        Dim newName As String = SanitizeSheetName(baseName)
        Dim counter As Integer = 1
        Dim baseNameToUse As String = newName

        ' Keep adding an incremental suffix until we find an unused name
        While SheetNameExists(newName, workbook)
            Dim suffix As String = "_" & counter
            newName = baseNameToUse & suffix
            ' Ensure the name is still within Excel's limit, keeping the suffix
            If newName.Length > 31 Then
                newName = baseNameToUse.Substring(0, 31 - suffix.Length) & suffix
            End If
            counter += 1
        End While

        Return newName
    End Function

    Private Function SheetNameExists(sheetName As String, workbook As Excel.Workbook) As Boolean
        For Each sheet As Excel.Worksheet In workbook.Sheets
            If sheet.Name = sheetName Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces the characters Excel rejects in sheet names, and the apostrophe, with "_", then
    ''' cuts the name to Excel's 31-character limit. The replacement is one character for one, so
    ''' the length is checked after it.
    ''' </summary>
    Private Function SanitizeSheetName(name As String) As String
        Dim invalidChars() As Char = {":"c, "\"c, "/"c, "*"c, "?"c, "["c, "]"c, "'"c}
        For Each c As Char In invalidChars
            name = name.Replace(c, "_"c)
        Next
        If name.Length > 31 Then
            name = name.Substring(0, 31)
        End If
        ' A blank name falls back to "Sheet".
        If String.IsNullOrWhiteSpace(name) Then
            name = "Sheet"
        End If
        Return name
    End Function
End Module

' Stand-in for Microsoft Excel through Office interop (there is no Excel here): a workbook takes the
' sheets, cell values and charts the program puts in it, and SaveAs writes the file it names with
' that content as plain text (cells tab-separated, one line per chart). CreateObject("Excel.Application")
' finds Application by its ProgId.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlChartType
        xlXYScatterLines = 74
    End Enum

    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
    End Enum

    Public Enum XlAxisGroup
        xlPrimary = 1
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' No Excel process exists, so there is nothing for Quit to end.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets

        Public Sub SaveAs(Filename As String)
            Using w As New StreamWriter(Filename)
                For Each sheet As Worksheet In Sheets
                    sheet.WriteTo(w)
                Next
            End Using
        End Sub

        ' Nothing is saved here; SaveAs writes the file.
        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    ' A new workbook holds one sheet, "Sheet1".
    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly list As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}

        ''' <summary>
        ''' A name that matches no sheet gives Nothing here, unlike Excel, which raises an error for
        ''' an unknown sheet name.
        ''' </summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return list.Find(Function(s) s.Name = CStr(Index))
                Return list(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing) As Worksheet
            Dim sheet As New Worksheet With {.Name = "Sheet" & (list.Count + 1)}
            If Before IsNot Nothing Then
                list.Insert(list.IndexOf(DirectCast(Before, Worksheet)), sheet)
            ElseIf After IsNot Nothing Then
                list.Insert(list.IndexOf(DirectCast(After, Worksheet)) + 1, sheet)
            Else
                list.Insert(0, sheet)
            End If
            Return sheet
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Public Property Name As String
        Public ReadOnly Property ChartObjects As New ChartObjects

        Private ReadOnly cellsAt As New Dictionary(Of Tuple(Of Integer, Integer), Range)

        ''' <summary>
        ''' The address kept here is the tuple's text, such as "(2, 3)" for row 2, column 3, not an
        ''' Excel address like "$C$2". That text is what a chart line shows if such a cell is used
        ''' as series values.
        ''' </summary>
        Public ReadOnly Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Range
            Get
                Dim key = Tuple.Create(RowIndex, ColumnIndex)
                If Not cellsAt.ContainsKey(key) Then cellsAt(key) = New Range(key.ToString())
                Return cellsAt(key)
            End Get
        End Property

        ' A range given by its address, e.g. "'Data'!C2:C6".
        Public ReadOnly Property Range(Cell1 As String) As Range
            Get
                ' The range returned is detached from this sheet's cells, so a Value set on it is
                ' neither stored nor saved. In Excel it would write to those cells.
                Return New Range(Cell1)
            End Get
        End Property

        Friend Sub WriteTo(w As TextWriter)
            w.WriteLine("[" & Name & "]")
            If cellsAt.Count > 0 Then
                Dim lastRow = cellsAt.Keys.Max(Function(k) k.Item1)
                Dim lastColumn = cellsAt.Keys.Max(Function(k) k.Item2)
                For r = 1 To lastRow
                    Dim row(lastColumn - 1) As String
                    For c = 1 To lastColumn
                        Dim cell As Range = Nothing
                        If cellsAt.TryGetValue(Tuple.Create(r, c), cell) Then row(c - 1) = Convert.ToString(cell.Value, CultureInfo.InvariantCulture)
                    Next
                    w.WriteLine(String.Join(vbTab, row))
                Next
            End If
            For Each o In ChartObjects.Items
                o.Chart.WriteTo(w)
            Next
        End Sub
    End Class

    Public Class Range
        Friend ReadOnly Address As String
        Public Property Value As Object

        Friend Sub New(rangeAddress As String)
            Address = rangeAddress
        End Sub
    End Class

    Public Class ChartObjects
        Friend ReadOnly Items As New List(Of ChartObject)

        ''' <summary>
        ''' The position and size are ignored, and the saved text shows no placement for the chart.
        ''' </summary>
        Public Function Add(Left As Double, Top As Double, Width As Double, Height As Double) As ChartObject
            Dim o As New ChartObject
            Items.Add(o)
            Return o
        End Function
    End Class

    Public Class ChartObject
        Public ReadOnly Property Chart As New Chart
    End Class

    Public Class Chart
        Public Property ChartType As XlChartType
        Public Property HasTitle As Boolean
        Public Property HasLegend As Boolean
        Public ReadOnly Property ChartTitle As New ChartTitle
        Public ReadOnly Property SeriesCollection As New SeriesCollection

        Private ReadOnly axesOf As New Dictionary(Of XlAxisType, Axis)

        ''' <summary>
        ''' AxisGroup is ignored, and only one axis is kept for each type.
        ''' </summary>
        Public Property HasAxis(Axis As XlAxisType, AxisGroup As XlAxisGroup) As Boolean
            Get
                Return axesOf.ContainsKey(Axis)
            End Get
            Set(value As Boolean)
                If value AndAlso Not axesOf.ContainsKey(Axis) Then axesOf(Axis) = New Axis
                If Not value Then axesOf.Remove(Axis)
            End Set
        End Property

        Public Function Axes(Type As XlAxisType, AxisGroup As XlAxisGroup) As Axis
            HasAxis(Type, AxisGroup) = True
            Return axesOf(Type)
        End Function

        Friend Sub WriteTo(w As TextWriter)
            Dim line = "Chart " & ChartType.ToString()
            If HasTitle Then line &= " """ & ChartTitle.Text & """"
            For Each s In SeriesCollection.Items
                line &= "; series """ & s.Name & """ X " & AddressText(s.XValues) & " Y " & AddressText(s.Values)
            Next
            For Each a In axesOf
                If a.Value.HasTitle Then line &= "; " & a.Key.ToString() & " axis """ & a.Value.AxisTitle.Text & """"
            Next
            w.WriteLine(line)
        End Sub

        Private Shared Function AddressText(values As Object) As String
            Return If(TypeOf values Is Range, DirectCast(values, Range).Address, Convert.ToString(values, CultureInfo.InvariantCulture))
        End Function
    End Class

    Public Class ChartTitle
        Public Property Text As String
    End Class

    Public Class Axis
        Public Property HasTitle As Boolean
        Public ReadOnly Property AxisTitle As New AxisTitle
    End Class

    Public Class AxisTitle
        Public Property Text As String
    End Class

    Public Class SeriesCollection
        Friend ReadOnly Items As New List(Of Series)

        Public Function NewSeries() As Series
            Dim s As New Series
            Items.Add(s)
            Return s
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property XValues As Object
        Public Property Values As Object
    End Class

End Namespace

' Stand-in for Microsoft Word through Office interop (there is no Word here): a document takes the
' page setup, text and pictures the program puts in it, and ExportAsFixedFormat writes the file it
' names with that content as plain text. CreateObject("Word.Application") finds Application by its
' ProgId.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    Public Enum WdOrientation
        wdOrientPortrait = 0
        wdOrientLandscape = 1
    End Enum

    ' 17 is the value the program also passes as a plain number for PDF.
    Public Enum WdExportFormat
        wdExportFormatPDF = 17
    End Enum

    Public Class _Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit()
        End Sub
    End Class

    <ProgId("Word.Application")>
    Public Class Application
        Inherits _Application
    End Class

    Public Class Documents
        ' The file is not read: the document starts empty, and Save writes it back to that file.
        Public Function Open(FileName As String) As Document
            Return New Document With {.FullName = FileName}
        End Function
    End Class

    Public Class _Document
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property Paragraphs As Paragraphs
        Public ReadOnly Property Tables As Tables
        ' The body the document starts with; added paragraphs and tables follow it.
        Public ReadOnly Property Content As New Range

        Friend FullName As String
        ' Ranges and tables in document order.
        Friend ReadOnly Body As New List(Of Object)

        Public Sub New()
            Paragraphs = New Paragraphs(Me)
            Tables = New Tables(Me)
            Body.Add(Content)
        End Sub

        Public Sub Save()
            WriteFile(FullName)
        End Sub

        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As WdExportFormat)
            WriteFile(OutputFileName)
        End Sub

        Private Sub WriteFile(path As String)
            Using w As New StreamWriter(path)
                w.WriteLine("Page: " & PageSetup.Orientation.ToString() & ", margins (pt) top " & PageSetup.TopMargin & ", bottom " &
                            PageSetup.BottomMargin & ", left " & PageSetup.LeftMargin & ", right " & PageSetup.RightMargin)
                For Each item In Body
                    If TypeOf item Is Table Then DirectCast(item, Table).WriteTo(w) Else DirectCast(item, Range).WriteTo(w)
                Next
            End Using
        End Sub

        ' Nothing is saved: the content lives only in this object.
        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Document
        Inherits _Document
    End Class

    Public Class PageSetup
        Public Property Orientation As WdOrientation
        Public Property TopMargin As Single
        Public Property BottomMargin As Single
        Public Property LeftMargin As Single
        Public Property RightMargin As Single
    End Class

    Public Class Paragraphs
        Private ReadOnly document As _Document

        Friend Sub New(owner As _Document)
            document = owner
        End Sub

        Public Function Add() As Paragraph
            Dim p As New Paragraph
            document.Body.Add(p.Range)
            Return p
        End Function
    End Class

    Public Class Paragraph
        Public ReadOnly Property Range As New Range
    End Class

    Public Class Tables
        Private ReadOnly document As _Document

        Friend Sub New(owner As _Document)
            document = owner
        End Sub

        ' The table goes right after the range it is given.
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer) As Table
            Dim t As New Table(NumRows, NumColumns)
            document.Body.Insert(document.Body.IndexOf(Range) + 1, t)
            Return t
        End Function
    End Class

    Public Class Table
        Private ReadOnly cells(,) As Cell

        Friend Sub New(rows As Integer, columns As Integer)
            ReDim cells(rows - 1, columns - 1)
            For r = 0 To rows - 1
                For c = 0 To columns - 1
                    cells(r, c) = New Cell
                Next
            Next
        End Sub

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return cells(Row - 1, Column - 1)
        End Function

        Friend Sub WriteTo(w As TextWriter)
            For r = 0 To cells.GetUpperBound(0)
                For c = 0 To cells.GetUpperBound(1)
                    w.Write("[cell " & (r + 1) & ", " & (c + 1) & "] ")
                    cells(r, c).Range.WriteTo(w)
                    w.WriteLine()
                Next
            Next
        End Sub
    End Class

    Public Class Cell
        Public ReadOnly Property Range As New Range
    End Class

    ' Text and pictures in the order they were given.
    Public Class Range
        Private ReadOnly items As New List(Of Object)
        Public ReadOnly Property InlineShapes As InlineShapes

        Public Sub New()
            InlineShapes = New InlineShapes(items)
        End Sub

        Public Property Text As String
            Get
                Return String.Concat(items.OfType(Of String)())
            End Get
            Set(value As String)
                items.Clear()
                items.Add(If(value, ""))
            End Set
        End Property

        Public Sub InsertParagraphAfter()
            items.Add(vbCr)
        End Sub

        Friend Sub WriteTo(w As TextWriter)
            For Each o In items
                If TypeOf o Is InlineShape Then
                    Dim s = DirectCast(o, InlineShape)
                    w.WriteLine("[picture " & s.FileName & ", " & s.Width & " x " & s.Height & " pt]")
                Else
                    w.Write(CStr(o).Replace(vbCr, Environment.NewLine))
                End If
            Next
        End Sub
    End Class

    Public Class InlineShapes
        Private ReadOnly items As List(Of Object)

        Friend Sub New(rangeItems As List(Of Object))
            items = rangeItems
        End Sub

        ' The picture keeps its own size in points (pixels at its resolution).
        Public Function AddPicture(FileName As String) As InlineShape
            Dim s As New InlineShape With {.FileName = FileName}
            Using img = Drawing.Image.FromFile(FileName)
                s.Width = CSng(img.Width * 72 / img.HorizontalResolution)
                s.Height = CSng(img.Height * 72 / img.VerticalResolution)
            End Using
            items.Add(s)
            Return s
        End Function
    End Class

    Public Class InlineShape
        Friend FileName As String
        Public Property Width As Single
        Public Property Height As Single
    End Class

End Namespace
